''' <summary>
''' Splash form that closes itself when its timer ticks or when the user clicks it.
''' </summary>
Public Class frmSplash

    Private Sub tmrCloseSplash_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCloseSplash.Tick
        Me.Close()
    End Sub

    Private Sub frmSplash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub
End Class
