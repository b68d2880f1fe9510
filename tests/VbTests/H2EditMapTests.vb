Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Text
Imports Xunit
Imports TestMaps
Imports H2Edit

Public Class H2EditMapTests
    ''' <summary>
    ''' The four tags have four different classes, so the tree gets one class node per tag; tag
    ''' numbers 1 to 4 in the tests follow the order of Tags.
    ''' </summary>
    Private Shared Function SampleMap() As TestMap
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 32)
        m.Add("scnr", "scenarios\multi\test\test", 360)
        m.Add("bipd", "objects\characters\masterchief\masterchief", 48)
        m.Add("weap", "objects\weapons\rifle\battle_rifle\battle_rifle", 16)
        Return m
    End Function

    ''' <summary>Closes whatever an earlier test left open, then opens the map with Open Map; returns the messages shown.</summary>
    Private Shared Function Open(path As String) As List(Of String)
        Return OpenMap(path)
    End Function

    Private Shared Function NodeOf(index As Integer) As TreeNode
        ' Tag nodes sit one level below the class nodes, and each carries its 1-based tag number
        ' in Tag; First throws if no node has that number.
        Return TagsSc.treTagInfo.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).First(Function(n) n.Tag = index)
    End Function

    Private Shared Sub Click(link As LinkLabel)
        Assert.True(link.Enabled)
        ' Reflection would fire a disabled link too, so Enabled is asserted first to click only
        ' what a user could click.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    <Fact>
    Public Sub OpenMapFillsTheLabelsAndTreeAndCloseMapClearsThem()
        Dim m = SampleMap()
        Dim path = m.Save()
        Open(path)
        Assert.Equal("testmap", MapSc.lblInternalName.Text)
        Assert.Equal("02.09.27.09809", MapSc.lblBuildString.Text)
        Assert.Equal("4", MapSc.lblNumOfTags.Text)
        Assert.Equal("0x800", MapSc.lblIndexOffset.Text)
        ' Hex prints without leading zeros, which is why the expected text is 0x800 rather than
        ' 0x00000800.
        Assert.Equal("0x10000000", MapSc.lblPrimaryMagic.Text)
        ' The label must show the stored signature, read straight from 0x2D0, whatever its value.
        Assert.Equal("0x" & Hex(TestMap.ReadInt32(path, &H2D0)), MapSc.lblSig.Text)
        ' 0x10000000 is TestMap's Magic, a tag's pointer minus its file offset. It is not the
        ' 0x10000820 (Magic + 0x800 + 32) written at the start of the index.
        Assert.Equal(&H10000000L, MainSc.t3hMagic)
        Assert.False(MapSc.butOpen.Visible)
        Assert.True(MapSc.butClose.Visible)
        Dim classes = TagsSc.treTagInfo.Nodes.Cast(Of TreeNode)()
        Assert.Equal({"matg", "scnr", "bipd", "weap"}, classes.Select(Function(n) n.Text))
        Assert.All(classes, Sub(n) Assert.True(Val(n.Tag) < 1))
        Assert.Equal("objects\characters\masterchief\masterchief", NodeOf(3).Text)
        Assert.Equal("bipd", NodeOf(3).Parent.Text)
        ' A tag is selected before closing, so the check below also proves the tag fields are
        ' cleared.
        TagsSc.treTagInfo.SelectedNode = NodeOf(3)

        MapSc.butClose.PerformClick()
        Assert.Equal(0L, MainSc.t3hMagic)
        Assert.Equal(0, TagsSc.treTagInfo.Nodes.Count)
        Assert.Equal("", MapSc.lblInternalName.Text)
        Assert.Equal({"", "", "", "", "", "", ""}, {TagsSc.lblTagNumber.Text, TagsSc.lblMetaSize.Text, TagsSc.txtIdentifier.Text, TagsSc.txtTagOffset.Text, TagsSc.cmbTagClass.Text, TagsSc.txtFilePath.Text, MetaEditorsSc.rtbHex.Text})
        Assert.True(MapSc.butOpen.Visible)
        Assert.False(MapSc.butClose.Visible)
    End Sub

    <Fact>
    Public Sub SearchFindsTagsByPathClassIdentifierAndMetaOffset()
        Dim m = SampleMap()
        Open(m.Save())
        Dim search = Sub(radio As RadioButton, text As String)
                         radio.Checked = True
                         MapSc.txtTagSearch.Text = text
                         MapSc.butSearch.PerformClick()
                     End Sub
        ' Upper-case text still finds the lower-case path, so a path search ignores case.
        search(MapSc.radFilePath, "MASTERCHIEF")
        Assert.Equal(3, MainSc.curPosition)
        Assert.Equal("objects\characters\masterchief\masterchief", TagsSc.txtFilePath.Text)
        search(MapSc.radTagClass, "matg")
        Assert.Equal(1, MainSc.curPosition)
        ' The identifier is searched as Hex prints it, with no 0x in front.
        search(MapSc.radMetaIdent, Hex(m.Tags(3).Id))
        Assert.Equal(4, MainSc.curPosition)
        ' An offset 8 bytes inside the scnr meta still lands on tag 2, so an offset search matches
        ' any byte of a meta and not only its start.
        search(MapSc.radMetaOffset, Hex(m.Tags(1).Offset + 8))
        Assert.Equal(2, MainSc.curPosition)
        ' Tag 3's offset equals the end of tag 2's 360-byte meta, and it selects tag 3, so a
        ' meta's range does not include its end.
        search(MapSc.radMetaOffset, Hex(m.Tags(2).Offset))
        Assert.Equal(3, MainSc.curPosition)
        ' a second search for the same text moves on to the next match
        search(MapSc.radFilePath, "objects")
        ' Starting from tag 3, the next "objects" match is tag 4. Searching again wraps around to
        ' the first match, tag 3.
        Assert.Equal(4, MainSc.curPosition)
        search(MapSc.radFilePath, "objects")
        Assert.Equal(3, MainSc.curPosition)
        Using d As New Dialogs()
            ' A search with no match shows one message and leaves the selection where it was.
            search(MapSc.radFilePath, "vehicles")
            Assert.Equal({"No tag matches vehicles"}, d.Shown)
        End Using
        Assert.Equal(3, MainSc.curPosition)
    End Sub

    <Fact>
    Public Sub SelectedTagShowsItsInfoAndPreviousNextWalkTheHistory()
        Dim m = SampleMap()
        Open(m.Save())
        Assert.False(TagsSc.lblPrevTag.Enabled)
        TagsSc.treTagInfo.SelectedNode = NodeOf(2)
        Assert.Equal("2", TagsSc.lblTagNumber.Text)
        Assert.Equal("360", TagsSc.lblMetaSize.Text)
        Assert.Equal(Hex(m.Tags(1).Id), TagsSc.txtIdentifier.Text)
        Assert.Equal(Hex(m.Tags(1).Offset), TagsSc.txtTagOffset.Text)
        Assert.Equal("scnr", TagsSc.cmbTagClass.Text)
        Assert.Equal("scenarios\multi\test\test", TagsSc.txtFilePath.Text)
        ' The history is now 2, 4, 1, with the last entry current, so Next has nowhere to go.
        TagsSc.treTagInfo.SelectedNode = NodeOf(4)
        TagsSc.treTagInfo.SelectedNode = NodeOf(1)
        Assert.False(TagsSc.lblNextTag.Enabled)
        Click(TagsSc.lblPrevTag)
        ' Two steps back from tag 1 reach tag 2, the oldest entry, and Next then moves forward to
        ' tag 4.
        Click(TagsSc.lblPrevTag)
        Assert.Equal(2, MainSc.curPosition)
        Assert.Equal("scenarios\multi\test\test", TagsSc.txtFilePath.Text)
        Assert.False(TagsSc.lblPrevTag.Enabled)
        Click(TagsSc.lblNextTag)
        Assert.Equal(4, MainSc.curPosition)
        Assert.True(TagsSc.lblNextTag.Enabled)
        ' a new selection drops the entries after the current one
        TagsSc.treTagInfo.SelectedNode = NodeOf(3)
        Assert.False(TagsSc.lblNextTag.Enabled)
        Assert.Equal({2, 4, 3}, MainSc.allTagsSelected)
        ' Stepping back from tag 3 lands on tag 4, the entry kept before it.
        Click(TagsSc.lblPrevTag)
        Assert.Equal(4, MainSc.curPosition)
    End Sub

    <Fact>
    Public Sub FixEncryptionWritesTheSignature()
        Dim m = SampleMap()
        Dim path = m.Save()
        Using fs As New FileStream(path, FileMode.Open)
            ' The stored signature is overwritten with 0x12345678 so that it no longer matches the
            ' file, and Fix Encryption has something to correct.
            fs.Position = &H2D0
            fs.Write(BitConverter.GetBytes(&H12345678), 0, 4)
        End Using
        Open(path)
        Assert.Equal("0x12345678", MapSc.lblSig.Text)
        Using d As New Dialogs()
            MapSc.butFixEncryption.PerformClick()
            Assert.Single(d.Shown)
        End Using
        Dim sig = TestMap.Signature(File.ReadAllBytes(path))
        ' The file is read again after the fix, and its XOR over the words from 0x800 must equal
        ' what is now stored at 0x2D0.
        Assert.Equal(sig, TestMap.ReadInt32(path, &H2D0))
        Assert.Equal("0x" & Hex(sig), MapSc.lblSig.Text)
        Assert.False(MainSc.ClickSigFix)
    End Sub

    ''' <summary>
    ''' A decompressed Halo 1 xbox (v5) map: header (name at 32, build at 64, index pointer 0x800
    ''' at 16), a 36-byte index, two 32-byte tag entries, their metas and paths, then filler.
    ''' </summary>
    Private Shared Function H1Map() As Byte()
        Const magic As Integer = &H40000000
        ' The buffer is 0x3000 = 12288 bytes, the size the decompressed-size label shows later.
        Dim b(&H2FFF) As Byte
        Dim put = Sub(at As Integer, value As Integer) BitConverter.GetBytes(value).CopyTo(b, at)
        Encoding.ASCII.GetBytes("daeh").CopyTo(b, 0)
        ' Offset 4 takes version 5 and offset 8 the whole file length of 12288.
        put(4, 5) : put(8, b.Length) : put(16, &H800) : put(96, 1)
        Encoding.ASCII.GetBytes("h1test").CopyTo(b, 32)
        Encoding.ASCII.GetBytes("01.10.12.2276").CopyTo(b, 64)
        ' The index begins with the pointer of 0x824 (magic + 0x800 + 36), where the entries
        ' start; the entry count of 2 is at 0x80C.
        put(&H800, magic + 36 + &H800) : put(&H80C, 2)
        Dim entry = Sub(n As Integer, cls As String, meta As Integer, path As Integer)
                        ' Entry n is at 0x824 + 32n, with the reversed class at +0, the ID at +12,
                        ' the path pointer at +16 and the meta pointer at +20; each pointer is a
                        ' file offset plus magic.
                        Dim at = &H824 + n * 32
                        Encoding.ASCII.GetBytes(StrReverse(cls)).CopyTo(b, at)
                        put(at + 12, &HE1740000 + n) : put(at + 16, path + magic) : put(at + 20, meta + magic)
                    End Sub
        entry(0, "scnr", &H900, &HB00)
        entry(1, "matg", &HA00, &HB20)
        Encoding.ASCII.GetBytes("levels\test\h1test\h1test").CopyTo(b, &HB00)
        Encoding.ASCII.GetBytes("globals\globals").CopyTo(b, &HB20)
        ' From 0xC00 the filler i mod 7 gives the compressed body repeating, nonzero bytes to
        ' carry through the round trip.
        For i = &HC00 To b.Length - 1 : b(i) = CByte(i Mod 7) : Next
        Return b
    End Function

    ''' <summary>The first 2048 bytes as they are, the rest as a zlib stream (header, deflate, Adler-32).</summary>
    Private Shared Function Compressed(map As Byte()) As Byte()
        Dim ms As New MemoryStream()
        ms.Write(map, 0, 2048)
        ' DeflateStream writes raw deflate only, so the two zlib header bytes are written by hand
        ' before it.
        ms.WriteByte(&H78) : ms.WriteByte(&HDA)
        ' leaveOpen is True so that ms stays usable for the Adler-32 trailer once the deflate
        ' stream is closed.
        Using z As New DeflateStream(ms, CompressionMode.Compress, True)
            z.Write(map, 2048, map.Length - 2048)
        End Using
        Dim a As Integer = 1, s As Integer = 0
        For i = 2048 To map.Length - 1
            ' The Adler-32 checksum is taken over the uncompressed body: a is 1 plus the byte sum
            ' and s is the sum of the running a values, both mod 65521.
            a = (a + map(i)) Mod 65521 : s = (s + a) Mod 65521
        Next
        ' zlib stores Adler-32 big-endian, so the little-endian bytes of (s << 16) Or a are
        ' reversed.
        ms.Write(BitConverter.GetBytes((s << 16) Or a).Reverse().ToArray(), 0, 4)
        Return ms.ToArray()
    End Function

    <Fact>
    Public Sub DecompressThenCompressAV5Map()
        Dim plain = H1Map()
        Dim path = IO.Path.Combine(TestMap.NewFolder(), "h1.map")
        File.WriteAllBytes(path, Compressed(plain))
        ' No map is open here; ShowProgram only brings up the windows whose buttons are clicked.
        ShowProgram()
        Using d As New Dialogs(path)
            MapSc.butDecompress.PerformClick()
            Assert.Equal({"Done decompressing map"}, d.Shown)
        End Using
        ' Decompressing in place must give back the plain map byte for byte.
        Assert.Equal(plain, File.ReadAllBytes(path))
        Using d As New Dialogs(path)
            MapSc.butCompress.PerformClick()
            Assert.Equal({"Done compressing map"}, d.Shown)
        End Using
        Dim packed = File.ReadAllBytes(path)
        Assert.Equal(4096, packed.Length)
        Assert.Equal(plain.Take(2048), packed.Take(2048))
        ' The stream starts at 2050 to skip the 2048 header bytes and the two zlib header bytes.
        Using z As New DeflateStream(New MemoryStream(packed, 2050, packed.Length - 2050), CompressionMode.Decompress), body As New MemoryStream()
            z.CopyTo(body)
            Assert.Equal(plain.Skip(2048), body.ToArray())
        End Using
        Assert.False(MainSc.ClickCompress)
    End Sub

    <Fact>
    Public Sub OpeningACompressedV5MapDecompressesAndLoadsIt()
        Dim plain = H1Map()
        Dim path = IO.Path.Combine(TestMap.NewFolder(), "h1.map")
        File.WriteAllBytes(path, Compressed(plain))
        ' Opening shows exactly one message, and the file on disk is decompressed in place before
        ' it is loaded.
        Assert.StartsWith("This Halo 1 xbox map is compressed", Open(path).Single())
        Assert.Equal(plain, File.ReadAllBytes(path))
        Assert.False(MainSc.reloaded)
        Assert.Equal("h1test", MapSc.lblInternalName.Text)
        ' 12288 is the length of the plain map H1Map builds.
        Assert.Equal("12288", MapSc.lblDecompressedSize.Text)
        Assert.Equal({"scnr", "matg"}, TagsSc.treTagInfo.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        ' Tag numbers start at 1, so entry 1 (matg) is node 2.
        Assert.Equal("globals\globals", NodeOf(2).Text)
        MapSc.butClose.PerformClick()
    End Sub

    <Fact>
    Public Sub WindowsMenuShowsAndHidesTheToolWindowsWhichOnlyHideOnClose()
        ShowProgram()
        MainSc.mnuWindowsTags.PerformClick()
        Assert.False(TagsSc.Visible)
        Assert.False(MainSc.mnuWindowsTags.Checked)
        MainSc.mnuWindowsTags.PerformClick()
        Assert.True(TagsSc.Visible)
        Assert.True(MainSc.mnuWindowsTags.Checked)
        ' After Close, the same window instance stays alive, the check mark follows its
        ' visibility, and the next menu click shows it again.
        TagsSc.Close()
        Assert.False(TagsSc.IsDisposed)
        Assert.False(TagsSc.Visible)
        Assert.False(MainSc.mnuWindowsTags.Checked)
        MainSc.mnuWindowsTags.PerformClick()
        Assert.True(TagsSc.Visible)
    End Sub
End Class
