''' <summary>
''' Works as a menu form whose link labels open other forms: nine links bring up the Flare_Pics form
''' with exactly one of its nine picture boxes visible, and two more open Form1 and PrtControl.
''' Flare_Pics is reached by its name, so every handler works on the same form instance. Boxes left
''' visible by an earlier click stay visible until some handler hides them. That is why each picture
''' handler sets all nine boxes explicitly, so the result does not depend on which link was clicked
''' before.
''' </summary>
Public Class Flares

    ''' <summary>
    ''' Link N maps to PictureBox N for N from 1 to 9, and these nine handlers differ only in which
    ''' single box gets Show.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Calling Show on a form that is already open leaves it open, so repeated clicks reuse one
        ' window rather than opening a second copy.
        Flare_Pics.Show()
        ' All nine boxes are set here, so after this handler only PictureBox1 is visible. A tenth
        ' box added to Flare_Pics would need a Hide line in every handler, or a picture from an
        ' earlier click could stay on screen.
        Flare_Pics.PictureBox1.Show()
        Flare_Pics.PictureBox2.Hide()
        Flare_Pics.PictureBox3.Hide()
        Flare_Pics.PictureBox4.Hide()
        Flare_Pics.PictureBox5.Hide()
        Flare_Pics.PictureBox7.Hide()
        Flare_Pics.PictureBox8.Hide()
        Flare_Pics.PictureBox9.Hide()
        Flare_Pics.PictureBox6.Hide()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Flare_Pics.Show()
        Flare_Pics.PictureBox1.Hide()
        Flare_Pics.PictureBox2.Show()
        Flare_Pics.PictureBox3.Hide()
        Flare_Pics.PictureBox4.Hide()
        Flare_Pics.PictureBox5.Hide()
        Flare_Pics.PictureBox7.Hide()
        Flare_Pics.PictureBox8.Hide()
        Flare_Pics.PictureBox9.Hide()
        Flare_Pics.PictureBox6.Hide()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Flare_Pics.Show()
        Flare_Pics.PictureBox1.Hide()
        Flare_Pics.PictureBox2.Hide()
        Flare_Pics.PictureBox3.Show()
        Flare_Pics.PictureBox4.Hide()
        Flare_Pics.PictureBox5.Hide()
        Flare_Pics.PictureBox7.Hide()
        Flare_Pics.PictureBox8.Hide()
        Flare_Pics.PictureBox9.Hide()
        Flare_Pics.PictureBox6.Hide()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Flare_Pics.Show()
        Flare_Pics.PictureBox1.Hide()
        Flare_Pics.PictureBox2.Hide()
        Flare_Pics.PictureBox3.Hide()
        Flare_Pics.PictureBox4.Show()
        Flare_Pics.PictureBox5.Hide()
        Flare_Pics.PictureBox7.Hide()
        Flare_Pics.PictureBox8.Hide()
        Flare_Pics.PictureBox9.Hide()
        Flare_Pics.PictureBox6.Hide()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Flare_Pics.Show()
        Flare_Pics.PictureBox1.Hide()
        Flare_Pics.PictureBox2.Hide()
        Flare_Pics.PictureBox3.Hide()
        Flare_Pics.PictureBox4.Hide()
        Flare_Pics.PictureBox5.Show()
        Flare_Pics.PictureBox7.Hide()
        Flare_Pics.PictureBox8.Hide()
        Flare_Pics.PictureBox9.Hide()
        Flare_Pics.PictureBox6.Hide()
    End Sub

    ''' <summary>
    ''' PictureBox6 is set last in every handler, after 7, 8 and 9, so here the Show call comes at
    ''' the end of the list. The order of the calls does not change which box ends up visible.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Flare_Pics.Show()
        Flare_Pics.PictureBox1.Hide()
        Flare_Pics.PictureBox2.Hide()
        Flare_Pics.PictureBox3.Hide()
        Flare_Pics.PictureBox4.Hide()
        Flare_Pics.PictureBox5.Hide()
        Flare_Pics.PictureBox7.Hide()
        Flare_Pics.PictureBox8.Hide()
        Flare_Pics.PictureBox9.Hide()
        Flare_Pics.PictureBox6.Show()
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Flare_Pics.Show()
        Flare_Pics.PictureBox1.Hide()
        Flare_Pics.PictureBox2.Hide()
        Flare_Pics.PictureBox3.Hide()
        Flare_Pics.PictureBox4.Hide()
        Flare_Pics.PictureBox5.Hide()
        Flare_Pics.PictureBox7.Show()
        Flare_Pics.PictureBox8.Hide()
        Flare_Pics.PictureBox9.Hide()
        Flare_Pics.PictureBox6.Hide()
    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Flare_Pics.Show()
        Flare_Pics.PictureBox1.Hide()
        Flare_Pics.PictureBox2.Hide()
        Flare_Pics.PictureBox3.Hide()
        Flare_Pics.PictureBox4.Hide()
        Flare_Pics.PictureBox5.Hide()
        Flare_Pics.PictureBox7.Hide()
        Flare_Pics.PictureBox8.Show()
        Flare_Pics.PictureBox9.Hide()
        Flare_Pics.PictureBox6.Hide()
    End Sub

    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Flare_Pics.Show()
        Flare_Pics.PictureBox1.Hide()
        Flare_Pics.PictureBox2.Hide()
        Flare_Pics.PictureBox3.Hide()
        Flare_Pics.PictureBox4.Hide()
        Flare_Pics.PictureBox5.Hide()
        Flare_Pics.PictureBox7.Hide()
        Flare_Pics.PictureBox8.Hide()
        Flare_Pics.PictureBox9.Show()
        Flare_Pics.PictureBox6.Hide()
    End Sub

    ''' <summary>
    ''' Only opens Form1, leaving this form and Flare_Pics as they are.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Form1.Show()
    End Sub

    ''' <summary>
    ''' Follows the same pattern for PrtControl: it is shown through its name, with no change to
    ''' this form or to the picture boxes.
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        PrtControl.Show()
    End Sub
End Class
