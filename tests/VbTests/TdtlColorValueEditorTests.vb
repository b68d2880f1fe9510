Imports System.IO
Imports Xunit
Imports TestMaps
Imports Tdtl_Color_Value_Editor

Public Class TdtlColorValueEditorTests
    ' H2Map fills the form through its default instance, as the program runs it.
    Private Shared Function Editor() As Form1
        Return Tdtl_Color_Value_Editor.My.MyProject.Forms.Form1
    End Function

    ' Reflexives (count, pointer) into the tag's own meta: resize at +432 (value at block+7),
    ' colour at +440 (bytes at block+4..6, only white at +47), curve at +464 (value at +8).
    Private Shared Sub Fill(t As TestMap.TestTag, full As Boolean)
        ' Colour reflexive: count 1 at 440 and pointer Pointer+480, so the block sits at tag
        ' offset 480. Its bytes land at 484..486 (480+4..6), and the white flag lands at 527
        ' (480+47).
        t.SetInt32(440, 1).SetInt32(444, t.Pointer + 480).SetBytes(484, {10, 20, 30}).SetBytes(527, {1})
        ' Resize block at 528 puts its value at 535 (528+7). Curve block at 544 puts its value at
        ' 552 (544+8). Without full, both counts stay zero, so the tag has only the colour
        ' reflexive.
        If full Then t.SetInt32(432, 1).SetInt32(436, t.Pointer + 528).SetBytes(535, {5}).SetInt32(464, 1).SetInt32(468, t.Pointer + 544).SetBytes(552, {1})
    End Sub

    <Fact>
    Public Sub SelectedTagShowsItsValuesAndSaveWritesThem()
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 16)
        ' 576 bytes of meta cover every offset Fill writes, the last being the curve byte at 552.
        Dim t = m.Add("tdtl", "effects\trail", 576)
        Fill(t, True)
        Dim path = m.Save()
        Dim f = Editor()
        ' Dialogs captures the messages the editor shows, which the assertion after Button2 reads
        ' through d.Shown.
        Using d As New Dialogs(path)
            f.Show()
            f.Button1.PerformClick()
            ' Listed tag names keep their NUL padding, so it is trimmed before comparing.
            Assert.Equal("effects\trail", CStr(f.ListBox1.Items.Cast(Of String).Single()).TrimEnd(ChrW(0)))
            f.ListBox1.SelectedIndex = 0
            ' The up-downs run in reverse byte order: NumericUpDown3 shows 484, NumericUpDown2
            ' shows 485, NumericUpDown1 shows 486 and NumericUpDown4 shows the resize byte at 535.
            Assert.Equal({10D, 20D, 30D, 5D}, {f.NumericUpDown3.Value, f.NumericUpDown2.Value, f.NumericUpDown1.Value, f.NumericUpDown4.Value})
            Assert.Equal({"484", "484", "485", "486", "535"}, {f.TextBox5.Text, f.TextBox3.Text, f.TextBox2.Text, f.TextBox1.Text, f.Textbox4.Text})
            ' CheckBox2 follows the white byte at 527 and CheckBox1 follows the curve byte at 552,
            ' both 1 here.
            Assert.True(f.CheckBox1.Checked And f.CheckBox2.Checked And f.CheckBox2.Enabled)
            f.NumericUpDown1.Value = 200 : f.NumericUpDown4.Value = 9
            f.CheckBox1.Checked = False : f.CheckBox2.Checked = False
            f.Button2.PerformClick()
            Assert.Equal("Done.", d.Shown.Single())
        End Using
        f.Close()
        Dim b = File.ReadAllBytes(path)
        ' Only the changed controls alter bytes: 486 becomes 200, 535 becomes 9, and unchecking
        ' turns 527 and 552 to 0. Bytes 484 and 485 keep 10 and 20.
        Assert.Equal(New Byte() {10, 20, 200, 0, 9, 0}, {b(t.Offset + 484), b(t.Offset + 485), b(t.Offset + 486), b(t.Offset + 527), b(t.Offset + 535), b(t.Offset + 552)})
    End Sub

    <Fact>
    Public Sub ATagWithoutCurveOrResizeNeitherShowsNorWritesThePreviousTags()
        Dim m As New TestMap()
        Dim a = m.Add("tdtl", "effects\a", 576)
        Dim b = m.Add("tdtl", "effects\b", 576)
        ' Tag a has all three reflexives and tag b has only colour, so selecting b after a tests
        ' whether a's offsets are left behind.
        Fill(a, True) : Fill(b, False)
        Dim path = m.Save()
        Dim f = Editor()
        Using d As New Dialogs(path)
            f.Show()
            f.Button1.PerformClick()
            f.ListBox1.SelectedIndex = 0
            f.ListBox1.SelectedIndex = 1
            ' With b's resize and curve counts at zero, their controls are disabled.
            Assert.False(f.CheckBox1.Enabled Or f.NumericUpDown4.Enabled Or f.Textbox4.Enabled)
            ' These edits go to disabled controls, so saving must not write them to a's resize or
            ' curve offsets.
            f.CheckBox1.Checked = False : f.NumericUpDown4.Value = 0
            f.Button2.PerformClick()
            f.ListBox1.SelectedIndex = 0
            ' Reselecting a re-enables its controls and shows its unchanged curve flag.
            Assert.True(f.CheckBox1.Enabled And f.NumericUpDown4.Enabled And f.CheckBox1.Checked)
        End Using
        f.Close()
        Dim bytes = File.ReadAllBytes(path)
        ' a's resize (5) and curve (1) bytes survive the save made while b was selected.
        Assert.Equal(New Byte() {5, 1}, {bytes(a.Offset + 535), bytes(a.Offset + 552)})
    End Sub

    <Fact>
    Public Sub AMetaWordEndingInAUtf8LeadByteDoesNotStopTheScan()
        Dim m As New TestMap()
        Dim bitm = m.Add("bitm", "effects\bitmap", 16, &HE17F000B)
        Dim t = m.Add("tdtl", "effects\trail", 576)
        Fill(t, True)
        ' The reference at tag offset 16 puts bitm's ID into the tdtl meta, ahead of the
        ' reflexives.
        t.SetReference(16, bitm)
        Dim path = m.Save()
        Dim f = Editor()
        Using d As New Dialogs(path)
            f.Show()
            f.Button1.PerformClick()
            f.ListBox1.SelectedIndex = 0
            ' 30 is the third colour byte, so reading it shows the scan went past the ID word and
            ' found the reflexive.
            Assert.Equal(30D, f.NumericUpDown1.Value)
        End Using
        f.Close()
    End Sub
End Class
