Imports System.IO
Imports Xunit
Imports TestMaps
Imports RealTime_Light_Render

''' <summary>
''' The tests open a map holding one tag of each class the form can list, and check the words each
''' save writes, plus the final signature.
''' </summary>
Public Class RealTimeLightRenderTests
    <Fact>
    Public Sub RenderingEachClassWritesItsValuesAndResignSignsTheMap()
        Dim m As New TestMap()
        Dim ligh = m.Add("ligh", "objects\lights\lamp", 16)
        ' The meta sizes just hold the last word written: 972 + 4 = 976 for the bipd and 1148 + 4
        ' = 1152 for the vehi.
        Dim bipd = m.Add("bipd", "objects\characters\elite\elite", 976)
        Dim vehi = m.Add("vehi", "objects\vehicles\warthog\warthog", 1152)
        ' The words start at 7, so zeroing them is visible.
        bipd.SetInt32(948, 7).SetInt32(972, 7)
        vehi.SetInt32(1124, 7).SetInt32(1148, 7)
        Dim path = m.Save()
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.OpenMapToolStripMenuItem.PerformClick()
            Assert.Equal("RealTime Shadow Tool - testmap", f.Text)
            ' The radio buttons switch the listed class. Each class has one tag, so the list holds
            ' a single item each time.
            For Each c In {ligh, bipd, vehi}
                If c Is bipd Then f.RadioButton2.PerformClick()
                If c Is vehi Then f.RadioButton3.PerformClick()
                Assert.Equal(c.Path, CStr(f.ListBox1.Items.Cast(Of String).Single()).TrimEnd(ChrW(0)))
                f.ListBox1.SelectedIndex = 0
                f.SaveChangesToolStripMenuItem.PerformClick()
            Next
            f.ResignMapToolStripMenuItem1.PerformClick()
            ' Four messages are shown: three for the saves and one for the resign.
            Assert.Equal(4, d.Shown.Count)
        End Using
        ' The ligh tag's first word becomes &H3910, and both words of the bipd and of the vehi
        ' become 0.
        Assert.Equal({&H3910, 0, 0, 0, 0}, {TestMap.ReadInt32(path, ligh.Offset), TestMap.ReadInt32(path, bipd.Offset + 948),
            TestMap.ReadInt32(path, bipd.Offset + 972), TestMap.ReadInt32(path, vehi.Offset + 1124), TestMap.ReadInt32(path, vehi.Offset + 1148)})
        Dim bytes = File.ReadAllBytes(path)
        Assert.Equal(TestMap.Signature(bytes), BitConverter.ToInt32(bytes, 720))
    End Sub

    <Fact>
    Public Sub AfterACancelledOpenResignAsksForAMap()
        Dim m As New TestMap()
        m.Add("ligh", "objects\lights\lamp", 16)
        Dim path = m.Save()
        ' The first open succeeds and the second is cancelled. Resign then asks for a map, so a
        ' cancelled open leaves no map loaded.
        Using f As New Form1(), d As New Dialogs(path, DialogResult.Cancel)
            f.Show()
            f.OpenMapToolStripMenuItem.PerformClick()
            f.OpenMapToolStripMenuItem.PerformClick()
            f.ResignMapToolStripMenuItem1.PerformClick()
            Assert.Equal("Please Open a Map", d.Shown.Single())
        End Using
    End Sub
End Class
