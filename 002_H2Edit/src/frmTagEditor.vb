''' <summary>
''' On each resize, clears the panel and has MainSc reload the plugin UI if one is loaded.
''' </summary>
Public Class frmTagEditor

    Private Sub frmTagEditor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Exactly 232 by 40 is never saved as the last plugin size.
        If Me.Width <> 232 OrElse Me.Height <> 40 Then
            MainSc.LastPluginWidth = Me.Width
            MainSc.LastPluginHeight = Me.Height
        End If
        pnlTagEditor.Controls.Clear() 'Removes the plugin's controls from the panel
        If MainSc.PluginLoaded = True Then MainSc.LoadPluginUI()
    End Sub

End Class
