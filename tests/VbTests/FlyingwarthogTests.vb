Imports Xunit
Imports TestMaps
Imports flying_warthog

Public Class FlyingwarthogTests
    ' A shad tag, another vehi, then the warthog (meta 1620 bytes) with its three words at
    ' +494, +1436 and +1612 and marker words right after each.
    Private Shared Function MapWithWarthog(ByRef hog As TestMap.TestTag) As String
        Dim m As New TestMap()
        m.Add("shad", "shaders\default", 32)
        ' The ghost is a vehi too, with a different value at +494, so reading or writing the wrong
        ' vehi tag would show up in the asserts.
        m.Add("vehi", "objects\vehicles\ghost\ghost", 1620).SetInt32(494, 65554)
        hog = m.Add("vehi", "objects\vehicles\warthog\warthog", 1620)
        ' Reading these three values leaves RadioButton2 and RadioButton4 checked when the map is
        ' opened.
        hog.SetInt32(494, 327688).SetInt32(1612, 4208).SetInt32(1436, 294932)
        For Each at In {498, 1440, 1616}
            ' The marker words sit right after each field, so a write wider than four bytes would
            ' change them.
            hog.SetInt32(at, &H5A5A5A5A)
        Next
        Return m.Save()
    End Function

    <Fact>
    Public Sub ReadsAndSavesTheFlyingValues()
        Dim hog As TestMap.TestTag = Nothing
        Dim path = MapWithWarthog(hog)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            Assert.True(f.RadioButton2.Checked)
            Assert.True(f.RadioButton4.Checked)
            ' Checking the other two buttons changes the values: after saving, +494 holds 65554,
            ' +1436 holds 294928 and +1612 holds 294932.
            f.RadioButton1.Checked = True
            f.RadioButton3.Checked = True
            f.SaveToolStripMenuItem.PerformClick()
            ' Only the path is given as an answer, and the open and save steps show three messages
            ' in all.
            Assert.Equal(3, d.Shown.Count)
        End Using
        Assert.Equal(65554, TestMap.ReadInt32(path, hog.Offset + 494))
        Assert.Equal(294928, TestMap.ReadInt32(path, hog.Offset + 1436))
        Assert.Equal(294932, TestMap.ReadInt32(path, hog.Offset + 1612))
        ' each value is one 4-byte field: the words after them stay as they were
        For Each at In {498, 1440, 1616}
            Assert.Equal(&H5A5A5A5A, TestMap.ReadInt32(path, hog.Offset + at))
        Next
        Dim bytes = IO.File.ReadAllBytes(path)
        ' Offset 720 is 0x2D0, where TestMap stores the signature; if the two match, the save has
        ' resigned the file.
        Assert.Equal(TestMap.Signature(bytes), BitConverter.ToInt32(bytes, 720))
    End Sub

    ' Answering No to "Resign now?" saves the values but leaves the old signature.
    <Fact>
    Public Sub SavingWithoutResignKeepsTheOldSignature()
        Dim hog As TestMap.TestTag = Nothing
        Dim path = MapWithWarthog(hog)
        Dim oldSig = TestMap.ReadInt32(path, 720)
        ' After the path, the answers are OK and then No to the resign question.
        Using f As New Form1(), d As New Dialogs(path, DialogResult.OK, DialogResult.No)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            f.SaveToolStripMenuItem.PerformClick()
        End Using
        ' No button is changed, so the value read at +1612 is written back unchanged.
        Assert.Equal(4208, TestMap.ReadInt32(path, hog.Offset + 1612))
        Assert.Equal(oldSig, TestMap.ReadInt32(path, 720))
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Using f As New Form1()
            f.Show()
            f.ExitToolStripMenuItem.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
    End Sub
End Class
