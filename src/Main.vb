Partial Public Class Main
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.lEFN = New System.Windows.Forms.Label()
        Me.lProgress = New System.Windows.Forms.Label()
        Me.pBanner = New System.Windows.Forms.Panel()
        Me.lCompLogo = New System.Windows.Forms.Label()
        Me.lLogo = New System.Windows.Forms.Label()
        Me.lVer = New System.Windows.Forms.Label()
        Me.pBottom = New System.Windows.Forms.Panel()
        Me.lDonate = New System.Windows.Forms.Label()
        Me.lWinExt = New System.Windows.Forms.Label()
        Me.lNews = New System.Windows.Forms.Label()
        Me.lFB = New System.Windows.Forms.Label()
        Me.lTwitter = New System.Windows.Forms.Label()
        Me.lMenu = New System.Windows.Forms.Label()
        Me.lThemes = New System.Windows.Forms.Label()
        Me.lLang = New System.Windows.Forms.Label()
        Me.cmsLangs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsHelp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFree = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiTrans = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiRecommend = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCheckVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tNews = New System.Windows.Forms.Timer(Me.components)
        Me.cmsThemes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiGray = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiEggplant = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmi139Mail = New System.Windows.Forms.ToolStripMenuItem()
        Me.llExport = New System.Windows.Forms.LinkLabel()
        Me.llNone = New System.Windows.Forms.LinkLabel()
        Me.llAll = New System.Windows.Forms.LinkLabel()
        Me.llRecom = New System.Windows.Forms.LinkLabel()
        Me.bOptimize = New System.Windows.Forms.Button()
        Me.MainSplit = New System.Windows.Forms.SplitContainer()
        Me.GroupTree = New System.Windows.Forms.TreeView()
        Me.cmsLeft = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAnalyse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiRecom = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.ItemList = New TSSFL.UIControl.TListView()
        Me.chType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chItem = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chCurrent = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chOptimum = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmsRight = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiOptimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.lSum = New System.Windows.Forms.Label()
        Me.lDescProg = New System.Windows.Forms.Label()
        Me.bAnalyse = New System.Windows.Forms.Button()
        Me.pProgress = New System.Windows.Forms.Panel()
        Me.lProgText = New System.Windows.Forms.Label()
        Me.bRestore = New System.Windows.Forms.Button()
        Me.pBanner.SuspendLayout()
        Me.pBottom.SuspendLayout()
        Me.cmsHelp.SuspendLayout()
        Me.cmsThemes.SuspendLayout()
        Me.MainSplit.Panel1.SuspendLayout()
        Me.MainSplit.Panel2.SuspendLayout()
        Me.MainSplit.SuspendLayout()
        Me.cmsLeft.SuspendLayout()
        Me.cmsRight.SuspendLayout()
        Me.pProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'lEFN
        '
        Me.lEFN.AccessibleName = "prod_home"
        Me.lEFN.AutoSize = True
        Me.lEFN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEFN.Font = New System.Drawing.Font("Segoe UI", 18.9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.lEFN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.lEFN.Location = New System.Drawing.Point(110, 9)
        Me.lEFN.Name = "lEFN"
        Me.lEFN.Size = New System.Drawing.Size(253, 25)
        Me.lEFN.TabIndex = 0
        Me.lEFN.Text = "WinExt® System Optimizer"
        '
        'lProgress
        '
        Me.lProgress.AutoSize = True
        Me.lProgress.BackColor = System.Drawing.Color.Maroon
        Me.lProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lProgress.Font = New System.Drawing.Font("Segoe UI", 26.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lProgress.ForeColor = System.Drawing.Color.Lime
        Me.lProgress.Location = New System.Drawing.Point(362, 6000)
        Me.lProgress.Name = "lProgress"
        Me.lProgress.Size = New System.Drawing.Size(266, 39)
        Me.lProgress.TabIndex = 143
        Me.lProgress.Text = "Testing, please wait..."
        Me.lProgress.Visible = False
        '
        'pBanner
        '
        Me.pBanner.BackColor = System.Drawing.Color.DimGray
        Me.pBanner.Controls.Add(Me.lCompLogo)
        Me.pBanner.Controls.Add(Me.lLogo)
        Me.pBanner.Controls.Add(Me.lEFN)
        Me.pBanner.Controls.Add(Me.lVer)
        Me.pBanner.Location = New System.Drawing.Point(-1, -1)
        Me.pBanner.Name = "pBanner"
        Me.pBanner.Size = New System.Drawing.Size(10000, 64)
        Me.pBanner.TabIndex = 145
        '
        'lCompLogo
        '
        Me.lCompLogo.AccessibleName = "comp_home"
        Me.lCompLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lCompLogo.Image = Global.My.Resources.Resources.tsslogo
        Me.lCompLogo.Location = New System.Drawing.Point(627, 2)
        Me.lCompLogo.Name = "lCompLogo"
        Me.lCompLogo.Size = New System.Drawing.Size(132, 60)
        Me.lCompLogo.TabIndex = 150
        '
        'lLogo
        '
        Me.lLogo.AccessibleName = "prod_home"
        Me.lLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLogo.Image = Global.My.Resources.Resources.logo64
        Me.lLogo.Location = New System.Drawing.Point(26, 0)
        Me.lLogo.Name = "lLogo"
        Me.lLogo.Size = New System.Drawing.Size(64, 64)
        Me.lLogo.TabIndex = 1
        '
        'lVer
        '
        Me.lVer.AutoSize = True
        Me.lVer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.lVer.Location = New System.Drawing.Point(113, 40)
        Me.lVer.Name = "lVer"
        Me.lVer.Size = New System.Drawing.Size(122, 15)
        Me.lVer.TabIndex = 149
        Me.lVer.Text = "Version 1.0 (Build 001)"
        '
        'pBottom
        '
        Me.pBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.pBottom.Controls.Add(Me.lDonate)
        Me.pBottom.Controls.Add(Me.lWinExt)
        Me.pBottom.Controls.Add(Me.lNews)
        Me.pBottom.Controls.Add(Me.lFB)
        Me.pBottom.Controls.Add(Me.lTwitter)
        Me.pBottom.Controls.Add(Me.lMenu)
        Me.pBottom.Controls.Add(Me.lThemes)
        Me.pBottom.Controls.Add(Me.lLang)
        Me.pBottom.Location = New System.Drawing.Point(-1, 575)
        Me.pBottom.Name = "pBottom"
        Me.pBottom.Size = New System.Drawing.Size(10000, 50)
        Me.pBottom.TabIndex = 149
        '
        'lDonate
        '
        Me.lDonate.AccessibleDescription = "donate"
        Me.lDonate.AutoSize = True
        Me.lDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDonate.Font = New System.Drawing.Font("Segoe UI", 15.9!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Pixel)
        Me.lDonate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lDonate.Location = New System.Drawing.Point(188, 27)
        Me.lDonate.Name = "lDonate"
        Me.lDonate.Size = New System.Drawing.Size(277, 21)
        Me.lDonate.TabIndex = 175
        Me.lDonate.Tag = ""
        Me.lDonate.Text = "# Donate to this 100% free software! #"
        Me.lDonate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lWinExt
        '
        Me.lWinExt.AccessibleDescription = "we_all_features"
        Me.lWinExt.AutoSize = True
        Me.lWinExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lWinExt.Font = New System.Drawing.Font("Segoe UI", 15.9!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Pixel)
        Me.lWinExt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lWinExt.Location = New System.Drawing.Point(188, 3)
        Me.lWinExt.Name = "lWinExt"
        Me.lWinExt.Size = New System.Drawing.Size(230, 21)
        Me.lWinExt.TabIndex = 174
        Me.lWinExt.Tag = ""
        Me.lWinExt.Text = "# Know all features of WinExt! #"
        Me.lWinExt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNews
        '
        Me.lNews.AutoSize = True
        Me.lNews.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNews.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Pixel)
        Me.lNews.ForeColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lNews.Location = New System.Drawing.Point(9, 18)
        Me.lNews.Name = "lNews"
        Me.lNews.Size = New System.Drawing.Size(134, 15)
        Me.lNews.TabIndex = 171
        Me.lNews.Tag = ""
        Me.lNews.Text = "New version found: v3.0"
        Me.lNews.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lNews.Visible = False
        '
        'lFB
        '
        Me.lFB.AccessibleName = "facebook"
        Me.lFB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lFB.ForeColor = System.Drawing.Color.White
        Me.lFB.Image = Global.My.Resources.Resources.facebook32
        Me.lFB.Location = New System.Drawing.Point(658, 9)
        Me.lFB.Name = "lFB"
        Me.lFB.Size = New System.Drawing.Size(32, 32)
        Me.lFB.TabIndex = 170
        Me.lFB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lTwitter
        '
        Me.lTwitter.AccessibleName = "twitter"
        Me.lTwitter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lTwitter.ForeColor = System.Drawing.Color.White
        Me.lTwitter.Image = Global.My.Resources.Resources.twitter_32
        Me.lTwitter.Location = New System.Drawing.Point(699, 9)
        Me.lTwitter.Name = "lTwitter"
        Me.lTwitter.Size = New System.Drawing.Size(32, 32)
        Me.lTwitter.TabIndex = 170
        Me.lTwitter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lMenu
        '
        Me.lMenu.AccessibleName = "more"
        Me.lMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lMenu.ForeColor = System.Drawing.Color.White
        Me.lMenu.Image = Global.My.Resources.Resources.menu32
        Me.lMenu.Location = New System.Drawing.Point(854, 9)
        Me.lMenu.Name = "lMenu"
        Me.lMenu.Size = New System.Drawing.Size(32, 32)
        Me.lMenu.TabIndex = 170
        Me.lMenu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lThemes
        '
        Me.lThemes.AccessibleName = "set_theme"
        Me.lThemes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lThemes.ForeColor = System.Drawing.Color.White
        Me.lThemes.Image = Global.My.Resources.Resources.themes32
        Me.lThemes.Location = New System.Drawing.Point(620, 9)
        Me.lThemes.Name = "lThemes"
        Me.lThemes.Size = New System.Drawing.Size(32, 32)
        Me.lThemes.TabIndex = 170
        Me.lThemes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLang
        '
        Me.lLang.AccessibleName = "set_lang"
        Me.lLang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lLang.ForeColor = System.Drawing.Color.White
        Me.lLang.Image = Global.My.Resources.Resources.lang32
        Me.lLang.Location = New System.Drawing.Point(819, 9)
        Me.lLang.Name = "lLang"
        Me.lLang.Size = New System.Drawing.Size(32, 32)
        Me.lLang.TabIndex = 170
        Me.lLang.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmsLangs
        '
        Me.cmsLangs.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.cmsLangs.Name = "cms"
        Me.cmsLangs.Size = New System.Drawing.Size(61, 4)
        '
        'cmsHelp
        '
        Me.cmsHelp.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.cmsHelp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHelp, Me.tsmiNew, Me.tsmiSupport, Me.ToolStripSeparator3, Me.tsmiHome, Me.tsmiFree, Me.tsmiCHome, Me.ToolStripSeparator6, Me.tsmiTrans, Me.ToolStripSeparator7, Me.tsmiRecommend, Me.tsmiCheckVersion, Me.ToolStripSeparator5, Me.tsmiAbout})
        Me.cmsHelp.Name = "cms"
        Me.cmsHelp.Size = New System.Drawing.Size(210, 248)
        '
        'tsmiHelp
        '
        Me.tsmiHelp.AccessibleDescription = "online_help"
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.ShortcutKeyDisplayString = "F1"
        Me.tsmiHelp.Size = New System.Drawing.Size(209, 22)
        Me.tsmiHelp.Text = "Online help"
        '
        'tsmiNew
        '
        Me.tsmiNew.AccessibleDescription = "update_his"
        Me.tsmiNew.Name = "tsmiNew"
        Me.tsmiNew.Size = New System.Drawing.Size(209, 22)
        Me.tsmiNew.Text = "Update history"
        '
        'tsmiSupport
        '
        Me.tsmiSupport.AccessibleDescription = "support"
        Me.tsmiSupport.Name = "tsmiSupport"
        Me.tsmiSupport.Size = New System.Drawing.Size(209, 22)
        Me.tsmiSupport.Text = "Request support"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(206, 6)
        '
        'tsmiHome
        '
        Me.tsmiHome.AccessibleDescription = "prod_home"
        Me.tsmiHome.Name = "tsmiHome"
        Me.tsmiHome.Size = New System.Drawing.Size(209, 22)
        Me.tsmiHome.Text = "Product homepage"
        '
        'tsmiFree
        '
        Me.tsmiFree.AccessibleDescription = "all_free"
        Me.tsmiFree.Name = "tsmiFree"
        Me.tsmiFree.Size = New System.Drawing.Size(209, 22)
        Me.tsmiFree.Text = "View all our freeware"
        '
        'tsmiCHome
        '
        Me.tsmiCHome.AccessibleDescription = "comp_home"
        Me.tsmiCHome.Name = "tsmiCHome"
        Me.tsmiCHome.Size = New System.Drawing.Size(209, 22)
        Me.tsmiCHome.Text = "Company Homepage"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(206, 6)
        '
        'tsmiTrans
        '
        Me.tsmiTrans.AccessibleDescription = "translate"
        Me.tsmiTrans.Name = "tsmiTrans"
        Me.tsmiTrans.Size = New System.Drawing.Size(209, 22)
        Me.tsmiTrans.Text = "Help us translate it"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(206, 6)
        '
        'tsmiRecommend
        '
        Me.tsmiRecommend.AccessibleDescription = "recommend_menu"
        Me.tsmiRecommend.Name = "tsmiRecommend"
        Me.tsmiRecommend.Size = New System.Drawing.Size(209, 22)
        Me.tsmiRecommend.Text = "Recommend to Friends"
        '
        'tsmiCheckVersion
        '
        Me.tsmiCheckVersion.AccessibleDescription = "check_new"
        Me.tsmiCheckVersion.Name = "tsmiCheckVersion"
        Me.tsmiCheckVersion.Size = New System.Drawing.Size(209, 22)
        Me.tsmiCheckVersion.Text = "Check Latest Version"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(206, 6)
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(209, 22)
        Me.tsmiAbout.Text = "About Date Time Counter"
        '
        'tNews
        '
        Me.tNews.Enabled = True
        Me.tNews.Interval = 60000
        '
        'cmsThemes
        '
        Me.cmsThemes.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.cmsThemes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiBlue, Me.ToolStripSeparator4, Me.tsmiGray, Me.ToolStripSeparator8, Me.tsmiEggplant, Me.ToolStripSeparator9, Me.tsmi139Mail})
        Me.cmsThemes.Name = "cms"
        Me.cmsThemes.Size = New System.Drawing.Size(68, 126)
        Me.cmsThemes.Text = "THEMES"
        '
        'tsmiBlue
        '
        Me.tsmiBlue.AccessibleDescription = ""
        Me.tsmiBlue.AutoSize = False
        Me.tsmiBlue.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.tsmiBlue.Name = "tsmiBlue"
        Me.tsmiBlue.Size = New System.Drawing.Size(90, 26)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(64, 6)
        '
        'tsmiGray
        '
        Me.tsmiGray.AccessibleDescription = ""
        Me.tsmiGray.AutoSize = False
        Me.tsmiGray.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.tsmiGray.Name = "tsmiGray"
        Me.tsmiGray.Size = New System.Drawing.Size(90, 26)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(64, 6)
        '
        'tsmiEggplant
        '
        Me.tsmiEggplant.AutoSize = False
        Me.tsmiEggplant.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.tsmiEggplant.Name = "tsmiEggplant"
        Me.tsmiEggplant.Size = New System.Drawing.Size(90, 26)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(64, 6)
        '
        'tsmi139Mail
        '
        Me.tsmi139Mail.AutoSize = False
        Me.tsmi139Mail.BackColor = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.tsmi139Mail.Name = "tsmi139Mail"
        Me.tsmi139Mail.Size = New System.Drawing.Size(90, 26)
        '
        'llExport
        '
        Me.llExport.AccessibleDescription = "export_file"
        Me.llExport.AutoSize = True
        Me.llExport.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llExport.Location = New System.Drawing.Point(534, 515)
        Me.llExport.Name = "llExport"
        Me.llExport.Size = New System.Drawing.Size(83, 15)
        Me.llExport.TabIndex = 5011
        Me.llExport.TabStop = True
        Me.llExport.Text = "Export to file..."
        '
        'llNone
        '
        Me.llNone.AccessibleDescription = "uncheck_all"
        Me.llNone.AutoSize = True
        Me.llNone.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llNone.Location = New System.Drawing.Point(344, 523)
        Me.llNone.Name = "llNone"
        Me.llNone.Size = New System.Drawing.Size(68, 15)
        Me.llNone.TabIndex = 5008
        Me.llNone.TabStop = True
        Me.llNone.Text = "Uncheck all"
        '
        'llAll
        '
        Me.llAll.AccessibleDescription = "check_all1"
        Me.llAll.AutoSize = True
        Me.llAll.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llAll.Location = New System.Drawing.Point(292, 500)
        Me.llAll.Name = "llAll"
        Me.llAll.Size = New System.Drawing.Size(55, 15)
        Me.llAll.TabIndex = 5007
        Me.llAll.TabStop = True
        Me.llAll.Text = "Check all"
        '
        'llRecom
        '
        Me.llRecom.AccessibleDescription = "recom"
        Me.llRecom.AutoSize = True
        Me.llRecom.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llRecom.Location = New System.Drawing.Point(146, 500)
        Me.llRecom.Name = "llRecom"
        Me.llRecom.Size = New System.Drawing.Size(88, 15)
        Me.llRecom.TabIndex = 5006
        Me.llRecom.TabStop = True
        Me.llRecom.Text = "Recommended"
        '
        'bOptimize
        '
        Me.bOptimize.AccessibleDescription = "optimize_s"
        Me.bOptimize.AccessibleName = ""
        Me.bOptimize.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bOptimize.Enabled = False
        Me.bOptimize.FlatAppearance.BorderSize = 0
        Me.bOptimize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bOptimize.ForeColor = System.Drawing.Color.White
        Me.bOptimize.Location = New System.Drawing.Point(146, 523)
        Me.bOptimize.Name = "bOptimize"
        Me.bOptimize.Size = New System.Drawing.Size(84, 27)
        Me.bOptimize.TabIndex = 5005
        Me.bOptimize.Tag = ""
        Me.bOptimize.Text = "Optimize"
        Me.bOptimize.UseVisualStyleBackColor = False
        '
        'MainSplit
        '
        Me.MainSplit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainSplit.Location = New System.Drawing.Point(1, 64)
        Me.MainSplit.Name = "sc"
        '
        'MainSplit.Panel1
        '
        Me.MainSplit.Panel1.Controls.Add(Me.GroupTree)
        Me.MainSplit.Panel1MinSize = 150
        '
        'MainSplit.Panel2
        '
        Me.MainSplit.Panel2.Controls.Add(Me.ItemList)
        Me.MainSplit.Size = New System.Drawing.Size(750, 399)
        Me.MainSplit.SplitterDistance = 150
        Me.MainSplit.TabIndex = 194
        '
        'GroupTree
        '
        Me.GroupTree.AccessibleDescription = ""
        Me.GroupTree.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GroupTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GroupTree.CheckBoxes = True
        Me.GroupTree.ContextMenuStrip = Me.cmsLeft
        Me.GroupTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupTree.HideSelection = False
        Me.GroupTree.ImageIndex = 0
        Me.GroupTree.ImageList = Me.IconList
        Me.GroupTree.ItemHeight = 21
        Me.GroupTree.Location = New System.Drawing.Point(0, 0)
        Me.GroupTree.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupTree.Name = "tv"
        Me.GroupTree.SelectedImageIndex = 0
        Me.GroupTree.ShowLines = False
        Me.GroupTree.ShowNodeToolTips = True
        Me.GroupTree.ShowRootLines = False
        Me.GroupTree.Size = New System.Drawing.Size(148, 397)
        Me.GroupTree.TabIndex = 8002
        '
        'cmsLeft
        '
        Me.cmsLeft.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.cmsLeft.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAnalyse, Me.ToolStripSeparator10, Me.tsmiRecom, Me.tsmiAll, Me.tsmiNone})
        Me.cmsLeft.Name = "cms"
        Me.cmsLeft.Size = New System.Drawing.Size(156, 98)
        '
        'tsmiAnalyse
        '
        Me.tsmiAnalyse.AccessibleDescription = "analyse"
        Me.tsmiAnalyse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiAnalyse.Name = "tsmiAnalyse"
        Me.tsmiAnalyse.ShortcutKeyDisplayString = ""
        Me.tsmiAnalyse.Size = New System.Drawing.Size(155, 22)
        Me.tsmiAnalyse.Text = "Analyse"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(152, 6)
        '
        'tsmiRecom
        '
        Me.tsmiRecom.AccessibleDescription = "recom"
        Me.tsmiRecom.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiRecom.Name = "tsmiRecom"
        Me.tsmiRecom.ShortcutKeyDisplayString = ""
        Me.tsmiRecom.Size = New System.Drawing.Size(155, 22)
        Me.tsmiRecom.Text = "Recommended"
        '
        'tsmiAll
        '
        Me.tsmiAll.AccessibleDescription = "check_all1"
        Me.tsmiAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiAll.Name = "tsmiAll"
        Me.tsmiAll.ShortcutKeyDisplayString = ""
        Me.tsmiAll.Size = New System.Drawing.Size(155, 22)
        Me.tsmiAll.Text = "Check all"
        '
        'tsmiNone
        '
        Me.tsmiNone.AccessibleDescription = "uncheck_all"
        Me.tsmiNone.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiNone.Name = "tsmiNone"
        Me.tsmiNone.ShortcutKeyDisplayString = ""
        Me.tsmiNone.Size = New System.Drawing.Size(155, 22)
        Me.tsmiNone.Text = "Uncheck all"
        '
        'IconList
        '
        Me.IconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IconList.ImageSize = New System.Drawing.Size(20, 16)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        '
        'ItemList
        '
        Me.ItemList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemList.CheckBoxes = True
        Me.ItemList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chType, Me.chItem, Me.chCurrent, Me.chOptimum})
        Me.ItemList.ContextMenuStrip = Me.cmsRight
        Me.ItemList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemList.FullRowSelect = True
        Me.ItemList.GridLines = True
        Me.ItemList.HideSelection = False
        Me.ItemList.Location = New System.Drawing.Point(0, 0)
        Me.ItemList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ItemList.Name = "tlv"
        Me.ItemList.ShowItemToolTips = True
        Me.ItemList.Size = New System.Drawing.Size(594, 397)
        Me.ItemList.SmallImageList = Me.IconList
        Me.ItemList.TabIndex = 8003
        Me.ItemList.UseCompatibleStateImageBehavior = False
        Me.ItemList.View = System.Windows.Forms.View.Details
        '
        'chType
        '
        Me.chType.Name = "chType"
        Me.chType.Tag = ""
        Me.chType.Text = "Type"
        Me.chType.Width = 181
        '
        'chItem
        '
        Me.chItem.Name = "chItem"
        Me.chItem.Tag = ""
        Me.chItem.Text = "Item"
        Me.chItem.Width = 365
        '
        'chCurrent
        '
        Me.chCurrent.Name = "chCurrent"
        Me.chCurrent.Text = "Current"
        Me.chCurrent.Width = 143
        '
        'chOptimum
        '
        Me.chOptimum.Name = "chOptimum"
        Me.chOptimum.Text = "Optimum"
        Me.chOptimum.Width = 80
        '
        'cmsRight
        '
        Me.cmsRight.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.cmsRight.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOptimize, Me.tsmiRestore, Me.ToolStripSeparator11, Me.tsmiExport})
        Me.cmsRight.Name = "cms"
        Me.cmsRight.Size = New System.Drawing.Size(151, 76)
        '
        'tsmiOptimize
        '
        Me.tsmiOptimize.AccessibleDescription = "optimize_s"
        Me.tsmiOptimize.Enabled = False
        Me.tsmiOptimize.ForeColor = System.Drawing.Color.Black
        Me.tsmiOptimize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiOptimize.Name = "tsmiOptimize"
        Me.tsmiOptimize.ShortcutKeyDisplayString = ""
        Me.tsmiOptimize.Size = New System.Drawing.Size(150, 22)
        Me.tsmiOptimize.Text = "Optimize"
        '
        'tsmiRestore
        '
        Me.tsmiRestore.AccessibleDescription = "restore_s"
        Me.tsmiRestore.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiRestore.Name = "tsmiRestore"
        Me.tsmiRestore.ShortcutKeyDisplayString = ""
        Me.tsmiRestore.Size = New System.Drawing.Size(150, 22)
        Me.tsmiRestore.Text = "Restore"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(147, 6)
        '
        'tsmiExport
        '
        Me.tsmiExport.AccessibleDescription = "export_file"
        Me.tsmiExport.ForeColor = System.Drawing.Color.Black
        Me.tsmiExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiExport.Name = "tsmiExport"
        Me.tsmiExport.ShortcutKeyDisplayString = ""
        Me.tsmiExport.Size = New System.Drawing.Size(150, 22)
        Me.tsmiExport.Text = "Export to file..."
        '
        'lSum
        '
        Me.lSum.AutoSize = True
        Me.lSum.Location = New System.Drawing.Point(9, 90)
        Me.lSum.Name = "lSum"
        Me.lSum.Size = New System.Drawing.Size(0, 15)
        Me.lSum.TabIndex = 184
        '
        'lDescProg
        '
        Me.lDescProg.AutoSize = True
        Me.lDescProg.Location = New System.Drawing.Point(9, 485)
        Me.lDescProg.Name = "lDescProg"
        Me.lDescProg.Size = New System.Drawing.Size(82, 15)
        Me.lDescProg.TabIndex = 1
        Me.lDescProg.Text = "desc & progress"
        '
        'bAnalyse
        '
        Me.bAnalyse.AccessibleDescription = "analyse"
        Me.bAnalyse.AccessibleName = "analyse_tip"
        Me.bAnalyse.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bAnalyse.FlatAppearance.BorderSize = 0
        Me.bAnalyse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAnalyse.ForeColor = System.Drawing.Color.White
        Me.bAnalyse.Location = New System.Drawing.Point(9, 523)
        Me.bAnalyse.Name = "bAnalyse"
        Me.bAnalyse.Size = New System.Drawing.Size(86, 27)
        Me.bAnalyse.TabIndex = 5004
        Me.bAnalyse.Tag = ""
        Me.bAnalyse.Text = "Analyse"
        Me.bAnalyse.UseVisualStyleBackColor = False
        '
        'pProgress
        '
        Me.pProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.pProgress.Controls.Add(Me.lProgText)
        Me.pProgress.Location = New System.Drawing.Point(9, 72)
        Me.pProgress.Name = "pProgress"
        Me.pProgress.Size = New System.Drawing.Size(404, 18)
        Me.pProgress.TabIndex = 180
        Me.pProgress.Visible = False
        '
        'lProgText
        '
        Me.lProgText.AccessibleDescription = ""
        Me.lProgText.ForeColor = System.Drawing.Color.White
        Me.lProgText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lProgText.Location = New System.Drawing.Point(0, 0)
        Me.lProgText.Name = "lProgText"
        Me.lProgText.Size = New System.Drawing.Size(177, 18)
        Me.lProgText.TabIndex = 176
        Me.lProgText.Text = "25%"
        Me.lProgText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bRestore
        '
        Me.bRestore.AccessibleDescription = "restore_s"
        Me.bRestore.AccessibleName = ""
        Me.bRestore.AutoSize = True
        Me.bRestore.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bRestore.FlatAppearance.BorderSize = 0
        Me.bRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bRestore.ForeColor = System.Drawing.Color.White
        Me.bRestore.Location = New System.Drawing.Point(646, 523)
        Me.bRestore.Name = "bRestore"
        Me.bRestore.Size = New System.Drawing.Size(57, 27)
        Me.bRestore.TabIndex = 8006
        Me.bRestore.Tag = ""
        Me.bRestore.Text = "&Restore"
        Me.bRestore.UseVisualStyleBackColor = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1008, 661)
        Me.Controls.Add(Me.bRestore)
        Me.Controls.Add(Me.lSum)
        Me.Controls.Add(Me.llAll)
        Me.Controls.Add(Me.llExport)
        Me.Controls.Add(Me.llRecom)
        Me.Controls.Add(Me.bOptimize)
        Me.Controls.Add(Me.llNone)
        Me.Controls.Add(Me.lDescProg)
        Me.Controls.Add(Me.MainSplit)
        Me.Controls.Add(Me.bAnalyse)
        Me.Controls.Add(Me.pBottom)
        Me.Controls.Add(Me.pProgress)
        Me.Controls.Add(Me.pBanner)
        Me.Controls.Add(Me.lProgress)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinExt® System Optimizer"
        Me.pBanner.ResumeLayout(False)
        Me.pBanner.PerformLayout()
        Me.pBottom.ResumeLayout(False)
        Me.pBottom.PerformLayout()
        Me.cmsHelp.ResumeLayout(False)
        Me.cmsThemes.ResumeLayout(False)
        Me.MainSplit.Panel1.ResumeLayout(False)
        Me.MainSplit.Panel2.ResumeLayout(False)
        Me.MainSplit.ResumeLayout(False)
        Me.cmsLeft.ResumeLayout(False)
        Me.cmsRight.ResumeLayout(False)
        Me.pProgress.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
