''' <summary>
''' Each of the 27 links in the designer has its own LinkClicked handler here. Links 1 to 13 drive
''' the first gallery page and links 14 to 27 drive the second page, which together match the count
''' of 27 in Label1. A handler is tied to its link only through the Handles clause on the WithEvents
''' field, so renaming a link in the designer means updating that clause too.
''' </summary>
Public Class Smoke

    ''' <summary>
    ''' Link N shows PictureBox N on the first page, so the link order in the designer and the
    ''' picture numbering on the gallery page must stay in step. For example, LinkLabel1
    ''' (blood_mist_impact) shows PictureBox1, and LinkLabel13 (smoke_impact) shows PictureBox13.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The page is shown before its pictures are set. Every box on the page is then set
        ' explicitly, so the result does not depend on which picture an earlier click left
        ' visible.
        Smoke_Pics.Show()
        ' Turning PictureBox1 on before turning the other twelve off does no harm, because all
        ' thirteen calls run one after another inside this click handler. Once it returns, the
        ' page holds only the final pattern: box 1 visible and the rest hidden.
        Smoke_Pics.PictureBox1.Show()
        ' Hide makes a box invisible whether or not it was visible, so this line has the same
        ' effect after any earlier click. For example, after LinkLabel2 showed PictureBox2, this
        ' is the line that turns it off again.
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        ' In every handler on both pages, PictureBox6 is called after PictureBox9. The order does
        ' not matter, because each call sets only one box and each handler shows exactly one box.
        Smoke_Pics.PictureBox7.Hide()
        ' Clicking LinkLabel1 twice in a row gives the same result as clicking it once, since the
        ' second pass shows a box that is already visible and hides boxes that are already hidden.
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        ' Boxes 10 to 12 follow the same pattern. Across the thirteen first-page handlers, only
        ' the line whose box number matches the link number is changed from Hide to Show.
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        ' PictureBox13 is the last box these handlers touch. A picture added to the first page
        ' needs a Hide line in all thirteen of these handlers, or it can stay visible next to
        ' whichever picture is picked.
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' This follows the same pattern as LinkLabel1, with PictureBox2 as the only box shown. The
    ''' handlers for links 2 to 13 differ only in which box gets Show.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Like every first-page handler, this brings up Smoke_Pics first. The calls that follow
        ' then decide which of its pictures is visible.
        Smoke_Pics.Show()
        ' Trace after a LinkLabel1 click: PictureBox1 was visible, this line hides it, and the
        ' next line makes PictureBox2 the only visible box of the thirteen.
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Show()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel3 maps to PictureBox3 on the first page. Its body is the LinkLabel1 body with the
    ''' Show moved to the third box, so one Show and twelve Hide calls follow the page's Show.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        ' This is the one box turned on. The boxes written before and after it are all turned off,
        ' so afterwards PictureBox3 is the only visible box of the thirteen.
        Smoke_Pics.PictureBox3.Show()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel4 pairs with PictureBox4. None of the handlers call a shared routine, so any change
    ''' to how the first page is prepared has to be copied into this handler and its twelve
    ''' siblings.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        ' Three Hide calls come before this Show and nine come after it, so 3 + 1 + 9 = 13 boxes
        ' are set in all.
        Smoke_Pics.PictureBox4.Show()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel5 pairs with PictureBox5, the last box before the written sequence jumps to
    ''' PictureBox7.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        ' Worked case: if LinkLabel13 was clicked last, PictureBox13 is visible. This handler
        ' hides boxes 1 to 4 and 6 to 13, so box 13 goes off and box 5 comes on.
        Smoke_Pics.PictureBox5.Show()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel6 is the first-page handler whose shown box sits out of numeric order in the body.
    ''' It still ends with the same pattern as the others, one box visible and twelve hidden.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        ' This call sits after the PictureBox9 line, but it is this handler's one Show, which
        ' keeps LinkLabel6 paired with PictureBox6.
        Smoke_Pics.PictureBox6.Show()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel7 pairs with PictureBox7. Every first-page body writes PictureBox7 straight after
    ''' PictureBox5, so this Show sits where PictureBox6 would be if the list ran in numeric order.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        ' All five boxes written before this line are hidden, and so are all seven after it,
        ' giving 5 + 1 + 7 = 13.
        Smoke_Pics.PictureBox7.Show()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel8 pairs with PictureBox8. Its body differs from the LinkLabel7 handler only in
    ''' where the Show is placed.
    ''' </summary>
    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        ' If this Show were changed to Hide, a LinkLabel8 click would leave none of the thirteen
        ' boxes visible, because every other line here hides a box.
        Smoke_Pics.PictureBox8.Show()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel9 pairs with PictureBox9, which each body writes just before PictureBox6.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        ' Trace after a LinkLabel6 click: PictureBox6 is on. This line turns PictureBox9 on, and
        ' the PictureBox6 Hide that follows turns box 6 off.
        Smoke_Pics.PictureBox9.Show()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel10 pairs with PictureBox10. From here to LinkLabel13, the written order of the
    ''' boxes matches their numbers again.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        ' Nine Hide calls come before this Show, and three come after it, for boxes 11 to 13.
        Smoke_Pics.PictureBox10.Show()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel11 pairs with PictureBox11. Nothing here reads which box was visible before, so the
    ''' page's state is rebuilt in full on each click.
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Show()
        Smoke_Pics.PictureBox12.Hide()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel12 pairs with PictureBox12, the second-to-last box these handlers reach.
    ''' </summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        ' Only PictureBox13 is hidden after this Show, so the twelfth box ends up as the one
        ' visible picture.
        Smoke_Pics.PictureBox12.Show()
        Smoke_Pics.PictureBox13.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel13 is the last first-page handler and the only one among them whose Show is on the
    ''' final line. Every Hide in it runs before its picture is turned on.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        Smoke_Pics.Show()
        Smoke_Pics.PictureBox1.Hide()
        Smoke_Pics.PictureBox2.Hide()
        Smoke_Pics.PictureBox3.Hide()
        Smoke_Pics.PictureBox4.Hide()
        Smoke_Pics.PictureBox5.Hide()
        Smoke_Pics.PictureBox7.Hide()
        Smoke_Pics.PictureBox8.Hide()
        Smoke_Pics.PictureBox9.Hide()
        Smoke_Pics.PictureBox6.Hide()
        Smoke_Pics.PictureBox10.Hide()
        Smoke_Pics.PictureBox11.Hide()
        Smoke_Pics.PictureBox12.Hide()
        ' On this page the link number equals the box number, so link 13 maps to PictureBox13. The
        ' second page's mapping starts again from PictureBox1.
        Smoke_Pics.PictureBox13.Show()
    End Sub

    ''' <summary>
    ''' From here on the links target the second page, and the box number is the link number minus
    ''' 13. For example, LinkLabel14 (smoke_puff) shows PictureBox1, and LinkLabel20 (smoke_still)
    ''' gives 20 - 13 = 7, so it shows PictureBox7.
    ''' </summary>
    Private Sub LinkLabel14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        ' Nothing in the second-page handlers touches the first page, and the first-page handlers
        ' never touch this one. After clicks from both halves of the list, each page keeps the
        ' last picture it was set to.
        Smoke_Pics_page_2.Show()
        ' By the minus-13 rule, 14 - 13 = 1, so the first box is shown and thirteen Hide calls
        ' follow.
        Smoke_Pics_page_2.PictureBox1.Show()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        ' The second page repeats the first page's written order, 5 then 7, 8, 9 and then 6, so
        ' PictureBox6 is set out of order on both pages.
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        ' The second page has one more box than the first, PictureBox14. A box added to this page
        ' needs a Hide line in each of the fourteen handlers for links 14 to 27.
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel15 gives 15 - 13 = 2, so PictureBox2 on the second page is shown and the other
    ''' thirteen boxes are hidden.
    ''' </summary>
    Private Sub LinkLabel15_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked
        ' The second-page bodies have the same shape as the first-page ones. They differ only in
        ' the page object they call and in the added PictureBox14 line.
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Show()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel16 gives 16 - 13 = 3, so PictureBox3 is turned on.
    ''' </summary>
    Private Sub LinkLabel16_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel16.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Show()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel17 gives 17 - 13 = 4 and shows PictureBox4.
    ''' </summary>
    Private Sub LinkLabel17_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel17.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        ' Trace after a LinkLabel27 click: PictureBox14 is visible. This line turns PictureBox4
        ' on, and the PictureBox14 Hide at the end of the handler turns box 14 off.
        Smoke_Pics_page_2.PictureBox4.Show()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel18 gives 18 - 13 = 5, so PictureBox5 is the box shown.
    ''' </summary>
    Private Sub LinkLabel18_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel18.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        ' Four Hide calls come before this Show and nine after it, 4 + 1 + 9 = 14, which sets
        ' every box from 1 to 14 once.
        Smoke_Pics_page_2.PictureBox5.Show()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel19 shows the box that is written out of order, matching the LinkLabel6 case on the
    ''' first page.
    ''' </summary>
    Private Sub LinkLabel19_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel19.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        ' LinkLabel19 gives 19 - 13 = 6, so PictureBox6 is the one shown here, even though its
        ' line comes after PictureBox9.
        Smoke_Pics_page_2.PictureBox6.Show()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel20's body differs from LinkLabel7's only in the page object it calls and in the
    ''' added PictureBox14 line.
    ''' </summary>
    Private Sub LinkLabel20_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel20.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Show()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub


    ''' <summary>
    ''' LinkLabel21 gives 21 - 13 = 8, so PictureBox8 on the second page is shown.
    ''' </summary>
    Private Sub LinkLabel21_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel21.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        ' Six Hide calls run before this Show and seven after it, so 6 + 1 + 7 = 14.
        Smoke_Pics_page_2.PictureBox8.Show()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel22 gives 22 - 13 = 9, so PictureBox9 is the box turned on.
    ''' </summary>
    Private Sub LinkLabel22_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel22.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        ' Trace after a LinkLabel19 click: PictureBox6 is on. The PictureBox6 line right after
        ' this one hides it, so box 9 ends as the only visible box.
        Smoke_Pics_page_2.PictureBox9.Show()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel23 gives 23 - 13 = 10, so PictureBox10 is shown.
    ''' </summary>
    Private Sub LinkLabel23_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel23.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        ' Nine Hide calls come before this Show and four follow it, for boxes 11 to 14.
        Smoke_Pics_page_2.PictureBox10.Show()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel24 gives 24 - 13 = 11, so PictureBox11 is shown.
    ''' </summary>
    Private Sub LinkLabel24_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel24.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Show()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel25 gives 25 - 13 = 12, so PictureBox12 is shown.
    ''' </summary>
    Private Sub LinkLabel25_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel25.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        ' Only PictureBox13 and PictureBox14 are hidden after this Show.
        Smoke_Pics_page_2.PictureBox12.Show()
        Smoke_Pics_page_2.PictureBox13.Hide()
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' LinkLabel26 gives 26 - 13 = 13. PictureBox13 is not the last box on this page, so unlike in
    ''' LinkLabel13's handler, a Hide still follows its Show.
    ''' </summary>
    Private Sub LinkLabel26_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel26.LinkClicked
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Show()
        ' Without this line, a LinkLabel26 click right after a LinkLabel27 click would leave
        ' PictureBox13 and PictureBox14 both visible.
        Smoke_Pics_page_2.PictureBox14.Hide()
    End Sub

    ''' <summary>
    ''' This is the only handler that shows PictureBox14 (27 - 13 = 14). The count in Label1 is
    ''' fixed designer text and is not computed from the links, so adding a link also needs a hand
    ''' edit there.
    ''' </summary>
    Private Sub LinkLabel27_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel27.LinkClicked
        ' As in all the other handlers, the page's Show comes first. It is followed by fourteen
        ' box calls, thirteen Hide and one Show.
        Smoke_Pics_page_2.Show()
        Smoke_Pics_page_2.PictureBox1.Hide()
        Smoke_Pics_page_2.PictureBox2.Hide()
        Smoke_Pics_page_2.PictureBox3.Hide()
        Smoke_Pics_page_2.PictureBox4.Hide()
        Smoke_Pics_page_2.PictureBox5.Hide()
        Smoke_Pics_page_2.PictureBox7.Hide()
        Smoke_Pics_page_2.PictureBox8.Hide()
        Smoke_Pics_page_2.PictureBox9.Hide()
        Smoke_Pics_page_2.PictureBox6.Hide()
        Smoke_Pics_page_2.PictureBox10.Hide()
        Smoke_Pics_page_2.PictureBox11.Hide()
        Smoke_Pics_page_2.PictureBox12.Hide()
        Smoke_Pics_page_2.PictureBox13.Hide()
        ' This is the only line in the file that makes PictureBox14 visible. It runs last, after
        ' PictureBox13 has been hidden.
        Smoke_Pics_page_2.PictureBox14.Show()
    End Sub
End Class
