Imports Xunit
Imports TestMaps
Imports Spawn_changer

''' <summary>
''' The tests open a map whose scnr spawn block has one extra entry past its count, so a write
''' beyond the block can be detected.
''' </summary>
Public Class SpawnchangerTests
    ' A scnr tag whose spawn block (count at +256, pointer at +260) holds 52-byte entries.
    Private Shared Function MapWithSpawns(count As Integer, ByRef block As Integer) As String
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 16)
        ' The meta holds count + 1 entries; for count 3 that is 264 + 4 × 52 = 472 bytes.
        Dim scnr = m.Add("scnr", "scenarios\multi\test\test", 264 + (count + 1) * 52)
        scnr.SetInt32(256, count).SetInt32(260, scnr.Pointer + 264)
        For i = 0 To count
            ' Each entry's first float is i + 0.5, including the extra entry at index count.
            scnr.SetSingle(264 + i * 52, i + 0.5F)
        Next
        ' block is the file offset of entry 0, which the tests use to locate entries.
        block = scnr.Offset + 264
        Return m.Save()
    End Function

    <Fact>
    Public Sub ChangeCurrentShowsAndWritesTheSpawn()
        Dim block As Integer
        Dim path = MapWithSpawns(3, block)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            ' Selecting entry 2 shows its first float, 2 + 0.5.
            f.combo1.Text = "2"
            Assert.Equal("2.5", f.TextBox1.Text)
            ' TextBox1 is written at +0 of the entry and TextBox4 at +12.
            f.TextBox1.Text = "7.25" : f.TextBox4.Text = "1.5"
            f.Button1.PerformClick()
        End Using
        Assert.Equal(7.25F, TestMap.ReadSingle(path, block + 2 * 52))
        Assert.Equal(1.5F, TestMap.ReadSingle(path, block + 2 * 52 + 12))
    End Sub

    ' Change All writes every entry of the block and none past it (the block holds count entries).
    <Fact>
    Public Sub ChangeAllWritesEachEntryOfTheBlockOnly()
        Dim block As Integer
        Dim path = MapWithSpawns(3, block)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            ' Only the three counted entries are listed.
            Assert.Equal(3, f.combo1.Items.Count)
            f.combo1.Text = "0"
            f.TextBox1.Text = "9"
            f.Button2.PerformClick()
        End Using
        For i = 0 To 2
            Assert.Equal(9.0F, TestMap.ReadSingle(path, block + i * 52))
        Next
        ' The extra entry past the count keeps its 3.5.
        Assert.Equal(3.5F, TestMap.ReadSingle(path, block + 3 * 52))
    End Sub

    <Fact>
    Public Sub ChangeRangeWritesFromFirstToLast()
        Dim block As Integer
        Dim path = MapWithSpawns(4, block)
        ' "1to2" answers the range prompt, naming entries 1 through 2 inclusive.
        Using f As New Form1(), d As New Dialogs(path, "1to2")
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            f.combo1.Text = "0"
            ' TextBox2 is written at +4 of each entry in the range.
            f.TextBox2.Text = "-4"
            f.Button3.PerformClick()
        End Using
        Dim ys = Enumerable.Range(0, 4).Select(Function(i) TestMap.ReadSingle(path, block + i * 52 + 4)).ToArray()
        ' Entries 0 and 3 keep the +4 float of 0 that the builder never set.
        Assert.Equal({0.0F, -4.0F, -4.0F, 0.0F}, ys)
        Assert.Equal(0.5F, TestMap.ReadSingle(path, block))
    End Sub

    <Fact>
    Public Sub ResignWritesTheSignature()
        Dim block As Integer
        Dim path = MapWithSpawns(1, block)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            ' Four bytes are appended after opening, so the signature must be computed from the
            ' file's current bytes, tail included.
            IO.File.WriteAllBytes(path, IO.File.ReadAllBytes(path).Concat({1, 2, 3, 4}.Select(Function(b) CByte(b))).ToArray())
            f.ResignToolStripMenuItem.PerformClick()
            Dim bytes = IO.File.ReadAllBytes(path)
            Assert.Equal(TestMap.Signature(bytes), BitConverter.ToInt32(bytes, 720))
            Assert.Equal("Done. New signature is " & Hex(TestMap.Signature(bytes)), d.Shown.Single())
        End Using
    End Sub
End Class
