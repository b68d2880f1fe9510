Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports TestMaps

''' <summary>
''' Each test builds its own map with TestMap, opens it in the program and reads the Meta Editors
''' window's tabs; Dialogs answers, in order, the file dialogs a click opens.
''' </summary>
Public Class H2EditRawDataTests
    ' Opens the map and selects the tag's node as a user would, then runs what DisplayTagInfo runs.
    Private Shared Sub OpenAndSelect(path As String, tagPath As String)
        OpenMap(path)
        For Each c As TreeNode In H2Edit.TagsSc.treTagInfo.Nodes
            For Each n As TreeNode In c.Nodes
                ' There is no exit on a match, so a later node with the same text would win; with
                ' none, the selection is left as it was.
                If n.Text = tagPath Then H2Edit.TagsSc.treTagInfo.SelectedNode = n
            Next
        Next
    End Sub

    Private Shared Sub Click(b As Button, ParamArray answers() As Object)
        ' The answers go, in order, to the dialogs the click opens; disposing ends the answering
        ' once the click returns.
        Using d As New Dialogs(answers)
            b.PerformClick()
        End Using
    End Sub

    ' A bitm tag (reflexive at +68/+72, 116-byte entries): a 2x2 A8R8G8B8 bitmap in this map and
    ' a 1x1 DXT1 one at offset 8 of shared.map.
    Private Shared Function BitmMap(ByRef raw As Integer) As String
        Dim m As New TestMap()
        ' 76 bytes of header and two 116-byte entries; the pointer at 72 sends the block to +76.
        Dim b = m.Add("bitm", "ui\test", 76 + 2 * 116)
        ' ExtraOffset is the file offset where m.Extra is written, handed back through raw so the
        ' test can read and compare there.
        raw = m.ExtraOffset
        b.SetInt32(68, 2).SetInt32(72, b.Pointer + 76)
        ' Entry 0 starts at 76: width at +4 (80), height at +6, format 11 at +12, raw offset at
        ' +28 (104), -1 in the next slot, and size at +52 (128) = 2*2*4 = 16.
        b.SetInt16(80, 2).SetInt16(82, 2).SetInt16(88, 11).SetInt32(104, raw).SetInt32(108, -1).SetInt32(128, 16)
        ' Entry 1 starts at 192: 1x1, format 14, raw offset &H80000008, whose top bits send it to
        ' shared.map at offset 8, and size 4.
        b.SetInt16(196, 1).SetInt16(198, 1).SetInt16(204, 14).SetInt32(220, &H80000008).SetInt32(244, 4)
        ' The first four bytes are pixel (0,0), read as blue 10, green 20, red 30, alpha FF.
        m.Extra = New Byte() {&H10, &H20, &H30, &HFF, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}
        Return m.Save()
    End Function

    <Fact>
    Public Sub BitmapIsListedShownExtractedAndInjected()
        Dim raw As Integer
        Dim path = BitmMap(raw)
        OpenAndSelect(path, "ui\test")
        Dim f = H2Edit.MetaEditorsSc
        f.tabEditors.SelectedTab = f.tabBitmaps
        ' Two entries in the block give two nodes.
        Assert.Equal(2, f.treBitmaps.Nodes.Count)
        Assert.Equal("2", f.lblImageCount.Text)
        f.treBitmaps.SelectedNode = f.treBitmaps.Nodes(0)
        Assert.Equal("A8R8G8B8 (2x2)", f.lblBitmFormat.Text)
        Assert.Equal("Internal", f.lblBitmLocation.Text)
        Assert.Equal("0x" & Hex(raw), f.lblBitmOffset.Text)
        Assert.Equal("16", f.lblbitmSize.Text)
        ' Bytes 10 20 30 FF make ARGB FF,30,20,10.
        Assert.Equal(Color.FromArgb(&HFF, &H30, &H20, &H10).ToArgb(), CType(f.pbxBitmPreview.Image, Bitmap).GetPixel(0, 0).ToArgb())
        Dim out = IO.Path.Combine(TestMap.NewFolder(), "b.raw")
        Click(f.butExtractBitmap, out)
        Assert.Equal(New Byte() {&H10, &H20, &H30, &HFF, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}, File.ReadAllBytes(out))
        ' With only two bytes, the inject overwrites the start of the raw data and leaves the
        ' rest.
        File.WriteAllBytes(out, New Byte() {&H99, &H98})
        Click(f.butBitmInject, out)
        ' Read little-endian, 99 98 30 FF is &HFF309899, and the preview below is drawn anew from
        ' it.
        Assert.Equal(&HFF309899, TestMap.ReadInt32(path, raw))
        Assert.Equal(Color.FromArgb(&HFF, &H30, &H98, &H99).ToArgb(), CType(f.pbxBitmPreview.Image, Bitmap).GetPixel(0, 0).ToArgb())
    End Sub

    ' The top two bits of a raw offset send the read to a shared map next to this one; an inject
    ' bigger than the raw data is refused.
    <Fact>
    Public Sub BitmapInSharedMapAndTooBigInject()
        Dim raw As Integer
        Dim path = BitmMap(raw)
        OpenAndSelect(path, "ui\test")
        Dim f = H2Edit.MetaEditorsSc
        f.tabEditors.SelectedTab = f.tabBitmaps
        f.treBitmaps.SelectedNode = f.treBitmaps.Nodes(1)
        Assert.Equal("DXT1 (1x1)", f.lblBitmFormat.Text)
        Assert.Equal("shared.map", f.lblBitmLocation.Text)
        Assert.Equal("0x8", f.lblBitmOffset.Text)
        ' No preview is made for this DXT1 entry.
        Assert.Null(f.pbxBitmPreview.Image)
        Dim out = IO.Path.Combine(TestMap.NewFolder(), "s.raw")
        Using d As New Dialogs(out)
            f.butExtractBitmap.PerformClick()
            ' shared.map does not exist yet, so the extract shows exactly one message, naming it.
            Assert.Contains("shared.map", d.Shown.Single())
        End Using
        ' The shared map is looked for in the opened map's folder.
        Dim sharedMap = IO.Path.Combine(IO.Path.GetDirectoryName(path), "shared.map")
        ' Thirteen bytes; the four at offset 8 (7 6 5 4) are the entry's size-4 raw data.
        File.WriteAllBytes(sharedMap, New Byte() {0, 0, 0, 0, 0, 0, 0, 0, 7, 6, 5, 4, 3})
        Click(f.butExtractBitmap, out)
        Assert.Equal(New Byte() {7, 6, 5, 4}, File.ReadAllBytes(out))
        ' Five bytes against a raw size of four, so the inject is refused.
        File.WriteAllBytes(out, New Byte() {1, 1, 1, 1, 1})
        Using d As New Dialogs(out)
            f.butBitmInject.PerformClick()
            Assert.Contains("bigger", d.Shown.Single())
        End Using
        ' The refusal writes nothing to shared.map.
        Assert.Equal(New Byte() {0, 0, 0, 0, 0, 0, 0, 0, 7, 6, 5, 4, 3}, File.ReadAllBytes(sharedMap))
    End Sub

    ' A mode tag: its third reflexive (+36/+40) holds 92-byte models, raw offset +56, size +60.
    <Fact>
    Public Sub ModelInfoComesFromTheThirdReflexive()
        Dim m As New TestMap()
        ' 104 bytes of header and two 92-byte models.
        Dim t = m.Add("mode", "objects\test", 104 + 2 * 92)
        ' Three blocks; the first two hold count 1 and point elsewhere, so only the third, count 2
        ' at 36 with its pointer to +104, lists the models.
        t.SetInt32(20, 1).SetInt32(24, t.Pointer + 48).SetInt32(28, 1).SetInt32(32, t.Pointer + 88).SetInt32(36, 2).SetInt32(40, t.Pointer + 104)
        ' Model 0 at 104 has raw offset 0x1234 and size 100; model 1 at 196 has &H40000500, whose
        ' top bits name mainmenu.map, and size 200.
        t.SetInt32(104 + 56, &H1234).SetInt32(104 + 60, 100).SetInt32(196 + 56, &H40000500).SetInt32(196 + 60, 200)
        OpenAndSelect(m.Save(), "objects\test")
        Dim f = H2Edit.MetaEditorsSc
        f.tabEditors.SelectedTab = f.tabModels
        Assert.Equal("2", f.lblModelCount.Text)
        Assert.Equal(2, f.treModels.Nodes.Count)
        f.treModels.SelectedNode = f.treModels.Nodes(1)
        ' The top bits are taken off the shown offset: &H40000500 shows as 0x500.
        Assert.Equal("0x500 (mainmenu.map)", f.lblMODEOffset.Text)
        Assert.Equal("200", f.lblMODESize.Text)
        f.treModels.SelectedNode = f.treModels.Nodes(0)
        Assert.Equal("0x1234 (Internal)", f.lblMODEOffset.Text)
    End Sub

    ' A snd! tag: Int16 format, Int16 channels, Int32 rate, chunks reflexive (+8/+12) of 8-byte
    ' entries (offset, size).
    Private Shared Function SoundMap(format As Short) As String
        Dim m As New TestMap()
        ' 16 bytes of header plus two 8-byte chunk entries.
        Dim s = m.Add("snd!", "sound\test", 32)
        ' A second sound, tag 2, for the switch at the end of the first sound test.
        m.Add("snd!", "sound\other", 16)
        s.SetInt16(0, format).SetInt16(2, 2).SetInt32(4, 22050).SetInt32(8, 2).SetInt32(12, s.Pointer + 16)
        ' Chunk 0 is the first 6 raw bytes (1 to 6) and chunk 1 the next 4 (7 to 10).
        s.SetInt32(16, m.ExtraOffset).SetInt32(20, 6).SetInt32(24, m.ExtraOffset + 6).SetInt32(28, 4)
        m.Extra = New Byte() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10}
        Dim path = m.Save()
        OpenAndSelect(path, "sound\test")
        ' The map is left open with sound\test chosen; the folder is returned so output files go
        ' beside the map.
        Return IO.Path.GetDirectoryName(path)
    End Function

    <Fact>
    Public Sub SoundChunkAndSoundAreSavedWithAndWithoutHeader()
        Dim dir = SoundMap(1)
        Dim f = H2Edit.MetaEditorsSc
        f.tabEditors.SelectedTab = f.tabSounds
        Assert.Equal(2, f.treSoundChunks.Nodes.Count)
        Assert.Equal("2", f.lblSoundChannels.Text)
        Assert.Equal("Xbox ADPCM, 22050 Hz", f.lblSoundFormat.Text)
        ' 6 + 4 = 10.
        Assert.Equal("10", f.lblCombinedSize.Text)
        f.treSoundChunks.SelectedNode = f.treSoundChunks.Nodes(1)
        Assert.Equal("4", f.lblSoundSize.Text)
        Assert.Equal("Internal", f.lblSoundMap.Text)
        ' Unchecked, the chunk is written bare.
        f.chkAttachHeader.Checked = False
        Click(f.butExtractChunk, IO.Path.Combine(dir, "a.wav"))
        Assert.Equal(New Byte() {7, 8, 9, 10}, File.ReadAllBytes(IO.Path.Combine(dir, "a.wav")))
        f.chkAttachHeader.Checked = True
        Click(f.butExtractChunk, IO.Path.Combine(dir, "b.wav"))
        Click(f.butSaveSound, IO.Path.Combine(dir, "c.wav"))
        Dim b = File.ReadAllBytes(IO.Path.Combine(dir, "b.wav"))
        Dim c = File.ReadAllBytes(IO.Path.Combine(dir, "c.wav"))
        ' A 48-byte header before the 4 data bytes; the RIFF size at 4 is the length less 8, 52 -
        ' 8 = 44.
        Assert.Equal(52, b.Length)
        Assert.Equal("RIFFWAVEfmt ", Text.Encoding.ASCII.GetString(b, 0, 4) & Text.Encoding.ASCII.GetString(b, 8, 8))
        Assert.Equal(44, BitConverter.ToInt32(b, 4))
        ' Format tag 0x69 at 20, channels at 22, rate at 24, and the data size at 44, just before
        ' the data.
        Assert.Equal(&H69, BitConverter.ToInt16(b, 20))
        Assert.Equal(2, BitConverter.ToInt16(b, 22))
        Assert.Equal(22050, BitConverter.ToInt32(b, 24))
        Assert.Equal(4, BitConverter.ToInt32(b, 44))
        Assert.Equal(New Byte() {7, 8, 9, 10}, b.Skip(48).ToArray())
        ' Save Sound writes both chunks joined in order, 10 bytes.
        Assert.Equal(10, BitConverter.ToInt32(c, 44))
        Assert.Equal(New Byte() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10}, c.Skip(48).ToArray())
        ' Cleared again because the editor window outlives this test.
        f.chkAttachHeader.Checked = False
        ' Another sound chosen: no chunk is chosen, so Save Chunk saves nothing.
        SelectTag(2)
        ' Tag 2 is sound\other; with no chunk chosen, the chunk labels are empty.
        Assert.Equal("", f.lblSoundSize.Text & f.lblSoundOffset.Text & f.lblSoundMap.Text)
        Click(f.butExtractChunk, IO.Path.Combine(dir, "d.wav"))
        Assert.False(File.Exists(IO.Path.Combine(dir, "d.wav")))
    End Sub

    ' "if necessary": a PCM sound is saved bare even with the box checked.
    <Fact>
    Public Sub PcmSoundGetsNoHeader()
        Dim dir = SoundMap(0)
        Dim f = H2Edit.MetaEditorsSc
        f.tabEditors.SelectedTab = f.tabSounds
        Assert.Equal("PCM, 22050 Hz", f.lblSoundFormat.Text)
        f.chkAttachHeader.Checked = True
        Click(f.butSaveSound, IO.Path.Combine(dir, "p.raw"))
        ' Cleared before the file check so the box is not left set for later tests.
        f.chkAttachHeader.Checked = False
        Assert.Equal(New Byte() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10}, File.ReadAllBytes(IO.Path.Combine(dir, "p.raw")))
    End Sub

    <Fact>
    Public Sub PluginBuildsTheTagEditor()
        Dim m As New TestMap()
        Dim g = m.Add("matg", "globals\globals", 16)
        Dim t = m.Add("wtst", "test\plugin", 48)
        ' A Single 2.5 at 0, Int32 77 at 4, "abc" at 8, and matg's ID at 16.
        t.SetSingle(0, 2.5F).SetInt32(4, 77).SetBytes(8, Text.Encoding.ASCII.GetBytes("abc")).SetInt32(16, g.Id)
        ' Byte 0x40 at 20 for the flag, then a 2-entry block at 24/28 whose 8-byte entries start
        ' with Int16 5 and 6, at 32 and 40.
        t.SetBytes(20, New Byte() {&H40}).SetInt32(24, 2).SetInt32(28, t.Pointer + 32).SetInt16(32, 5).SetInt16(40, 6)
        ' The program reads plugins\<class>.txt in its own folder (here the test output).
        Dim plugins = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins")
        ' Remembers whether the test made the folder, so Finally removes only what it added.
        Dim made = Not Directory.Exists(plugins)
        Directory.CreateDirectory(plugins)
        Dim file = IO.Path.Combine(plugins, "wtst.txt")
        ' Five text boxes are expected, the last being the block entry's Int16, so neither the
        ' label nor the line after the blank one adds a box.
        IO.File.WriteAllLines(file, {"1.Label-Speed-60", "1.Float-0-60", "1.Int32-4-60", "1.*-0-1", "1.String-8-80-8",
            "1.Ident-16-200", "1.Flag-20-60-1", "1.Reflexive-24-8", "1.Int16-0-60", "", "1.Int32-4-60"})
        Try
            OpenAndSelect(m.Save(), "test\plugin")
            H2Edit.MetaEditorsSc.tabEditors.SelectedTab = H2Edit.MetaEditorsSc.tabTagEditor
            Dim pnl = H2Edit.MetaEditorsSc.pnlTagEditor
            Assert.True(H2Edit.MainSc.PluginLoaded)
            ' The Ident field shows the class and path of the ID it holds; the Int16 reads from
            ' the chosen block entry, entry 0 here.
            Assert.Equal({"2.5", "77", "abc", "matg - globals\globals", "5"}, pnl.Controls.OfType(Of TextBox).Select(Function(x) x.Text).ToArray())
            Assert.True(pnl.Controls.OfType(Of CheckBox).Single().Checked)
            ' Choosing entry 1 moves the Int16's read 8 bytes on, to the 6 at 40.
            pnl.Controls.OfType(Of ComboBox).Single().SelectedIndex = 1
            Assert.Equal("6", pnl.Controls.OfType(Of TextBox).Last().Text)
        Finally
            IO.File.Delete(file)
            If made Then Directory.Delete(plugins)
            ' Reset along with the file so no later test sees this run's width.
            H2Edit.MainSc.LastPluginWidth = 0
        End Try
        ' With the plugin file gone, the first class's tags are chosen again and the raw data
        ' reloaded; PluginLoaded must then be False.
        For Each n As TreeNode In H2Edit.TagsSc.treTagInfo.Nodes(0).Nodes
            H2Edit.TagsSc.treTagInfo.SelectedNode = n
        Next
        H2Edit.MainSc.LoadRawData()
        Assert.False(H2Edit.MainSc.PluginLoaded)
    End Sub
End Class
