Imports Xunit
Imports TestMaps
Imports Spawn_changer

Public Class SpawnchangerTests
    ' A scnr tag whose spawn block (count at +256, pointer at +260) holds 52-byte entries.
    Private Shared Function MapWithSpawns(count As Integer, ByRef block As Integer) As String
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 16)
        Dim scnr = m.Add("scnr", "scenarios\multi\test\test", 264 + (count + 1) * 52)
        scnr.SetInt32(256, count).SetInt32(260, scnr.Pointer + 264)
        For i = 0 To count
            scnr.SetSingle(264 + i * 52, i + 0.5F)
        Next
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
            f.combo1.Text = "2"
            Assert.Equal("2.5", f.TextBox1.Text)
            f.TextBox1.Text = "7.25" : f.TextBox4.Text = "1.5"
            f.Button1.PerformClick()
        End Using
        Assert.Equal(7.25F, TestMap.ReadSingle(path, block + 2 * 52))
        Assert.Equal(1.5F, TestMap.ReadSingle(path, block + 2 * 52 + 12))
    End Sub
End Class
