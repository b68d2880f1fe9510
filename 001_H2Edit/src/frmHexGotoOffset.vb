Public Class frmHexGotoOffset

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Sends the mode as "Offset" or "Byte" with the text as typed, then always closes.
    ''' </summary>
    Private Sub butGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGo.Click
        If radOffset.Checked = True Then
            MainSc.GotoOffset("Offset", txtOffset.Text)
        End If
        If radBytes.Checked = True Then
            MainSc.GotoOffset("Byte", txtOffset.Text)
        End If
        Me.Close()
    End Sub
End Class
