Imports System.Reflection
Imports Xunit
Imports TestMaps

Public Class H2EditDependencyTests
    ' bitm B, weap A (a reference to B at 0, a lone ID of C at 12, a reflexive of 2 at 16/20),
    ' weap C; the map is opened and A selected in the tag tree, the Dependencies tab shown.
    Private Shared Function OpenWeapA(ByRef m As TestMap) As String
        m = New TestMap()
        Dim b = m.Add("bitm", "textures\b", 76)
        Dim a = m.Add("weap", "objects\weapons\a", 32)
        Dim c = m.Add("weap", "objects\weapons\c", 16)
        a.SetReference(0, b).SetInt32(12, c.Id).SetInt32(16, 2).SetInt32(20, a.Pointer + 24)
        Dim path = m.Save()
        OpenMap(path)
        SelectTag(2)
        H2Edit.MetaEditorsSc.tabEditors.SelectedTab = H2Edit.MetaEditorsSc.tabDependencies
        Return path
    End Function

    Private Shared Function Listed(kind As RadioButton) As String()
        kind.PerformClick()
        Return H2Edit.MetaEditorsSc.lstDependancyInfo.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ' A click on a list entry, as the mouse gives it.
    Private Shared Sub Pick(index As Integer)
        Dim lst = H2Edit.MetaEditorsSc.lstDependancyInfo
        lst.Items(index).Selected = True
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lst, {EventArgs.Empty})
    End Sub

    ' Each kind is clicked after another, so a list of the kind chosen before would show.
    <Fact>
    Public Sub ListsDependenciesLoneIdsAndReflexivesOfTheSelectedTag()
        Dim m As TestMap = Nothing
        OpenWeapA(m)
        Dim f = H2Edit.MetaEditorsSc, a = m.Tags(1)
        Assert.Equal({"weap - objects\weapons\c"}, Listed(f.radLoneIDs))
        Assert.Equal({"Location: 0x" & Hex(a.Offset + 16) & " Count: 2 Translation: 0x" & Hex(a.Offset + 24)}, Listed(f.radReflexives))
        Assert.False(f.cmbSwapTagClass.Visible)
        Assert.Equal({"bitm - textures\b"}, Listed(f.radDependencies))
        Assert.True(f.cmbSwapTagClass.Visible)
        Assert.Equal({"bitm", "weap"}, f.cmbSwapTagClass.Items.Cast(Of String)())
        ' Another tag chosen in the tree reads the list again for it.
        SelectTag(3)
        Assert.Equal(0, f.lstDependancyInfo.Items.Count)
    End Sub

    ' A dependency takes a new class and ID; a lone ID only a new ID.
    <Fact>
    Public Sub SwapsADependencyAndALoneIdInTheMap()
        Dim m As TestMap = Nothing
        Dim path = OpenWeapA(m)
        Dim f = H2Edit.MetaEditorsSc, a = m.Tags(1), c = m.Tags(2)
        Listed(f.radDependencies)
        Pick(0)
        Assert.Equal({"bitm", "textures\b"}, {f.cmbSwapTagClass.Text, f.cmbSwapDependency.Text})
        f.cmbSwapTagClass.SelectedItem = "weap"
        Assert.Equal({"objects\weapons\a", "objects\weapons\c"}, f.cmbSwapDependency.Items.Cast(Of String)())
        Assert.Equal("objects\weapons\a", f.cmbSwapDependency.Text)
        f.cmbSwapDependency.SelectedItem = "objects\weapons\c"
        f.butSwapDependency.PerformClick()
        Assert.Equal(BitConverter.ToInt32(System.Text.Encoding.ASCII.GetBytes("paew"), 0), TestMap.ReadInt32(path, a.Offset))
        Assert.Equal(c.Id, TestMap.ReadInt32(path, a.Offset + 4))
        Assert.Equal({"weap - objects\weapons\c"}, f.lstDependancyInfo.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))

        Listed(f.radLoneIDs)
        Pick(0)
        Assert.Equal({"weap", "objects\weapons\c"}, {f.cmbSwapTagClass.Text, f.cmbSwapDependency.Text})
        f.cmbSwapDependency.SelectedItem = "objects\weapons\a"
        f.butSwapDependency.PerformClick()
        Assert.Equal({0, a.Id}, {TestMap.ReadInt32(path, a.Offset + 8), TestMap.ReadInt32(path, a.Offset + 12)})
    End Sub

    <Fact>
    Public Sub GoesToTheReferencedTag()
        Dim m As TestMap = Nothing
        OpenWeapA(m)
        Listed(H2Edit.MetaEditorsSc.radDependencies)
        Pick(0)
        H2Edit.MetaEditorsSc.mnuGotoTag.PerformClick()
        Assert.Equal("textures\b", H2Edit.TagsSc.treTagInfo.SelectedNode.Text)
        Assert.Equal(1, H2Edit.MainSc.curPosition)
    End Sub
End Class
