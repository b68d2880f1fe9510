''' <summary>
''' Acts as a menu that opens other forms through their Visual Basic default instances. Loading it
''' hides Form1, and LinkLabel11 reverses that by showing Form1 again and closing this form.
''' LinkLabel1 through LinkLabel10 each show Form2, then make one of its nine PictureBox controls
''' visible and hide the other eight. Form2 therefore displays a single picture, chosen by whichever
''' link was clicked last. Button1 opens PrtControl, and Button2 only shows a fixed message box.
''' </summary>
Public Class EffectBrowser

    ''' <summary>
    ''' Show is non-modal, so this form stays usable while PrtControl is open. Clicking again while
    ''' that default instance is open reuses the same window rather than creating another one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PrtControl.Show()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Form2 is shown first, then its boxes are toggled so that only PictureBox1 ends up
        ' visible. For example, clicking LinkLabel4 and then this link hides PictureBox4 again and
        ' leaves PictureBox1 as the only picture.
        Form2.Show()
        Form2.PictureBox1.Show()
        Form2.PictureBox2.Hide()
        Form2.PictureBox3.Hide()
        Form2.PictureBox4.Hide()
        Form2.PictureBox5.Hide()
        Form2.PictureBox7.Hide()
        Form2.PictureBox8.Hide()
        Form2.PictureBox9.Hide()
        Form2.PictureBox6.Hide()

    End Sub

    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        ' Form1 is shown before this form closes, so the user returns to the window that
        ' EffectBrowser_Load hid.
        Form1.Show()
        Me.Close()
    End Sub

    Private Sub EffectBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form1 is hidden rather than closed, so LinkLabel11 can bring the same instance back with
        ' whatever state it held.
        Form1.Hide()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' This follows the same pattern as LinkLabel1. The order of the Hide calls does not
        ' matter; what matters is that all eight other boxes end up hidden.
        Form2.Show()
        Form2.PictureBox2.Show()
        Form2.PictureBox3.Hide()
        Form2.PictureBox4.Hide()
        Form2.PictureBox5.Hide()
        Form2.PictureBox7.Hide()
        Form2.PictureBox8.Hide()
        Form2.PictureBox9.Hide()
        Form2.PictureBox6.Hide()
        Form2.PictureBox1.Hide()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Form2.Show()
        Form2.PictureBox3.Show()
        Form2.PictureBox4.Hide()
        Form2.PictureBox5.Hide()
        Form2.PictureBox7.Hide()
        Form2.PictureBox8.Hide()
        Form2.PictureBox9.Hide()
        Form2.PictureBox6.Hide()
        Form2.PictureBox2.Hide()
        Form2.PictureBox1.Hide()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Form2.Show()
        Form2.PictureBox4.Show()
        Form2.PictureBox5.Hide()
        Form2.PictureBox7.Hide()
        Form2.PictureBox8.Hide()
        Form2.PictureBox9.Hide()
        Form2.PictureBox6.Hide()
        Form2.PictureBox3.Hide()
        Form2.PictureBox2.Hide()
        Form2.PictureBox1.Hide()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Form2.Show()
        Form2.PictureBox5.Show()
        Form2.PictureBox7.Hide()
        Form2.PictureBox8.Hide()
        Form2.PictureBox9.Hide()
        Form2.PictureBox6.Hide()
        Form2.PictureBox4.Hide()
        Form2.PictureBox3.Hide()
        Form2.PictureBox2.Hide()
        Form2.PictureBox1.Hide()

    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ' Here Show comes after some of the Hide calls, and the result is still the same, because
        ' each call sets one box's visibility independently of the others.
        Form2.Show()
        Form2.PictureBox7.Hide()
        Form2.PictureBox8.Hide()
        Form2.PictureBox9.Hide()
        Form2.PictureBox6.Show()
        Form2.PictureBox5.Hide()
        Form2.PictureBox4.Hide()
        Form2.PictureBox3.Hide()
        Form2.PictureBox2.Hide()
        Form2.PictureBox1.Hide()
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Form2.Show()
        Form2.PictureBox3.Show()
        Form2.PictureBox5.Hide()
        Form2.PictureBox7.Hide()
        Form2.PictureBox8.Hide()
        Form2.PictureBox9.Hide()
        Form2.PictureBox6.Hide()
        Form2.PictureBox4.Hide()
        Form2.PictureBox2.Hide()
        Form2.PictureBox1.Hide()

    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Form2.Show()
        Form2.PictureBox7.Show()
        Form2.PictureBox3.Hide()
        Form2.PictureBox5.Hide()
        Form2.PictureBox8.Hide()
        Form2.PictureBox9.Hide()
        Form2.PictureBox6.Hide()
        Form2.PictureBox4.Hide()
        Form2.PictureBox2.Hide()
        Form2.PictureBox1.Hide()

    End Sub

    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Form2.Show()
        Form2.PictureBox8.Show()
        Form2.PictureBox9.Hide()
        Form2.PictureBox6.Hide()
        Form2.PictureBox4.Hide()
        Form2.PictureBox2.Hide()
        Form2.PictureBox1.Hide()
        Form2.PictureBox7.Hide()
        Form2.PictureBox3.Hide()
        Form2.PictureBox5.Hide()
    End Sub

    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        ' This is the last of the picture links. If Form2 gains another picture box, every handler
        ' here needs a Hide call for it, or a previously shown picture would stay visible
        ' alongside the new one.
        Form2.Show()
        Form2.PictureBox9.Show()
        Form2.PictureBox6.Hide()
        Form2.PictureBox4.Hide()
        Form2.PictureBox2.Hide()
        Form2.PictureBox1.Hide()
        Form2.PictureBox7.Hide()
        Form2.PictureBox3.Hide()
        Form2.PictureBox5.Hide()
        Form2.PictureBox8.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The message box is purely informational and changes nothing on any form.
        MsgBox("You can blame this one one me i couldnt really see any change.....then again it was 3 in the morning so if you see this section needs to be here email me and ill get it done email: effects.author@mail.example")
    End Sub
End Class
