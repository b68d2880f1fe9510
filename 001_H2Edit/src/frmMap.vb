''' <summary>
''' Map tools window whose buttons mostly hand their action straight to the shared MainSc object,
''' which does the opening, closing, extracting, searching, compressing and patching. The form's own
''' logic only lays out the tag search box: the four search-mode radio buttons switch it between a
''' narrower hex layout and a wider string layout. On closing it passes the close event to MainSc,
''' then unticks its Windows menu entry and hides itself.
''' </summary>
Public Class frmMap
    Inherits System.Windows.Forms.Form

    Private Sub butOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpen.Click
        MainSc.OpenMap()
    End Sub

    Private Sub butBatchExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBatchExtract.Click
        MainSc.StartBatchExtract()
    End Sub

    Private Sub butClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        MainSc.CloseMap()
    End Sub

    Private Sub butFixEncryption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFixEncryption.Click
        ' The flag is set before the call so that it is already True when FixT3hStupidSig runs.
        MainSc.ClickSigFix = True
        MainSc.FixT3hStupidSig()
    End Sub

    Private Sub butRebuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRebuild.Click
        MsgBox("This is not complete yet, it will be in a future release")
    End Sub

    Private Sub butSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSearch.Click
        MainSc.FindTag()
    End Sub

    Private Sub butApplyTALTANO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApplyTALTANO.Click
        MainSc.LoadTALTANOPatcher()
    End Sub

    Private Sub butMakeTALTANO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMakeTALTANO.Click
        MainSc.LoadTALTANOMaker()
    End Sub

    Private Sub butDecompress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDecompress.Click
        MainSc.Decompress()
    End Sub

    Private Sub butCompress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCompress.Click
        MainSc.Compress()
    End Sub

    ''' <summary>
    ''' File path and tag class searches use the wide string layout; meta ident and meta offset
    ''' searches use the hex layout.
    ''' </summary>
    Private Sub radFilePath_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFilePath.CheckedChanged
        ResizeSearchString()
    End Sub

    Private Sub radMetaIdent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMetaIdent.CheckedChanged
        ResizeSearchHex()
    End Sub

    Private Sub radTagClass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTagClass.CheckedChanged
        ResizeSearchString()
    End Sub

    Private Sub radMetaOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMetaOffset.CheckedChanged
        ResizeSearchHex()
    End Sub

    ''' <summary>
    ''' In the hex layout the box starts at x=24 and is 224 wide, so its right edge is at
    ''' 24+224=248, the same as the string layout's 8+240=248; only the left edge moves.
    ''' </summary>
    Public Function ResizeSearchHex()
        txtTagSearch.Size = New Size(224, txtTagSearch.Height)
        txtTagSearch.Location = New Point(24, txtTagSearch.Location.Y)
    End Function

    ''' <summary>
    ''' Both methods keep the box's height and vertical position and change only its width and left
    ''' edge.
    ''' </summary>
    Public Function ResizeSearchString()
        txtTagSearch.Size = New Size(240, txtTagSearch.Height)
        txtTagSearch.Location = New Point(8, txtTagSearch.Location.Y)
    End Function

    ''' <summary>
    ''' The menu tick is cleared and the form is hidden after MainSc has handled the event.
    ''' </summary>
    Private Sub frmMap_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        MainSc.CloseingMDIForms(e)
        MainSc.mnuWindowsMapTools.Checked = False
        Me.Hide()
    End Sub

End Class
