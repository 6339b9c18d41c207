' The language menu and the language files.
<Collection("App")>
Public Class LanguageTests
    Private ReadOnly fx As AppFixture
    Private ReadOnly m As Main

    Public Sub New(fx As AppFixture)
        Me.fx = fx
        m = fx.Main
    End Sub

    ''' <summary>
    ''' Opens the language menu and clicks the entry whose text equals language; First throws when
    ''' no entry matches, failing the test.
    ''' </summary>
    Private Sub Choose(language As String)
        fx.Click(m.lLang)
        fx.Click(fx.Run(Function() m.cmsLangs.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = language)))
    End Sub

    ''' <summary>
    ''' Joins the compared texts with | in a fixed order. The sort arrow is stripped from the Item
    ''' column title so that sorting left by other tests does not change the result.
    ''' </summary>
    Private Function Texts() As String
        Return fx.Run(Function() String.Join("|", m.bAnalyse.Text, m.llAll.Text, m.tsmiAnalyse.Text, m.tsmiAbout.Text, m.GroupTree.Nodes(0).Text, m.ItemList.Items(0).SubItems(1).Text, m.chItem.Text.Replace(" ▲", "").Replace(" ▼", ""), m.lSum.Text, m.cmsLangs.Items.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Checked).Text, My.MyProject.Forms.About.Text))
    End Function

    <Fact>
    Public Sub Choosing_a_language_reloads_every_text_from_its_file_and_saves_it()
        ' Unticking all, ticking only the first group and analysing fills the list and the
        ' summary, so their translated texts can be compared as well.
        fx.Click(m.llAll)
        fx.Click(m.llNone)
        fx.Run(Sub() m.GroupTree.Nodes(0).Checked = True)
        fx.Click(m.bAnalyse)
        Dim first = fx.Run(Function() DirectCast(m.ItemList.Items(0).Tag, Dictionary(Of String, String))("item.lang"))
        Dim de = XDocument.Load(Path.Combine(fx.AppDir, "langs", "de.xml")).Root
        ' The issue count is the second |-separated part of the summary's Tag, so the expected
        ' summaries can be built without knowing it in advance.
        Dim found = fx.Run(Function() m.lSum.Tag.ToString().Split("|"c)(1))
        Choose("Deutsch")
        Assert.Equal("Analysieren|Alle anhaken|Analysieren|Über WinExt® System Optimizer|Start & Herunterfahren|" & de.Element(first).@text & "|Eintrag|Gefunden: " & found & " Probleme - benötigte Zeit: 0 Sekunden|Deutsch|Über WinExt® System Optimizer", Texts())
        ' Reloading the settings shows that the choice was saved and not only held in memory.
        fx.Run(Sub() My.Settings.Reload())
        Assert.Equal("de", fx.Run(Function() My.Settings.lang))
        Choose("简体中文")
        Assert.StartsWith("分析|全部勾选|分析|关于 WinExt® System Optimizer|启动与关机|", Texts())
        Choose("English")
        ' Back in English, the first item's name is whatever Services.Nosa returns for its key.
        Assert.Equal("Analyse|Check all|Analyse|About WinExt® System Optimizer|Start & Shutdown|" & fx.Run(Function() Services.Nosa(first)) & "|Item|Found " & found & " issues - time spent: 0 seconds|English|About WinExt® System Optimizer", Texts())
        Assert.Equal("en", fx.Run(Function() My.Settings.lang))
    End Sub

    <Fact>
    Public Sub Every_language_file_holds_every_key_of_the_English_one_and_a_valid_filter()
        Dim keys = XDocument.Load(Path.Combine(fx.AppDir, "langs", "en.xml")).Root.Elements().Select(Function(e) e.Name.LocalName).ToList()
        Dim files = Directory.GetFiles(Path.Combine(fx.AppDir, "langs"), "*.xml")
        Assert.Equal(14, files.Length)
        For Each f In files
            Dim root = XDocument.Load(f).Root
            Assert.Equal("LANG_TEXT", root.Name.LocalName)
            ' Collects one file: key entry for each English key that is missing or empty in the
            ' file, so a single failure names every gap at once.
            Assert.Empty(keys.Where(Function(k) String.IsNullOrEmpty(root.Element(k)?.@text)).Select(Function(k) Path.GetFileName(f) & ": " & k))
            Using d As New SaveFileDialog
                ' Setting Filter on a real SaveFileDialog throws on a malformed filter string,
                ' which fails the test for that file.
                d.Filter = root.Element("ams_filter").@text
            End Using
        Next
    End Sub
End Class
