''' <summary>
''' Lets a user pick one of eighteen links and see the matching picture on one of two viewer forms.
''' Links 1 to 10 drive Spark_Pics and links 11 to 18 drive Spark_Pics_2. Each handler first shows
''' its viewer, then makes exactly one picture box visible and hides the rest. The viewers persist
''' between clicks, so the only state carried from click to click is which boxes are visible. Every
''' handler sets the visibility of every box it touches, so those boxes end in the same state
''' whatever was clicked before.
''' </summary>
Public Class Sparks

    ''' <summary>
    ''' In this group the link number equals the box number, so link 1 shows PictureBox1 and, for
    ''' example, link 7 shows PictureBox7.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Showing the viewer comes first so that a viewer not yet on screen appears. On a viewer
        ' already visible, Show leaves it open, and the lines below only swap which box is
        ' displayed.
        Spark_Pics.Show()
        ' The ten boxes are set in the order 1 to 5, 7, 8, 9, 6, 10. The order doesn't change the
        ' result, because each box receives exactly one call. A new box added to Spark_Pics must
        ' be hidden here and in the nine sibling handlers, or it would stay visible after some
        ' other click had shown it.
        Spark_Pics.PictureBox1.Show()
        Spark_Pics.PictureBox2.Hide()
        Spark_Pics.PictureBox3.Hide()
        Spark_Pics.PictureBox4.Hide()
        Spark_Pics.PictureBox5.Hide()
        Spark_Pics.PictureBox7.Hide()
        Spark_Pics.PictureBox8.Hide()
        Spark_Pics.PictureBox9.Hide()
        Spark_Pics.PictureBox6.Hide()
        Spark_Pics.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' Same pattern with PictureBox2 as the one shown. Clicking link 1 and then link 2 leaves only
    ''' PictureBox2 visible, because this handler hides PictureBox1 explicitly.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Spark_Pics.Show()
        Spark_Pics.PictureBox1.Hide()
        Spark_Pics.PictureBox2.Show()
        Spark_Pics.PictureBox3.Hide()
        Spark_Pics.PictureBox4.Hide()
        Spark_Pics.PictureBox5.Hide()
        Spark_Pics.PictureBox7.Hide()
        Spark_Pics.PictureBox8.Hide()
        Spark_Pics.PictureBox9.Hide()
        Spark_Pics.PictureBox6.Hide()
        Spark_Pics.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 3 reveals PictureBox3 and hides the other nine boxes of Spark_Pics.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Spark_Pics.Show()
        Spark_Pics.PictureBox1.Hide()
        Spark_Pics.PictureBox2.Hide()
        Spark_Pics.PictureBox3.Show()
        Spark_Pics.PictureBox4.Hide()
        Spark_Pics.PictureBox5.Hide()
        Spark_Pics.PictureBox7.Hide()
        Spark_Pics.PictureBox8.Hide()
        Spark_Pics.PictureBox9.Hide()
        Spark_Pics.PictureBox6.Hide()
        Spark_Pics.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 4 reveals PictureBox4; the remaining nine are hidden.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Spark_Pics.Show()
        Spark_Pics.PictureBox1.Hide()
        Spark_Pics.PictureBox2.Hide()
        Spark_Pics.PictureBox3.Hide()
        Spark_Pics.PictureBox4.Show()
        Spark_Pics.PictureBox5.Hide()
        Spark_Pics.PictureBox7.Hide()
        Spark_Pics.PictureBox8.Hide()
        Spark_Pics.PictureBox9.Hide()
        Spark_Pics.PictureBox6.Hide()
        Spark_Pics.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 5 reveals PictureBox5; the remaining nine are hidden.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Spark_Pics.Show()
        Spark_Pics.PictureBox1.Hide()
        Spark_Pics.PictureBox2.Hide()
        Spark_Pics.PictureBox3.Hide()
        Spark_Pics.PictureBox4.Hide()
        Spark_Pics.PictureBox5.Show()
        Spark_Pics.PictureBox7.Hide()
        Spark_Pics.PictureBox8.Hide()
        Spark_Pics.PictureBox9.Hide()
        Spark_Pics.PictureBox6.Hide()
        Spark_Pics.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 6 maps to PictureBox6, which sits ninth in the call list because of the 7, 8, 9, 6
    ''' ordering shared by this group.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Spark_Pics.Show()
        Spark_Pics.PictureBox1.Hide()
        Spark_Pics.PictureBox2.Hide()
        Spark_Pics.PictureBox3.Hide()
        Spark_Pics.PictureBox4.Hide()
        Spark_Pics.PictureBox5.Hide()
        Spark_Pics.PictureBox7.Hide()
        Spark_Pics.PictureBox8.Hide()
        Spark_Pics.PictureBox9.Hide()
        ' This is the one Show call in the handler. Finding which line calls Show is the reliable
        ' way to read each link-to-box mapping here.
        Spark_Pics.PictureBox6.Show()
        Spark_Pics.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' Link 7 reveals PictureBox7; the remaining nine are hidden.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Spark_Pics.Show()
        Spark_Pics.PictureBox1.Hide()
        Spark_Pics.PictureBox2.Hide()
        Spark_Pics.PictureBox3.Hide()
        Spark_Pics.PictureBox4.Hide()
        Spark_Pics.PictureBox5.Hide()
        Spark_Pics.PictureBox7.Show()
        Spark_Pics.PictureBox8.Hide()
        Spark_Pics.PictureBox9.Hide()
        Spark_Pics.PictureBox6.Hide()
        Spark_Pics.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 8 reveals PictureBox8; the remaining nine are hidden.
    ''' </summary>
    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Spark_Pics.Show()
        Spark_Pics.PictureBox1.Hide()
        Spark_Pics.PictureBox2.Hide()
        Spark_Pics.PictureBox3.Hide()
        Spark_Pics.PictureBox4.Hide()
        Spark_Pics.PictureBox5.Hide()
        Spark_Pics.PictureBox7.Hide()
        Spark_Pics.PictureBox8.Show()
        Spark_Pics.PictureBox9.Hide()
        Spark_Pics.PictureBox6.Hide()
        Spark_Pics.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' Link 9 reveals PictureBox9; the remaining nine are hidden.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Spark_Pics.Show()
        Spark_Pics.PictureBox1.Hide()
        Spark_Pics.PictureBox2.Hide()
        Spark_Pics.PictureBox3.Hide()
        Spark_Pics.PictureBox4.Hide()
        Spark_Pics.PictureBox5.Hide()
        Spark_Pics.PictureBox7.Hide()
        Spark_Pics.PictureBox8.Hide()
        Spark_Pics.PictureBox9.Show()
        Spark_Pics.PictureBox6.Hide()
        Spark_Pics.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 10 is the last link bound to Spark_Pics and shows PictureBox10, the box listed last in
    ''' every handler of the group.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Spark_Pics.Show()
        Spark_Pics.PictureBox1.Hide()
        Spark_Pics.PictureBox2.Hide()
        Spark_Pics.PictureBox3.Hide()
        Spark_Pics.PictureBox4.Hide()
        Spark_Pics.PictureBox5.Hide()
        Spark_Pics.PictureBox7.Hide()
        Spark_Pics.PictureBox8.Hide()
        Spark_Pics.PictureBox9.Hide()
        Spark_Pics.PictureBox6.Hide()
        Spark_Pics.PictureBox10.Show()
    End Sub

    ''' <summary>
    ''' Spark_Pics_2 serves links 11 to 18, with box number equal to link number minus 10, so link
    ''' 12 shows PictureBox2. This handler sits ahead of link 11 in the file, but that placement has
    ''' no effect, because the Handles clause binds it to its link.
    ''' </summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        ' Only PictureBox1 to PictureBox8 of Spark_Pics_2 are set in this group. Those boxes
        ' belong to a different viewer than the ten on Spark_Pics, so clicks here leave whatever
        ' Spark_Pics is showing as it was.
        Spark_Pics_2.Show()
        Spark_Pics_2.PictureBox1.Hide()
        Spark_Pics_2.PictureBox2.Show()
        Spark_Pics_2.PictureBox3.Hide()
        Spark_Pics_2.PictureBox4.Hide()
        Spark_Pics_2.PictureBox5.Hide()
        Spark_Pics_2.PictureBox7.Hide()
        Spark_Pics_2.PictureBox8.Hide()
        Spark_Pics_2.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' Link 11 gives 11 minus 10 = 1, so PictureBox1 of Spark_Pics_2 is the one made visible.
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        Spark_Pics_2.Show()
        Spark_Pics_2.PictureBox1.Show()
        Spark_Pics_2.PictureBox2.Hide()
        Spark_Pics_2.PictureBox3.Hide()
        Spark_Pics_2.PictureBox4.Hide()
        Spark_Pics_2.PictureBox5.Hide()
        Spark_Pics_2.PictureBox7.Hide()
        Spark_Pics_2.PictureBox8.Hide()
        Spark_Pics_2.PictureBox6.Hide()
    End Sub

    ''' <summary>
    ''' From link 13 on, the calls run in plain box order 1 to 8. Link 13 gives 13 minus 10 = 3, so
    ''' PictureBox3 is shown.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        Spark_Pics_2.Show()
        Spark_Pics_2.PictureBox1.Hide()
        Spark_Pics_2.PictureBox2.Hide()
        Spark_Pics_2.PictureBox3.Show()
        Spark_Pics_2.PictureBox4.Hide()
        Spark_Pics_2.PictureBox5.Hide()
        Spark_Pics_2.PictureBox6.Hide()
        Spark_Pics_2.PictureBox7.Hide()
        Spark_Pics_2.PictureBox8.Hide()

    End Sub

    ''' <summary>
    ''' Link 14 gives 14 minus 10 = 4, so PictureBox4 is shown and the other seven are hidden.
    ''' </summary>
    Private Sub LinkLabel14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        Spark_Pics_2.Show()
        Spark_Pics_2.PictureBox1.Hide()
        Spark_Pics_2.PictureBox2.Hide()
        Spark_Pics_2.PictureBox3.Hide()
        Spark_Pics_2.PictureBox4.Show()
        Spark_Pics_2.PictureBox5.Hide()
        Spark_Pics_2.PictureBox6.Hide()
        Spark_Pics_2.PictureBox7.Hide()
        Spark_Pics_2.PictureBox8.Hide()
    End Sub

    ''' <summary>
    ''' Link 15 gives 5, so PictureBox5 is shown and the other seven are hidden.
    ''' </summary>
    Private Sub LinkLabel15_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked
        Spark_Pics_2.Show()
        Spark_Pics_2.PictureBox1.Hide()
        Spark_Pics_2.PictureBox2.Hide()
        Spark_Pics_2.PictureBox3.Hide()
        Spark_Pics_2.PictureBox4.Hide()
        Spark_Pics_2.PictureBox5.Show()
        Spark_Pics_2.PictureBox6.Hide()
        Spark_Pics_2.PictureBox7.Hide()
        Spark_Pics_2.PictureBox8.Hide()

    End Sub

    ''' <summary>
    ''' Link 16 gives 6, so PictureBox6 is shown and the other seven are hidden.
    ''' </summary>
    Private Sub LinkLabel16_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel16.LinkClicked
        Spark_Pics_2.Show()
        Spark_Pics_2.PictureBox1.Hide()
        Spark_Pics_2.PictureBox2.Hide()
        Spark_Pics_2.PictureBox3.Hide()
        Spark_Pics_2.PictureBox4.Hide()
        Spark_Pics_2.PictureBox5.Hide()
        Spark_Pics_2.PictureBox6.Show()
        Spark_Pics_2.PictureBox7.Hide()
        Spark_Pics_2.PictureBox8.Hide()
    End Sub

    ''' <summary>
    ''' Link 17 gives 7, so PictureBox7 is shown and the other seven are hidden.
    ''' </summary>
    Private Sub LinkLabel17_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel17.LinkClicked
        Spark_Pics_2.Show()
        Spark_Pics_2.PictureBox1.Hide()
        Spark_Pics_2.PictureBox2.Hide()
        Spark_Pics_2.PictureBox3.Hide()
        Spark_Pics_2.PictureBox4.Hide()
        Spark_Pics_2.PictureBox5.Hide()
        Spark_Pics_2.PictureBox6.Hide()
        Spark_Pics_2.PictureBox7.Show()
        Spark_Pics_2.PictureBox8.Hide()
    End Sub

    ''' <summary>
    ''' Link 18 gives 8, the highest box this group sets. A ninth box added to Spark_Pics_2 would
    ''' need a Hide call in all eight handlers of this group to keep only one picture visible.
    ''' </summary>
    Private Sub LinkLabel18_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel18.LinkClicked
        Spark_Pics_2.Show()
        Spark_Pics_2.PictureBox1.Hide()
        Spark_Pics_2.PictureBox2.Hide()
        Spark_Pics_2.PictureBox3.Hide()
        Spark_Pics_2.PictureBox4.Hide()
        Spark_Pics_2.PictureBox5.Hide()
        Spark_Pics_2.PictureBox6.Hide()
        Spark_Pics_2.PictureBox7.Hide()
        ' Because this is the only Show among the eight box calls, clicking link 18 after any
        ' other link in the group leaves PictureBox8 as the sole visible box of those eight.
        Spark_Pics_2.PictureBox8.Show()

    End Sub
End Class
