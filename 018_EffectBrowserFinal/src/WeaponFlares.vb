''' <summary>
''' Each of the three link labels opens the WeaponFlare_Pics form and shows one of its three picture
''' boxes while hiding the other two, so the same form displays a different picture depending on
''' which link was clicked.
''' </summary>
Public Class WeaponFlares

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        WeaponFlare_Pics.Show()
        ' All three boxes are set on every click because an earlier link may have left a different
        ' box visible.
        WeaponFlare_Pics.PictureBox1.Show()
        WeaponFlare_Pics.PictureBox2.Hide()
        WeaponFlare_Pics.PictureBox3.Hide()

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        WeaponFlare_Pics.Show()
        WeaponFlare_Pics.PictureBox1.Hide()
        WeaponFlare_Pics.PictureBox2.Show()
        WeaponFlare_Pics.PictureBox3.Hide()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        WeaponFlare_Pics.Show()
        WeaponFlare_Pics.PictureBox1.Hide()
        WeaponFlare_Pics.PictureBox2.Hide()
        WeaponFlare_Pics.PictureBox3.Show()
    End Sub
End Class
