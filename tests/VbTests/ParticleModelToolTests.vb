Imports Xunit
Imports TestMaps
Imports Particle_Model_Tool

''' <summary>
''' Each test opens a generated map holding one PRTM tag and drives the form's extract, inject,
''' shader swap and resign buttons, checking the tag bytes afterwards.
''' </summary>
Public Class ParticleModelToolTests
    Private Shared ReadOnly CrLf As String = vbCrLf

    ' Two shaders and a PRTM (shader ID at +28, marker at +32) with 2 vertices (count +136,
    ' pointer +140, 56-byte stride) and 6 face indices (count +144, pointer +148).
    Private Shared Function ParticleMap(ByRef prtm As TestMap.TestTag, ByRef shaders As TestMap.TestTag()) As String
        Dim m As New TestMap()
        ' The two shaders come first and the PRTM is added last.
        shaders = {m.Add("shad", "shaders\spark_a", 16), m.Add("shad", "shaders\spark_b", 16)}
        prtm = m.Add("PRTM", "effects\particles\spark", 280)
        ' The shader ID is at +28. The marker at +32 is checked to confirm the swap writes only
        ' +28.
        prtm.SetInt32(28, shaders(0).Id).SetInt32(32, &H5A5A5A5A)
        ' Vertices start at Pointer + 152; two 56-byte vertices end at 264, where the six 2-byte
        ' face indices begin and end at 276, inside the 280-byte meta.
        prtm.SetInt32(136, 2).SetInt32(140, prtm.Pointer + 152).SetInt32(144, 6).SetInt32(148, prtm.Pointer + 264)
        prtm.SetSingle(152, 1.5F).SetSingle(156, 2).SetSingle(160, -3)
        ' The second vertex sits 56 bytes after the first, at 208.
        prtm.SetSingle(208, 0.25F).SetSingle(212, -1).SetSingle(216, 4)
        For i = 0 To 5
            ' The indices alternate 0, 1, 0, 1, 0, 1, which the extracted OBJ shows 1-based as two
            ' faces of three corners each.
            prtm.SetInt16(264 + i * 2, CShort(i Mod 2))
        Next
        Return m.Save()
    End Function

    Private Shared Function Vertices(path As String, prtm As TestMap.TestTag) As Single()
        Return {152, 156, 160, 208, 212, 216}.Select(Function(at) TestMap.ReadSingle(path, prtm.Offset + at)).ToArray()
    End Function

    Private Shared Function ObjFile(text As String) As String
        ' Each call uses a new folder, so repeated "in.obj" files never collide.
        Dim p = IO.Path.Combine(TestMap.NewFolder(), "in.obj")
        IO.File.WriteAllText(p, text)
        Return p
    End Function

    <Fact>
    Public Sub ExtractsInjectsSwapsAndResigns()
        Dim prtm As TestMap.TestTag = Nothing, shaders As TestMap.TestTag() = Nothing
        Dim path = ParticleMap(prtm, shaders)
        Dim objOut = IO.Path.Combine(TestMap.NewFolder(), "spark.obj")
        Dim objIn = ObjFile("v 7 8 9" & CrLf & "v -0.5 6.25 10" & CrLf)
        ' The answers are, in order: the map to open, the OBJ to save, and the OBJ to inject.
        Using f As New Form1(), d As New Dialogs(path, objOut, objIn)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            Assert.Equal("Particle Model Tool - Testmap", f.Text)
            f.ListBox1.SelectedIndex = 0
            ' The combo shows the shader whose ID is at +28, with the path's trailing NUL trimmed
            ' off.
            Assert.Equal("shaders\spark_a", f.ComboBox1.Text.TrimEnd(ChrW(0)))
            f.Button1.PerformClick()
            ' Values are written in their shortest form ("2", not "2.0"), and each face line
            ' repeats an index as v/vt/vn.
            Assert.Equal("#Function Made By Mirolor" & CrLf & "v 1.5 2 -3" & CrLf & "v 0.25 -1 4" & CrLf & "# Now To Extract Faces." & CrLf &
                         "f 1/1/1 2/2/2 1/1/1" & CrLf & "f 2/2/2 1/1/1 2/2/2" & CrLf, IO.File.ReadAllText(objOut))
            f.Button2.PerformClick()
            Assert.Equal({7.0F, 8, 9, -0.5F, 6.25F, 10}, Vertices(path, prtm))
            f.ComboBox1.SelectedIndex = 1
            f.Button3.PerformClick()
            Assert.Equal(shaders(1).Id, TestMap.ReadInt32(path, prtm.Offset + 28))
            ' The swap rewrote +28 and left the marker at +32 untouched.
            Assert.Equal(&H5A5A5A5A, TestMap.ReadInt32(path, prtm.Offset + 32))
            ' Button4 resigns the map; the signature is checked after the form is closed.
            f.Button4.PerformClick()
            Assert.Equal({"Particle Model Extracted.", "Particle Model Injected.", "Shader Swapped."}, d.Shown.Take(3))
            Assert.True(f.Enabled)
        End Using
        Dim b = IO.File.ReadAllBytes(path)
        Assert.Equal(TestMap.Signature(b), BitConverter.ToInt32(b, 720))
    End Sub

    ' An OBJ with fewer vertices lowers the tag's count (when accepted) and fills only those;
    ' one with more vertices is refused.
    <Fact>
    Public Sub InjectLowersTheCountForAShortObjAndRefusesALongOne()
        Dim prtm As TestMap.TestTag = Nothing, shaders As TestMap.TestTag() = Nothing
        Dim path = ParticleMap(prtm, shaders)
        Dim longObj = ObjFile("v 1 1 1" & CrLf & "v 2 2 2" & CrLf & "v 3 3 3" & CrLf)
        ' The dialogs answer the map, the three-vertex OBJ, the one-vertex OBJ, and then Yes to
        ' the prompt.
        Using f As New Form1(), d As New Dialogs(path, longObj, ObjFile("v 5 6 7" & CrLf), DialogResult.Yes)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            f.ListBox1.SelectedIndex = 0
            f.Button2.PerformClick()
            ' The three-vertex OBJ exceeds the tag's two vertices, so it is refused and the
            ' vertices stay unchanged.
            Assert.Equal({1.5F, 2, -3, 0.25F, -1, 4}, Vertices(path, prtm))
            ' The one-vertex OBJ is accepted with Yes: the count drops to 1 and only vertex 0 is
            ' replaced.
            f.Button2.PerformClick()
            Assert.Equal("This Obj Has More Verts than the PRTM tag's Vert Count. Cannot Continue.", d.Shown(0))
        End Using
        Assert.Equal(1, TestMap.ReadInt32(path, prtm.Offset + 136))
        Assert.Equal({5.0F, 6, 7, 0.25F, -1, 4}, Vertices(path, prtm))
    End Sub
End Class
