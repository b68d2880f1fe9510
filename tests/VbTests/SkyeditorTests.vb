Imports Xunit
Imports TestMaps
Imports Sky_editor

''' <summary>
''' The tests open two vehi tags, read their headlight words into the radio button groups, and check
''' which values a save writes back.
''' </summary>
Public Class SkyeditorTests
    ' Two vehi tags (meta 1152 bytes) with the headlight words at +1148 and +1124.
    Private Shared Function MapWithVehicles(ByRef second As TestMap.TestTag, lights1 As Integer, lights2 As Integer) As String
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 16)
        ' The ghost holds 0 at +1148 and 167775632 at +1124; the second vehicle's words are chosen
        ' by the caller.
        m.Add("vehi", "objects\vehicles\ghost\ghost", 1152).SetInt32(1148, 0).SetInt32(1124, 167775632)
        second = m.Add("vehi", "objects\vehicles\warthog\warthog", 1152).SetInt32(1148, lights1).SetInt32(1124, lights2)
        Return m.Save()
    End Function

    ' A click on a list item: the item gets selected, then the list raises Click.
    Private Shared Sub ClickItem(l As ListBox, index As Integer)
        l.SelectedIndex = index
        ' OnClick is protected, so it is called through reflection. This raises Click, which
        ' setting SelectedIndex alone does not do.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(l, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ReadsAndSavesTheHeadlights()
        Dim hog As TestMap.TestTag = Nothing
        ' The warthog's +1148 word checks RadioButton2 and its +1124 word checks RadioButton4.
        Dim path = MapWithVehicles(hog, 285214107, 251658459)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            Assert.Equal({"objects\vehicles\ghost\ghost" & ChrW(0), "objects\vehicles\warthog\warthog" & ChrW(0)}, f.ListBox1.Items.Cast(Of String)())
            ClickItem(f.ListBox1, 1)
            Assert.True(f.RadioButton2.Checked)
            Assert.True(f.RadioButton4.Checked)
            f.RadioButton3.Checked = True
            f.RadioButton7.Checked = True
            f.Button1.PerformClick()
        End Using
        ' RadioButton3 writes 167775632 at +1148 and RadioButton7 writes 0 at +1124, the ghost's
        ' two values at swapped offsets.
        Assert.Equal(167775632, TestMap.ReadInt32(path, hog.Offset + 1148))
        Assert.Equal(0, TestMap.ReadInt32(path, hog.Offset + 1124))
    End Sub

    ' Values the editor doesn't know leave their group empty, and saving then writes nothing.
    <Fact>
    Public Sub UnknownValuesLeaveTheGroupEmptyAndSaveRefuses()
        Dim hog As TestMap.TestTag = Nothing
        ' 12345 at +1148 matches no button in the first group, while 0 at +1124 does.
        Dim path = MapWithVehicles(hog, 12345, 0)
        Dim before = IO.File.ReadAllBytes(path)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenToolStripMenuItem.PerformClick()
            ClickItem(f.ListBox1, 0)
            ' The ghost's 0 at +1148 checks RadioButton1. Clicking the warthog must then clear
            ' that whole group.
            Assert.True(f.RadioButton1.Checked)
            ClickItem(f.ListBox1, 1)
            Assert.False(f.RadioButton1.Checked Or f.RadioButton2.Checked Or f.RadioButton3.Checked)
            Assert.True(f.RadioButton7.Checked)
            ' With a group left empty, saving shows "Error" and the file stays unchanged.
            f.Button1.PerformClick()
            Assert.Equal({"Error"}, d.Shown)
        End Using
        Assert.Equal(before, IO.File.ReadAllBytes(path))
    End Sub
End Class
