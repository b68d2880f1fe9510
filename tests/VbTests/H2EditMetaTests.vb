Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports System.Xml
Imports Xunit
Imports TestMaps

' Needs from frmMain.vb: HexToDec reading "0x" hex (blank-space insert) and
' DisplayTagInfo calling LoadHexView (hex view).
Public Class H2EditMetaTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own map from this
    ''' constructor and may change the file freely.
    ''' </summary>
    Private m As TestMap
    Private bipd, weap As TestMap.TestTag
    Private mapPath As String

    ' bipd (tag 2): a weap reference at 8, a 2-entry block (count at 0x10, pointer at 0x14 to
    ' +0x20 "Hello"), the weap's ID alone at 0x30; weap refers to proj, proj to nothing.
    Public Sub New()
        m = New TestMap()
        m.Add("matg", "globals\globals", 16)
        bipd = m.Add("bipd", "objects\characters\test", &H40)
        weap = m.Add("weap", "objects\weapons\gun", 16)
        Dim proj = m.Add("proj", "objects\weapons\gun_bullet", 16)
        ' Pointer is the tag's address as the index gives it, not its file offset, so the program
        ' must turn the value stored at 0x14 back into meta offset 0x20; the XML row
        ' Reflexive=0x10,0x20 checks exactly that.
        bipd.SetReference(8, weap).SetInt32(&H10, 2).SetInt32(&H14, bipd.Pointer + &H20).SetInt32(&H30, weap.Id)
        bipd.SetBytes(&H20, Encoding.ASCII.GetBytes("Hello"))
        ' The weap-to-proj link gives recursive extraction a second level to follow.
        weap.SetReference(0, proj)
        mapPath = m.Save()
    End Sub

    ''' <summary>
    ''' Tree indices run from 1 in Add order, so 2 is bipd and 3 is weap; the closing assert makes a
    ''' selection that missed fail here rather than in a later check.
    ''' </summary>
    Private Sub OpenAndSelect(index As Integer)
        OpenMap(mapPath)
        ' The Tags window outlives each test and the recursive test leaves this box checked, so it
        ' is cleared on every open.
        H2Edit.TagsSc.cbxRecursive.Checked = False
        SelectTag(index)
        Assert.Equal(index, H2Edit.MainSc.curPosition)
    End Sub

    Private Function Extract() As String
        ' A fresh folder each time, so file counts taken in it see only this extraction, which
        ' writes the .meta and a .meta.xml beside it.
        Dim file = Path.Combine(TestMap.NewFolder(), "test.bipd.meta")
        Using d As New Dialogs(file) : H2Edit.TagsSc.butExtractMeta.PerformClick() : End Using
        Return file
    End Function

    ' The .meta.xml as the readers take it: each /Data child's name and its children's texts.
    Private Shared Function XmlRows(file As String) As String
        Dim x As New XmlDocument : x.Load(file & ".xml")
        ' A leaf element's text is its one child text node, giving rows like TagClass=bipd; an
        ' element with several children, such as Reflexive, joins their texts with commas.
        Return String.Join(";", x.SelectNodes("/Data/*").Cast(Of XmlNode).Select(
            Function(n) n.Name & "=" & String.Join(",", n.ChildNodes.Cast(Of XmlNode).Select(Function(c) c.InnerText))))
    End Function

    Private Function MapBytes(at As Integer, count As Integer) As Byte()
        ' Reads the whole file anew on each call, so it sees what the program has just written; at
        ' is a file offset.
        Return File.ReadAllBytes(mapPath).Skip(at).Take(count).ToArray()
    End Function

    <Fact>
    Public Sub ExtractMetaWritesTheMetaItsXmlAndRecursivelyItsReferences()
        OpenAndSelect(2)
        ' Set after OpenAndSelect, which always clears it.
        H2Edit.TagsSc.cbxRecursive.Checked = True
        Dim file = Extract()
        Assert.Equal(bipd.Meta, IO.File.ReadAllBytes(file))
        Assert.Equal("TagClass=bipd;Filename=objects\characters\test;Dependency=0x8;Reflexive=0x10,0x20;LoneID=0x30", XmlRows(file))
        ' Referenced tags are written under folders built from their tag paths, relative to the
        ' extracted file's folder.
        Dim dir = Path.Combine(Path.GetDirectoryName(file), "objects", "weapons")
        Assert.Equal(weap.Meta, IO.File.ReadAllBytes(Path.Combine(dir, "gun.weap.meta")))
        Assert.Equal("TagClass=proj;Filename=objects\weapons\gun_bullet", XmlRows(Path.Combine(dir, "gun_bullet.proj.meta")))
        ' Three tags with a .meta and a .meta.xml each; matg is not referenced, so it is not
        ' written.
        Assert.Equal(6, Directory.GetFiles(Path.GetDirectoryName(file), "*", SearchOption.AllDirectories).Length)
    End Sub

    <Fact>
    Public Sub InjectMetaWritesAnEditedMetaBack()
        OpenAndSelect(2)
        Dim file = Extract()
        Assert.Equal(2, Directory.GetFiles(Path.GetDirectoryName(file), "*", SearchOption.AllDirectories).Length)
        Dim meta = IO.File.ReadAllBytes(file)
        ' 0x3C lies inside bipd's 0x40 bytes and past every field set in the constructor.
        meta(&H3C) = &HAB
        IO.File.WriteAllBytes(file, meta)
        Using d As New Dialogs(file) : H2Edit.TagsSc.butInjectMeta.PerformClick() : End Using
        ' All 0x40 bytes match the edited file, so the pointer at 0x14 and the other fields go
        ' back unchanged.
        Assert.Equal(meta, MapBytes(bipd.Offset, &H40))
    End Sub

    <Fact>
    Public Sub InjectRefusesAMetaLongerThanTheTags()
        OpenAndSelect(3)
        Dim file = Path.Combine(TestMap.NewFolder(), "long.meta")
        ' Tag 3 is weap, 16 bytes long; 17 bytes is one more than fits.
        IO.File.WriteAllBytes(file, Enumerable.Repeat(CByte(&HAB), 17).ToArray())
        Using d As New Dialogs(file)
            H2Edit.TagsSc.butInjectMeta.PerformClick()
            Assert.Contains("larger", d.Shown.Single())
        End Using
        ' The refused inject leaves weap's bytes as they were.
        Assert.Equal(weap.Meta, MapBytes(weap.Offset, 16))
    End Sub

    <Fact>
    Public Sub SaveChangesWritesClassIdAndOffsetToTheIndexEntry()
        OpenAndSelect(3)
        H2Edit.TagsSc.cmbTagClass.Text = "vehi"
        H2Edit.TagsSc.txtIdentifier.Text = "F8740099"
        ' The offset is typed as a file offset in hex, yet the entry ends up holding bipd.Pointer,
        ' so the program converts one into the other.
        H2Edit.TagsSc.txtTagOffset.Text = Hex(bipd.Offset)
        Using d As New Dialogs() : H2Edit.TagsSc.butSaveChanges.PerformClick() : End Using
        ' Index entries are 16 bytes (class, ID, pointer, size); tag 3 sits at entry 2, one behind
        ' its tree index.
        Dim entry = m.EntriesOffset + 2 * 16
        ' The class is stored byte-reversed: "vehi" becomes "ihev".
        Assert.Equal(Encoding.ASCII.GetBytes("ihev"), MapBytes(entry, 4))
        Assert.Equal(&HF8740099, TestMap.ReadInt32(mapPath, entry + 4))
        Assert.Equal(bipd.Pointer, TestMap.ReadInt32(mapPath, entry + 8))
        ' The size field is untouched and stays weap's 16.
        Assert.Equal(16, TestMap.ReadInt32(mapPath, entry + 12))
    End Sub

    <Fact>
    Public Sub BatchExtractWritesEveryTagAsPathClassMeta()
        OpenAndSelect(2)
        Dim dir = TestMap.NewFolder()
        Using d As New Dialogs(dir) : H2Edit.MapSc.butBatchExtract.PerformClick() : End Using
        For Each t In m.Tags
            ' Backslashes in a tag path become folders and the file takes the last part, the class
            ' and .meta, e.g. objects\weapons\gun gives objects/weapons/gun.weap.meta.
            Dim file = Path.Combine(dir, t.Path.Replace("\"c, Path.DirectorySeparatorChar) & "." & t.Cls & ".meta")
            Assert.Equal(t.Meta, IO.File.ReadAllBytes(file))
            Assert.StartsWith("TagClass=" & t.Cls & ";Filename=" & t.Path, XmlRows(file))
        Next
    End Sub

    <Fact>
    Public Sub HexViewShowsTheMetaAndGotoOffsetAndClicksSelectInBothPanes()
        Dim f = H2Edit.MetaEditorsSc
        ' The editor window outlives each test, so old text is cleared before the line count
        ' below.
        f.rtbHex.Clear() : f.rtbUnicode.Clear()
        OpenAndSelect(2)
        f.Show() : f.tabEditors.SelectedTab = f.tabHex
        ' The weap reference at 8 shows its class bytes reversed as stored ("paew"), then its ID.
        Assert.Equal("00 00 00 00 00 00 00 00 70 61 65 77 03 00 74 F8", f.rtbHex.Lines(0))
        Assert.Equal("........paew..t.", f.rtbUnicode.Lines(0))
        ' 0x40 bytes at 16 a line fill four lines.
        Assert.Equal(4, f.rtbHex.Lines.Count(Function(l) l <> ""))

        f.butGotoOffset.PerformClick()
        Dim g = Application.OpenForms.OfType(Of H2Edit.frmHexGotoOffset)().Last()
        ' In the default mode "20" is read as hex, 0x20, the "H" of "Hello" (0x48).
        g.txtOffset.Text = "20" : g.butGo.PerformClick()
        Assert.Equal({"48", "H", "0x20", "0x" & Hex(bipd.Offset + &H20)},
                     {f.rtbHex.SelectedText, f.rtbUnicode.SelectedText, f.lblOffsetInMeta.Text, f.lblOffsetInMap.Text})
        f.butGotoOffset.PerformClick()
        g = Application.OpenForms.OfType(Of H2Edit.frmHexGotoOffset)().Last()
        ' With bytes chosen, "35" is decimal 35 = 0x23, the second "l".
        g.radBytes.Checked = True : g.txtOffset.Text = "35" : g.butGo.PerformClick()
        Assert.Equal({"6C", "l", "0x23"}, {f.rtbHex.SelectedText, f.rtbUnicode.SelectedText, f.lblOffsetInMeta.Text})

        ' From the middle of byte 0x21's text to the middle of byte 0x23's: whole bytes in both.
        f.rtbHex.Select(&H21 * 3 + 1, 6) : KeyUp(f.rtbHex)
        ' Each byte takes three characters and each 16-byte line is 47 characters plus a break, so
        ' byte n always starts at n*3: 0x21*3+1 = 100 is inside "65", and 6 characters end inside
        ' 0x23's "6C"; KeyUp then widens the selection to whole bytes.
        Assert.Equal({"65 6C 6C", "ell", "0x21"}, {f.rtbHex.SelectedText, f.rtbUnicode.SelectedText, f.lblOffsetInMeta.Text})
        ' Bytes 0x1F (end of line 1) to 0x20 (start of line 2) in the text pane.
        f.rtbUnicode.Select(17 + 15, 3) : KeyUp(f.rtbUnicode)
        ' Each text line is 16 characters plus a break, 17 in all; 17+15 is byte 0x1F, and 3
        ' characters take in the break and byte 0x20, so the hex selection spans its own line
        ' break.
        Assert.Equal({"00" & vbLf & "48", "0x1F", "0x" & Hex(bipd.Offset + &H1F)},
                     {f.rtbHex.SelectedText, f.lblOffsetInMeta.Text, f.lblOffsetInMap.Text})
    End Sub

    Private Shared Sub KeyUp(box As RichTextBox)
        ' OnKeyUp is protected, so it is called through reflection; Select alone raises no key
        ' event, and the program adjusts both panes on key up.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.ShiftKey)})
    End Sub

    <Fact>
    Public Sub HexUtilitiesSwapConvertAndApplyTheMapsMagic()
        OpenAndSelect(2)
        H2Edit.MainSc.mnuToolsHexUtilities.PerformClick()
        Dim f = H2Edit.HexUtilitiesSc
        Dim run = Function(b As Button, text As String) As String
                      ' Each call replaces the box's text, clicks, and returns what the button
                      ' left in the box.
                      f.txtHex.Text = text : b.PerformClick() : Return f.txtHex.Text
                  End Function
        Assert.Equal("78563412", run(f.butSwapEndian, "12345678"))
        ' The same button converts both ways here: FF gives 255 and 255 gives FF.
        Assert.Equal("255", run(f.butHexDec, "FF"))
        Assert.Equal("FF", run(f.butHexDec, "255"))
        ' 0x100 becomes 0x10000100, so the amount added and taken away for this map is 0x10000000.
        Assert.Equal("10000100", run(f.butAddMagic, "100"))
        Assert.Equal("100", run(f.butSubtractMagic, "10000100"))
        ' The pointer at bipd+0x14 as its bytes read in a hex view, and back.
        Dim stored = BitConverter.ToString(MapBytes(bipd.Offset + &H14, 4)).Replace("-", "")
        ' stored holds the four pointer bytes in file order, as a hex view lists them; meta_offset
        ' gives the tag's file offset so that value can be turned into the meta-relative 0x20 and
        ' back.
        f.meta_offset.Text = Hex(bipd.Offset)
        Assert.Equal("20", run(f.minusreflexive, stored))
        Assert.Equal(stored, run(f.makereflexive, "20"))
    End Sub

    <Fact>
    Public Sub BlankSpaceInsertGrowsAnExtractedMetaAndShiftsItsXml()
        OpenAndSelect(2)
        Dim file = Extract()
        H2Edit.MainSc.mnuToolsBlankSpaceInject.PerformClick()
        Dim f = H2Edit.BlankSpaceInjectSc
        Using d As New Dialogs(file)
            f.butSelectMeta.PerformClick()
            ' The start "14" is taken as hex, 0x14, and the count "16" as sixteen bytes, as the
            ' expected bytes below show.
            f.txtStartOffset.Text = "14" : f.txtNumOfBytes.Text = "16"
            f.butInjectSpace.PerformClick()
        End Using
        ' New Byte(15) {} is sixteen zero bytes, put in at 0x14, so the pointer field itself moves
        ' to 0x24.
        Assert.Equal(bipd.Meta.Take(&H14).Concat(New Byte(15) {}).Concat(bipd.Meta.Skip(&H14)), IO.File.ReadAllBytes(file))
        ' Offsets before 0x14 (Dependency 0x8, count 0x10) stay; those after it, the pointer
        ' target 0x20 and the lone ID 0x30, move on by 0x10.
        Assert.Equal("TagClass=bipd;Filename=objects\characters\test;Dependency=0x8;Reflexive=0x10,0x30;LoneID=0x40", XmlRows(file))
    End Sub
End Class
