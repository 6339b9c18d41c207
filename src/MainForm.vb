' Runs the main window: it fills in translated text, lays out controls by hand and handles the
' help, theme, sort and news-timer events. Me_Load registers the context menus, applies the theme,
' loads the icons, positions the window and then calls LoadLangText. LoadLangText ends by calling
' Me_Resize, so new text widths feed straight into the layout. Each handler turns on On Error
' Resume Next unless Declarer.startPath ends in "Debug"; otherwise a failing statement is skipped
' and the next one runs.
Imports System.Runtime.InteropServices
Imports TSSFL.UIControl

Partial Public Class Main
    Inherits Form

    ''' <summary>
    ''' Reapplies every UI string through Services.Nosa, so it can run again after a language
    ''' change. It uses AccessibleDescription as the text key and AccessibleName as the tooltip key.
    ''' Only top-level controls and the direct children of Panels are covered, so controls nested
    ''' deeper than that keep their text.
    ''' </summary>
    Public Sub LoadLangText()

        ' Outside a path ending in "Debug", a missing key or bad tag only skips the failing
        ' statement and does not stop the whole refresh.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next


        lVer.Text = Services.Nosa("version") & MAIN_VER & " (" & Services.Nosa("build") & BUILD_VER & ")"

        Dim cms As ContextMenuStrip
        Dim tsmi As ToolStripMenuItem

        For Each ctlO As Control In Me.Controls
            If ctlO.AccessibleDescription IsNot Nothing AndAlso ctlO.AccessibleDescription.Length > 0 Then
                ctlO.Text = Services.Nosa(ctlO.AccessibleDescription)
            End If

            If ctlO.AccessibleName IsNot Nothing AndAlso ctlO.AccessibleName.Length > 0 Then tt.SetToolTip(ctlO, Services.Nosa(ctlO.AccessibleName))
            If TypeOf ctlO Is Panel Then
                For Each ctlI As Control In ctlO.Controls
                    If ctlI.AccessibleDescription IsNot Nothing AndAlso ctlI.AccessibleDescription.Length > 0 Then
                        ctlI.Text = Services.Nosa(ctlI.AccessibleDescription)
                    End If
                    If ctlI.AccessibleName IsNot Nothing AndAlso ctlI.AccessibleName.Length > 0 Then tt.SetToolTip(ctlI, Services.Nosa(ctlI.AccessibleName))
                Next
            End If
        Next
        ' Menu items are found through components, which is why Me_Load adds each menu there
        ' first. Only the top-level ToolStripMenuItems of each menu are translated, not their
        ' submenus.
        For Each obj As Object In components.Components
            If TypeOf obj Is ContextMenuStrip Then
                cms = CType(obj, ContextMenuStrip)
                For Each itemO As Object In cms.Items
                    If TypeOf itemO Is ToolStripMenuItem Then
                        tsmi = CType(itemO, ToolStripMenuItem)
                        If tsmi.AccessibleDescription IsNot Nothing AndAlso tsmi.AccessibleDescription.Length > 0 Then tsmi.Text = Services.Nosa(tsmi.AccessibleDescription)
                    End If
                Next
            End If
        Next

        tsmiAbout.Text = Services.Nosa("about") & "WinExt® System Optimizer"

        For Each tn As TreeNode In GroupTree.Nodes
            tn.Text = Services.Nosa(tn.Name)
        Next

        ' Each row's Tag holds the language keys for its columns. A missing key leaves that cell's
        ' current text as it is. BeginUpdate/EndUpdate keeps the list from repainting once for
        ' each cell.
        ItemList.BeginUpdate()
        For Each lvi As ListViewItem In ItemList.Items
            Dim dStr As Dictionary(Of String, String) = DirectCast(lvi.Tag, Dictionary(Of String, String))
            If dStr.ContainsKey("type.lang") Then lvi.Text = Services.Nosa(dStr("type.lang"))
            If dStr.ContainsKey("item.lang") Then lvi.SubItems(1).Text = Services.Nosa(dStr("item.lang"))
            If dStr.ContainsKey("current.lang") Then lvi.SubItems(2).Text = Services.Nosa(dStr("current.lang"))
            If dStr.ContainsKey("optimum.lang") Then lvi.SubItems(3).Text = Services.Nosa(dStr("optimum.lang"))
        Next
        chType.Text = Services.Nosa("type")
        chItem.Text = Services.Nosa("item")
        chCurrent.Text = Services.Nosa("current")
        chOptimum.Text = Services.Nosa("optimum")
        ItemList.EndUpdate()

        ' lSum.Tag holds "kind|count|time". Kind A, O or R picks the prefix and unit, part 1 is
        ' the count and part 2 goes to GetTimeWithUnit. For example, "A|1234|5000" shows the count
        ' as "1,234". An empty summary, or any other kind, is left alone.
        If lSum.Text.Length > 0 Then
            If lSum.Tag.ToString.Split("|"c)(0) = "A" Then
                lSum.Text = Services.Nosa("found2") & Format(CInt(lSum.Tag.ToString.Split("|"c)(1)), "#,0") & " " & Services.Nosa("issues") & " - " & Services.Nosa("spent2") & Services.GetTimeWithUnit(CLng(lSum.Tag.ToString.Split("|"c)(2)))
            ElseIf lSum.Tag.ToString.Split("|"c)(0) = "O" Then
                lSum.Text = Services.Nosa("optimized") & Format(CInt(lSum.Tag.ToString.Split("|"c)(1)), "#,0") & " " & Services.Nosa("issues") & " - " & Services.Nosa("spent2") & Services.GetTimeWithUnit(CLng(lSum.Tag.ToString.Split("|"c)(2)))
            ElseIf lSum.Tag.ToString.Split("|"c)(0) = "R" Then
                lSum.Text = Services.Nosa("restored") & Format(CInt(lSum.Tag.ToString.Split("|"c)(1)), "#,0") & " " & Services.Nosa("items1") & " - " & Services.Nosa("spent2") & Services.GetTimeWithUnit(CLng(lSum.Tag.ToString.Split("|"c)(2)))
            End If
        End If

        ' Re-runs the tree selection handler for the current node so whatever it fills in is
        ' rebuilt with the new texts.
        tv_AfterSelect(GroupTree, New TreeViewEventArgs(GroupTree.SelectedNode))

        lWinExt.Text = "# " & Services.Nosa(lWinExt.AccessibleDescription) & " #"
        lDonate.Text = "# " & Services.Nosa(lDonate.AccessibleDescription) & " #"
        ' Both labels are right-aligned 9 pixels left of lThemes. Their widths change with the new
        ' text, so their Left is recomputed here.
        lWinExt.Left = lThemes.Left - 9 - lWinExt.Width
        lDonate.Left = lThemes.Left - 9 - lDonate.Width


        ' The menu is cleared and rebuilt on every call, so repeated calls do not add duplicates,
        ' and no item keeps an old check mark. A "-" entry becomes a separator rather than a menu
        ' item, so the TypeOf checks below skip it.
        With cmsLangs
            .Items.Clear()
            .Items.Add("Deutsch")
            .Items.Add("English")
            .Items.Add("Français")
            .Items.Add("Italiano")
            .Items.Add("Polski")
            .Items.Add("Português (Brasil)")
            .Items.Add("Slovenščina")
            .Items.Add("Suomi")
            .Items.Add("Türkçe")
            .Items.Add("Русский")
            .Items.Add("العربية")
            .Items.Add("한국어")
            .Items.Add("简体中文")
            .Items.Add("繁體中文")
            .Items.Add("-")
            .Items.Add(Services.Nosa("translate"))
            For Each fI As Object In cmsLangs.Items
                If TypeOf fI Is ToolStripMenuItem Then
                    tsmi = CType(fI, ToolStripMenuItem)
                    tsmi.BackColor = theme("main")
                    tsmi.ForeColor = Color.White
                End If
            Next
        End With
        Dim isChecked As Boolean
        For Each fI As Object In cmsLangs.Items
            If TypeOf fI Is ToolStripMenuItem Then
                tsmi = CType(fI, ToolStripMenuItem)
                ' AndAlso binds tighter than OrElse, so each settings code pairs only with its own
                ' item text. The first match is checked and the loop ends.
                If My.Settings.lang = "en" AndAlso tsmi.Text = "English" OrElse My.Settings.lang = "fr" AndAlso tsmi.Text = "Français" OrElse My.Settings.lang = "ru" AndAlso tsmi.Text = "Русский" OrElse My.Settings.lang = "it" AndAlso tsmi.Text = "Italiano" OrElse My.Settings.lang = "pl" AndAlso tsmi.Text = "Polski" OrElse My.Settings.lang = "fi" AndAlso tsmi.Text = "Suomi" OrElse My.Settings.lang = "ko" AndAlso tsmi.Text = "한국어" OrElse My.Settings.lang = "tr" AndAlso tsmi.Text = "Türkçe" OrElse My.Settings.lang = "de" AndAlso tsmi.Text = "Deutsch" OrElse My.Settings.lang = "pt_br" AndAlso tsmi.Text = "Português (Brasil)" OrElse My.Settings.lang = "sc" AndAlso tsmi.Text = "简体中文" OrElse My.Settings.lang = "ar" AndAlso tsmi.Text = "العربية" OrElse My.Settings.lang = "sl" AndAlso tsmi.Text = "Slovenščina" OrElse My.Settings.lang = "tc" AndAlso tsmi.Text = "繁體中文" Then
                    tsmi.Checked = True
                    isChecked = True
                    Exit For
                End If
            End If
        Next
        ' An unknown or empty language setting falls back to checking English.
        If Not isChecked Then
            For Each fI As Object In cmsLangs.Items
                If TypeOf fI Is ToolStripMenuItem Then
                    tsmi = CType(fI, ToolStripMenuItem)
                    If tsmi.Text = "English" Then
                        tsmi.Checked = True
                        Exit For
                    End If
                End If
            Next
        End If

        ' Runs the layout again because label widths have just changed.
        Me_Resize(Me, New EventArgs)

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' The language and theme code find the menus in components, where Mono's
        ' ContextMenuStrip(container) does not put them; Add leaves a menu already there alone.
        For Each cms In {cmsLangs, cmsHelp, cmsThemes, cmsLeft, cmsRight} : components.Add(cms) : Next

        SetTheme()

        ' The order of these Adds sets each image's index in IconList, so inserting one shifts
        ' every later index.
        IconList.Images.Add(My.Resources.onoff16)
        IconList.Images.Add(My.Resources.stability16)
        IconList.Images.Add(My.Resources.win16)
        IconList.Images.Add(My.Resources.ui16)
        IconList.Images.Add(My.Resources.network16_0)
        IconList.Images.Add(My.Resources.ssd16)

        ' Places the window 0.382 of the spare space from the left and top of the primary working
        ' area. For example, width 1920 and form width 800 give (1120 × 0.382) = 427.84, which
        ' rounds to 428.
        Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) * 0.382)
        Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) * 0.382)
        LoadLangText()

    End Sub

    ''' <summary>
    ''' Positions controls by hand from the client size. Order matters because later controls are
    ''' placed from earlier ones, and LoadLangText also calls this handler after text changes.
    ''' </summary>
    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        pBottom.Top = ClientSize.Height - pBottom.Height
        ' The split takes whatever height is left after the bottom panel, the row of buttons and
        ' the description label. The description label and buttons are then stacked under it with
        ' 9-pixel gaps.
        MainSplit.Size = New Size(ClientSize.Width - 2, ClientSize.Height - pBottom.Height - MainSplit.Top - 27 - bAnalyse.Height - lDescProg.Height)
        lCompLogo.Left = ClientSize.Width - lCompLogo.Width

        lDescProg.Top = MainSplit.Top + MainSplit.Height + 9
        lDescProg.Width = ClientSize.Width - lDescProg.Left

        bAnalyse.Top = lDescProg.Top + lDescProg.Height + 9
        bOptimize.Top = bAnalyse.Top
        bRestore.Top = bAnalyse.Top
        ' Vertically centres the link labels on the button row. For example, a button height of 30
        ' and a label height of 14 give an offset of 8.
        llRecom.Top = CInt(bAnalyse.Top + (bAnalyse.Height - llRecom.Height) / 2)
        llAll.Top = llRecom.Top
        llNone.Top = llRecom.Top
        llExport.Top = llRecom.Top

        bRestore.Left = ClientSize.Width - 9 - bRestore.Width
        bOptimize.Left = bRestore.Left - 9 - bOptimize.Width
        llRecom.Left = bAnalyse.Left + bAnalyse.Width + 9
        llAll.Left = llRecom.Left + llRecom.Width + 9
        llNone.Left = llAll.Left + llAll.Width + 9
        llExport.Left = bOptimize.Left - 9 - llExport.Width

        MainSplit.Panel2MinSize = 260

        pProgress.Width = ClientSize.Width - 9 - pProgress.Left
        ' The bar's width is its percentage of pProgress. For example, a width of 500 and the text
        ' "40%" give 500 / 100 × 40 = 200.
        lProgText.Width = CInt(pProgress.Width / 100 * CInt(lProgText.Text.Replace("%", "")))

        ' The header labels chain from right to left with 9-pixel gaps, so each one must be placed
        ' after its right-hand neighbour.
        lMenu.Left = ClientSize.Width - 9 - lMenu.Width
        lTwitter.Left = lMenu.Left - 9 - lTwitter.Width
        lFB.Left = lTwitter.Left - 9 - lFB.Width
        lLang.Left = lFB.Left - 9 - lLang.Width
        lThemes.Left = lLang.Left - 9 - lThemes.Width
        lWinExt.Left = lThemes.Left - 9 - lWinExt.Width
        lDonate.Left = lThemes.Left - 9 - lDonate.Width

    End Sub

    Private Sub Me_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' F1 goes through the help menu handler with tsmiHelp, so it picks the same
        ' language-specific page as the menu does.
        If e.KeyCode = Keys.F1 Then       ' F1 Key Pressed - Help
            cmsHelp_ItemClicked(tsmiHelp, New ToolStripItemClickedEventArgs(tsmiHelp))
        ElseIf e.KeyCode = Keys.F5 Then   ' F5 Key Pressed - Analyze
            bAnalyse.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Sorting is one setting for the whole list, not for each column. Clicking a different column
    ''' therefore flips the direction left by the previous click. The first click, when Sorting is
    ''' None, sorts ascending.
    ''' </summary>
    Private Sub tlv_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ItemList.ColumnClick

        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        Dim lvtemp As TListView = CType(sender, TListView)

        ' Strips the arrow from every header so that only the clicked column shows one.
        For Each cH As ColumnHeader In lvtemp.Columns
            cH.Text = cH.Text.Replace(" ▼", "").Replace(" ▲", "")
        Next

        If lvtemp.Sorting = SortOrder.Ascending Then
            lvtemp.Sorting = SortOrder.Descending
            lvtemp.Columns(e.Column).Text &= " ▼"
        Else
            lvtemp.Sorting = SortOrder.Ascending
            lvtemp.Columns(e.Column).Text &= " ▲"
        End If

        ' Assigning a new comparer makes the ListView re-sort at once, using the clicked column
        ' index and the direction just chosen.
        lvtemp.ListViewItemSorter = New ListViewItemComparer(e.Column, lvtemp.Sorting)

    End Sub

    Private Sub cmsHelp_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsHelp.ItemClicked

        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' Hides the menu before opening a page or dialog so it does not stay on screen behind it.
        cmsHelp.Visible = False

        ' Dispatches on the item's Name, not its Text, so this works whatever language is showing.
        ' Each case picks a URL setting for the current language code, and languages without their
        ' own page use the default setting.
        Select Case e.ClickedItem.Name
            Case "tsmiHelp"
                Select Case My.Settings.lang
                    Case "sc"
                        Services.OpenRes(My.Settings.u_usage_sc)
                    Case "tc"
                        Services.OpenRes(My.Settings.u_usage_tc)
                    Case Else
                        Services.OpenRes(My.Settings.u_usage)
                End Select
            Case "tsmiNew"
                Select Case My.Settings.lang
                    Case "sc"
                        Services.OpenRes(My.Settings.u_updates_sc)
                    Case "tc"
                        Services.OpenRes(My.Settings.u_updates_tc)
                    Case Else
                        Services.OpenRes(My.Settings.u_updates)
                End Select
            Case "tsmiSupport"
                Select Case My.Settings.lang
                    Case "de"
                        Services.OpenRes(My.Settings.u_support_de)
                    Case "fr"
                        Services.OpenRes(My.Settings.u_support_fr)
                    Case "sc"
                        Services.OpenRes(My.Settings.u_support_sc)
                    Case "tc"
                        Services.OpenRes(My.Settings.u_support_tc)
                    Case Else
                        Services.OpenRes(My.Settings.u_support)
                End Select
            Case "tsmiHome"
                Select Case My.Settings.lang
                    Case "sc"
                        Services.OpenRes(My.Settings.u_home_sc)
                    Case "tc"
                        Services.OpenRes(My.Settings.u_home_tc)
                    Case Else
                        Services.OpenRes(My.Settings.u_home)
                End Select
            Case "tsmiFree"
                Select Case My.Settings.lang
                    Case "de"
                        Services.OpenRes(My.Settings.u_free_de)
                    Case "fr"
                        Services.OpenRes(My.Settings.u_free_fr)
                    Case "sc"
                        Services.OpenRes(My.Settings.u_free_sc)
                    Case "tc"
                        Services.OpenRes(My.Settings.u_free_tc)
                    Case Else
                        Services.OpenRes(My.Settings.u_free)
                End Select
            Case "tsmiCHome"
                Select Case My.Settings.lang
                    Case "de"
                        Services.OpenRes(My.Settings.u_company_de)
                    Case "fr"
                        Services.OpenRes(My.Settings.u_company_fr)
                    Case "sc"
                        Services.OpenRes(My.Settings.u_company_sc)
                    Case "tc"
                        Services.OpenRes(My.Settings.u_company_tc)
                    Case Else
                        Services.OpenRes(My.Settings.u_company)
                End Select
            Case "tsmiTrans"
                Services.OpenRes(My.Settings.u_translate)
            Case "tsmiCheckVersion"
                ' The version check is bracketed by WaitPrompt and AfterPrompt on lProgress, so
                ' the prompt is cleared once CheckLatestVer returns.
                Services.WaitPrompt(Services.Nosa("checking_new"), Me, lProgress)
                Services.CheckLatestVer(False)
                Services.AfterPrompt(Me, lProgress)
            Case "tsmiRecommend"
                Select Case My.Settings.lang
                    Case "sc"
                        Services.OpenRes(My.Settings.u_recommend_sc)
                    Case "tc"
                        Services.OpenRes(My.Settings.u_recommend_tc)
                    Case Else
                        Services.OpenRes(My.Settings.u_recommend)
                End Select
            Case "tsmiAbout"
                My.Forms.About.ShowDialog()
        End Select

    End Sub

    Private Sub tNews_Tick(sender As Object, e As EventArgs) Handles tNews.Tick

        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' The timer is stopped first, so each Start leads to one check. This check passes True,
        ' while the menu check passes False.
        tNews.Stop()
        Services.CheckLatestVer(True)

    End Sub

    Private Sub cmsThemes_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsThemes.ItemClicked

        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        cmsThemes.Visible = False

        ' An unrecognised item name leaves the theme setting unchanged, but it is still saved and
        ' reapplied below.
        Select Case e.ClickedItem.Name
            Case "tsmiGray"
                My.Settings.theme = "Gray"
            Case "tsmiBlue"
                My.Settings.theme = "Blue"
            Case "tsmiEggplant"
                My.Settings.theme = "Eggplant"
            Case "tsmi139Mail"
                My.Settings.theme = "139Mail"
        End Select
        ' The theme is saved before SetTheme runs, so the choice is kept for the next start.
        My.Settings.Save()

        SetTheme()

    End Sub

End Class
