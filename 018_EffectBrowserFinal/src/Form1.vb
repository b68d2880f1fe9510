''' <summary>
''' Button1 calls Show on EffectBrowser and Button2 calls Show on PrtControl, opening each without
''' creating a new instance.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        EffectBrowser.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        PrtControl.Show()
    End Sub
End Class
