Imports System.Diagnostics
Imports System.Threading

' Web pages, the version check, the themes and the About box, through the program's own handlers.
' Pages are read from the explorer stand-in's record; the version is served by a local web
' server from a file that each test writes.
<Collection("App")>
Public Class PagesTests
    Implements IDisposable

    ''' <summary>
    ''' Every page address in the asserts is this base plus a key name, and the version check reads
    ''' u_ver from the same base.
    ''' </summary>
    Private Const Url = "http://127.0.0.1:8642/"
    Private ReadOnly fx As AppFixture
    Private ReadOnly m As Main
    ''' <summary>
    ''' A fresh folder per test instance holds the served version file.
    ''' </summary>
    Private ReadOnly served As String = Path.Combine(Path.GetTempPath(), "ver-" & Guid.NewGuid().ToString("N"))
    Private server As Process

    Public Sub New(fx As AppFixture)
        Me.fx = fx
        m = fx.Main
        fx.Answers.Clear()
        ' Calling Opened here drains what earlier tests recorded, so the asserts below see only
        ' this test's pages.
        fx.Opened()
        Directory.CreateDirectory(served)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Killing and waiting for the server frees the port for the next test. Language and theme
        ' are reset and saved because these tests change them.
        If server IsNot Nothing Then server.Kill() : server.WaitForExit()
        fx.Run(Sub()
                   My.Settings.lang = "en"
                   My.Settings.theme = "Blue"
                   My.Settings.Save()
               End Sub)
    End Sub

    ''' <summary>
    ''' Rewrites the version file on every call but starts python3's http.server only once per test.
    ''' It then polls u_ver up to 50 times, 200 ms apart (about 10 s), and a WebException means the
    ''' server is not listening yet.
    ''' </summary>
    Private Sub Serve(version As String)
        File.WriteAllText(Path.Combine(served, "u_ver"), version)
        If server IsNot Nothing Then Return
        server = Process.Start(New ProcessStartInfo("python3", "-m http.server 8642 --bind 127.0.0.1 --directory " & served) With {.UseShellExecute = False})
        For i = 1 To 50
            Try
                Using c As New Net.WebClient : c.DownloadString(Url & "u_ver") : End Using
                Return
            Catch ex As Net.WebException
                Thread.Sleep(200)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub Pages_open_the_address_that_the_active_language_picks()
        fx.Click(m.tsmiHelp)
        fx.Run(Sub() AppFixture.Raise(m, "OnKeyUp", New KeyEventArgs(Keys.F1)))
        fx.Click(m.lFB)
        fx.Click(m.lWinExt)
        ' Help and F1 both open u_usage; with English active, the keys carry no language suffix.
        Assert.Equal({Url & "u_facebook", Url & "u_usage", Url & "u_usage", Url & "u_we"}, fx.Opened())
        ' With lang set to sc, these three pages get the _sc suffix.
        fx.Run(Sub() My.Settings.lang = "sc")
        fx.Click(m.tsmiSupport)
        fx.Click(m.lCompLogo)
        fx.Click(m.lDonate)
        Assert.Equal({Url & "u_company_sc", Url & "u_pp_sc", Url & "u_support_sc"}, fx.Opened())
        ' While a task is in progress, the logo opens nothing.
        fx.Run(Sub() m.bAnalyse.Tag = "A")
        fx.Click(m.lLogo)
        fx.Run(Sub() m.bAnalyse.Tag = "F")
        Assert.Empty(fx.Opened())
    End Sub

    <Fact>
    Public Sub The_version_check_tells_of_no_new_version_a_new_one_or_no_connection()
        Dim check = Sub(reply As DialogResult)
                        fx.Answers.Enqueue(reply)
                        fx.Click(m.tsmiCheckVersion)
                    End Sub
        ' No server is running yet, so the first check cannot connect.
        check(DialogResult.OK)
        Serve("1.0")
        check(DialogResult.OK)
        Serve("2.0")
        ' The server now offers 2.0, and Cancel declines the offer to get it.
        check(DialogResult.Cancel)
        ' A reply that is not a version gives the same message as having no connection.
        Serve("<html>not a version</html>")
        check(DialogResult.OK)
        Dim cannot = "Cannot connect to the server to check for a new version." & vbCrLf & vbCrLf & "Please check your Internet connection and proxy settings."
        Assert.Equal({cannot, "You have the latest version.", "A new version has been found. Do you want to get it now?", cannot}, fx.Dialogs.Skip(fx.Dialogs.Count - 4))
        ' After all the checks the window must be enabled again with the progress label hidden.
        Assert.True(fx.Run(Function() m.Enabled AndAlso Not m.lProgress.Visible))
    End Sub

    <Fact>
    Public Sub The_background_check_shows_a_new_version_in_the_bottom_bar_that_opens_the_update_history()
        Serve("2.0")
        ' One timer tick runs the background check against the served 2.0.
        fx.Run(Sub() AppFixture.Raise(m.tNews, "OnTick", EventArgs.Empty))
        Assert.Equal("New version found: v2.0|True", fx.Run(Function() m.lNews.Text & "|" & m.lNews.Visible))
        fx.Click(m.lNews)
        Assert.Equal({Url & "u_updates"}, fx.Opened())
    End Sub

    <Fact>
    Public Sub A_theme_recolours_the_window_and_its_menus_and_is_saved()
        fx.Click(m.lThemes)
        Assert.True(fx.Run(Function() m.tsmiBlue.Checked AndAlso Not m.tsmiGray.Checked))
        fx.Click(m.tsmiEggplant)
        ' Expected banner and main colours of the Eggplant theme.
        Dim banner = Color.FromArgb(&H4B, &H46, &H57)
        Dim main = Color.FromArgb(&H88, &H81, &H95)
        Assert.Equal("Eggplant", fx.Run(Function() My.Settings.theme))
        Assert.Equal({banner, banner, main, main}, fx.Run(Function() {m.pBanner.BackColor, m.pBottom.BackColor, m.bAnalyse.BackColor, m.tsmiAnalyse.BackColor}))
        Assert.IsType(Of TSSFL.UIControl.CMSMouseOverColorRenderer)(fx.Run(Function() m.cmsLeft.Renderer))
        ' Moving the mouse over a banner label paints it with the theme's main colour.
        fx.Run(Sub() AppFixture.Raise(m.lLang, "OnMouseEnter", EventArgs.Empty))
        Assert.Equal(main, fx.Run(Function() m.lLang.BackColor))
        fx.Click(m.tsmiBlue)
        Assert.Equal("Blue", fx.Run(Function() My.Settings.theme))
    End Sub

    <Fact>
    Public Sub About_shows_the_product_version_and_copyright_and_its_links_open_the_pages()
        Dim shown As String() = Nothing
        ' The queued action receives the About form when it is shown. It reads the form's texts,
        ' clicks its three links, and closes it with Cancel.
        fx.Answers.Enqueue(New Action(Of Form)(
            Sub(about)
                Dim a = CType(about, About)
                shown = {a.Text, a.lVer.Text, a.lCopyright.Text, a.llWinExt.Text, a.llDonate.Text}
                AppFixture.Raise(a.llWinExt, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(a.llWinExt.Links(0)))
                AppFixture.Raise(a.pbCompLogo, "OnClick", EventArgs.Empty)
                AppFixture.Raise(a.pbProdLogo, "OnClick", EventArgs.Empty)
                a.DialogResult = DialogResult.Cancel
            End Sub))
        fx.Click(m.tsmiAbout)
        Assert.Equal({"About WinExt® System Optimizer", "Version 1.0 (Build 001)", "Copyright © 2021-" & Now.Year & " ZaldaNor Software Limited. All rights reserved.", "# See all the features of the program! #", "# Donate to this 100% free software! #"}, shown)
        ' The pages come in click order: link, company logo, then product logo.
        Assert.Equal({Url & "u_company", Url & "u_home", Url & "u_we"}, fx.Opened())
    End Sub
End Class
