' Lets the user pick one of fourteen pictures by clicking a link. Each link's click handler opens
' the Vehical_Pics form and leaves exactly one of its fourteen picture boxes visible while hiding
' the other thirteen. The handlers keep no state of their own. The only shared state is the
' visibility of Vehical_Pics and of its PictureBox1 through PictureBox14, and every handler
' overwrites all of it. Because each click sets all fourteen boxes explicitly, the result never
' depends on which link was clicked before. Option Strict On makes the compiler reject implicit
' narrowing conversions and late binding throughout the file.
Option Strict On
''' <summary>
''' Holds links LinkLabel1 through LinkLabel14. Each link's Handles clause wires it to the handler
''' that shows the picture box with the same number, so the two numbers must stay matched whenever a
''' link or a box is renamed or added.
''' </summary>
Public Class Vehicles

    ''' <summary>
    ''' Shows picture 1. Every handler follows the same pattern: it first makes the form visible,
    ''' then calls Show on the chosen box and Hide on each of the other thirteen.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Vehical_Pics is used by its name rather than through a variable, so every handler works
        ' on the same form object. Clicking a second link while that form is open reuses it and
        ' only changes which box is visible.
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Show()
        ' If any of these Hide calls were dropped, a box left visible by an earlier click would
        ' stay on screen together with the newly chosen one.
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Worked example: after LinkLabel1 is clicked, PictureBox1 is visible. Clicking LinkLabel2
    ''' then hides PictureBox1 and shows PictureBox2, so the form switches pictures in place instead
    ''' of opening a second window.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Show()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 3. Across the handlers the only line that differs is which box gets Show
    ''' instead of Hide.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Show()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 4. Adding a fifteenth picture box would mean adding a Hide call for it to
    ''' every handler. Otherwise, once shown, it would stay visible after later clicks.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Show()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 5. Only box 5 is left visible after this handler runs, whatever the earlier
    ''' clicks were.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Show()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 6; the other thirteen boxes are hidden in the same numeric order as in every
    ''' handler.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Show()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' This handler comes before the one for LinkLabel7, but the Handles clause, not the position
    ''' in the class, ties a handler to its link. Clicking LinkLabel8 still shows PictureBox8.
    ''' </summary>
    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Show()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 7 in response to LinkLabel7, despite sitting after the handler for link 8.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Show()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 9. All fourteen visibility changes happen within this one call, so the form is
    ''' left in one consistent state once the handler returns.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Show()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 10. Example: clicking LinkLabel10 twice in a row leaves the same state as
    ''' clicking it once. The form is already visible, and every box is set to the same value again.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Show()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 11, hiding boxes 1 to 10 before it and boxes 12 to 14 after it.
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Show()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 12. Example: coming from LinkLabel3, PictureBox3 is hidden here and
    ''' PictureBox12 becomes the only visible box.
    ''' </summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Show()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 13. The form is shown before the boxes are set, the same order every handler
    ''' uses.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Show()
        Vehical_Pics.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' Shows picture 14, the last box. None of these handlers hides or closes the Vehical_Pics form
    ''' itself, so after the first click it remains open while the user keeps choosing pictures.
    ''' </summary>
    Private Sub LinkLabel14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        Vehical_Pics.Show()
        Vehical_Pics.PictureBox1.Hide()
        Vehical_Pics.PictureBox2.Hide()
        Vehical_Pics.PictureBox3.Hide()
        Vehical_Pics.PictureBox4.Hide()
        Vehical_Pics.PictureBox5.Hide()
        Vehical_Pics.PictureBox6.Hide()
        Vehical_Pics.PictureBox7.Hide()
        Vehical_Pics.PictureBox8.Hide()
        Vehical_Pics.PictureBox9.Hide()
        Vehical_Pics.PictureBox10.Hide()
        Vehical_Pics.PictureBox11.Hide()
        Vehical_Pics.PictureBox12.Hide()
        Vehical_Pics.PictureBox13.Hide()
        Vehical_Pics.PictureBox14.Show()
    End Sub
End Class
