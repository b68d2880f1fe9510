Imports TestMaps

''' <summary>
''' H2Edit as it runs: the main window shown (its Load places the tool windows inside it), then a
''' map opened with Open Map and a tag chosen in the Tags window's tree.
''' </summary>
Friend Module H2EditRun
    Sub ShowProgram()
        H2Edit.MainSc.Show()
        H2Edit.MapSc.Show() : H2Edit.TagsSc.Show() : H2Edit.MetaEditorsSc.Show()
    End Sub

    ''' <summary>Closes whatever an earlier test left open, then opens the map; returns the messages shown.</summary>
    Function OpenMap(path As String) As List(Of String)
        ShowProgram()
        If H2Edit.MapSc.butClose.Visible Then H2Edit.MapSc.butClose.PerformClick()
        Using d As New Dialogs(path)
            H2Edit.MapSc.butOpen.PerformClick()
            Return d.Shown
        End Using
    End Function

    Sub SelectTag(index As Integer)
        For Each c As TreeNode In H2Edit.TagsSc.treTagInfo.Nodes
            For Each n As TreeNode In c.Nodes
                If CInt(n.Tag) = index Then H2Edit.TagsSc.treTagInfo.SelectedNode = n
            Next
        Next
    End Sub
End Module
