' Export to file through the program's own Export link, with the save dialog, the separator
' prompt and the closing question answered as a user would.
<Collection("App")>
Public Class ExportTests
    Private ReadOnly fx As AppFixture
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "export-" & Guid.NewGuid().ToString("N"))

    Public Sub New(fx As AppFixture)
        Me.fx = fx
        fx.Answers.Clear()
        Directory.CreateDirectory(folder)
    End Sub

    ''' <summary>
    ''' Queues the save path first and then the given answers in the order the dialogs appear, then
    ''' clicks Export. It checks that every queued answer was used and reads the written file back.
    ''' A name ending in .xls is read with an x added, so list.xls is read as list.xlsx.
    ''' </summary>
    Private Function Export(name As String, ParamArray answers As Object()) As String()
        fx.Answers.Enqueue(Path.Combine(folder, name))
        For Each a In answers : fx.Answers.Enqueue(a) : Next
        fx.Click(fx.Main.llExport)
        Assert.Empty(fx.Answers)
        Return File.ReadAllLines(Path.Combine(folder, If(name.EndsWith(".xls"), name & "x", name)))
    End Function

    ''' <summary>
    ''' Builds the expected lines from the list itself. The first row is the trimmed column titles,
    ''' then comes one row per item made of its subitem texts. Each field is wrapped in quote and
    ''' joined by separator, so "," with a double quote gives "a","b".
    ''' </summary>
    Private Function Expected(separator As String, quote As String) As String()
        Return fx.Run(Function() {fx.Main.ItemList.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text.Trim())}.Concat(
            fx.Main.ItemList.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).
            Select(Function(r) String.Join(separator, r.Select(Function(t) quote & t & quote))).ToArray())
    End Function

    <Fact>
    Public Sub Export_writes_the_header_and_every_row_tab_separated_to_a_txt_file_and_shows_it()
        Dim lines = Export("list.txt", DialogResult.Yes)
        ' 39 lines are the header plus the 38 items.
        Assert.Equal(39, lines.Length)
        Assert.Equal(Expected(vbTab, ""), lines)
        Assert.Equal("Export finished. View the result?", fx.Dialogs.Last())
        ' The Yes answer to the closing question opens the file's folder with /select, followed by
        ' the file's full path.
        Assert.Equal({"/select," & Path.Combine(folder, "list.txt")}, fx.Opened())
    End Sub

    <Fact>
    Public Sub A_file_that_cannot_be_written_is_reported_and_not_offered_for_viewing()
        ' The path answers the save dialog and OK closes the error message that the failed write
        ' brings up.
        fx.Answers.Enqueue(Path.Combine(folder, "list.txt"))
        fx.Answers.Enqueue(DialogResult.OK)
        AppFixture.Locked(folder, Sub() fx.Click(fx.Main.llExport))
        Assert.Empty(fx.Answers)
        Assert.Equal("The list could not be saved to the file:" & vbCrLf & Path.Combine(folder, "list.txt"), fx.Dialogs.Last())
    End Sub

    <Fact>
    Public Sub A_csv_file_quotes_every_field()
        Assert.Equal(Expected(",", """"), Export("list.csv", DialogResult.No))
    End Sub

    <Fact>
    Public Sub Another_extension_asks_for_the_separator_again_until_one_is_given_and_takes_Tab_for_a_tab()
        ' The empty answer is rejected and the separator is asked for again; {tab} is taken as a
        ' tab character, so the output matches the tab-separated form.
        Assert.Equal(Expected(vbTab, ""), Export("list.dat", "", "{tab}", DialogResult.No))
        Assert.Equal(Expected(";", ""), Export("list2.dat", ";", DialogResult.No))
    End Sub

    <Fact>
    Public Sub An_xls_file_goes_through_Excel_and_is_saved_as_xlsx()
        Assert.Equal(Expected(vbTab, ""), Export("list.xls", DialogResult.No))
    End Sub
End Class
