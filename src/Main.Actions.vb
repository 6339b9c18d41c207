' Handles the main form's actions on a list of registry tweaks: checking whether each ticked
' item's registry values already hold their target, writing the targets, restoring original
' values, and wiring tree ticks, menus and themes to those actions. Each list item's Tag is a
' string dictionary whose "reg_values" entry packs one or more records separated by "*". Each
' record's fields are separated by "|": full key path with hive name, value name, target, original
' and kind. Analysis colours each item red-orange or green, and optimising writes only red-orange
' items, so analysis has to run first. Each action writes a summary to lSum, and a
' "letter|count|seconds" tag.
Imports Microsoft.Win32
Imports TSSFL.UIControl
Imports TSSFL.Tools

Partial Public Class Main
    Inherits Form

    Sub tv_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles GroupTree.AfterSelect
        ' Error suppression is on for every run except one whose start path ends in "Debug", where
        ' errors surface as exceptions; the other handlers repeat this guard.
        If Not startPath Like "*Debug" Then On Error Resume Next
        lDescProg.Text = Nosa(e.Node.Name & ".desc")
        If ItemList.Items.Count > 0 Then
            ' Finds the first row whose main text equals the node text exactly: subitems are not
            ' searched, the search starts at index 0, and prefixes do not match.
            Dim lviFind = ItemList.FindItemWithText(e.Node.Text, False, 0, False)
            If Not lviFind Is Nothing Then
                ItemList.BeginUpdate()
                ' All rows are deselected first so that only the found row stays selected; TopItem
                ' then scrolls it to the top.
                For Each lvi As ListViewItem In ItemList.Items : lvi.Selected = False : Next
                lviFind.Selected = True
                ItemList.TopItem = lviFind
                ItemList.EndUpdate()
            End If
        End If
    End Sub

    Private Sub bAnalyse_Click(sender As Object, e As EventArgs) Handles bAnalyse.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim iCount = ItemList.CheckedItems.Count
        If iCount < 1 Then
            MsgBox(Nosa("check_one_item"), MsgBoxStyle.Information)
            Exit Sub
        End If

        SetEnabled(False)
        lSum.Text = String.Empty
        pProgress.Visible = True

        ' Moving the split from 64 to 115 while shrinking it by 51 keeps its bottom edge fixed (64
        ' + H = 115 + H - 51), which frees room above it for the progress panel.
        If MainSplit.Top = 64 Then MainSplit.Top = 115 : MainSplit.Height = MainSplit.Height - 51

        lProgText.Width = 0
        bAnalyse.Tag = "A"
        Dim dStart = Now
        Dim j As Integer
        Dim regValue As String()

        ItemList.BeginUpdate()

        For Each lvi As ListViewItem In ItemList.CheckedItems
            Dim dDeclaration = DirectCast(lvi.Tag, Dictionary(Of String, String))
            Dim regValues = dDeclaration("reg_values").Split("*")

            For Each regs In regValues
                regValue = regs.Split("|")
                ' A missing value reads as the default "". The value is upper-cased and trimmed
                ' before the comparison, so field 2 matches only if it is stored in upper case.
                ' One mismatch marks the whole item as not applied and jumps past the success
                ' marking.
                If Not Registry.GetValue(regValue(0), regValue(1), "").ToString.ToUpper.Trim = regValue(2) Then
                    lvi.SubItems(2).Text = Nosa("no")
                    dDeclaration("current.lang") = "no"
                    lvi.SubItems(2).ForeColor = Color.FromArgb(243, 82, 37)
                    GoTo gone
                End If
            Next
            ' Reached only when every record matched: the item is already applied, so it is
            ' unticked and turned green, and only items that still need work stay ticked.
            lvi.SubItems(2).Text = Nosa("yes")
            dDeclaration("current.lang") = "yes"
            lvi.Checked = False
            lvi.SubItems(2).ForeColor = Color.FromArgb(0, 174, 29)

gone:

            j += 1
            ' Progress is j of iCount: with 4 items and a 400-pixel panel, the first item gives
            ' "25%" and a 100-pixel bar; the width is clamped in case rounding overshoots.
            lProgText.Text = CInt(j / iCount * 100).ToString & "%"
            lProgText.Width = (pProgress.Width / iCount * j)
            If lProgText.Width > pProgress.Width Then lProgText.Width = pProgress.Width

            Application.DoEvents()
        Next
        ItemList.EndUpdate()
        ' The issue count is the number of items still ticked after the loop, that is, those with
        ' at least one mismatched value.
        lSum.Text = Nosa("found2") & Format(ItemList.CheckedItems.Count, "#,0") & " " & Nosa("issues") _
                    & " - " & Nosa("spent2") & GetTimeWithUnit(DateDiff(DateInterval.Second, dStart, Now))

        lSum.Tag = "A|" & ItemList.CheckedItems.Count & "|" & DateDiff(DateInterval.Second, dStart, Now)
        lSum.ForeColor = Color.FromArgb(243, 82, 37)
        Done(bAnalyse)
    End Sub

    Private Sub bOptimize_Click(sender As Object, e As EventArgs) Handles bOptimize.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim iCount = ItemList.CheckedItems.Count
        If iCount < 1 Then
            MsgBox(Nosa("check_one_item"), MsgBoxStyle.Information)
            Exit Sub
        End If

        bOptimize.Tag = "O"

        SetEnabled(False)
        Dim dStart = Now

        ItemList.BeginUpdate()
        ' iCount is reused to count items actually written rather than items ticked.
        iCount = 0

        For Each lvi As ListViewItem In ItemList.CheckedItems
            ' Only items that analysis left red-orange are written; any other ticked item,
            ' including one never analysed, is simply unticked.
            If Not lvi.SubItems(2).ForeColor = Color.FromArgb(243, 82, 37) Then
                lvi.Checked = False
            Else
                Dim dDeclaration = DirectCast(lvi.Tag, Dictionary(Of String, String))
                Dim regValues = dDeclaration("reg_values").Split("*")

                Dim regValue As String()
                Err.Clear()
                For Each regs In regValues
                    regValue = regs.Split("|")
                    ' Writes the target (field 2) as a string when field 4 is "SZ" and as a DWORD
                    ' otherwise; Registry.SetValue creates the key if it does not exist.
                    Registry.SetValue(regValue(0), regValue(1), regValue(2), IIf(regValue(4) = "SZ", RegistryValueKind.String, RegistryValueKind.DWord))
                Next
                ' A write that failed, e.g. a machine-wide value without administrator rights, leaves
                ' the item ticked and not applied.
                If Err.Number <> 0 Then Continue For

                lvi.SubItems(2).Text = Nosa("yes")
                dDeclaration("current.lang") = "yes"
                lvi.Checked = False
                lvi.SubItems(2).ForeColor = Color.FromArgb(0, 174, 29)

                Application.DoEvents()
                iCount += 1
            End If
        Next
        ItemList.EndUpdate()
        ' The reported count is items written, not items that were ticked.
        lSum.Text = Nosa("optimized") & Format(iCount, "#,0") & " " & Nosa("issues") _
                    & " - " & Nosa("spent2") & GetTimeWithUnit(DateDiff(DateInterval.Second, dStart, Now))

        lSum.Tag = "O|" & iCount & "|" & DateDiff(DateInterval.Second, dStart, Now)
        lSum.ForeColor = Color.FromArgb(0, 174, 29)
        Done(bOptimize)
        MsgBox(Nosa("restart"), MsgBoxStyle.Information)
    End Sub

    Private Sub ll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles llExport.LinkClicked, llAll.LinkClicked, llNone.LinkClicked, llRecom.LinkClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Dispatch is by the sender's Name, so the event args are never read; the context-menu
        ' handler relies on this.
        Select Case CType(sender, Control).Name
            Case "llExport"
                WaitPrompt(Nosa("outputting"), Me, lProgress)
                OutputResources()
                AfterPrompt(Me, lProgress)
            Case "llAll"
                ' Only top-level tree nodes are changed; each change raises AfterCheck, which
                ' ticks the matching list rows.
                For Each tnP As TreeNode In GroupTree.Nodes : tnP.Checked = True : Next
            Case "llNone"
                For Each tnP As TreeNode In GroupTree.Nodes : tnP.Checked = False : Next
            Case "llRecom"
                For Each tnP As TreeNode In GroupTree.Nodes : tnP.Checked = True : Next
        End Select
    End Sub

    Private Sub CMS_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsLeft.ItemClicked, cmsRight.ItemClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Both menus are hidden first because either one can raise this handler.
        cmsLeft.Visible = False
        cmsRight.Visible = False
        Select Case e.ClickedItem.Name
            ' Buttons are triggered with PerformClick so that their own handlers, with the same
            ' guards, do the work.
            Case "tsmiAnalyse" : bAnalyse.PerformClick()
            ' Link actions pass an args object with no link, which works because ll_LinkClicked
            ' reads only the sender.
            Case "tsmiRecom" : ll_LinkClicked(llRecom, New LinkLabelLinkClickedEventArgs(Nothing))
            Case "tsmiAll" : ll_LinkClicked(llAll, New LinkLabelLinkClickedEventArgs(Nothing))
            Case "tsmiNone" : ll_LinkClicked(llNone, New LinkLabelLinkClickedEventArgs(Nothing))
            Case "tsmiOptimize" : bOptimize.PerformClick()
            Case "tsmiRestore" : bRestore.PerformClick()
            Case "tsmiExport" : ll_LinkClicked(llExport, New LinkLabelLinkClickedEventArgs(Nothing))
        End Select
    End Sub

    Private Sub tv_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles GroupTree.AfterCheck
        If Not startPath Like "*Debug" Then On Error Resume Next
        ItemList.BeginUpdate()
        Dim lviScroll As ListViewItem
        For Each lvi As ListViewItem In ItemList.Items
            ' Every row whose main text equals the node text follows the node's tick; the first
            ' such row is remembered so it can be scrolled to the top.
            If lvi.Text = e.Node.Text Then
                lvi.Checked = e.Node.Checked
                If lviScroll Is Nothing Then lviScroll = lvi
            End If
        Next
        If Not lviScroll Is Nothing Then ItemList.TopItem = lviScroll
        ItemList.EndUpdate()
    End Sub

    Private Sub SetTheme()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Cleared first so that calling SetTheme again does not hit a duplicate key in Add.
        theme.Clear()
        ' An empty theme setting falls back to "Blue", and the setting itself is updated to that
        ' name.
        If My.Settings.theme.Trim.Length < 1 Then My.Settings.theme = "Blue"
        Select Case My.Settings.theme
            ' Each theme sets two colours: "banner" for the banner, bottom bar, button hover and
            ' progress bar, and "main" for button faces and menu items.
            Case "Gray"
                theme.Add("banner", Color.FromArgb(&H4F, &H4F, &H4F))
                theme.Add("main", Color.FromArgb(&H61, &H61, &H61))
            Case "Blue"
                theme.Add("banner", Color.FromArgb(&H3B, &H4F, &H81))
                theme.Add("main", Color.FromArgb(&H5D, &H6B, &H99))
            Case "Eggplant"
                theme.Add("banner", Color.FromArgb(&H4B, &H46, &H57))
                theme.Add("main", Color.FromArgb(&H88, &H81, &H95))
            Case "139Mail"
                theme.Add("banner", Color.FromArgb(&H59, &H49, &H39))
                theme.Add("main", Color.FromArgb(&H94, &H81, &H68))
        End Select

        pBanner.BackColor = theme("banner")
        pBottom.BackColor = theme("banner")
        bAnalyse.BackColor = theme("main")
        bAnalyse.FlatAppearance.MouseOverBackColor = theme("banner")
        bOptimize.BackColor = theme("main")
        bOptimize.FlatAppearance.MouseOverBackColor = theme("banner")
        bRestore.BackColor = theme("main")
        bRestore.FlatAppearance.MouseOverBackColor = theme("banner")
        lProgText.BackColor = theme("banner")

        Dim cms As ContextMenuStrip, item As ToolStripMenuItem
        ' Every ContextMenuStrip among the form's components gets a renderer built from the banner
        ' colour; menus whose Text is "THEMES" keep their own item colours.
        For Each c In components.Components
            If TypeOf c Is ContextMenuStrip Then
                cms = c
                cms.Renderer = New CMSMouseOverColorRenderer(theme("banner"))
                If cms.Text <> "THEMES" Then
                    For Each iP In cms.Items
                        If TypeOf iP Is ToolStripMenuItem Then
                            item = iP
                            item.BackColor = theme("main")
                            item.ForeColor = Color.White
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub bRestore_Click(sender As Object, e As EventArgs) Handles bRestore.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim iCount = ItemList.CheckedItems.Count
        If iCount < 1 Then
            MsgBox(Nosa("check_one_item"), MsgBoxStyle.Information)
            Exit Sub
        End If

        If MsgBox(Nosa("op_restore"), MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore) <> MsgBoxResult.Yes Then Exit Sub

        bRestore.Tag = "R"

        SetEnabled(False)
        pProgress.Visible = True

        ' The list is moved down only while it still sits at 64, so the progress panel does not
        ' push it down twice.
        If MainSplit.Top = 64 Then MainSplit.Top = 115 : MainSplit.Height = MainSplit.Height - 51

        Dim dStart = Now

        ItemList.BeginUpdate()

        For Each lvi As ListViewItem In ItemList.CheckedItems
            Dim dDeclaration = DirectCast(lvi.Tag, Dictionary(Of String, String))
            Dim regValues = dDeclaration("reg_values").Split("*")

            Dim regValue As String(), differs = False
            For Each regs In regValues
                regValue = regs.Split("|")
                ' An empty original (field 3) means the value did not exist before, so restoring
                ' deletes it. Only HKEY_CURRENT_USER and HKEY_LOCAL_MACHINE paths are handled: the
                ' hive prefix is stripped and the subkey is opened writable.
                If regValue(3).Length < 1 Then
                    If regValue(0) Like "HKEY_CURRENT_USER*" Then
                        Dim regSk = Registry.CurrentUser.OpenSubKey(regValue(0).Replace("HKEY_CURRENT_USER\", ""), True)
                        regSk.DeleteValue(regValue(1))
                        regSk.Close()
                    ElseIf regValue(0) Like "HKEY_LOCAL_MACHINE*" Then
                        Dim regSk = Registry.LocalMachine.OpenSubKey(regValue(0).Replace("HKEY_LOCAL_MACHINE\", ""), True)
                        regSk.DeleteValue(regValue(1))
                        regSk.Close()
                    End If
                Else
                    ' Otherwise the original value is written back, using the same SZ-or-DWORD
                    ' rule as optimising.
                    Registry.SetValue(regValue(0), regValue(1), regValue(3), IIf(regValue(4) = "SZ", RegistryValueKind.String, RegistryValueKind.DWord))
                End If
                ' When target and original differ the item is shown as not applied after
                ' restoring, once all its fields are restored.
                If regValue(2) <> regValue(3) Then
                    lvi.SubItems(2).Text = Nosa("no")
                    dDeclaration("current.lang") = "no"
                    lvi.SubItems(2).ForeColor = Color.FromArgb(243, 82, 37)
                    differs = True
                End If
            Next
            ' An item whose target equals its original in every record is shown as applied and
            ' unticked.
            If differs Then GoTo gone

            lvi.SubItems(2).Text = Nosa("yes")
            dDeclaration("current.lang") = "yes"
            lvi.Checked = False
            lvi.SubItems(2).ForeColor = Color.FromArgb(0, 174, 29)
gone:
            Application.DoEvents()
        Next
        ItemList.EndUpdate()
        ' The count is the number of items ticked when the action started, whether or not every
        ' one of their values was restored.
        lSum.Text = Nosa("restored") & Format(iCount, "#,0") & " " & Nosa("items1") _
                    & " - " & Nosa("spent2") & GetTimeWithUnit(DateDiff(DateInterval.Second, dStart, Now))

        lSum.Tag = "R|" & iCount & "|" & DateDiff(DateInterval.Second, dStart, Now)
        lSum.ForeColor = Color.FromArgb(243, 82, 37)
        Done(bRestore)
        MsgBox(Nosa("restart"), MsgBoxStyle.Information)
    End Sub

End Class
