' Handles clicks on the main form's header and footer labels, which open localized resources or
' drop-down menus. It also guards closing while a task runs, highlights hovered labels and
' switches the interface language. Most branches pick a My.Settings entry by My.Settings.lang and
' pass it to Services.OpenRes, using the default entry for unlisted languages. The tags of
' bAnalyse, bOptimize and bRestore act as shared busy flags for the logo handlers and the closing
' check. Each handler swallows errors with On Error Resume Next unless Declarer.startPath ends in
' "Debug".
Imports ZALVINIA.Defs
Imports ZALVINIA.Log
Imports ZALVINIA.Core
Imports ZALVINIA.Process
Imports ZALVINIA.UIControl
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the sender's control Name, so renaming a label silently drops it from this
    ''' Select.
    ''' </summary>
    Public Sub Labels_Click(sender As Object, e As EventArgs) Handles lEFN.Click, lLogo.Click, lLang.Click, lCompLogo.Click, lFB.Click, lTwitter.Click, lMenu.Click, lNews.Click, lThemes.Click, lDonate.Click, lWinExt.Click
        ' Like and = share precedence and bind left to right, so this reads (startPath Like
        ' "*Debug") = False; a path ending "\bin\Debug" keeps errors visible, any other path
        ' ignores them.
        If Declarer.startPath Like "*Debug" = False Then On Error Resume Next
        Select Case CType(sender, Control).Name
            Case "lWinExt"
                Select Case My.Settings.lang
                    Case "de"
                        Services.OpenRes(My.Settings.u_we_de)
                    Case "fr"
                        Services.OpenRes(My.Settings.u_we_fr)
                    Case "sc"
                        Services.OpenRes(My.Settings.u_we_sc)
                    Case "tc"
                        Services.OpenRes(My.Settings.u_we_tc)
                    Case Else
                        Services.OpenRes(My.Settings.u_we)
                End Select
            Case "lDonate"
                Select Case My.Settings.lang
                    Case "sc"
                        Services.OpenRes(My.Settings.u_pp_sc)
                    Case Else
                        Services.OpenRes(My.Settings.u_pp)
                End Select
            Case "lNews"
                ' The Tag doubles as a mode flag: "ShowHis" picks a localized updates page, while
                ' any other Tag value is itself passed to OpenRes as the resource.
                If lNews.Tag.ToString = "ShowHis" Then
                    Select Case My.Settings.lang
                        Case "sc"
                            Services.OpenRes(My.Settings.u_updates_sc)
                        Case "tc"
                            Services.OpenRes(My.Settings.u_updates_tc)
                        Case Else
                            Services.OpenRes(My.Settings.u_updates)
                    End Select
                Else
                    Services.OpenRes(lNews.Tag.ToString)
                End If
            Case "lLogo", "lEFN"
                ' Logo clicks do nothing while any of the three busy tags is set, for example when
                ' bOptimize.Tag is "O".
                If bAnalyse.Tag.ToString = "A" OrElse bOptimize.Tag.ToString = "O" OrElse bRestore.Tag.ToString = "R" Then
                    Exit Sub
                End If
                Select Case My.Settings.lang
                    Case "sc"
                        Services.OpenRes(My.Settings.u_home_sc)
                    Case "tc"
                        Services.OpenRes(My.Settings.u_home_tc)
                    Case Else
                        Services.OpenRes(My.Settings.u_home)
                End Select
            Case "lCompLogo"
                If bAnalyse.Tag.ToString = "A" OrElse bOptimize.Tag.ToString = "O" OrElse bRestore.Tag.ToString = "R" Then
                    Exit Sub
                End If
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
            Case "lThemes"
                ' The menu opens just below the label, since the y offset equals the label's
                ' height.
                cmsThemes.Show(lThemes, 0, lThemes.Height)
                ' All four items are cleared first so that at most one stays checked; an
                ' unrecognised theme name leaves none checked.
                tsmiGray.Checked = False
                tsmiBlue.Checked = False
                tsmiEggplant.Checked = False
                tsmi139Mail.Checked = False
                ' A blank or whitespace-only theme is rewritten to "Blue" in memory before
                ' matching; it is not saved here.
                If My.Settings.theme.Trim.Length < 1 Then My.Settings.theme = "Blue"
                Select Case My.Settings.theme
                    Case "Gray"
                        tsmiGray.Checked = True
                    Case "Blue"
                        tsmiBlue.Checked = True
                    Case "Eggplant"
                        tsmiEggplant.Checked = True
                    Case "139Mail"
                        tsmi139Mail.Checked = True
                End Select
            Case "lLang"
                cmsLangs.Show(lLang, 0, lLang.Height)
            Case "lFB"
                Services.OpenRes(My.Settings.u_facebook)
            Case "lTwitter"
                Services.OpenRes(My.Settings.u_twitter)
            Case "lMenu"
                cmsHelp.Show(lMenu, 0, lMenu.Height)
        End Select
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Declarer.startPath Like "*Debug" = False Then On Error Resume Next
        ' Closing proceeds unchanged when no task is running; otherwise it is cancelled unless the
        ' dialog result equals Yes.
        If bAnalyse.Tag.ToString = "A" OrElse bOptimize.Tag.ToString = "O" OrElse bRestore.Tag.ToString = "R" Then
            If MsgBox(Services.Nosa("working"), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub Buttons_MouseEnter(sender As Object, e As EventArgs) Handles lLang.MouseEnter, lFB.MouseEnter, lTwitter.MouseEnter, lMenu.MouseEnter, lThemes.MouseEnter
        If Declarer.startPath Like "*Debug" = False Then On Error Resume Next
        ' The hover colour comes from the "main" entry of Declarer.theme, so it follows the active
        ' theme.
        CType(sender, Control).BackColor = Declarer.theme("main")
    End Sub

    Private Sub Buttons_MouseLeave(sender As Object, e As EventArgs) Handles lLang.MouseLeave, lFB.MouseLeave, lTwitter.MouseLeave, lMenu.MouseLeave, lThemes.MouseLeave
        If Declarer.startPath Like "*Debug" = False Then On Error Resume Next
        ' Nothing converts to Color.Empty, which lets the label fall back to its parent's
        ' background.
        CType(sender, Control).BackColor = Nothing
    End Sub

    Private Sub cmsLangs_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsLangs.ItemClicked
        If Declarer.startPath Like "*Debug" = False Then On Error Resume Next
        ' Kept to detect a real change, so that reselecting the current language skips the reload.
        Dim lastLang As String = My.Settings.lang
        cmsLangs.Visible = False
        ' Matching uses each item's visible text, so these literals must equal the menu captions
        ' exactly; unmatched text leaves the language unchanged.
        Select Case e.ClickedItem.Text
            Case "English" : My.Settings.lang = "en"
            Case "Français" : My.Settings.lang = "fr"
            Case "Polski" : My.Settings.lang = "pl"
            Case "Русский" : My.Settings.lang = "ru"
            Case "Türkçe" : My.Settings.lang = "tr"
            Case "Italiano" : My.Settings.lang = "it"
            Case "Suomi" : My.Settings.lang = "fi"
            Case "Deutsch" : My.Settings.lang = "de"
            Case "Slovenščina" : My.Settings.lang = "sl"
            Case "العربية" : My.Settings.lang = "ar"
            Case "Português (Brasil)" : My.Settings.lang = "pt_br"
            Case "简体中文" : My.Settings.lang = "sc"
            Case "한국어" : My.Settings.lang = "ko"
            Case "繁體中文" : My.Settings.lang = "tc"
            ' The translate item is matched against its current localized caption and only opens a
            ' page, so lang stays equal to lastLang and no reload follows.
            Case Services.Nosa("translate") : Services.OpenRes(My.Settings.u_translate)
        End Select
        ' Settings are saved on every click, even when nothing changed.
        My.Settings.Save()
        If lastLang <> My.Settings.lang Then
            ' The file path is built from the code, for example startPath & "\langs\pt_br.xml" for
            ' Português (Brasil), so each code needs a matching file; the LANG_TEXT element must
            ' be read before the interface reload uses it.
            Declarer.LanguageDocument.Load(Declarer.startPath & "\langs\" & My.Settings.lang & ".xml")
            Declarer.LanguageElement = Declarer.LanguageDocument("LANG_TEXT")
            Services.ReloadInterfacesWithLang()
        End If
    End Sub
End Class
