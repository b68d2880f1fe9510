Imports System.IO
Imports System.Text
Imports Xunit
Imports TestMaps
Imports h2x

''' <summary>
''' Each test builds a map, saves it with string names appended, and drives Form1 with Dialogs
''' answering its file dialogs; most then check the map file's bytes.
''' </summary>
Public Class H2xTests
    ' The string names ("items") go after the raw data; the header gives their count at 0x170
    ' and their offset at 0x17C (below 0x800, so the signature stays right).
    Private Shared Function Save(m As TestMap, ParamArray items() As String) As String
        ' The names start where Extra currently ends, right after any raw data.
        Dim at = m.ExtraOffset + m.Extra.Length
        ' Names are joined with NUL and end with one; an empty first name makes index 0 an empty
        ' entry, which the program lists as "0 - ".
        m.Extra = m.Extra.Concat(Encoding.ASCII.GetBytes(String.Join(ChrW(0), items) & ChrW(0))).ToArray()
        Dim path = m.Save()
        ' The count and offset are patched in after Save, as Int32s at those header offsets.
        Using w As New BinaryWriter(File.OpenWrite(path))
            w.Seek(&H170, SeekOrigin.Begin) : w.Write(items.Length)
            w.Seek(&H17C, SeekOrigin.Begin) : w.Write(at)
        End Using
        Return path
    End Function

    Private Shared Function AddRaw(m As TestMap, bytes As Byte()) As Integer
        ' The offset is taken from the current end of Extra before the bytes are added, so blocks
        ' get consecutive offsets in call order.
        AddRaw = m.ExtraOffset + m.Extra.Length
        m.Extra = m.Extra.Concat(bytes).ToArray()
    End Function

    Private Shared Function Pattern(n As Integer, seed As Integer) As Byte()
        ' Values run 1 to 251 and are never 0, so a region cleared to zero never matches a
        ' pattern; e.g. Pattern(4, 9) is 10 11 12 13.
        Return Enumerable.Range(seed, n).Select(Function(i) CByte(i Mod 251 + 1)).ToArray()
    End Function

    ' A model part's raw block as ModelData reads it: counts in the header, "crsr" markers, one
    ' info block, the strip 0 1 2 3, then four vertices 12 bytes apart (x given, y -1, z 1).
    Private Shared Function ModeRaw(x As Short) As Byte()
        ' 284 bytes, the size Build stores for each part.
        Dim r(283) As Byte
        ' Writes a little-endian Int16 at the given byte offset.
        Dim put = Sub(at As Integer, v As Short) BitConverter.GetBytes(v).CopyTo(r, at)
        put(8, 1) : put(40, 4) : put(80, 4)
        For i = 0 To 3
            put(148 + i * 2, CShort(i))
            ' x varies by part; y and z are the Int16 extremes, which the export test reads back
            ' as -1 and 1.
            put(164 + i * 12, x) : put(166 + i * 12, -32768) : put(168 + i * 12, 32767)
        Next
        For Each c In {68, 156, 208} : Encoding.ASCII.GetBytes("crsr").CopyTo(r, c) : Next
        Return r
    End Function

    ' Tags 0-7, all added before any pointer is taken: matg, weap w1, weap w2, hlmt (dependency,
    ' lone ID, reflexive, item), scnr (weapon palette, a squad with two spawns), mode (two parts),
    ' jmad (two packets), bitm (two bitmaps); their raw data follows the tag paths.
    Private Shared Function Build() As TestMap
        Dim m As New TestMap()
        ' Tags(0) to Tags(7) come in this order, as the tests index them.
        m.Add("matg", "globals\globals", 16)
        Dim w1 = m.Add("weap", "w1", 16), w2 = m.Add("weap", "w2", 16)
        Dim obj = m.Add("hlmt", "obj\x", 64), sc = m.Add("scnr", "scenarios\test", 764)
        Dim md = m.Add("mode", "mdl\x", 304), jm = m.Add("jmad", "anim\x", 224), bm = m.Add("bitm", "bitm\x", 312)
        ' hlmt: a reference to w1 at 0 with its ID at 4, then "xxxx" and w1's lone ID at 12.
        obj.SetReference(0, w1).SetBytes(8, Encoding.ASCII.GetBytes("xxxx")).SetInt32(12, w1.Id)
        ' A one-entry block (count at 16, pointer at 20 to +32), an item at 24 whose low word 1
        ' names "one", and a Single 2.5 at 40, 8 bytes into the entry.
        obj.SetInt16(16, 1).SetInt32(20, obj.Pointer + 32).SetInt32(24, &H3000001).SetSingle(40, 2.5F)
        ' Weapon palette: 2 entries at +368, 40 bytes apart, w1 at 368 and w2 at 408, each ID 4
        ' bytes into its reference.
        sc.SetInt16(152, 2).SetInt32(156, sc.Pointer + 368).SetReference(368, w1).SetReference(408, w2)
        ' One squad at +448, named at its start.
        sc.SetInt16(352, 1).SetInt32(356, sc.Pointer + 448).SetBytes(448, Encoding.ASCII.GetBytes("squad_a"))
        ' Squad fields: 3 at 502, 1 at 508 (a palette index, so w2), and a 2-spawn block at
        ' 520/524 pointing at +564.
        sc.SetInt16(502, 3).SetInt16(508, 1).SetInt16(520, 2).SetInt32(524, sc.Pointer + 564)
        For j = 0 To 1
            ' Spawns are 100 bytes apart: the item at +0, x at +4 (0.5 and 1.5), then 2 and 3, and
            ' 90 at +20.
            sc.SetInt32(564 + j * 100, &H3000001).SetSingle(568 + j * 100, j + 0.5F).SetSingle(572 + j * 100, 2).SetSingle(576 + j * 100, 3).SetSingle(584 + j * 100, 90)
        Next
        ' Three blocks at 0/4, 8/12 and 16/20; the third, count 2 at +120, holds the two 92-byte
        ' parts.
        md.SetInt16(0, 1).SetInt32(4, md.Pointer + 48).SetInt16(8, 1).SetInt32(12, md.Pointer + 88).SetInt16(16, 2).SetInt32(20, md.Pointer + 120)
        ' Ten Singles from 48: -1 and 1 alternating for the first six, then 0, 1, 0, 1.
        For i = 0 To 9 : md.SetSingle(48 + i * 4, If(i < 6, If(i Mod 2 = 0, -1, 1), i Mod 2)) : Next
        md.SetInt16(88, 1).SetInt32(100, md.Pointer + 104).SetInt16(104, 2)
        For i = 110 To 116 Step 2 : md.SetInt16(i, 1) : Next
        ' jmad: 2 packets at +184, 20 bytes apart, each with its size at +4 and raw offset at +8.
        jm.SetInt16(172, 2).SetInt32(176, jm.Pointer + 184)
        ' bitm: 2 bitmaps at +80, 116 bytes apart.
        bm.SetInt16(68, 2).SetInt32(72, bm.Pointer + 80)
        For p = 0 To 1
            ' Each part: 4 at +4, raw offset at +56 and size 284 at +60; the theory below uses
            ' 176, 92 and 2*284 = 568.
            md.SetInt16(124 + p * 92, 4).SetInt32(176 + p * 92, AddRaw(m, ModeRaw(If(p = 0, Short.MinValue, Short.MaxValue)))).SetInt32(180 + p * 92, 284)
        Next
        For p = 0 To 1
            ' Packet sizes 32 and 16, 48 in all.
            jm.SetInt32(188 + p * 20, 32 - p * 16).SetInt32(192 + p * 20, AddRaw(m, Pattern(32 - p * 16, p)))
        Next
        For p = 0 To 1
            Dim e = 80 + p * 116
            ' Bitmap p: width 64 >> p (64, 32) at +4, height 32 at +6, 7 at +18, raw offset at
            ' +28, size at +52, 64 and 32, so 96 in all.
            bm.SetInt16(e + 4, CShort(64 >> p)).SetInt16(e + 6, 32).SetInt16(e + 18, 7).SetInt32(e + 28, AddRaw(m, Pattern(64 >> p, 9 + p))).SetInt32(e + 52, 64 >> p)
            ' The five slots after the first raw offset are -1, unused.
            For i = 1 To 5 : bm.SetInt32(e + 28 + i * 4, -1) : Next
        Next
        Return m
    End Function

    Private Shared Function Node(f As Form1, cls As String, name As String) As TreeNode
        ' Class nodes are looked up by key, so they carry the class as their name; First throws if
        ' no tag has that text.
        Return f.TreeView1.Nodes(cls).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = name)
    End Function

    Private Shared Sub SelectTag(f As Form1, cls As String, name As String)
        f.TreeView1.SelectedNode = Node(f, cls, name)
    End Sub

    Private Shared Function Rows(f As Form1) As String()
        Return f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray()
    End Function

    Private Shared Sub Swap(f As Form1, name As String)
        ' Always the first row, then the name to swap in, then Swap, which writes to the map file
        ' at once.
        f.ListView1.Items(0).Selected = True
        f.names.SelectedItem = name
        f.swap.PerformClick()
    End Sub

    Private Shared Function Opened() As Form1
        ' Open's dialog is answered by a Dialogs the caller must make first; in the Using lines it
        ' comes before Opened().
        Dim f As New Form1()
        f.Show()
        f.Open.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub OpenFillsTreeClassesAndLabels()
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 16)
        m.Add("bitm", "ui\a", 16)
        m.Add("bitm", "ui\b", 16)
        Dim path = Save(m, "", "one")
        ' The second answer is for Script Reference List's save dialog.
        Dim txt = IO.Path.Combine(IO.Path.GetDirectoryName(path), "refs.txt")
        Using f As New Form1(), d As New Dialogs(path, txt)
            f.Show()
            f.Open.PerformClick()
            ' Class nodes follow first appearance, while the tagtypes list is sorted.
            Assert.Equal({"matg", "bitm"}, f.TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal({"ui\a", "ui\b"}, f.TreeView1.Nodes("bitm").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal({"bitm", "matg"}, f.tagtypes.Items.Cast(Of String)())
            Assert.Equal(2, f.tagtypes2.Items.Count)
            Assert.Equal(Hex(m.PrimaryMagic), f.primarymagic.Text)
            Assert.Equal(Hex(m.Magic), f.secondarymagic.Text)
            ' The signature box shows the header's Int32 at 0x2D0 in hex.
            Assert.Equal(Hex(TestMap.ReadInt32(path, &H2D0)), f.signature.Text)
            ' Tools > Script Reference List saves the string names.
            f.MenuItem1.PerformClick()
            ' Each name as index - name; the empty name at 0 leaves just "0 - ".
            Assert.Equal({"0 - ", "1 - one"}, File.ReadAllLines(txt))
        End Using
    End Sub

    <Fact>
    Public Sub SignMapWritesTheXorOfTheWordsAndNothingElse()
        Dim m As New TestMap With {.WriteClassTable = False}
        Dim t = m.Add("matg", "globals\globals", 32)
        Dim path = Save(m, "", "one")
        Dim bytes = File.ReadAllBytes(path)
        ' Changing a byte after Save leaves the stored signature stale, so signing must compute it
        ' anew.
        bytes(t.Offset + 5) = 7
        File.WriteAllBytes(path, bytes)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.Open.PerformClick()
            f.SignMap.PerformClick()
            Dim signed = File.ReadAllBytes(path)
            Dim sig = TestMap.Signature(bytes)
            Assert.Equal(sig, BitConverter.ToInt32(signed, &H2D0))
            Assert.Equal(Hex(sig), f.signature.Text)
            BitConverter.GetBytes(sig).CopyTo(bytes, &H2D0)
            ' With the new signature put in, the edited bytes match the signed file exactly, so
            ' nothing but 0x2D0 changed.
            Assert.Equal(bytes, signed)
        End Using
    End Sub

    <Fact>
    Public Sub SelectShowsTheTagAndSaveChangesRenamesRetypesResizesAndReloads()
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 16)
        m.Add("weap", "ui\long_name", 16)
        m.Add("weap", "ui\next", 16)
        Dim path = Save(m, "", "one")
        ' Pending 1 below shows "other.map" is never used: Save Changes opens no dialog.
        Using f As New Form1(), d As New Dialogs(path, "other.map")
            f.Show()
            f.Open.PerformClick()
            SelectTag(f, "weap", "ui\long_name")
            ' Offset and ID show in hex, the size in decimal.
            Assert.Equal(Hex(m.Tags(1).Offset), f.offset.Text)
            Assert.Equal(Hex(m.Tags(1).Id), f.ident.Text)
            Assert.Equal("16", f.metasize.Text)
            Assert.Equal("weap", f.tagtypes.SelectedItem)
            f.metaname.Text = "ui\short"
            f.tagtypes.SelectedItem = "matg"
            f.metasize.Text = "8"
            f.Button4.PerformClick()
            Assert.Equal(1, d.Pending)
            ' The renamed tag moves under matg, after globals\globals.
            Assert.Equal({"globals\globals", "ui\short"}, f.TreeView1.Nodes("matg").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal("ui\next", f.TreeView1.Nodes("weap").Nodes(0).Text)
        End Using
        ' The second entry's size field, 16 + 12 bytes past the entries' start, now holds 8.
        Assert.Equal(8, TestMap.ReadInt32(path, m.EntriesOffset + 16 + 12))
    End Sub

    <Fact>
    Public Sub ListsAndSwapsDependencyLoneIdAndItemAndShowsReflexives()
        Dim m = Build()
        Dim path = Save(m, "", "one", "two")
        Dim obj = m.Tags(3), w2 = m.Tags(2)
        Using d As New Dialogs(path), f = Opened()
            SelectTag(f, "hlmt", "obj\x")
            ' weap is chosen here, and the names then offered for swapping are weap tags.
            f.tagtypes2.SelectedItem = "weap"
            f.dependency.PerformClick()
            Assert.Equal({"weap - w1"}, Rows(f))
            Swap(f, "w2")
            ' The dependency's ID sits 4 bytes into the reference at 0.
            Assert.Equal(w2.Id, TestMap.ReadInt32(path, obj.Offset + 4))
            Swap(f, "Nulled Out")
            ' Nulled Out writes -1 into an ID.
            Assert.Equal(-1, TestMap.ReadInt32(path, obj.Offset + 4))
            f.loneid.PerformClick()
            Assert.Equal({"weap - w1"}, Rows(f))
            Swap(f, "w2")
            Assert.Equal(w2.Id, TestMap.ReadInt32(path, obj.Offset + 12))
            f.reflex.PerformClick()
            ' Row: count, the pointer's meta offset 0x14 = 20, the entry's file offset, and the
            ' owning tag.
            Assert.Equal({"(1) 0x14 | 0x" & Hex(obj.Offset + 32) & " | hlmt - obj\x"}, Rows(f))
            f.it.PerformClick()
            ' Item index and name, then its meta offset 24.
            Assert.Equal({"1 - one - 24"}, Rows(f))
            Swap(f, "two")
            Assert.Equal({"2 - two - 24"}, Rows(f))
            ' Only the low word changes: &H3000001 becomes &H3000002.
            Assert.Equal(&H3000002, TestMap.ReadInt32(path, obj.Offset + 24))
            ' The Items view follows the chosen tag.
            SelectTag(f, "weap", "w1")
            Assert.Empty(Rows(f))
            SelectTag(f, "hlmt", "obj\x")
            Assert.Equal({"2 - two - 24"}, Rows(f))
            Swap(f, "Nulled Out")
            ' For an item, Nulled Out writes 0 to the whole Int32, not -1.
            Assert.Equal(0, TestMap.ReadInt32(path, obj.Offset + 24))
        End Using
    End Sub

    <Fact>
    Public Sub SaveMetaThenInjectRestoresTheTagAndAnEditedMetaLands()
        Dim m = Build()
        Dim path = Save(m, "", "one", "two")
        Dim obj = m.Tags(3)
        Dim meta = IO.Path.Combine(IO.Path.GetDirectoryName(path), "x.meta")
        Dim before = File.ReadAllBytes(path)
        ' Four answers: Save Meta's dialog and one for each of the three injects.
        Using d As New Dialogs(path, meta, meta, meta, meta), f = Opened()
            SelectTag(f, "hlmt", "obj\x")
            f.it.PerformClick()
            f.Button1.PerformClick()
            ' The .data lists each field by meta offset: the block's pointer at 20 with target 32
            ' and count 1, both w1 IDs at 4 and 12, and the item at 24.
            Assert.Equal({"Filename|obj\x", "TagType|hlmt", "Reflexive|20|32|1|hlmt-obj\x|64", "TagReference|4|w1|weap",
                          "TagReference|12|w1|weap", "ScriptReference|one|24"}, File.ReadAllLines(meta & ".data"))
            ' The tag is cleared in the map, and the references the .data lists are cleared in the .meta.
            Dim bytes = File.ReadAllBytes(path)
            Array.Clear(bytes, obj.Offset, 64)
            File.WriteAllBytes(path, bytes)
            bytes = File.ReadAllBytes(meta)
            ' Clears both IDs (4, 12), the block pointer (20) and the item (24), so inject must
            ' rebuild each from the .data.
            Array.Clear(bytes, 4, 4) : Array.Clear(bytes, 12, 4) : Array.Clear(bytes, 20, 8)
            File.WriteAllBytes(meta, bytes)
            ' Refused over a smaller tag, the .meta can still be injected where it fits.
            SelectTag(f, "weap", "w1")
            f.Button2.PerformClick()
            ' w1 is 16 bytes, the meta 64.
            Assert.Contains("Too Big", d.Shown)
            SelectTag(f, "hlmt", "obj\x")
            f.Button2.PerformClick()
            ' The whole file is back as it was: the cleared tag, its IDs, the block pointer in map
            ' terms and the item.
            Assert.Equal(before, File.ReadAllBytes(path))
            ' Byte 40 is the first byte of the Single 2.5, 8 bytes into the block's entry.
            bytes(40) = 9
            File.WriteAllBytes(meta, bytes)
            f.Button2.PerformClick()
        End Using
        ' Only that byte differs from the original map.
        before(obj.Offset + 40) = 9
        Assert.Equal(before, File.ReadAllBytes(path))
    End Sub

    <Theory>
    <InlineData("mode", "mdl\x", 176, 92, 568)>
    <InlineData("jmad", "anim\x", 192, 20, 48)>
    <InlineData("bitm", "bitm\x", 108, 116, 96)>
    Public Sub SaveMetaThenInjectRoundTripsTheRawData(cls As String, name As String, pointer As Integer, stride As Integer, size As Integer)
        ' pointer is the meta offset of part 0's raw offset, stride the step to part 1's, and size
        ' the two parts' raw bytes together.
        Dim m = Build()
        Dim path = Save(m, "", "one", "two")
        Dim meta = IO.Path.Combine(IO.Path.GetDirectoryName(path), "r.meta")
        Dim before = File.ReadAllBytes(path)
        Using d As New Dialogs(path, meta), f = Opened()
            f.dependency.PerformClick()
            SelectTag(f, cls, name)
            f.Button1.PerformClick()
        End Using
        ' One .raw file per part, named r.meta(N).raw.
        Assert.Equal(2, Directory.GetFiles(IO.Path.GetDirectoryName(path), "r.meta(*).raw").Length)
        ' Injected later into the map with its raw data cleared, from a .meta whose raw pointers are cleared.
        Dim saved = File.ReadAllBytes(meta)
        Dim bytes = File.ReadAllBytes(meta)
        Array.Clear(bytes, pointer, 4) : Array.Clear(bytes, pointer + stride, 4)
        File.WriteAllBytes(meta, bytes)
        bytes = File.ReadAllBytes(path)
        ' Both parts' raw blocks were added one after the other, so clearing size bytes from part
        ' 0's offset clears both.
        Array.Clear(bytes, BitConverter.ToInt32(bytes, m.Tags.First(Function(t) t.Cls = cls).Offset + pointer), size)
        File.WriteAllBytes(path, bytes)
        Using d As New Dialogs(path, meta), f = Opened()
            SelectTag(f, cls, name)
            f.Button2.PerformClick()
        End Using
        ' Inject writes the raw data back and rebuilds both raw offsets.
        Assert.Equal(before, File.ReadAllBytes(path))
        ' Raw larger than the raw it would replace is refused before any of it is written.
        File.WriteAllBytes(meta, saved)
        ' The first number on each .rawd line, or the one after a ...Size| field, gets 000
        ' appended, so 284 becomes 284000.
        File.WriteAllLines(meta & ".rawd", File.ReadAllLines(meta & ".rawd").Select(Function(l) RegularExpressions.Regex.Replace(l, "^(\w*Size\|)?\d+", "${0}000")))
        Using d As New Dialogs(path, meta), f = Opened()
            SelectTag(f, cls, name)
            f.Button2.PerformClick()
            Assert.Contains("Not Enough Room For Raw Data", d.Shown)
        End Using
        ' The refusal leaves the map as it was.
        Assert.Equal(before, File.ReadAllBytes(path))
    End Sub

    <Fact>
    Public Sub ModelPanelExportsTheChosenPartAndViews()
        Dim m = Build()
        Dim path = Save(m, "", "one", "two")
        Dim obj = IO.Path.Combine(IO.Path.GetDirectoryName(path), "part.obj")
        Using d As New Dialogs(path, obj), f = Opened()
            SelectTag(f, "mode", "mdl\x")
            ' Shows the model panel for the chosen mode.
            f.rawdata.PerformClick()
            Assert.True(f.modelPanel.Visible)
            Assert.Equal(5, f.ListView3.Items.Count)
            f.ListView3.Items(1).Selected = True
            f.Button3.PerformClick()
            Dim lines = File.ReadAllLines(obj)
            ' Row 1 exports the part built with x = Short.MaxValue; all four vertices come out 1
            ' -1 1.
            Assert.Equal(Enumerable.Repeat("v 1 -1 1", 4), lines.Where(Function(l) l.StartsWith("v ")))
            ' The strip 0 1 2 3 becomes two faces with 1-based OBJ indices, the second taking the
            ' strip's alternate winding as 2 4 3.
            Assert.Equal({"f 1/1/1 2/2/2 3/3/3", "f 2/2/2 4/4/4 3/3/3"}, lines.Where(Function(l) l.StartsWith("f ")))
            ' View runs the viewer's render loop until its window is closed.
            Using closer As New Timer With {.Interval = 300}
                ' Closes any open viewer once the 300 ms interval passes, letting PerformClick
                ' return.
                AddHandler closer.Tick, Sub() Application.OpenForms.OfType(Of ModelViewer)().ToList().ForEach(Sub(v) v.Close())
                closer.Start()
                f.Button5.PerformClick()
            End Using
            Assert.Empty(Application.OpenForms.OfType(Of ModelViewer)())
        End Using
    End Sub

    <Fact>
    Public Sub ScenarioAiEditorShowsTheSpawnsAndSavesThem()
        Dim m = Build()
        Dim path = Save(m, "", "one", "two")
        Dim sc = m.Tags(4)
        Using d As New Dialogs(path), f = Opened()
            SelectTag(f, "scnr", "scenarios\test")
            ' OnMouseDown is protected, so it is invoked through reflection as a right click at
            ' (5, 5) on the list.
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(f.ListView1, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
            Assert.True(f.scnrpanel.Visible)
            Assert.StartsWith("squad_a", AIData.namelabel(0).Text)
            Assert.Equal("3", AIData.charlabel(0).Text)
            ' Palette index 1 names w2.
            Assert.Equal("w2", AIData.weaplabel(0).Text)
            Assert.Equal({"one", "one"}, AIData.scriptlabel(0).Select(Function(l) l.Text))
            Assert.Equal({"0.5", "1.5"}, AIData.Xlabel(0).Select(Function(t) t.Text))
            AIData.charlabel(0).Text = "4"
            AIData.weaplabel(0).SelectedIndex = 0
            AIData.Xlabel(0)(1).Text = "7.5"
            AIData.Rlabel(0)(1).Text = "45"
            ' Save for squad 0's second spawn.
            AIData.Savebutton(0)(1).PerformClick()
        End Using
        Dim saved = File.ReadAllBytes(path)
        ' Saving a spawn also writes the squad's fields: 4 at 502 and palette index 0 at 508.
        Assert.Equal({4S, 0S}, {BitConverter.ToInt16(saved, sc.Offset + 502), BitConverter.ToInt16(saved, sc.Offset + 508)})
        ' Spawn 1 starts at 664: x at 668 and the 90 at 684 become 7.5 and 45.
        Assert.Equal({7.5F, 45.0F}, {BitConverter.ToSingle(saved, sc.Offset + 668), BitConverter.ToSingle(saved, sc.Offset + 684)})
    End Sub

    <Fact>
    Public Sub MetaEditorShowsAndSavesPluginFields()
        Dim m = Build()
        Dim path = Save(m, "", "one", "two")
        Dim bm = m.Tags(7), sc = m.Tags(4)
        Dim before = File.ReadAllBytes(path)
        Using d As New Dialogs(path), f = Opened()
            SelectTag(f, "bitm", "bitm\x")
            f.pluginbutton.PerformClick()
            Dim main = f.pluginpanel.TabPages(0)
            ' The four controls after the entry combo: the first bitmap's width and height labels
            ' and values.
            Assert.Equal({"Width", "64", "Height", "32"}, main.Controls.Cast(Of Control)().Skip(1).Take(4).Select(Function(c) c.Text))
            main.Controls(2).Text = "100"
            f.Button6.PerformClick()
            ' Choosing entry 1 shows the second bitmap's width, 64 >> 1 = 32.
            CType(main.Controls(0), ComboBox).SelectedIndex = 1
            Assert.Equal("32", f.pluginpanel.TabPages(0).Controls(2).Text)
            ' scnr: the weapon palette sits on the second tab.
            SelectTag(f, "scnr", "scenarios\test")
            f.pluginpanel.SelectedIndex = 1
            ' Entry 1 of the palette is the second reference, w2.
            CType(f.pluginpanel.TabPages(1).Controls(0), ComboBox).SelectedIndex = 1
            Assert.Equal(1, f.pluginpanel.SelectedIndex)
            Dim kind = CType(f.pluginpanel.TabPages(1).Controls(1), ComboBox), tag = CType(f.pluginpanel.TabPages(1).Controls(2), ComboBox)
            Assert.Equal("w2", tag.Text)
            kind.SelectedItem = "matg"
            ' Changing the class lists that class's tags plus Nulled Out.
            Assert.Equal({"globals\globals", "Nulled Out"}, tag.Items.Cast(Of String)())
            kind.SelectedItem = "weap"
            tag.SelectedItem = "w1"
            ' Writes w1's ID into the second palette entry, 408 + 4 = 412.
            f.Button6.PerformClick()
            ' Flag bit 5 of byte 43 (0x40) is bit 1 of the byte's second hex digit.
            Dim flags = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins", "hlmt.txt")
            ' The plugin file is in place only while the tag is chosen and is deleted straight
            ' after.
            File.WriteAllText(flags, "1.Flag-43-20-5")
            SelectTag(f, "hlmt", "obj\x")
            File.Delete(flags)
            CType(f.pluginpanel.TabPages(0).Controls(0), CheckBox).Checked = True
            f.Button6.PerformClick()
        End Using
        BitConverter.GetBytes(100S).CopyTo(before, bm.Offset + 84)
        BitConverter.GetBytes(m.Tags(1).Id).CopyTo(before, sc.Offset + 412)
        ' Byte 43 is the top byte of the Single 2.5 (&H40200000), 0x40; checking the flag adds
        ' 0x04, giving 0x44.
        before(m.Tags(3).Offset + 43) = &H44
        Assert.Equal(before, File.ReadAllBytes(path))
    End Sub

    <Fact>
    Public Sub BitmapAndAnimationRawDataAreRead()
        Dim m = Build()
        Dim path = Save(m, "", "one", "two")
        Using d As New Dialogs(path), f = Opened()
            SelectTag(f, "bitm", "bitm\x")
            ' Choosing bitm shows Panel3 with no button click.
            Assert.True(f.Panel3.Visible)
            ' 64 + 32.
            Assert.Equal("96", f.modelrawsize.Text)
            SelectTag(f, "jmad", "anim\x")
            f.rawdata.PerformClick()
            ' 32 + 16.
            Assert.Equal("48", f.modelrawsize.Text)
            ' The second texture's six submap slots all in use, with no -1 to end them.
            Dim first = TestMap.ReadInt32(path, m.Tags(7).Offset + 224)
            Using w As New BinaryWriter(File.OpenWrite(path))
                For i = 1 To 5
                    ' The same offset is copied into all five following slots.
                    w.Seek(m.Tags(7).Offset + 224 + i * 4, SeekOrigin.Begin) : w.Write(first)
                Next
            End Using
            SelectTag(f, "bitm", "bitm\x")
            ' The total is still 96 with every slot filled.
            Assert.Equal("96", f.modelrawsize.Text)
        End Using
    End Sub
End Class
