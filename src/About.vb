''' <summary>
''' Shows an about window whose title, labels and tooltips are filled in the constructor from keys
''' passed to Nosa, with the background set from theme("main") on load. Clicking a logo opens a
''' language-specific setting through Services.OpenRes. The two link labels pass their clicks on to
''' Main.Labels_Click. Errors are suppressed unless startPath ends in "Debug".
''' </summary>
Public Class About
#Region "Event Method"
    Private Sub Pictures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbProdLogo.Click, pbCompLogo.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The control name picks the target: pbCompLogo opens a company setting, and any other
        ' sender opens a home setting.
        Select Case DirectCast(sender, Control).Name
            Case "pbCompLogo"
                Select Case My.Settings.lang
                    Case "de" : Services.OpenRes(My.Settings.u_company_de)
                    Case "fr" : Services.OpenRes(My.Settings.u_company_fr)
                    Case "sc" : Services.OpenRes(My.Settings.u_company_sc)
                    Case "tc" : Services.OpenRes(My.Settings.u_company_tc)
                    ' Any other language falls back to the default, so "en" opens u_company.
                    Case Else : Services.OpenRes(My.Settings.u_company)
                End Select
            Case Else
                ' The home setting has only "sc" and "tc" variants, so "de" and "fr" open u_home.
                Select Case My.Settings.lang
                    Case "sc" : Services.OpenRes(My.Settings.u_home_sc)
                    Case "tc" : Services.OpenRes(My.Settings.u_home_tc)
                    Case Else : Services.OpenRes(My.Settings.u_home)
                End Select
        End Select
    End Sub
#End Region


#Region "Form Method"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        SetTheme()
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.Text = Nosa("about") & "WinExt® System Optimizer" '/// Form Text
        lMember.Text = Nosa("twes")
        lVer.Text = Nosa("version") & MAIN_VER & " (" & Nosa("build") & BUILD_VER & ")"
        lCopyright.Text = Nosa("copyright") & copyright & " ZaldaNor Software Limited. " & Nosa("rights")
        tt.SetToolTip(pbCompLogo, Nosa("comp_home"))
        tt.SetToolTip(pbProdLogo, Nosa("prod_home"))
        ' Each link label keeps its text key in AccessibleDescription.
        llWinExt.Text = "# " & Nosa(llWinExt.AccessibleDescription) & " #"
        llDonate.Text = "# " & Nosa(llDonate.AccessibleDescription) & " #"
        ' Right-aligns the logo in p with a 3-pixel margin: a p width of 400 and a logo width of
        ' 100 give Left 297.
        pbCompLogo.Left = p.Width - pbCompLogo.Width - 3
    End Sub
#End Region

    Sub New()
        If Not startPath Like "*Debug" Then On Error Resume Next
        InitializeComponent()
        ' This call must follow InitializeComponent because it writes to the designer-created
        ' controls.
        LoadLangText()
    End Sub

    Private Sub SetTheme()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Me.BackColor = theme("main")
    End Sub

    Private Sub llWinExt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWinExt.LinkClicked
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Main's own label is passed as sender, so Main.Labels_Click runs the same branch as a
        ' click on that label.
        Main.Labels_Click(Main.lWinExt, New EventArgs)
    End Sub

    Private Sub llDonate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDonate.LinkClicked
        If Not startPath Like "*Debug" Then On Error Resume Next

        Main.Labels_Click(Main.lDonate, New EventArgs)
    End Sub
End Class
