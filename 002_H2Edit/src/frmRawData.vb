''' <summary>
''' Every handler here only forwards to MainSc; the form keeps no selection state of its own.
''' </summary>
Public Class frmRawData
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub butExtractChunk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExtractChunk.Click
        'Extracts the selected sound chunk
        MainSc.SaveSoundChunk()
    End Sub

    Private Sub butSaveSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveSound.Click
        'Saves the complete sound
        MainSc.SaveSound()
    End Sub

    Private Sub treSoundChunks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treSoundChunks.AfterSelect
        'Updates the GUI and puts the index of the currently selected chunk into MainSC.SoundChunk
        MainSc.SoundChunk = e.Node.Tag
        ' SoundChunk is assigned first, so this refresh runs with the new selection already in
        ' place.
        MainSc.UpdateSoundGUI(False)
    End Sub
    Private Sub treBitmaps_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treBitmaps.AfterSelect
        'When the user changes bitmaps, this sets the current bitmap offset to the one selected (converted to an int) and displays the bitmap.
        MainSc.bitmPosition = e.Node.Tag
        MainSc.DisplayBitm(e.Node.Tag)
    End Sub


    Private Sub butExtractBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExtractBitmap.Click
        'Extracts the selected bitmap
        MainSc.ExtractBitm()
    End Sub

    Private Sub butBitmInject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBitmInject.Click
        MainSc.InjectBitm()
    End Sub


End Class
