Imports System.IO
Imports System.Text
Imports Xunit
Imports TestMaps
Imports ITMC_Adder

''' <summary>
''' The tests open a generated map with a scnr entry block, edit or duplicate entries, and check the
''' file bytes at fixed offsets inside each 144-byte entry.
''' </summary>
Public Class ITMCAdderTests
    ''' <summary>
    ''' Cd is the number of trailing 0xCD bytes. The add-chunks test checks that the grown file
    ''' still ends with that many of them.
    ''' </summary>
    Private Const Cd As Integer = 8

    ' A scnr whose block (count at +288, pointer at +292) holds 144-byte entries at +296,
    ' an itmc and a vehc tag, and Cd trailing 0xCD bytes at the end of the file.
    Private Shared Function MapWithEntries(count As Integer, ByRef m As TestMap, ByRef scnr As TestMap.TestTag) As String
        m = New TestMap()
        ' itmc is tag 0 and vehc is tag 1. Entry 1 references vehc and every other entry
        ' references itmc.
        Dim itmc = m.Add("itmc", "multiplayer\single_weapons", 16)
        Dim vehc = m.Add("vehc", "multiplayer\vehicles", 16)
        ' The meta size is 296 plus count × 144 bytes; for count 3 that is 728.
        scnr = m.Add("scnr", "scenarios\multi\test\test", 296 + count * 144)
        ' The block pointer is an address, not a file offset: it is the tag's Pointer + 296, so
        ' the entries start right after the first 296 bytes.
        scnr.SetInt32(288, count).SetInt32(292, scnr.Pointer + 296)
        For i = 0 To count - 1
            ' Each entry's float at +68 is i + 0.5 and its float at +80 is 2.0. The form shows
            ' these two values in TextBox5 and TextBox4.
            scnr.SetSingle(296 + i * 144 + 68, i + 0.5F).SetSingle(296 + i * 144 + 80, 2.0F)
            scnr.SetReference(296 + i * 144 + 88, If(i = 1, vehc, itmc))
        Next
        ' The padding aligns the trailing bytes to 4. For example, ExtraOffset 10 gives (4 − 2)
        ' Mod 4 = 2 bytes, while ExtraOffset 12 gives 0 because of the outer Mod.
        Dim pad = (4 - m.ExtraOffset Mod 4) Mod 4
        m.Extra = Enumerable.Repeat(CByte(&HCD), pad + Cd).ToArray()
        Return m.Save()
    End Function

    <Fact>
    Public Sub OpenListsTheEntriesAndShowsOne()
        Dim m As TestMap = Nothing, scnr As TestMap.TestTag = Nothing
        Dim path = MapWithEntries(3, m, scnr)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            Assert.Equal(3, f.Combo1.Items.Count)
            ' ComboBox1 lists the itmc and vehc tags as "class - path". Each item keeps the NUL
            ' that ends the path string.
            Assert.Equal(New String() {"itmc - multiplayer\single_weapons" & ChrW(0), "vehc - multiplayer\vehicles" & ChrW(0)},
                         f.ComboBox1.Items.Cast(Of String)().ToArray())
            ' Setting Text to "1" loads entry 1: TextBox5 shows 1 + 0.5 = 1.5, and its vehc
            ' reference selects the vehc item.
            f.Combo1.Text = "1"
            Assert.Equal("1.5", f.TextBox5.Text)
            Assert.Equal("2", f.TextBox4.Text)
            Assert.Equal("vehc - multiplayer\vehicles" & ChrW(0), f.ComboBox1.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub SaveCurrentWritesPositionClassAndId()
        Dim m As TestMap = Nothing, scnr As TestMap.TestTag = Nothing
        Dim path = MapWithEntries(3, m, scnr)
        ' This is entry 1's file offset: scnr.Offset + 296 + 1 × 144.
        Dim entry = scnr.Offset + 296 + 144
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            f.Combo1.Text = "1"
            ' TextBox5 maps to +68 and TextBox3 maps to +76 of the entry.
            f.TextBox5.Text = "7.25" : f.TextBox3.Text = "-3"
            f.ComboBox1.SelectedIndex = 0
            f.SaveCurrentToolStripMenuItem.PerformClick()
        End Using
        Dim bytes = File.ReadAllBytes(path)
        Assert.Equal(7.25F, BitConverter.ToSingle(bytes, entry + 68))
        Assert.Equal(-3.0F, BitConverter.ToSingle(bytes, entry + 76))
        Assert.Equal(CByte(0), bytes(entry + 87))
        ' The class word is stored reversed in the file, so itmc reads as "cmti". The tag ID that
        ' follows at +92 is tag 0's.
        Assert.Equal("cmti", Encoding.ASCII.GetString(bytes, entry + 88, 4))
        Assert.Equal(m.Tags(0).Id, BitConverter.ToInt32(bytes, entry + 92))
    End Sub

    <Fact>
    Public Sub AddChunksMovesTheBlockToTheEndAndAppendsCopies()
        Dim m As TestMap = Nothing, scnr As TestMap.TestTag = Nothing
        Dim path = MapWithEntries(2, m, scnr)
        Dim before = File.ReadAllBytes(path)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            f.Combo1.Text = "0"
            ' Two copies of entry 0 are requested; the +72 float is set to 9.5 and the vehc item
            ' is selected.
            f.TextBox1.Text = "2"
            f.TextBox2.Text = "9.5"
            f.ComboBox1.SelectedIndex = 1
            f.AddChunksToolStripMenuItem.PerformClick()
            Assert.Equal({"Done"}, d.Shown)
            Assert.Equal(4, f.Combo1.Items.Count)
        End Using
        Dim bytes = File.ReadAllBytes(path)
        Dim old = before.Length
        ' The file grows by exactly 65536 bytes, even though the moved entries and the two copies
        ' use only 576 of them (288 + 288). The header word at +8 follows the new length.
        Assert.Equal(old + 65536, bytes.Length)
        Assert.Equal(old + 65536, BitConverter.ToInt32(bytes, 8))
        ' The header word at +24 also grows by 65536, and the word at +28 becomes 65536.
        Assert.Equal(BitConverter.ToInt32(before, 24) + 65536, BitConverter.ToInt32(bytes, 24))
        Assert.Equal(65536, BitConverter.ToInt32(bytes, 28))
        Assert.Equal(4, BitConverter.ToInt32(bytes, scnr.Offset + 288))
        ' The block now lives at the old end of the file, so its pointer is the old length plus
        ' Magic, and the count rises from 2 to 4.
        Assert.Equal(old + m.Magic, BitConverter.ToInt32(bytes, scnr.Offset + 292))
        ' The two original entries (288 bytes) come first in the appended region; the copies
        ' follow at old + 288 and old + 432.
        Assert.Equal(before.Skip(scnr.Offset + 296).Take(288), bytes.Skip(old).Take(288))
        For Each at In {old + 288, old + 432}
            Assert.Equal(0.5F, BitConverter.ToSingle(bytes, at + 68))
            Assert.Equal(9.5F, BitConverter.ToSingle(bytes, at + 72))
            Assert.Equal("chev", Encoding.ASCII.GetString(bytes, at + 88, 4))
            Assert.Equal(m.Tags(1).Id, BitConverter.ToInt32(bytes, at + 92))
        Next
        ' The file still ends with Cd bytes of 0xCD.
        Assert.All(bytes.Skip(bytes.Length - Cd), Sub(b) Assert.Equal(CByte(&HCD), b))
        ' No .tmp file is left beside the map.
        Assert.False(File.Exists(path & ".tmp"))
    End Sub

    <Fact>
    Public Sub ResignWritesTheSignature()
        Dim m As TestMap = Nothing, scnr As TestMap.TestTag = Nothing
        Dim path = MapWithEntries(1, m, scnr)
        Dim bytes = File.ReadAllBytes(path)
        ' Changing one meta byte makes the stored signature stale. The expected signature is
        ' computed from the changed bytes.
        bytes(scnr.Offset) = 77
        File.WriteAllBytes(path, bytes)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            f.ResignToolStripMenuItem.PerformClick()
            Assert.Equal({"Done. New signature is " & Hex(TestMap.Signature(bytes))}, d.Shown)
        End Using
        Assert.Equal(TestMap.Signature(bytes), TestMap.ReadInt32(path, 720))
    End Sub
End Class
