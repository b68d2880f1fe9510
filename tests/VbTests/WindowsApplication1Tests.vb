Imports System.IO
Imports Xunit
Imports TestMaps
Imports WindowsApplication1

Public Class WindowsApplication1Tests
    Private Shared Function SmallMap() As TestMap
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 16)
        m.Add("weap", "objects\weapons\rifle\battle_rifle", 16)
        m.Add("weap", "objects\weapons\pistol\magnum", 16)
        Return m
    End Function

    <Fact>
    Public Sub LoadsFillsTreeAndListAndFindsAPath()
        ' LoadH2Map reads from MapLocation, so the saved path is set first.
        Dim map As New H2Map.Halo2Map With {.MapLocation = SmallMap().Save()}
        map.LoadH2Map()
        Dim tree As New TreeView, list As New ListBox, bar As New ProgressBar
        map.LoadIntoTreeView(tree, bar)
        Assert.Equal("Map(testmap)", tree.Nodes(0).Text)
        ' This loader labels class nodes with the bare tag class, without a description.
        Dim weap = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "[weap]")
        Assert.Equal(2, weap.Nodes.Count)
        map.LoadIntoListBox(list, bar, "weap")
        ' List items keep the trailing NUL of each stored path.
        Assert.Equal(New Object() {"objects\weapons\rifle\battle_rifle" & ChrW(0), "objects\weapons\pistol\magnum" & ChrW(0)},
                     list.Items.Cast(Of Object)().ToArray())
        Assert.Equal(3, map.FindTagIndexByPath("objects\weapons\pistol\magnum" & ChrW(0)))
        ' Lookup compares against the NUL-terminated path, so the bare path yields 0, while with
        ' the NUL it yields 3.
        Assert.Equal(0, map.FindTagIndexByPath("objects\weapons\pistol\magnum"))
        ' Magnum's meta follows two 16-byte metas, so it starts at MetaStart+32.
        Assert.Equal(CLng(SmallMap().MetaStart + 32), map.H2Tag(3).MetaOffset)
    End Sub

    <Fact>
    Public Sub RejectsATagCountPastTheFile()
        Dim bytes = SmallMap().Build()
        ' The word at IndexOffset+24 is set to a tag count far larger than the file can hold. The
        ' loader must throw InvalidDataException rather than read past the end.
        BitConverter.GetBytes(100000).CopyTo(bytes, TestMap.IndexOffset + 24)
        Dim bad = Path.Combine(TestMap.NewFolder(), "bad.map")
        File.WriteAllBytes(bad, bytes)
        Dim map As New H2Map.Halo2Map With {.MapLocation = bad}
        Assert.Throws(Of InvalidDataException)(Sub() map.LoadH2Map())
        File.Delete(bad)
    End Sub
End Class
