<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents lProgress As System.Windows.Forms.Label
    Friend WithEvents pBanner As System.Windows.Forms.Panel
    Friend WithEvents lEFN As System.Windows.Forms.Label
    Friend WithEvents lLogo As System.Windows.Forms.Label
    Friend WithEvents lVer As System.Windows.Forms.Label
    Friend WithEvents pBottom As System.Windows.Forms.Panel
    Friend WithEvents lLang As System.Windows.Forms.Label
    Friend WithEvents cmsLangs As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents lCompLogo As System.Windows.Forms.Label
    Friend WithEvents lFB As System.Windows.Forms.Label
    Friend WithEvents lTwitter As System.Windows.Forms.Label
    Friend WithEvents lMenu As System.Windows.Forms.Label
    Friend WithEvents cmsHelp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiTrans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiRecommend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCheckVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lNews As System.Windows.Forms.Label
    Friend WithEvents tNews As System.Windows.Forms.Timer
    Friend WithEvents cmsThemes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiGray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiEggplant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmi139Mail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lThemes As System.Windows.Forms.Label
    Friend WithEvents lDescProg As System.Windows.Forms.Label
    Friend WithEvents pProgress As System.Windows.Forms.Panel
    Friend WithEvents lProgText As System.Windows.Forms.Label
    Friend WithEvents bAnalyse As System.Windows.Forms.Button
    Friend WithEvents lSum As System.Windows.Forms.Label
    Friend WithEvents MainSplit As System.Windows.Forms.SplitContainer
    Friend WithEvents bOptimize As System.Windows.Forms.Button
    Friend WithEvents llRecom As System.Windows.Forms.LinkLabel
    Friend WithEvents llNone As System.Windows.Forms.LinkLabel
    Friend WithEvents llAll As System.Windows.Forms.LinkLabel
    Friend WithEvents cmsLeft As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiAnalyse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiRecom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsRight As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiOptimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents llExport As System.Windows.Forms.LinkLabel
    Friend WithEvents tsmiExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lDonate As System.Windows.Forms.Label
    Friend WithEvents lWinExt As System.Windows.Forms.Label
    Friend WithEvents GroupTree As System.Windows.Forms.TreeView
    Friend WithEvents bRestore As System.Windows.Forms.Button
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents tsmiRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemList As TSSFL.UIControl.TListView
    Friend WithEvents chType As System.Windows.Forms.ColumnHeader
    Friend WithEvents chItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCurrent As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOptimum As System.Windows.Forms.ColumnHeader

End Class
