''' <summary>
''' Code side of the Weapons window. Each handler is bound by its Handles clause, which must name
''' the matching WithEvents LinkLabel field from the designer. In the designer the links are 13
''' pixels apart, starting at y = 22, so LinkLabel21 sits at 22 + 20 x 13 = 282, inside the 302
''' pixel client height. A new link would go at 295 and end at 308, so the window would have to
''' grow.
''' </summary>
Public Class Weapons

    ''' <summary>
    ''' LinkLabel1 to LinkLabel14 each show the PictureBox with the same number on Weapon_Pics and
    ''' hide the other thirteen. Every click goes to the same Weapon_Pics, so whatever the last
    ''' click left visible is still there. Hiding every other box, not only the one shown before, is
    ''' what keeps exactly one preview on screen.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' The window is shown on every click, even when it is already open, so no handler depends
        ' on it having been shown before.
        Weapon_Pics.Show()
        ' Each of PictureBox1 to PictureBox14 gets its own Show or Hide call. A box added to
        ' Weapon_Pics needs a Hide line in every one of these handlers, or it stays visible once
        ' any link has shown it.
        Weapon_Pics.PictureBox1.Show()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Same pattern as LinkLabel1, with the single Show moved to PictureBox2. Neither sender nor e
    ''' is read, because which handler runs already tells which link was clicked.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        ' Weapon_Pics is shown before any of its boxes is set, as in every handler here, and the
        ' calls that follow only change which box inside it is visible.
        Weapon_Pics.Show()
        ' PictureBox1 is hidden here because a click on LinkLabel1 before this one would have left
        ' it visible.
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Show()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox3. Example: after a click on LinkLabel2, box 2 is visible, and this handler
    ''' turns it off with its second Hide call before box 3 is shown.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        ' In every handler of this group the one Show call sits at the place of its own number in
        ' the 1 to 14 run, so a handler can be checked by finding the line whose PictureBox number
        ' matches the link's number.
        Weapon_Pics.PictureBox3.Show()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox4. Boxes 1 to 3 and 5 to 14 are hidden, thirteen Hide calls in all.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Show()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox5. The handlers for LinkLabel1 to LinkLabel15 never touch Weapon_Pics_2, so
    ''' a preview open there stays open while these links are used.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Show()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox6 on Weapon_Pics. The box of the same name on Weapon_Pics_2 is set only by
    ''' LinkLabel16 to LinkLabel21.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Show()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox7. Clicking this link twice gives the same state both times, because every
    ''' call sets a fixed visibility and none of them toggles it.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Show()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox8. The link number equals the box number for LinkLabel1 to LinkLabel14, so
    ''' renumbering a box on Weapon_Pics means editing the Show line in its own handler and its Hide
    ''' line in the other thirteen.
    ''' </summary>
    Private Sub LinkLabel8_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Show()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox9. Example: after LinkLabel3, box 3 is visible, and this handler hides it
    ''' with its third Hide call and then shows box 9.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Show()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox10. From here the numbers have two digits, but the calls keep the 1 to 14
    ''' order, so this list can still be compared line by line with the other handlers.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Show()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox11. The Hide calls for boxes 12 to 14 run after the Show, which does no harm
    ''' because they name other boxes.
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Show()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox12. LinkLabel15, near the end of the class, also leaves PictureBox12 as the
    ''' only visible box, so the two links give the same preview.
    ''' </summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Show()
        Weapon_Pics.PictureBox13.Hide()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox13. PictureBox14 is still hidden after it, so a preview left by LinkLabel14
    ''' is cleared.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Show()
        Weapon_Pics.PictureBox14.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox14, the highest box set on Weapon_Pics, so every other box comes before it
    ''' and is hidden.
    ''' </summary>
    Private Sub LinkLabel14_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked

        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        Weapon_Pics.PictureBox12.Hide()
        Weapon_Pics.PictureBox13.Hide()
        ' PictureBox14 is set last in every Weapon_Pics handler, and this is the one handler where
        ' that last call is a Show.
        Weapon_Pics.PictureBox14.Show()

    End Sub

    ''' <summary>
    ''' LinkLabel16 to LinkLabel21 use Weapon_Pics_2 instead. Link N shows PictureBox M, where M = N
    ''' - 15, so LinkLabel18 shows PictureBox3. Weapon_Pics is never touched here, so a preview
    ''' already open there stays open next to this one.
    ''' </summary>
    Private Sub LinkLabel16_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel16.LinkClicked

        ' Weapon_Pics_2 is shown before its boxes are set, in the same order used for Weapon_Pics
        ' above.
        Weapon_Pics_2.Show()
        ' All six boxes of Weapon_Pics_2 are set on every click, for the same reason as the
        ' fourteen boxes of Weapon_Pics above. A seventh box would need a Hide line in all six of
        ' these handlers.
        Weapon_Pics_2.PictureBox1.Show()
        ' Box 1 is shown and boxes 2 to 6 are hidden, so the state after this click does not
        ' depend on which of LinkLabel16 to LinkLabel21 ran before.
        Weapon_Pics_2.PictureBox2.Hide()
        Weapon_Pics_2.PictureBox3.Hide()
        Weapon_Pics_2.PictureBox4.Hide()
        Weapon_Pics_2.PictureBox5.Hide()
        Weapon_Pics_2.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' LinkLabel17 shows box 17 - 15 = 2 of Weapon_Pics_2. Example: after LinkLabel16, box 1 is
    ''' visible, and the first Hide here turns it off before box 2 is shown.
    ''' </summary>
    Private Sub LinkLabel17_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel17.LinkClicked

        Weapon_Pics_2.Show()
        Weapon_Pics_2.PictureBox1.Hide()
        Weapon_Pics_2.PictureBox2.Show()
        Weapon_Pics_2.PictureBox3.Hide()
        Weapon_Pics_2.PictureBox4.Hide()
        Weapon_Pics_2.PictureBox5.Hide()
        Weapon_Pics_2.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' Shows PictureBox3 of Weapon_Pics_2 and hides the other five, leaving Weapon_Pics as it was.
    ''' </summary>
    Private Sub LinkLabel18_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel18.LinkClicked

        Weapon_Pics_2.Show()
        Weapon_Pics_2.PictureBox1.Hide()
        Weapon_Pics_2.PictureBox2.Hide()
        Weapon_Pics_2.PictureBox3.Show()
        Weapon_Pics_2.PictureBox4.Hide()
        Weapon_Pics_2.PictureBox5.Hide()
        Weapon_Pics_2.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' LinkLabel19 gives 19 - 15 = 4, so PictureBox4 gets the only Show call here.
    ''' </summary>
    Private Sub LinkLabel19_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel19.LinkClicked

        Weapon_Pics_2.Show()
        Weapon_Pics_2.PictureBox1.Hide()
        Weapon_Pics_2.PictureBox2.Hide()
        Weapon_Pics_2.PictureBox3.Hide()
        Weapon_Pics_2.PictureBox4.Show()
        Weapon_Pics_2.PictureBox5.Hide()
        Weapon_Pics_2.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' LinkLabel20 gives 20 - 15 = 5. Boxes 1 to 4 and 6 are hidden.
    ''' </summary>
    Private Sub LinkLabel20_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel20.LinkClicked

        Weapon_Pics_2.Show()
        Weapon_Pics_2.PictureBox1.Hide()
        Weapon_Pics_2.PictureBox2.Hide()
        Weapon_Pics_2.PictureBox3.Hide()
        Weapon_Pics_2.PictureBox4.Hide()
        Weapon_Pics_2.PictureBox5.Show()
        Weapon_Pics_2.PictureBox6.Hide()

    End Sub

    ''' <summary>
    ''' LinkLabel21 is the last link, and 21 - 15 = 6 is the highest box on Weapon_Pics_2.
    ''' </summary>
    Private Sub LinkLabel21_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel21.LinkClicked

        ' As in LinkLabel16 to LinkLabel20, the window is shown before its boxes are set.
        Weapon_Pics_2.Show()
        Weapon_Pics_2.PictureBox1.Hide()
        Weapon_Pics_2.PictureBox2.Hide()
        Weapon_Pics_2.PictureBox3.Hide()
        Weapon_Pics_2.PictureBox4.Hide()
        Weapon_Pics_2.PictureBox5.Hide()
        ' Here PictureBox6 is both the last call and the only Show, the mirror of LinkLabel16,
        ' where PictureBox1 gets the Show.
        Weapon_Pics_2.PictureBox6.Show()

    End Sub

    ''' <summary>
    ''' LinkLabel15 works on Weapon_Pics, not Weapon_Pics_2, so the N - 15 rule above does not apply
    ''' to it; 15 - 15 = 0 would name no box. Its place after LinkLabel21 changes nothing, since the
    ''' Handles clause binds it.
    ''' </summary>
    Private Sub LinkLabel15_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked

        ' Weapon_Pics is shown and its fourteen boxes are set in the same 1 to 14 order as in
        ' LinkLabel1 to LinkLabel14.
        Weapon_Pics.Show()
        Weapon_Pics.PictureBox1.Hide()
        Weapon_Pics.PictureBox2.Hide()
        Weapon_Pics.PictureBox3.Hide()
        Weapon_Pics.PictureBox4.Hide()
        Weapon_Pics.PictureBox5.Hide()
        Weapon_Pics.PictureBox6.Hide()
        Weapon_Pics.PictureBox7.Hide()
        Weapon_Pics.PictureBox8.Hide()
        Weapon_Pics.PictureBox9.Hide()
        Weapon_Pics.PictureBox10.Hide()
        Weapon_Pics.PictureBox11.Hide()
        ' The one Show call goes to PictureBox12, so after this click the window looks exactly as
        ' after a click on LinkLabel12. There is no PictureBox15 among the fourteen boxes this
        ' handler sets.
        Weapon_Pics.PictureBox12.Show()
        Weapon_Pics.PictureBox13.Hide()
        ' Boxes 13 and 14 are hidden after the Show, as in the other handlers, so a preview left
        ' there by LinkLabel13 or LinkLabel14 goes away.
        Weapon_Pics.PictureBox14.Hide()

    End Sub

End Class
