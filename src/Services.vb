' These are helpers shared by the main window. Nosa looks up display text by key, and the other
' routines use it to build their messages. Most routines skip runtime errors unless startPath ends
' in "Debug", so errors are only raised in debug runs. WaitPrompt and AfterPrompt are used as a
' pair around a long task: the first disables a form and shows a centred label, and the second
' restores both. The rest check a web address for a newer version, export Main.ItemList to an
' Excel workbook or a delimited text file, and switch Main's controls when an operation ends.
Imports System.IO
Imports TSSFL.Utility

Module Services
    Function Nosa(ByVal entry As String) As String
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The key is lowercased before the lookup. A key with no element is returned unchanged, so
        ' a missing translation still shows something readable.
        If LanguageElement(entry.ToLower) IsNot Nothing Then Return LanguageElement(entry.ToLower).getAttribute("text") Else Return entry
    End Function
    Sub WaitPrompt(ByVal prompt As String, ByRef f As Form, ByRef l As Label)
        If Not startPath Like "*Debug" Then On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        f.Enabled = False
        l.Visible = True
        l.Text = prompt
        ' The label is centred after its text is set, so its final width is used. The halves come
        ' from "/" as Doubles and are converted to Integer for Point.
        l.Location = New Point((f.ClientSize.Width - l.Width) / 2, (f.ClientSize.Height - l.Height) / 2)
        l.BringToFront()
        f.Refresh()
    End Sub
    ''' <summary>
    ''' The cursor, label and form are put back to their state from before WaitPrompt.
    ''' </summary>
    Sub AfterPrompt(ByRef f As Form, ByRef l As Label)
        If Not startPath Like "*Debug" Then On Error Resume Next
        Cursor.Current = Cursors.Default
        l.Visible = False
        f.Enabled = True
    End Sub
    Sub CheckLatestVer(Optional ByVal bground As Boolean = False)
        Dim uS As String = String.Empty
        Dim wc As Net.WebClient = New Net.WebClient
        Dim errStr As String = Nosa("cannot_connect") & vbCrLf & vbCrLf & Nosa("set_proxy")
        ' The news label is hidden first, so a notice from an earlier check does not stay up when
        ' this check finds nothing. In background mode every failure is silent.
        If bground Then Main.lNews.Visible = False
        Try
            uS = wc.DownloadString(My.Settings.u_ver)
            ' A reply of 3 to 9 characters is treated as a version string. Any other length is
            ' handled like a connection failure.
            If uS.Length > 2 AndAlso uS.Length < 10 Then
                ' Any reply other than MAIN_VER counts as a new version, because the strings are only
                ' compared for equality.
                If uS <> MAIN_VER Then
                    If bground Then
                        Main.lNews.Text = Nosa("new_ver") & "v" & uS
                        Main.lNews.Visible = True
                        ' The Tag "ShowHis" marks what a click on the label should do.
                        Main.lNews.Tag = "ShowHis"
                    Else
                        ' If the user chooses OK, the update page for the current language opens,
                        ' then the installer address opens, and then the application exits.
                        If MsgBox(Nosa("new_ver_found"), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Ok Then
                            Select Case My.Settings.lang
                                Case "sc"
                                    OpenRes(My.Settings.u_updates_sc)
                                Case "tc"
                                    OpenRes(My.Settings.u_updates_tc)
                                Case Else
                                    OpenRes(My.Settings.u_updates)
                            End Select
                            OpenRes(My.Settings.u_installer)
                            Application.Exit()
                        End If
                    End If
                Else
                    If Not bground Then MsgBox(Nosa("no_new_ver"), MsgBoxStyle.Information)
                End If
            Else
                If Not bground Then MsgBox(errStr, MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            If Not bground Then MsgBox(errStr, MsgBoxStyle.Exclamation)
        Finally
            wc.Dispose()
        End Try
    End Sub
    Sub ReloadInterfacesWithLang()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' About is disposed and cleared so that it is built again in the new language. Main
        ' reloads its text in place.
        About.Dispose()
        About = Nothing
        Main.LoadLangText()
    End Sub
    Sub OpenRes(ByVal uri As String)
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The address is wrapped in quotes so that a path with spaces reaches explorer as one
        ' argument. Style 1 opens the window normally with focus.
        Shell("explorer " & Chr(34) & uri & Chr(34), 1)
    End Sub
    Function GetTimeWithUnit(ByVal seconds As Long) As String
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim _tmpstr As String = String.Empty
        ' Zero and negative values fall into this branch. For example, 45 gives "45" followed by
        ' the did_time2 text, and 60 to 62 give the did_time3 text alone.
        If seconds < 1 Then
            _tmpstr = seconds & Nosa("did_time2")
        ElseIf seconds < 2 Then
            _tmpstr = seconds & Nosa("did_time")
        ElseIf seconds < 60 Then
            _tmpstr = seconds & Nosa("did_time2")
        ElseIf seconds < 63 Then
            _tmpstr = Nosa("did_time3")
        Else
            ' From 63 seconds on, the value is shown in minutes with one decimal. For example, 90
            ' gives "1.5" followed by the did_time4 text.
            _tmpstr = Format(seconds / 60, "#.#") & Nosa("did_time4")
        End If
        Return _tmpstr
    End Function
    Sub OutputResources()
        ' Unlike the other helpers, every error here is skipped in all builds, so Kill on a
        ' missing file just continues; a failed write is reported at the end.
        On Error Resume Next
        Dim _fileName As String = String.Empty
        Dim sD As SaveFileDialog = New SaveFileDialog
        sD.Filter = Nosa("ams_filter")
        ' The suggested file name carries today's date. The chosen extension decides the output
        ' format below.
        sD.FileName = "WESO_Result_" & Format(Now, "yyyyMMdd")
        Select Case sD.ShowDialog
            Case DialogResult.OK, DialogResult.Yes
                _fileName = sD.FileName
                Dim excelApp As Object
                Dim row As Integer
                Dim column As Integer
                Dim lastColumn As Integer = Main.ItemList.Columns.Count - 1

                ' Any old file is deleted first. If it is still there, for example because it is
                ' open elsewhere, the output goes to a "new-copy-" file in the same folder.
                Kill(_fileName)
                If FileIO.FileSystem.FileExists(_fileName) Then
                    Dim newF As String = Path.GetDirectoryName(_fileName) & "\new-copy-" & Path.GetFileName(_fileName)
                    MsgBox(Nosa("in_use1") & vbCrLf & newF, MsgBoxStyle.Information)
                    _fileName = newF
                End If
                ' Kill on a file that is not there leaves an error; only errors of the writing below
                ' count.
                Err.Clear()
                If Right(_fileName, 4).ToLower = ".xls" OrElse Right(_fileName, 5).ToLower = ".xlsx" Then
                    ' Excel is late-bound through COM. If it cannot be created, the error is
                    ' skipped and excelApp stays Nothing, which is caught just below.
                    excelApp = CreateObject("Excel.Application", "")
                    If excelApp Is Nothing Then
                        MsgBox(Nosa("excel"), MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    excelApp.Workbooks.Add()
                    Dim xSheet As Object = excelApp.Worksheets(1)
                    xSheet.Cells.Select()
                    ' Every cell is set to the text format "@", so values such as leading-zero
                    ' numbers are stored as written.
                    excelApp.Selection.NumberFormatLocal = "@"
                    For column = 0 To lastColumn
                        xSheet.Cells(1, column + 1) = Main.ItemList.Columns(column).Text.Trim
                    Next
                    row = 2
                    For Each item As ListViewItem In Main.ItemList.Items
                        For column = 0 To lastColumn
                            xSheet.Cells(row, column + 1) = item.SubItems(column).Text
                        Next
                        row += 1
                    Next
                    With excelApp
                        .Cells.Font.Name = "Verdana"
                        .Cells.Font.Size = 12
                        ' The last column letter comes from Chr(64 + count); e.g. 5 columns
                        ' (lastColumn = 4) give "A:E".
                        xSheet.Columns("A:" & Chr(64 + lastColumn + 1)).EntireColumn.AutoFit()
                        ' The major version is read from Excel's Version string. For example,
                        ' "16.0" gives 16, which is 12 or more, so the workbook is saved as
                        ' ".xlsx" and a ".xls" name gets an "x" added. On older versions a ".xlsx"
                        ' name loses its last character and becomes ".xls".
                        If CDec(excelApp.Version.ToString.Split(New Char() {"."})(0)) >= 12 Then
                            If Right(_fileName, 5).ToLower <> ".xlsx" Then
                                _fileName &= "x"
                            End If
                        Else
                            If Right(_fileName, 4).ToLower <> ".xls" Then
                                _fileName = Left(_fileName, _fileName.Length - 1)
                            End If
                        End If
                        .ActiveWorkbook.SaveAs(_fileName)
                        ' Excel is closed after saving, so no hidden instance is left running.
                        .Quit()
                    End With
                Else
                    Dim fs As StreamWriter = New StreamWriter(_fileName, False, System.Text.Encoding.UTF8)
                    Dim seps As String = String.Empty
                    ' ".txt" files are tab-separated and ".csv" files are comma-separated. Any
                    ' other extension asks the user for a separator.
                    If Right(_fileName, 4).ToLower = ".txt" Then
                        seps = vbTab
                    ElseIf Right(_fileName, 4).ToLower = ".csv" Then
                        seps = ","
                    Else
                        ' An empty reply, which is also what Cancel returns, repeats the prompt.
                        ' The separator therefore always has at least one character.
                        Do
                            seps = InputBox(Nosa("separator_common"), , "{Tab}")
                        Loop Until seps.Length > 0
                        If seps.ToLower = "{tab}" Then seps = vbTab
                    End If
                    Dim ts As String = String.Empty
                    For column = 0 To lastColumn
                        ' Fields are quoted only when the separator is a comma, with their own quotes
                        ' doubled.
                        ts &= IIf(seps = ",", Chr(34) & Main.ItemList.Columns(column).Text.Trim.Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34), Main.ItemList.Columns(column).Text.Trim) & seps
                    Next
                    ' The trailing separator is cut by its own length, so separators of several
                    ' characters work too. For example, with "," the text "A,B," becomes "A,B".
                    ts = ts.Substring(0, ts.Length - seps.Length)
                    fs.WriteLine(ts)
                    For Each item As ListViewItem In Main.ItemList.Items
                        ts = String.Empty
                        For column = 0 To lastColumn
                            ts &= IIf(seps = ",", Chr(34) & item.SubItems(column).Text.Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34), item.SubItems(column).Text) & seps
                        Next
                        ts = ts.Substring(0, ts.Length - seps.Length)
                        fs.WriteLine(ts)
                    Next
                    fs.Close()
                End If
                ' A file that could not be written, e.g. in a locked folder, is reported instead of
                ' offered for viewing.
                If Err.Number <> 0 Then MsgBox(Nosa("cannot_save") & vbCrLf & _fileName, MsgBoxStyle.Exclamation) : Exit Sub
                If MsgBox(Nosa("view_res"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then _
                    TFile.ExecFileFolder(_fileName)
        End Select
    End Sub
    ''' <summary>
    ''' These controls are switched together. Done calls this with True to unlock the window after
    ''' an operation.
    ''' </summary>
    Sub SetEnabled(ByVal enabled As Boolean)
        If Not startPath Like "*Debug" Then On Error Resume Next
        With Main
            .pBottom.Enabled = enabled
            .GroupTree.Enabled = enabled
            .bOptimize.Enabled = enabled
            .llRecom.Enabled = enabled
            .llAll.Enabled = enabled
            .llNone.Enabled = enabled
            .llExport.Enabled = enabled
            .bAnalyse.Enabled = enabled
            .bRestore.Enabled = enabled
            .ItemList.Enabled = enabled
        End With
    End Sub
    ''' <summary>
    ''' The progress label is stretched to the full bar and the button's Tag is set to "F". The
    ''' controls are then re-enabled, the list is sorted, and the finishing sound is played from
    ''' startPath.
    ''' </summary>
    Sub Done(ByRef b As Button)
        If Not startPath Like "*Debug" Then On Error Resume Next
        With Main
            .lProgText.Width = .pProgress.Width
            .lProgText.Text = "100%"
            b.Tag = "F"
            SetEnabled(True)
            .ItemList.Sort()
            .lDescProg.Text = Nosa("done")
            .tsmiOptimize.Enabled = True
            My.Computer.Audio.Play(startPath & "\sounds\finished.wav")
        End With
    End Sub
End Module
