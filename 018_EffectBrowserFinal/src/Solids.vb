''' <summary>
''' Lists 36 effect paths as link labels. Each click shows one picture box on one of four preview
''' windows. Labels 1-10 use Solid_Pics, 11-20 use Solid_Pics_2, 21-30 use Solid_Pics_3 and 31-36
''' use Solid_Pics_4. Within a group, label n shows the PictureBox numbered n minus the group offset
''' (0, 10, 20 or 30). For example, LinkLabel14 (impact_burst_soft) shows Solid_Pics_2.PictureBox4,
''' because 14 - 10 = 4.
''' </summary>
Public Class Solids

    ''' <summary>
    ''' Solid_Pics is reached through its VB default instance, so every click reuses the same
    ''' window. Its picture boxes keep whatever visibility the previous click left. That is why each
    ''' handler hides every other box in the group instead of only showing its own. Dropping one
    ''' Hide call would leave two pictures visible at once.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Calling Show on the window that is already open does not open a second copy. If the user
        ' closed it, this reference yields a new default instance whose boxes start at their
        ' designer visibility, and the calls below then set all ten explicitly.
        Solid_Pics.Show()
        ' Control.Show sets Visible to True and Hide sets it to False, so every call here sets an
        ' absolute state rather than flipping the current one. Clicking LinkLabel1 twice in a row
        ' therefore leaves the window exactly as the first click did. The window's own Show on the
        ' line above is what puts this box on screen at all.
        Solid_Pics.PictureBox1.Show()
        ' The nine Hide calls from here on clear whatever picture labels 2 to 10 left behind. A
        ' box that is already hidden is unaffected, so the same calls serve both the first click
        ' and any later one.
        Solid_Pics.PictureBox2.Hide()
        Solid_Pics.PictureBox3.Hide()
        Solid_Pics.PictureBox4.Hide()
        Solid_Pics.PictureBox5.Hide()
        ' The calls run 1-5, 7-9, 6, 10. The order has no effect because only the final visibility
        ' counts. Any box added to this window must also be hidden in all ten handlers of this
        ' group.
        Solid_Pics.PictureBox7.Hide()
        ' PictureBox8 is cleared here in case LinkLabel8 ran last. It is the seventh of the ten
        ' box calls, because PictureBox6 has moved further down the list.
        Solid_Pics.PictureBox8.Hide()
        Solid_Pics.PictureBox9.Hide()
        Solid_Pics.PictureBox6.Hide()
        ' PictureBox10 closes the list in every handler of this group. Each handler therefore
        ' makes exactly ten box calls, one for each box this window is toggled over.
        Solid_Pics.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' LinkLabel2 keeps the LinkLabel1 sequence and moves the single Show to PictureBox2, since 2 -
    ''' 0 = 2. After LinkLabel1 and then LinkLabel2, PictureBox1 goes from shown to hidden and
    ''' PictureBox2 from hidden to shown, while the other eight boxes stay hidden.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Solid_Pics.Show()
        Solid_Pics.PictureBox1.Hide()
        Solid_Pics.PictureBox2.Show()
        Solid_Pics.PictureBox3.Hide()
        Solid_Pics.PictureBox4.Hide()
        Solid_Pics.PictureBox5.Hide()
        Solid_Pics.PictureBox7.Hide()
        Solid_Pics.PictureBox8.Hide()
        Solid_Pics.PictureBox9.Hide()
        Solid_Pics.PictureBox6.Hide()
        Solid_Pics.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 3 - 0 = 3 selects PictureBox3, the third box call. Going from LinkLabel7 to this label hides
    ''' PictureBox7 and shows PictureBox3, and the window stays visible throughout, since its own
    ''' Show only sets it visible.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Solid_Pics.Show()
        Solid_Pics.PictureBox1.Hide()
        Solid_Pics.PictureBox2.Hide()
        Solid_Pics.PictureBox3.Show()
        Solid_Pics.PictureBox4.Hide()
        Solid_Pics.PictureBox5.Hide()
        Solid_Pics.PictureBox7.Hide()
        Solid_Pics.PictureBox8.Hide()
        Solid_Pics.PictureBox9.Hide()
        Solid_Pics.PictureBox6.Hide()
        Solid_Pics.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 4 - 0 = 4 selects PictureBox4. Nothing in this handler reads which label was clicked before,
    ''' so the final state is the same whichever of labels 1 to 10 came first.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Solid_Pics.Show()
        Solid_Pics.PictureBox1.Hide()
        Solid_Pics.PictureBox2.Hide()
        Solid_Pics.PictureBox3.Hide()
        Solid_Pics.PictureBox4.Show()
        Solid_Pics.PictureBox5.Hide()
        Solid_Pics.PictureBox7.Hide()
        Solid_Pics.PictureBox8.Hide()
        Solid_Pics.PictureBox9.Hide()
        Solid_Pics.PictureBox6.Hide()
        Solid_Pics.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 5 - 0 = 5 selects PictureBox5. It is the fifth box call and the last one before the list
    ''' jumps from PictureBox5 to PictureBox7.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Solid_Pics.Show()
        Solid_Pics.PictureBox1.Hide()
        Solid_Pics.PictureBox2.Hide()
        Solid_Pics.PictureBox3.Hide()
        Solid_Pics.PictureBox4.Hide()
        Solid_Pics.PictureBox5.Show()
        Solid_Pics.PictureBox7.Hide()
        Solid_Pics.PictureBox8.Hide()
        Solid_Pics.PictureBox9.Hide()
        Solid_Pics.PictureBox6.Hide()
        Solid_Pics.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 6 - 0 = 6 selects PictureBox6. Neighbouring handlers such as LinkLabel5 and LinkLabel6
    ''' differ in just two box calls: one Show becomes a Hide and one Hide becomes a Show. Comparing
    ''' them is a quick way to check the mapping after an edit.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Solid_Pics.Show()
        Solid_Pics.PictureBox1.Hide()
        Solid_Pics.PictureBox2.Hide()
        Solid_Pics.PictureBox3.Hide()
        Solid_Pics.PictureBox4.Hide()
        Solid_Pics.PictureBox5.Hide()
        Solid_Pics.PictureBox7.Hide()
        Solid_Pics.PictureBox8.Hide()
        Solid_Pics.PictureBox9.Hide()
        ' PictureBox6 sits near the end of the list rather than in numeric position. When editing,
        ' check that the single Show lands on the box matching the label number.
        Solid_Pics.PictureBox6.Show()
        Solid_Pics.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 7 - 0 = 7 selects PictureBox7. It comes sixth among the box calls because PictureBox6 is
    ''' placed after PictureBox9.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Solid_Pics.Show()
        Solid_Pics.PictureBox1.Hide()
        Solid_Pics.PictureBox2.Hide()
        Solid_Pics.PictureBox3.Hide()
        Solid_Pics.PictureBox4.Hide()
        Solid_Pics.PictureBox5.Hide()
        Solid_Pics.PictureBox7.Show()
        Solid_Pics.PictureBox8.Hide()
        Solid_Pics.PictureBox9.Hide()
        Solid_Pics.PictureBox6.Hide()
        Solid_Pics.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 8 - 0 = 8 selects PictureBox8, the seventh box call. Clicking LinkLabel7 and then this label
    ''' hides PictureBox7 and shows PictureBox8.
    ''' </summary>
    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Solid_Pics.Show()
        Solid_Pics.PictureBox1.Hide()
        Solid_Pics.PictureBox2.Hide()
        Solid_Pics.PictureBox3.Hide()
        Solid_Pics.PictureBox4.Hide()
        Solid_Pics.PictureBox5.Hide()
        Solid_Pics.PictureBox7.Hide()
        Solid_Pics.PictureBox8.Show()
        Solid_Pics.PictureBox9.Hide()
        Solid_Pics.PictureBox6.Hide()
        Solid_Pics.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 9 - 0 = 9 selects PictureBox9, the eighth box call. The Hide of PictureBox6 just after it is
    ''' what clears a picture left by LinkLabel6.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Solid_Pics.Show()
        Solid_Pics.PictureBox1.Hide()
        Solid_Pics.PictureBox2.Hide()
        Solid_Pics.PictureBox3.Hide()
        Solid_Pics.PictureBox4.Hide()
        Solid_Pics.PictureBox5.Hide()
        Solid_Pics.PictureBox7.Hide()
        Solid_Pics.PictureBox8.Hide()
        Solid_Pics.PictureBox9.Show()
        Solid_Pics.PictureBox6.Hide()
        Solid_Pics.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 10 - 0 = 10 selects PictureBox10, the last call. This is the final label for Solid_Pics.
    ''' Label 11 moves on to Solid_Pics_2, so clicking 10 and then 11 leaves both windows on screen,
    ''' each showing one picture.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Solid_Pics.Show()
        Solid_Pics.PictureBox1.Hide()
        Solid_Pics.PictureBox2.Hide()
        Solid_Pics.PictureBox3.Hide()
        Solid_Pics.PictureBox4.Hide()
        Solid_Pics.PictureBox5.Hide()
        Solid_Pics.PictureBox7.Hide()
        Solid_Pics.PictureBox8.Hide()
        Solid_Pics.PictureBox9.Hide()
        Solid_Pics.PictureBox6.Hide()
        Solid_Pics.PictureBox10.Show()

    End Sub

    ''' <summary>
    ''' Solid_Pics_2 is a separate window whose boxes are also named PictureBox1 to PictureBox10.
    ''' Hiding them here does not touch Solid_Pics, so a Solid_Pics window opened earlier stays open
    ''' showing its last picture.
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        ' 11 - 10 = 1 selects PictureBox1 of Solid_Pics_2. The ten box calls follow the same order
        ' as in the Solid_Pics handlers, with each call qualified by the other window.
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Show()
        Solid_Pics_2.PictureBox2.Hide()
        Solid_Pics_2.PictureBox3.Hide()
        Solid_Pics_2.PictureBox4.Hide()
        Solid_Pics_2.PictureBox5.Hide()
        Solid_Pics_2.PictureBox7.Hide()
        Solid_Pics_2.PictureBox8.Hide()
        Solid_Pics_2.PictureBox9.Hide()
        Solid_Pics_2.PictureBox6.Hide()
        Solid_Pics_2.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 12 - 10 = 2 selects PictureBox2. Like Solid_Pics, Solid_Pics_2 is used through its default
    ''' instance. Labels 11 to 20 therefore all work on one shared window, and the state one of them
    ''' leaves is the starting state for the next.
    ''' </summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Hide()
        Solid_Pics_2.PictureBox2.Show()
        Solid_Pics_2.PictureBox3.Hide()
        Solid_Pics_2.PictureBox4.Hide()
        Solid_Pics_2.PictureBox5.Hide()
        Solid_Pics_2.PictureBox7.Hide()
        Solid_Pics_2.PictureBox8.Hide()
        Solid_Pics_2.PictureBox9.Hide()
        Solid_Pics_2.PictureBox6.Hide()
        Solid_Pics_2.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 13 - 10 = 3 selects PictureBox3. Clicking LinkLabel3 and then this label shows a PictureBox3
    ''' on both Solid_Pics and Solid_Pics_2, because the two windows hold separate boxes that only
    ''' share a name.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Hide()
        Solid_Pics_2.PictureBox2.Hide()
        Solid_Pics_2.PictureBox3.Show()
        Solid_Pics_2.PictureBox4.Hide()
        Solid_Pics_2.PictureBox5.Hide()
        Solid_Pics_2.PictureBox7.Hide()
        Solid_Pics_2.PictureBox8.Hide()
        Solid_Pics_2.PictureBox9.Hide()
        Solid_Pics_2.PictureBox6.Hide()
        Solid_Pics_2.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 14 - 10 = 4 selects PictureBox4. As in every handler here, the window's Show runs first, and
    ''' the box calls then act on the same default instance that was just shown.
    ''' </summary>
    Private Sub LinkLabel14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Hide()
        Solid_Pics_2.PictureBox2.Hide()
        Solid_Pics_2.PictureBox3.Hide()
        Solid_Pics_2.PictureBox4.Show()
        Solid_Pics_2.PictureBox5.Hide()
        Solid_Pics_2.PictureBox7.Hide()
        Solid_Pics_2.PictureBox8.Hide()
        Solid_Pics_2.PictureBox9.Hide()
        Solid_Pics_2.PictureBox6.Hide()
        Solid_Pics_2.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 15 - 10 = 5 selects PictureBox5, the fifth box call. Clicking LinkLabel14 and then this
    ''' label hides PictureBox4 and shows PictureBox5, and the remaining eight Hide calls change
    ''' nothing.
    ''' </summary>
    Private Sub LinkLabel15_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Hide()
        Solid_Pics_2.PictureBox2.Hide()
        Solid_Pics_2.PictureBox3.Hide()
        Solid_Pics_2.PictureBox4.Hide()
        Solid_Pics_2.PictureBox5.Show()
        Solid_Pics_2.PictureBox7.Hide()
        Solid_Pics_2.PictureBox8.Hide()
        Solid_Pics_2.PictureBox9.Hide()
        Solid_Pics_2.PictureBox6.Hide()
        Solid_Pics_2.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 16 - 10 = 6 selects PictureBox6. Its Show is the ninth box call, one before PictureBox10, so
    ''' an edit that renumbers this handler must look near the end of the list.
    ''' </summary>
    Private Sub LinkLabel16_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel16.LinkClicked
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Hide()
        Solid_Pics_2.PictureBox2.Hide()
        Solid_Pics_2.PictureBox3.Hide()
        Solid_Pics_2.PictureBox4.Hide()
        Solid_Pics_2.PictureBox5.Hide()
        Solid_Pics_2.PictureBox7.Hide()
        Solid_Pics_2.PictureBox8.Hide()
        Solid_Pics_2.PictureBox9.Hide()
        Solid_Pics_2.PictureBox6.Show()
        Solid_Pics_2.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 17 - 10 = 7 selects PictureBox7, the sixth box call, which directly follows the Hide of
    ''' PictureBox5.
    ''' </summary>
    Private Sub LinkLabel17_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel17.LinkClicked
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Hide()
        Solid_Pics_2.PictureBox2.Hide()
        Solid_Pics_2.PictureBox3.Hide()
        Solid_Pics_2.PictureBox4.Hide()
        Solid_Pics_2.PictureBox5.Hide()
        Solid_Pics_2.PictureBox7.Show()
        Solid_Pics_2.PictureBox8.Hide()
        Solid_Pics_2.PictureBox9.Hide()
        Solid_Pics_2.PictureBox6.Hide()
        Solid_Pics_2.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 18 - 10 = 8 selects PictureBox8. Moving from LinkLabel17 to this label hides PictureBox7 and
    ''' shows PictureBox8, and the other eight Hide calls leave already hidden boxes as they were.
    ''' </summary>
    Private Sub LinkLabel18_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel18.LinkClicked
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Hide()
        Solid_Pics_2.PictureBox2.Hide()
        Solid_Pics_2.PictureBox3.Hide()
        Solid_Pics_2.PictureBox4.Hide()
        Solid_Pics_2.PictureBox5.Hide()
        Solid_Pics_2.PictureBox7.Hide()
        Solid_Pics_2.PictureBox8.Show()
        Solid_Pics_2.PictureBox9.Hide()
        Solid_Pics_2.PictureBox6.Hide()
        Solid_Pics_2.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 19 - 10 = 9 selects PictureBox9, the eighth box call. Clicking this label twice gives the
    ''' same window both times.
    ''' </summary>
    Private Sub LinkLabel19_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel19.LinkClicked
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Hide()
        Solid_Pics_2.PictureBox2.Hide()
        Solid_Pics_2.PictureBox3.Hide()
        Solid_Pics_2.PictureBox4.Hide()
        Solid_Pics_2.PictureBox5.Hide()
        Solid_Pics_2.PictureBox7.Hide()
        Solid_Pics_2.PictureBox8.Hide()
        Solid_Pics_2.PictureBox9.Show()
        Solid_Pics_2.PictureBox6.Hide()
        Solid_Pics_2.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 20 - 10 = 10 selects PictureBox10. It is the last box call and this is the last label that
    ''' targets Solid_Pics_2.
    ''' </summary>
    Private Sub LinkLabel20_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel20.LinkClicked
        Solid_Pics_2.Show()
        Solid_Pics_2.PictureBox1.Hide()
        Solid_Pics_2.PictureBox2.Hide()
        Solid_Pics_2.PictureBox3.Hide()
        Solid_Pics_2.PictureBox4.Hide()
        Solid_Pics_2.PictureBox5.Hide()
        Solid_Pics_2.PictureBox7.Hide()
        Solid_Pics_2.PictureBox8.Hide()
        Solid_Pics_2.PictureBox9.Hide()
        Solid_Pics_2.PictureBox6.Hide()
        Solid_Pics_2.PictureBox10.Show()


    End Sub

    ''' <summary>
    ''' Labels 21-30 go to Solid_Pics_3, with the same rule of one Show and nine Hide calls over its
    ''' ten boxes.
    ''' </summary>
    Private Sub LinkLabel21_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel21.LinkClicked
        ' 21 - 20 = 1 selects PictureBox1 of Solid_Pics_3. By now up to three windows can be open
        ' at once, one for each group clicked so far, each keeping its own last picture.
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Show()
        Solid_Pics_3.PictureBox2.Hide()
        Solid_Pics_3.PictureBox3.Hide()
        Solid_Pics_3.PictureBox4.Hide()
        Solid_Pics_3.PictureBox5.Hide()
        Solid_Pics_3.PictureBox7.Hide()
        Solid_Pics_3.PictureBox8.Hide()
        Solid_Pics_3.PictureBox9.Hide()
        Solid_Pics_3.PictureBox6.Hide()
        Solid_Pics_3.PictureBox10.Hide()


    End Sub

    ''' <summary>
    ''' 22 - 20 = 2 selects PictureBox2. Only the box calls for Solid_Pics_3 run here, so a picture
    ''' showing on Solid_Pics or Solid_Pics_2 is left as it is.
    ''' </summary>
    Private Sub LinkLabel22_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel22.LinkClicked
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Hide()
        Solid_Pics_3.PictureBox2.Show()
        Solid_Pics_3.PictureBox3.Hide()
        Solid_Pics_3.PictureBox4.Hide()
        Solid_Pics_3.PictureBox5.Hide()
        Solid_Pics_3.PictureBox7.Hide()
        Solid_Pics_3.PictureBox8.Hide()
        Solid_Pics_3.PictureBox9.Hide()
        Solid_Pics_3.PictureBox6.Hide()
        Solid_Pics_3.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 23 - 20 = 3 selects PictureBox3. A click here followed by LinkLabel22 swaps PictureBox3 out
    ''' for PictureBox2 and leaves the rest hidden.
    ''' </summary>
    Private Sub LinkLabel23_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel23.LinkClicked
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Hide()
        Solid_Pics_3.PictureBox2.Hide()
        Solid_Pics_3.PictureBox3.Show()
        Solid_Pics_3.PictureBox4.Hide()
        Solid_Pics_3.PictureBox5.Hide()
        Solid_Pics_3.PictureBox7.Hide()
        Solid_Pics_3.PictureBox8.Hide()
        Solid_Pics_3.PictureBox9.Hide()
        Solid_Pics_3.PictureBox6.Hide()
        Solid_Pics_3.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 24 - 20 = 4 selects PictureBox4, the fourth box call.
    ''' </summary>
    Private Sub LinkLabel24_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel24.LinkClicked
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Hide()
        Solid_Pics_3.PictureBox2.Hide()
        Solid_Pics_3.PictureBox3.Hide()
        Solid_Pics_3.PictureBox4.Show()
        Solid_Pics_3.PictureBox5.Hide()
        Solid_Pics_3.PictureBox7.Hide()
        Solid_Pics_3.PictureBox8.Hide()
        Solid_Pics_3.PictureBox9.Hide()
        Solid_Pics_3.PictureBox6.Hide()
        Solid_Pics_3.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 25 - 20 = 5 selects PictureBox5, the fifth box call and the last before the list skips to
    ''' PictureBox7.
    ''' </summary>
    Private Sub LinkLabel25_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel25.LinkClicked
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Hide()
        Solid_Pics_3.PictureBox2.Hide()
        Solid_Pics_3.PictureBox3.Hide()
        Solid_Pics_3.PictureBox4.Hide()
        Solid_Pics_3.PictureBox5.Show()
        Solid_Pics_3.PictureBox7.Hide()
        Solid_Pics_3.PictureBox8.Hide()
        Solid_Pics_3.PictureBox9.Hide()
        Solid_Pics_3.PictureBox6.Hide()
        Solid_Pics_3.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 26 - 20 = 6 selects PictureBox6, which is shown at the ninth box call rather than the sixth.
    ''' </summary>
    Private Sub LinkLabel26_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel26.LinkClicked
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Hide()
        Solid_Pics_3.PictureBox2.Hide()
        Solid_Pics_3.PictureBox3.Hide()
        Solid_Pics_3.PictureBox4.Hide()
        Solid_Pics_3.PictureBox5.Hide()
        Solid_Pics_3.PictureBox7.Hide()
        Solid_Pics_3.PictureBox8.Hide()
        Solid_Pics_3.PictureBox9.Hide()
        Solid_Pics_3.PictureBox6.Show()
        Solid_Pics_3.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 27 - 20 = 7 selects PictureBox7, the sixth box call. Clicking LinkLabel26 and then this
    ''' label hides PictureBox6 and shows PictureBox7.
    ''' </summary>
    Private Sub LinkLabel27_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel27.LinkClicked
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Hide()
        Solid_Pics_3.PictureBox2.Hide()
        Solid_Pics_3.PictureBox3.Hide()
        Solid_Pics_3.PictureBox4.Hide()
        Solid_Pics_3.PictureBox5.Hide()
        Solid_Pics_3.PictureBox7.Show()
        Solid_Pics_3.PictureBox8.Hide()
        Solid_Pics_3.PictureBox9.Hide()
        Solid_Pics_3.PictureBox6.Hide()
        Solid_Pics_3.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' This handler sits before LinkLabel28's. Binding comes from the Handles clause, not the
    ''' position in the file, so LinkLabel29 still shows PictureBox9 and LinkLabel28 shows
    ''' PictureBox8.
    ''' </summary>
    Private Sub LinkLabel29_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel29.LinkClicked
        ' 29 - 20 = 9 selects PictureBox9, the eighth box call. PictureBox8 is hidden just before
        ' it in case LinkLabel28 ran last.
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Hide()
        Solid_Pics_3.PictureBox2.Hide()
        Solid_Pics_3.PictureBox3.Hide()
        Solid_Pics_3.PictureBox4.Hide()
        Solid_Pics_3.PictureBox5.Hide()
        Solid_Pics_3.PictureBox7.Hide()
        Solid_Pics_3.PictureBox8.Hide()
        Solid_Pics_3.PictureBox9.Show()
        Solid_Pics_3.PictureBox6.Hide()
        Solid_Pics_3.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 28 - 20 = 8 selects PictureBox8, the seventh box call. Swapping the Show lines of this
    ''' handler and the LinkLabel29 handler would make the two labels display each other's pictures.
    ''' </summary>
    Private Sub LinkLabel28_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel28.LinkClicked
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Hide()
        Solid_Pics_3.PictureBox2.Hide()
        Solid_Pics_3.PictureBox3.Hide()
        Solid_Pics_3.PictureBox4.Hide()
        Solid_Pics_3.PictureBox5.Hide()
        Solid_Pics_3.PictureBox7.Hide()
        Solid_Pics_3.PictureBox8.Show()
        Solid_Pics_3.PictureBox9.Hide()
        Solid_Pics_3.PictureBox6.Hide()
        Solid_Pics_3.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' 30 - 20 = 10 selects PictureBox10. It is the last box of Solid_Pics_3, and this is the last
    ''' label in its group.
    ''' </summary>
    Private Sub LinkLabel30_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel30.LinkClicked
        Solid_Pics_3.Show()
        Solid_Pics_3.PictureBox1.Hide()
        Solid_Pics_3.PictureBox2.Hide()
        Solid_Pics_3.PictureBox3.Hide()
        Solid_Pics_3.PictureBox4.Hide()
        Solid_Pics_3.PictureBox5.Hide()
        Solid_Pics_3.PictureBox7.Hide()
        Solid_Pics_3.PictureBox8.Hide()
        Solid_Pics_3.PictureBox9.Hide()
        Solid_Pics_3.PictureBox6.Hide()
        Solid_Pics_3.PictureBox10.Show()

    End Sub

    ''' <summary>
    ''' Solid_Pics_4 is toggled over six boxes only, one per label 31-36. For example, LinkLabel31
    ''' shows PictureBox1 because 31 - 30 = 1. A seventh effect here would need a Hide for its box
    ''' in all six handlers.
    ''' </summary>
    Private Sub LinkLabel31_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel31.LinkClicked
        ' Only six box calls follow the window's Show here, one Show and five Hide. They run in
        ' plain numeric order, with PictureBox6 in its own place at the end.
        Solid_Pics_4.Show()
        Solid_Pics_4.PictureBox1.Show()
        Solid_Pics_4.PictureBox2.Hide()
        Solid_Pics_4.PictureBox3.Hide()
        Solid_Pics_4.PictureBox4.Hide()
        Solid_Pics_4.PictureBox5.Hide()
        Solid_Pics_4.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' 32 - 30 = 2 selects PictureBox2. After LinkLabel31, this hides PictureBox1 and shows
    ''' PictureBox2, and the other four boxes stay hidden.
    ''' </summary>
    Private Sub LinkLabel32_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel32.LinkClicked
        Solid_Pics_4.Show()
        Solid_Pics_4.PictureBox1.Hide()
        Solid_Pics_4.PictureBox2.Show()
        Solid_Pics_4.PictureBox3.Hide()
        Solid_Pics_4.PictureBox4.Hide()
        Solid_Pics_4.PictureBox5.Hide()
        Solid_Pics_4.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' 33 - 30 = 3 selects PictureBox3, the third of the six box calls.
    ''' </summary>
    Private Sub LinkLabel33_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel33.LinkClicked
        Solid_Pics_4.Show()
        Solid_Pics_4.PictureBox1.Hide()
        Solid_Pics_4.PictureBox2.Hide()
        Solid_Pics_4.PictureBox3.Show()
        Solid_Pics_4.PictureBox4.Hide()
        Solid_Pics_4.PictureBox5.Hide()
        Solid_Pics_4.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' 34 - 30 = 4 selects PictureBox4. Clicking LinkLabel33 and then this label hides PictureBox3
    ''' and shows PictureBox4.
    ''' </summary>
    Private Sub LinkLabel34_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel34.LinkClicked
        Solid_Pics_4.Show()
        Solid_Pics_4.PictureBox1.Hide()
        Solid_Pics_4.PictureBox2.Hide()
        Solid_Pics_4.PictureBox3.Hide()
        Solid_Pics_4.PictureBox4.Show()
        Solid_Pics_4.PictureBox5.Hide()
        Solid_Pics_4.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' 35 - 30 = 5 selects PictureBox5, the fifth of the six box calls.
    ''' </summary>
    Private Sub LinkLabel35_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel35.LinkClicked
        Solid_Pics_4.Show()
        Solid_Pics_4.PictureBox1.Hide()
        Solid_Pics_4.PictureBox2.Hide()
        Solid_Pics_4.PictureBox3.Hide()
        Solid_Pics_4.PictureBox4.Hide()
        Solid_Pics_4.PictureBox5.Show()
        Solid_Pics_4.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' 36 - 30 = 6 selects PictureBox6, the last box call and the last label. Once this group has
    ''' been used, all four preview windows may be open together, each showing the picture its own
    ''' labels last chose.
    ''' </summary>
    Private Sub LinkLabel36_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel36.LinkClicked
        Solid_Pics_4.Show()
        Solid_Pics_4.PictureBox1.Hide()
        Solid_Pics_4.PictureBox2.Hide()
        Solid_Pics_4.PictureBox3.Hide()
        Solid_Pics_4.PictureBox4.Hide()
        Solid_Pics_4.PictureBox5.Hide()
        Solid_Pics_4.PictureBox6.Show()

    End Sub


End Class
