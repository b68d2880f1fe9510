''' <summary>
''' Shows a splash window that closes on the first tick of its timer or on a click, whichever comes
''' first.
''' </summary>
Public Class frmSplash


    Private Sub tmrCloseSplash_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCloseSplash.Tick
        Me.Close()
    End Sub

    ''' <summary>
    ''' A click lets the user dismiss the splash before the timer fires.
    ''' </summary>
    Private Sub frmSplash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


End Class
