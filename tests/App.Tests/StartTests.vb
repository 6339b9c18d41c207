''' <summary>
''' Checks the start-up state that the fixture recorded in AtStart. The first six rows are the
''' groups, each with its key, English text and True for ticked. The next 38 are items, each with
''' its key, English text, a second key and its English text, then Waiting and Yes. The last row
''' holds the column titles, version label and a colour name.
''' </summary>
<Collection("App")>
Public Class StartTests
    Private ReadOnly fx As AppFixture

    Public Sub New(fx As AppFixture)
        Me.fx = fx
    End Sub

    <Fact>
    Public Sub Start_opens_Main_in_English_with_six_ticked_groups_and_38_waiting_items()
        Dim en = XDocument.Load(Path.Combine(fx.AppDir, "langs", "en.xml")).Root
        Dim groups = fx.AtStart.Take(6).ToList()
        Dim rows = fx.AtStart.Skip(6).Take(38).ToList()
        Assert.Equal({"op.start_shut", "op.stability", "op.system", "op.ui", "op.network", "op.ssd"}, groups.Select(Function(g) g(0)))
        For Each g In groups
            Assert.Equal({g(0), en.Element(g(0)).@text, "True"}, g)
        Next
        Assert.Equal(38, rows.Count)
        For Each r In rows
            Assert.Equal({r(0), en.Element(r(0)).@text, r(2), en.Element(r(2)).@text, "Waiting", "Yes"}, r)
            Assert.NotEqual(r(2), r(3))
        Next
        Assert.Equal({"Type", "Item", "Current", "Optimum", "Version 1.0 (Build 001)", Color.FromArgb(&H3B, &H4F, &H81).Name}, fx.AtStart.Last())
    End Sub
End Class
