Imports Xunit
Imports TestMaps
Imports ByteAdd

Public Class ByteAddTests
    ''' <summary>
    ''' Each call writes to its own fresh temporary folder, so no two tests share or overwrite a
    ''' data file.
    ''' </summary>
    Private Shared Function FileOf(ParamArray bytes() As Byte) As String
        Dim path = IO.Path.Combine(TestMap.NewFolder(), "data.bin")
        IO.File.WriteAllBytes(path, bytes)
        Return path
    End Function

    <Fact>
    Public Sub AppendsTheChosenBytes()
        Dim path = FileOf(1, 2, 3)
        ' The Dialogs arguments answer this one click with the file, a count of 4 and the hex byte
        ' ab, which gives four 0xAB bytes after 1, 2, 3.
        Using f As New frmMain(), d As New Dialogs(path, "4", "ab")
            f.Show()
            f.butAddByte.PerformClick()
            Assert.Equal({"Done! added 4 bytes of ab."}, d.Shown)
        End Using
        Assert.Equal(New Byte() {1, 2, 3, &HAB, &HAB, &HAB, &HAB}, IO.File.ReadAllBytes(path))
    End Sub

    ' A count below 1 or not a number, and a byte above ff, are refused and add nothing; a blank
    ' byte means ff.
    <Fact>
    Public Sub RefusesZeroAndTakesFfForBlank()
        Dim path = FileOf(7)
        ' There are four groups of answers for four clicks: count 0, count "two", byte 1ff (above
        ' ff), and then count 2 with a blank byte.
        Using f As New frmMain(), d As New Dialogs(path, "0", path, "two", path, "2", "1ff", path, "2", "")
            f.Show()
            For Each refused In {"You must enter a number greater than 0", "You must enter a number greater than 0", "You must enter a hex byte from 00 to ff"}
                f.butAddByte.PerformClick()
                Assert.Equal(refused, d.Shown.Last())
                ' The file is checked after every refused click, so a refusal that still wrote
                ' bytes fails at that click.
                Assert.Equal(New Byte() {7}, IO.File.ReadAllBytes(path))
            Next
            f.butAddByte.PerformClick()
        End Using
        Assert.Equal(New Byte() {7, &HFF, &HFF}, IO.File.ReadAllBytes(path))
    End Sub
End Class
