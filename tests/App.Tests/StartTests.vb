<Collection("App")>
Public Class StartTests
    Private ReadOnly fx As AppFixture

    Public Sub New(fx As AppFixture)
        Me.fx = fx
    End Sub

    <Fact>
    Public Sub Start_opens_Main_in_English_with_six_ticked_groups_and_38_waiting_items()
        Dim en = XDocument.Load(Path.Combine(fx.AppDir, "langs", "en.xml")).Root
        Dim shown = fx.Run(Function() fx.Main.FileTree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Name & "=" & n.Text & "=" & n.Checked).ToList())
        Assert.Equal(en.Elements().Where(Function(e) e.Name.LocalName Like "op.*" AndAlso e.Name.LocalName.Split("."c).Length = 2).Select(Function(e) e.Name.LocalName & "=" & e.@text & "=True"), shown.OrderBy(Function(s) s))
        Dim rows = fx.Run(Function() fx.Main.ItemList.Items.Cast(Of ListViewItem)().Select(Function(i) {i.Text, i.SubItems(1).Text, i.SubItems(2).Text, i.SubItems(3).Text, DirectCast(i.Tag, Dictionary(Of String, String))("item.lang"), DirectCast(i.Tag, Dictionary(Of String, String))("type.lang")}).ToList())
        Assert.Equal(38, rows.Count)
        For Each r In rows
            Assert.Equal({en.Element(r(5)).@text, en.Element(r(4)).@text, "Waiting", "Yes"}, r.Take(4))
            Assert.NotEqual(r(4), r(1))
        Next
        Assert.Equal("Type|Item|Current|Optimum|Version 1.0 (Build 001)", fx.Run(Function() String.Join("|", fx.Main.ItemList.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text)) & "|" & fx.Main.lVer.Text))
        Assert.Equal(Color.FromArgb(&H3B, &H4F, &H81), fx.Run(Function() fx.Main.pBanner.BackColor))
    End Sub
End Class
