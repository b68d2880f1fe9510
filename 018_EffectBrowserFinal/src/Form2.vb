''' <summary>
''' Button1 creates a Form3 and shows it modally, then disposes it once the dialog closes.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim settingsForm As New Form3()
        settingsForm.ShowDialog()
        settingsForm.Dispose()
    End Sub

End Class
