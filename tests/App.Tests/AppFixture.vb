Imports System.Reflection
Imports System.Threading

' Starts the program once through its own entry point, on a thread of its own as a user's start
' would, and runs each test's steps on that thread. Modal dialogs are answered from Answers:
' a DialogResult clicks that button, a String is typed into a file or input box and accepted,
' an Action(Of Form) is handed the dialog.
Public Class AppFixture
    Implements IDisposable

    Public Main As Main
    ' What Main showed once it had opened: the groups, the rows, then the headers and banner.
    Public AtStart As List(Of String())
    Public ReadOnly Answers As New Queue(Of Object)
    Public ReadOnly Dialogs As New List(Of String)
    Public ReadOnly AppDir As String = Path.GetDirectoryName(GetType(Main).Assembly.Location)
    Public ReadOnly ExplorerLog As String = Path.GetTempFileName()

    Public Sub New()
        Environment.SetEnvironmentVariable("EXPLORER_LOG", ExplorerLog)
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(AppDir, "../../../../../stubs")) & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim ready As New ManualResetEvent(False)
        Dim ui As New Thread(
            Sub()
                Dim timer As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub() Answer(ready)
                timer.Start()
                GetType(Main).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        If Not ready.WaitOne(60000) Then Throw New TimeoutException("Main did not open")
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        Return CType(Main.Invoke(f), T)
    End Function

    Public Sub Run(a As Action)
        Main.Invoke(a)
    End Sub

    ' Clicks a control or menu item of the program, on its thread, as a user's click does.
    Public Sub Click(target As Object)
        Run(Sub()
                If TypeOf target Is ToolStripItem Then
                    Raise(CType(target, ToolStripItem).Owner, "OnItemClicked", New ToolStripItemClickedEventArgs(CType(target, ToolStripItem)))
                ElseIf TypeOf target Is LinkLabel Then
                    Raise(target, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(CType(target, LinkLabel).Links(0)))
                Else
                    Raise(target, "OnClick", EventArgs.Empty)
                End If
            End Sub)
    End Sub

    ' Raises one of a control's events through its protected On... method.
    Public Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ' The lines that the explorer stand-in has recorded since the last call, in order.
    Public Function Opened() As List(Of String)
        Thread.Sleep(1500)
        Dim lines = File.ReadAllLines(ExplorerLog).OrderBy(Function(l) l).ToList()
        File.WriteAllText(ExplorerLog, "")
        Return lines
    End Function

    ' Runs a step while a folder is locked (chattr +i), so that nothing in it can be created, as
    ' in a folder that the user may not write.
    Public Shared Sub Locked(folder As String, stepToRun As Action)
        Directory.CreateDirectory(folder)
        Diagnostics.Process.Start("chattr", "+i " & folder).WaitForExit()
        Try
            stepToRun()
        Finally
            Diagnostics.Process.Start("chattr", "-i " & folder).WaitForExit()
        End Try
    End Sub

    Private Sub Answer(ready As ManualResetEvent)
        Dim forms = Application.OpenForms.Cast(Of Form)().ToList()
        If Main Is Nothing Then
            Main = forms.OfType(Of Main)().FirstOrDefault(Function(m) m.ItemList.Items.Count = 38)
            If Main Is Nothing Then Return
            AtStart = Main.GroupTree.Nodes.Cast(Of TreeNode)().Select(Function(n) {n.Name, n.Text, n.Checked.ToString()}).Concat(
                Main.ItemList.Items.Cast(Of ListViewItem)().Select(Function(i) {DirectCast(i.Tag, Dictionary(Of String, String))("type.lang"), i.Text, DirectCast(i.Tag, Dictionary(Of String, String))("item.lang"), i.SubItems(1).Text, i.SubItems(2).Text, i.SubItems(3).Text})).Concat(
                {Main.ItemList.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).Concat({Main.lVer.Text, Main.pBanner.BackColor.Name}).ToArray()}).ToList()
            ready.Set()
            Return
        End If
        Dim dialog = forms.LastOrDefault(Function(f) f.Modal AndAlso f IsNot Main)
        If dialog Is Nothing OrElse Answers.Count = 0 Then Return
        Dim reply = Answers.Dequeue()
        Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then
            Dialogs.Add(CStr(text.GetValue(dialog)))
            dialog.GetType().GetMethod(reply.ToString() & "Click", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase).Invoke(dialog, {Nothing, EventArgs.Empty})
        ElseIf TypeOf reply Is Action(Of Form) Then
            CType(reply, Action(Of Form))(dialog)
        ElseIf TypeOf reply Is String Then
            Dialogs.Add(dialog.Text)
            Dim boxes = All(dialog).Where(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
            boxes.First().Text = CStr(reply)
            CType(If(dialog.AcceptButton, All(dialog).OfType(Of Button)().First()), IButtonControl).PerformClick()
        Else
            Dialogs.Add(dialog.Text)
            dialog.DialogResult = CType(reply, DialogResult)
        End If
    End Sub

    Private Shared Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(ExplorerLog)
    End Sub
End Class

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class
