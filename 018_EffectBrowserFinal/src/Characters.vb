''' <summary>
''' Maps four links to four pictures on the Characters_Pics window. Each handler shows that window's
''' default instance, so every click reuses the same window instead of creating a new one. Each
''' handler then shows its own picture box and hides the other three, leaving one picture visible.
''' </summary>
Public Class Characters

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles LinkLabel1.LinkClicked


        Characters_Pics.Show()
        Characters_Pics.PictureBox1.Show()
        ' The other boxes are hidden one by one because an earlier click may have left any of them
        ' visible.
        Characters_Pics.PictureBox2.Hide()
        Characters_Pics.PictureBox3.Hide()
        Characters_Pics.PictureBox4.Hide()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles LinkLabel2.LinkClicked

        Characters_Pics.Show()
        Characters_Pics.PictureBox1.Hide()
        Characters_Pics.PictureBox2.Show()
        Characters_Pics.PictureBox3.Hide()
        Characters_Pics.PictureBox4.Hide()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles LinkLabel3.LinkClicked

        Characters_Pics.Show()
        Characters_Pics.PictureBox1.Hide()
        Characters_Pics.PictureBox2.Hide()
        Characters_Pics.PictureBox3.Show()
        Characters_Pics.PictureBox4.Hide()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles LinkLabel4.LinkClicked

        Characters_Pics.Show()
        Characters_Pics.PictureBox1.Hide()
        Characters_Pics.PictureBox2.Hide()
        Characters_Pics.PictureBox3.Hide()
        Characters_Pics.PictureBox4.Show()
    End Sub
End Class
