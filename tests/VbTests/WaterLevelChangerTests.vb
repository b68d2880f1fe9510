Imports System.IO
Imports System.Text
Imports Xunit
Imports TestMaps
Imports Water_Level_Changer

Public Class WaterLevelChangerTests
    ' matg (unicode strings), bitm B with an ID whose bytes are not valid UTF-8, weap A (a
    ' reference to B, a lone ID of C, a reflexive), then weap C, whose meta starts with a reference.
    Private Shared Function ScanMap(ByRef m As TestMap) As String
        ' ByRef hands back the built map, so tests can read tag offsets and ExtraOffset after
        ' Save.
        m = New TestMap()
        Dim matg = m.Add("matg", "globals\globals", &H1B0)
        Dim b = m.Add("bitm", "textures\b", 16, &HE17F000B)
        Dim a = m.Add("weap", "objects\weapons\a", 32)
        Dim c = m.Add("weap", "objects\weapons\c", 16)
        ' A's 32-byte meta: reference at 0, C's ID alone at 12, reflexive count 2 at 16 and
        ' pointer at 20. The pointer aims at A.Pointer+24, inside A's own meta.
        a.SetReference(0, b).SetInt32(12, c.Id).SetInt32(16, 2).SetInt32(20, a.Pointer + 24)
        c.SetReference(0, b)
        ' Two NUL-terminated strings form the extra block. The matg words at &H19C and &H1AC get
        ' its offset and the count 2.
        m.Extra = Encoding.ASCII.GetBytes("Hello" & ChrW(0) & "World" & ChrW(0))
        matg.SetInt32(&H19C, m.ExtraOffset).SetInt32(&H1AC, 2)
        Return m.Save()
    End Function

    Private Shared Function Loaded(path As String) As Halo2Map
        Dim h As New Halo2Map
        h.a.mapSelection = path
        h.a.TreeView1 = New TreeView
        h.a.ProgressBar1 = New ProgressBar
        ' The map path and fresh controls are set on h.a before LoadHalo2Map runs.
        h.a.LoadHalo2Map()
        Return h
    End Function

    <Fact>
    Public Sub LoadsAndFillsTheTree()
        Dim m As TestMap = Nothing
        Dim h = Loaded(ScanMap(m))
        Assert.True(h.a.mapLoaded)
        Assert.Equal("Custom: testmap", h.a.realMapName)
        ' The loader's tag(3) is TestMap's Tags(2), weap A, so loader indexes run one above
        ' TestMap's.
        Assert.Equal(CLng(m.Tags(2).Offset), h.a.tag(3).metaOffset)
        h.a.PopulateTreeTags()
        Dim root = h.a.TreeView1.Nodes(0)
        Assert.Equal("Map(testmap)", root.Text)
        Dim weap = root.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "[weap] Weapon")
        Assert.Equal({"objects\weapons\a", "objects\weapons\c"}, weap.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        ' Each weap node's Tag holds the loader index, 3 for A and 4 for C.
        Assert.Equal({3, 4}, weap.Nodes.Cast(Of TreeNode)().Select(Function(n) CInt(n.Tag)))
    End Sub

    <Fact>
    Public Sub RejectsAMapOfAnotherVersion()
        Dim m As New TestMap With {.Version = 7}
        m.Add("matg", "globals\globals", 16)
        Using d As New Dialogs()
            Dim h = Loaded(m.Save())
            Assert.False(h.a.mapLoaded)
            ' A rejected map clears mapSelection and shows exactly one message.
            Assert.Equal("", h.a.mapSelection)
            Assert.Equal({"This is not a valid Halo 2 map"}, d.Shown)
        End Using
    End Sub

    ' B's ID (E1 7F 00 0B) once made the word reads throw; the scans stop at the meta's end, so
    ' C's reference right after A is not A's.
    <Fact>
    Public Sub ScansDependenciesLoneIdsAndReflexivesOfATag()
        Dim m As TestMap = Nothing
        Dim h = Loaded(ScanMap(m))
        Dim a = m.Tags(2)
        h.a.ScanForDependancys(3)
        ' Only the reference at offset 0 counts. C's reference sits just past A's 32 bytes and is
        ' not taken.
        Assert.Equal(1, h.a.DependancyCount)
        Dim dep = h.a.ScannedDependancys(0)
        Assert.Equal({CLng(a.Offset), "bitm", "textures\b", CStr(&HE17F000B)}, New Object() {dep.DepOffset, dep.DepTagClass, dep.DepTagFilePath, dep.DepTagID})
        h.a.ScanForLoneIDs(3)
        Assert.Equal(1, h.a.LoneIDCount)
        Dim lone = h.a.ScannedLoneIDs(0)
        ' The ID at offset 12 resolves through the tag table to C's class and path.
        Assert.Equal({CLng(a.Offset + 12), "weap", "objects\weapons\c"}, New Object() {lone.loneOffset, lone.loneTagClass, lone.loneTagFilePath})
        h.a.ScanForReflexives(3)
        Dim r = Assert.Single(h.a.ScannedReflexives)
        ' Chunk count 2, the target A.Offset+24 taken from the pointer, and the pointer found at
        ' A.Offset+16.
        Assert.Equal({2, CLng(a.Offset + 24), CLng(a.Offset + 16)}, New Object() {r.ReflixiveChunkCount, r.ReflexiveOffset, r.ReflexiveLocationFound})
    End Sub

    <Fact>
    Public Sub ReadsTheUnicodeStrings()
        Dim m As TestMap = Nothing
        Dim h = Loaded(ScanMap(m))
        h.a.LoadUnicodeString()
        Assert.Equal(2, h.a.UnicodeStringCount)
        Assert.Equal({"Hello", "World"}, {h.a.ScannedUnicodeStrings(1).UnicodeStringText, h.a.ScannedUnicodeStrings(2).UnicodeStringText})
        ' The second string begins 6 bytes into the block, after "Hello" and its NUL.
        Assert.Equal(m.ExtraOffset + 6, h.a.ScannedUnicodeStrings(2).UnicodeStringOffset)
    End Sub

    <Fact>
    Public Sub ResignWritesTheSignature()
        Dim m As TestMap = Nothing
        Dim path = ScanMap(m)
        Dim h = Loaded(path)
        Using w As New BinaryWriter(File.OpenWrite(path))
            ' Overwriting the stored word first means the check passes only if ResignMap rewrites
            ' it.
            w.Seek(&H2D0, SeekOrigin.Begin) : w.Write(12345)
        End Using
        h.a.ResignMap()
        ' The expected signature is computed from the file as ResignMap left it.
        Dim sig = TestMap.Signature(File.ReadAllBytes(path))
        Assert.Equal(sig, TestMap.ReadInt32(path, &H2D0))
        Assert.Equal(sig, h.a.encryptionSig)
    End Sub
End Class
