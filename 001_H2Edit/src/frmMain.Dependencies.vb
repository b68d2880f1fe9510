Partial Public Class frmMain

    ' 1 dependencies, 2 lone IDs, 3 reflexives; radDependencies starts checked.
    Public DependType As Integer = 1
    ' True while DependencyClick sets the swap boxes, so SwapTagClassClicked keeps the entry's own tag.
    Public clickedDepend As Boolean
    ' The selected tag's scan, made by 012's Halo2Map on the loaded map; list items hold its array index.
    Public DependMap As Water_Level_Changer.Halo2Map

    Public Sub PopulateDependencyList()
        MetaEditorsSc.lstDependancyInfo.Items.Clear()
        MetaEditorsSc.cmbSwapTagClass.Items.Clear()
        MetaEditorsSc.cmbSwapDependency.Items.Clear()
        If curPosition < 1 Then Exit Sub
        DependMap = New Water_Level_Changer.Halo2Map
        DependMap.a.mapSelection = Map.mapSelection
        DependMap.a.ProgressBar1 = New ProgressBar
        DependMap.a.LoadHalo2Map()
        If Not DependMap.a.mapLoaded Then Exit Sub
        Dim x As Integer
        Select Case DependType
            Case 1
                DependMap.a.ScanForDependancys(curPosition)
                For x = 0 To DependMap.a.DependancyCount - 1
                    With DependMap.a.ScannedDependancys(x)
                        MetaEditorsSc.lstDependancyInfo.Items.Add(.DepTagClass & " - " & .DepTagFilePath).Tag = x
                    End With
                Next
            Case 2
                DependMap.a.ScanForLoneIDs(curPosition)
                For x = 0 To DependMap.a.LoneIDCount - 1
                    With DependMap.a.ScannedLoneIDs(x)
                        MetaEditorsSc.lstDependancyInfo.Items.Add(.loneTagClass & " - " & .loneTagFilePath).Tag = x
                    End With
                Next
            Case 3
                DependMap.a.ScanForReflexives(curPosition)
                For x = 0 To DependMap.a.ReflexiveCount
                    With DependMap.a.ScannedReflexives(x)
                        MetaEditorsSc.lstDependancyInfo.Items.Add("Location: 0x" & Hex(.ReflexiveLocationFound) & " Count: " & .ReflixiveChunkCount & " Translation: 0x" & Hex(.ReflexiveOffset)).Tag = x
                    End With
                Next
        End Select
        ' The last entry of ExistingTags is the end marker.
        For x = 0 To Map.ExistingTags.Length - 2
            MetaEditorsSc.cmbSwapTagClass.Items.Add(Map.ExistingTags(x))
        Next
    End Sub

    ''' <summary>
    ''' Shows the picked dependency or lone ID in the swap boxes: its class, then its tag.
    ''' </summary>
    Public Sub DependencyClick()
        If MetaEditorsSc.lstDependancyInfo.SelectedItems.Count = 0 Or DependType = 3 Then Exit Sub
        Dim x As Integer = MetaEditorsSc.lstDependancyInfo.SelectedItems(0).Tag
        Dim tagClass, filePath As String
        If DependType = 1 Then
            tagClass = DependMap.a.ScannedDependancys(x).DepTagClass
            filePath = DependMap.a.ScannedDependancys(x).DepTagFilePath
        Else
            tagClass = DependMap.a.ScannedLoneIDs(x).loneTagClass
            filePath = DependMap.a.ScannedLoneIDs(x).loneTagFilePath
        End If
        clickedDepend = True
        MetaEditorsSc.cmbSwapTagClass.SelectedIndex = MetaEditorsSc.cmbSwapTagClass.FindStringExact(tagClass)
        MetaEditorsSc.cmbSwapDependency.SelectedIndex = MetaEditorsSc.cmbSwapDependency.FindStringExact(filePath)
        clickedDepend = False
    End Sub

    ''' <summary>
    ''' Lists the tags of the chosen class; a class the user picks starts at its first tag.
    ''' </summary>
    Public Sub SwapTagClassClicked()
        MetaEditorsSc.cmbSwapDependency.Items.Clear()
        For x As Integer = 1 To Map.tagCount
            If Map.tag(x).tagClass = MetaEditorsSc.cmbSwapTagClass.Text Then MetaEditorsSc.cmbSwapDependency.Items.Add(Map.tag(x).filePath)
        Next
        If Not clickedDepend And MetaEditorsSc.cmbSwapDependency.Items.Count > 0 Then MetaEditorsSc.cmbSwapDependency.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' A dependency gets the chosen class (stored reversed) and tag ID; a lone ID only the ID.
    ''' A path that names no tag of the class writes the null ID -1.
    ''' </summary>
    Public Sub SaveDependencyChanges()
        If MetaEditorsSc.lstDependancyInfo.SelectedItems.Count = 0 Or DependType = 3 Then Exit Sub
        Dim x As Integer = MetaEditorsSc.lstDependancyInfo.SelectedItems(0).Tag
        Dim newID As Integer = -1
        For y As Integer = 1 To Map.tagCount
            If Map.tag(y).tagClass = MetaEditorsSc.cmbSwapTagClass.Text And Map.tag(y).filePath = MetaEditorsSc.cmbSwapDependency.Text Then newID = Map.tag(y).identifier
        Next
        Dim bw As New IO.BinaryWriter(New IO.FileStream(Map.mapSelection, IO.FileMode.Open))
        If DependType = 1 Then
            bw.BaseStream.Position = DependMap.a.ScannedDependancys(x).DepOffset
            bw.Write(System.Text.Encoding.ASCII.GetBytes(StrReverse(MetaEditorsSc.cmbSwapTagClass.Text)))
        Else
            bw.BaseStream.Position = DependMap.a.ScannedLoneIDs(x).loneOffset
        End If
        bw.Write(newID)
        bw.Close()
        PopulateDependencyList()
    End Sub

    ''' <summary>
    ''' Selects the referenced tag in the tag tree, which shows its info as a click there would.
    ''' </summary>
    Public Sub GotoTag()
        If MetaEditorsSc.lstDependancyInfo.SelectedItems.Count = 0 Or DependType = 3 Then Exit Sub
        Dim x As Integer = MetaEditorsSc.lstDependancyInfo.SelectedItems(0).Tag
        Dim id As Long = CLng(If(DependType = 1, DependMap.a.ScannedDependancys(x).DepTagID, DependMap.a.ScannedLoneIDs(x).loneTagID))
        For i As Integer = 1 To Map.tagCount
            If Map.tag(i).identifier = id Then FindNodes(i)
        Next
    End Sub

End Class
