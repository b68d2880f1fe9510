''' <summary>
''' Lets the user pick an item from a set of link labels and see its picture on one of three picture
''' forms, reached through their Visual Basic default instances (PRT_Pics_Energy,
''' PRTs_Pics_Energy_Page_2 and PRTs_Pics_Energy_page_3). Each picture handler first brings its
''' target form up with Show, then sets the visibility of every picture box it names on that form,
''' leaving one box shown and the rest hidden. A default instance keeps its state between calls, so
''' the visibility left by one click is still there at the next. That is why each handler resets its
''' whole set of boxes instead of only showing its own. Links 1 to 10 target the first picture form,
''' 11 to 20 the second and the handlers from 21 up to 29 the third; the last two links open Form1
''' and PrtControl without touching any picture box.
''' </summary>
Public Class Energy

    ''' <summary>
    ''' Link 1 shows PictureBox10 rather than PictureBox1. On this first picture form link n shows
    ''' box n − 1, so link 2 gives box 1 and link 7 gives box 6, with link 1 taking the last box.
    ''' Renumbering either the links or the boxes means checking every handler in this group.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' On a default form instance, Show creates the form on first use and otherwise reuses the
        ' existing one. The box calls below therefore act on the same form the user sees,
        ' including whatever box a previous click left visible.
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Hide()
        PRT_Pics_Energy.PictureBox2.Hide()
        PRT_Pics_Energy.PictureBox3.Hide()
        PRT_Pics_Energy.PictureBox4.Hide()
        PRT_Pics_Energy.PictureBox5.Hide()
        PRT_Pics_Energy.PictureBox7.Hide()
        PRT_Pics_Energy.PictureBox8.Hide()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Hide()
        ' This is the only Show among the ten box calls, so PictureBox10 ends as the single
        ' visible box no matter which link was clicked before.
        PRT_Pics_Energy.PictureBox10.Show()

    End Sub

    ''' <summary>
    ''' Link 2 maps to PictureBox1 (2 − 1). Like every handler for this form, it sets all ten boxes
    ''' from PictureBox1 to PictureBox10, so the earlier selection is cleared.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Show()
        PRT_Pics_Energy.PictureBox2.Hide()
        PRT_Pics_Energy.PictureBox3.Hide()
        PRT_Pics_Energy.PictureBox4.Hide()
        PRT_Pics_Energy.PictureBox5.Hide()
        PRT_Pics_Energy.PictureBox7.Hide()
        PRT_Pics_Energy.PictureBox8.Hide()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Hide()
        PRT_Pics_Energy.PictureBox10.Hide()

    End Sub

    ''' <summary>
    ''' Link 3 shows PictureBox2. The box calls come in the same order in every handler of this
    ''' group, with PictureBox6 set after PictureBox9, so the single Show call stands out when
    ''' handlers are compared line by line.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Hide()
        PRT_Pics_Energy.PictureBox2.Show()
        PRT_Pics_Energy.PictureBox3.Hide()
        PRT_Pics_Energy.PictureBox4.Hide()
        PRT_Pics_Energy.PictureBox5.Hide()
        PRT_Pics_Energy.PictureBox7.Hide()
        PRT_Pics_Energy.PictureBox8.Hide()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Hide()
        PRT_Pics_Energy.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 4 shows PictureBox3. A box added to this form has to be hidden here and in every
    ''' sibling handler, or it stays visible after it has been picked once.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Hide()
        PRT_Pics_Energy.PictureBox2.Hide()
        PRT_Pics_Energy.PictureBox3.Show()
        PRT_Pics_Energy.PictureBox4.Hide()
        PRT_Pics_Energy.PictureBox5.Hide()
        PRT_Pics_Energy.PictureBox7.Hide()
        PRT_Pics_Energy.PictureBox8.Hide()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Hide()
        PRT_Pics_Energy.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 5 shows PictureBox4.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Hide()
        PRT_Pics_Energy.PictureBox2.Hide()
        PRT_Pics_Energy.PictureBox3.Hide()
        PRT_Pics_Energy.PictureBox4.Show()
        PRT_Pics_Energy.PictureBox5.Hide()
        PRT_Pics_Energy.PictureBox7.Hide()
        PRT_Pics_Energy.PictureBox8.Hide()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Hide()
        PRT_Pics_Energy.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 6 shows PictureBox5.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Hide()
        PRT_Pics_Energy.PictureBox2.Hide()
        PRT_Pics_Energy.PictureBox3.Hide()
        PRT_Pics_Energy.PictureBox4.Hide()
        PRT_Pics_Energy.PictureBox5.Show()
        PRT_Pics_Energy.PictureBox7.Hide()
        PRT_Pics_Energy.PictureBox8.Hide()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Hide()
        PRT_Pics_Energy.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 7 shows PictureBox6, whose call sits near the end of the list rather than in numeric
    ''' position. Order among the calls does not change the outcome here because each box is set
    ''' exactly once.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Hide()
        PRT_Pics_Energy.PictureBox2.Hide()
        PRT_Pics_Energy.PictureBox3.Hide()
        PRT_Pics_Energy.PictureBox4.Hide()
        PRT_Pics_Energy.PictureBox5.Hide()
        PRT_Pics_Energy.PictureBox7.Hide()
        PRT_Pics_Energy.PictureBox8.Hide()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Show()
        PRT_Pics_Energy.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 8 shows PictureBox7.
    ''' </summary>
    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Hide()
        PRT_Pics_Energy.PictureBox2.Hide()
        PRT_Pics_Energy.PictureBox3.Hide()
        PRT_Pics_Energy.PictureBox4.Hide()
        PRT_Pics_Energy.PictureBox5.Hide()
        PRT_Pics_Energy.PictureBox7.Show()
        PRT_Pics_Energy.PictureBox8.Hide()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Hide()
        PRT_Pics_Energy.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 9 shows PictureBox8.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Hide()
        PRT_Pics_Energy.PictureBox2.Hide()
        PRT_Pics_Energy.PictureBox3.Hide()
        PRT_Pics_Energy.PictureBox4.Hide()
        PRT_Pics_Energy.PictureBox5.Hide()
        PRT_Pics_Energy.PictureBox7.Hide()
        PRT_Pics_Energy.PictureBox8.Show()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Hide()
        PRT_Pics_Energy.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 10 shows PictureBox9, the one handler in this group that sets a box twice. PictureBox9
    ''' is first hidden with the others and then shown, so it ends visible because the later call
    ''' wins. Moving that Show above the Hide would leave the form with no visible box.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        PRT_Pics_Energy.Show()
        PRT_Pics_Energy.PictureBox1.Hide()
        PRT_Pics_Energy.PictureBox2.Hide()
        PRT_Pics_Energy.PictureBox3.Hide()
        PRT_Pics_Energy.PictureBox4.Hide()
        PRT_Pics_Energy.PictureBox5.Hide()
        PRT_Pics_Energy.PictureBox7.Hide()
        PRT_Pics_Energy.PictureBox8.Hide()
        PRT_Pics_Energy.PictureBox9.Hide()
        PRT_Pics_Energy.PictureBox6.Hide()
        PRT_Pics_Energy.PictureBox9.Show()
        PRT_Pics_Energy.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Second picture form: links 11 to 20 map to boxes by subtracting ten, so link 11 gives
    ''' PictureBox1 and link 20 gives PictureBox10, unlike the shifted pairing used for the first
    ''' form. All ten boxes are set on every click.
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        ' Show on this default instance reuses the form across clicks. Its boxes keep the
        ' visibility from the last link until the calls below overwrite them.
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Show()
        PRTs_Pics_Energy_Page_2.PictureBox2.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox3.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox4.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox5.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox7.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox8.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox9.Hide()

        PRTs_Pics_Energy_Page_2.PictureBox6.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 12 shows PictureBox2 (12 − 10).
    ''' </summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox2.Show()
        PRTs_Pics_Energy_Page_2.PictureBox3.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox4.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox5.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox7.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox8.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox9.Hide()


        PRTs_Pics_Energy_Page_2.PictureBox6.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 13 shows PictureBox3.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox2.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox3.Show()
        PRTs_Pics_Energy_Page_2.PictureBox4.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox5.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox7.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox8.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox9.Hide()

        PRTs_Pics_Energy_Page_2.PictureBox6.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 14 shows PictureBox4.
    ''' </summary>
    Private Sub LinkLabel14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox2.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox3.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox4.Show()
        PRTs_Pics_Energy_Page_2.PictureBox5.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox7.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox8.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox9.Hide()


        PRTs_Pics_Energy_Page_2.PictureBox6.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 15 shows PictureBox5.
    ''' </summary>
    Private Sub LinkLabel15_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox2.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox3.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox4.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox5.Show()
        PRTs_Pics_Energy_Page_2.PictureBox7.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox8.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox9.Hide()


        PRTs_Pics_Energy_Page_2.PictureBox6.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 16 shows PictureBox6. Its Show comes after PictureBox9 in the list, matching where
    ''' PictureBox6 is set in every handler for this form.
    ''' </summary>
    Private Sub LinkLabel16_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel16.LinkClicked
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox2.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox3.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox4.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox5.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox7.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox8.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox9.Hide()


        PRTs_Pics_Energy_Page_2.PictureBox6.Show()
        PRTs_Pics_Energy_Page_2.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 17 shows PictureBox7.
    ''' </summary>
    Private Sub LinkLabel17_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel17.LinkClicked
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox2.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox3.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox4.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox5.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox7.Show()
        PRTs_Pics_Energy_Page_2.PictureBox8.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox9.Hide()


        PRTs_Pics_Energy_Page_2.PictureBox6.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 18 shows PictureBox8.
    ''' </summary>
    Private Sub LinkLabel18_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel18.LinkClicked
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox2.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox3.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox4.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox5.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox7.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox8.Show()
        PRTs_Pics_Energy_Page_2.PictureBox9.Hide()


        PRTs_Pics_Energy_Page_2.PictureBox6.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 19 shows PictureBox9.
    ''' </summary>
    Private Sub LinkLabel19_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel19.LinkClicked
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox2.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox3.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox4.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox5.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox7.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox8.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox9.Show()


        PRTs_Pics_Energy_Page_2.PictureBox6.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox10.Hide()
    End Sub

    ''' <summary>
    ''' Link 20 shows PictureBox10, the last box that the other handlers for this form reset.
    ''' </summary>
    Private Sub LinkLabel20_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel20.LinkClicked
        PRTs_Pics_Energy_Page_2.Show()

        PRTs_Pics_Energy_Page_2.PictureBox1.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox2.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox3.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox4.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox5.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox7.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox8.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox9.Hide()


        PRTs_Pics_Energy_Page_2.PictureBox6.Hide()
        PRTs_Pics_Energy_Page_2.PictureBox10.Show()
    End Sub

    ''' <summary>
    ''' Third picture form: these handlers set only PictureBox1 to PictureBox8, so any box outside
    ''' that range keeps whatever visibility it already has. Link 21 gives box 1, 22 gives box 2 and
    ''' 23 gives box 3, then link 25 gives box 4 through link 29 giving box 8, an offset of 21 from
    ''' link 25 onward.
    ''' </summary>
    Private Sub LinkLabel21_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel21.LinkClicked
        ' As with the other picture forms, the form is shown before its boxes are switched. The
        ' box chosen by the previous click on this form is still visible until the calls below
        ' replace it.
        PRTs_Pics_Energy_page_3.Show()

        PRTs_Pics_Energy_page_3.PictureBox1.Show()
        PRTs_Pics_Energy_page_3.PictureBox2.Hide()
        PRTs_Pics_Energy_page_3.PictureBox3.Hide()
        PRTs_Pics_Energy_page_3.PictureBox4.Hide()
        PRTs_Pics_Energy_page_3.PictureBox5.Hide()
        PRTs_Pics_Energy_page_3.PictureBox7.Hide()
        PRTs_Pics_Energy_page_3.PictureBox8.Hide()

        PRTs_Pics_Energy_page_3.PictureBox6.Hide()

    End Sub

    Private Sub Energy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Link 22 shows PictureBox2 (22 − 20).
    ''' </summary>
    Private Sub LinkLabel22_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel22.LinkClicked
        PRTs_Pics_Energy_page_3.Show()

        PRTs_Pics_Energy_page_3.PictureBox1.Hide()
        PRTs_Pics_Energy_page_3.PictureBox2.Show()
        PRTs_Pics_Energy_page_3.PictureBox3.Hide()
        PRTs_Pics_Energy_page_3.PictureBox4.Hide()
        PRTs_Pics_Energy_page_3.PictureBox5.Hide()
        PRTs_Pics_Energy_page_3.PictureBox7.Hide()
        PRTs_Pics_Energy_page_3.PictureBox8.Hide()

        PRTs_Pics_Energy_page_3.PictureBox6.Hide()
    End Sub

    ''' <summary>
    ''' Link 23 shows PictureBox3.
    ''' </summary>
    Private Sub LinkLabel23_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel23.LinkClicked
        PRTs_Pics_Energy_page_3.Show()

        PRTs_Pics_Energy_page_3.PictureBox1.Hide()
        PRTs_Pics_Energy_page_3.PictureBox2.Hide()
        PRTs_Pics_Energy_page_3.PictureBox3.Show()
        PRTs_Pics_Energy_page_3.PictureBox4.Hide()
        PRTs_Pics_Energy_page_3.PictureBox5.Hide()
        PRTs_Pics_Energy_page_3.PictureBox7.Hide()
        PRTs_Pics_Energy_page_3.PictureBox8.Hide()

        PRTs_Pics_Energy_page_3.PictureBox6.Hide()
    End Sub

    ''' <summary>
    ''' Link 25 shows PictureBox4 (25 − 21). From here on, the link number minus 21 gives the box
    ''' number, rather than minus 20.
    ''' </summary>
    Private Sub LinkLabel25_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel25.LinkClicked
        PRTs_Pics_Energy_page_3.Show()

        PRTs_Pics_Energy_page_3.PictureBox1.Hide()
        PRTs_Pics_Energy_page_3.PictureBox2.Hide()
        PRTs_Pics_Energy_page_3.PictureBox3.Hide()
        PRTs_Pics_Energy_page_3.PictureBox4.Show()
        PRTs_Pics_Energy_page_3.PictureBox5.Hide()
        PRTs_Pics_Energy_page_3.PictureBox7.Hide()
        PRTs_Pics_Energy_page_3.PictureBox8.Hide()

        PRTs_Pics_Energy_page_3.PictureBox6.Hide()
    End Sub

    ''' <summary>
    ''' Link 26 shows PictureBox5.
    ''' </summary>
    Private Sub LinkLabel26_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel26.LinkClicked
        PRTs_Pics_Energy_page_3.Show()

        PRTs_Pics_Energy_page_3.PictureBox1.Hide()
        PRTs_Pics_Energy_page_3.PictureBox2.Hide()
        PRTs_Pics_Energy_page_3.PictureBox3.Hide()
        PRTs_Pics_Energy_page_3.PictureBox4.Hide()
        PRTs_Pics_Energy_page_3.PictureBox5.Show()
        PRTs_Pics_Energy_page_3.PictureBox7.Hide()
        PRTs_Pics_Energy_page_3.PictureBox8.Hide()

        PRTs_Pics_Energy_page_3.PictureBox6.Hide()
    End Sub

    ''' <summary>
    ''' Link 27 shows PictureBox6, which is set last in the list as in the other handlers for this
    ''' form.
    ''' </summary>
    Private Sub LinkLabel27_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel27.LinkClicked
        PRTs_Pics_Energy_page_3.Show()

        PRTs_Pics_Energy_page_3.PictureBox1.Hide()
        PRTs_Pics_Energy_page_3.PictureBox2.Hide()
        PRTs_Pics_Energy_page_3.PictureBox3.Hide()
        PRTs_Pics_Energy_page_3.PictureBox4.Hide()
        PRTs_Pics_Energy_page_3.PictureBox5.Hide()
        PRTs_Pics_Energy_page_3.PictureBox7.Hide()
        PRTs_Pics_Energy_page_3.PictureBox8.Hide()

        PRTs_Pics_Energy_page_3.PictureBox6.Show()
    End Sub

    ''' <summary>
    ''' Link 29 shows PictureBox8. It is written before the handler for link 28, but each method is
    ''' bound to its link by its Handles clause, not by its position in the class.
    ''' </summary>
    Private Sub LinkLabel29_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel29.LinkClicked
        PRTs_Pics_Energy_page_3.Show()

        PRTs_Pics_Energy_page_3.PictureBox1.Hide()
        PRTs_Pics_Energy_page_3.PictureBox2.Hide()
        PRTs_Pics_Energy_page_3.PictureBox3.Hide()
        PRTs_Pics_Energy_page_3.PictureBox4.Hide()
        PRTs_Pics_Energy_page_3.PictureBox5.Hide()
        PRTs_Pics_Energy_page_3.PictureBox7.Hide()
        PRTs_Pics_Energy_page_3.PictureBox8.Show()

        PRTs_Pics_Energy_page_3.PictureBox6.Hide()
    End Sub

    ''' <summary>
    ''' Link 28 shows PictureBox7.
    ''' </summary>
    Private Sub LinkLabel28_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel28.LinkClicked
        PRTs_Pics_Energy_page_3.Show()

        PRTs_Pics_Energy_page_3.PictureBox1.Hide()
        PRTs_Pics_Energy_page_3.PictureBox2.Hide()
        PRTs_Pics_Energy_page_3.PictureBox3.Hide()
        PRTs_Pics_Energy_page_3.PictureBox4.Hide()
        PRTs_Pics_Energy_page_3.PictureBox5.Hide()
        PRTs_Pics_Energy_page_3.PictureBox7.Show()
        PRTs_Pics_Energy_page_3.PictureBox8.Hide()

        PRTs_Pics_Energy_page_3.PictureBox6.Hide()
    End Sub

    ''' <summary>
    ''' Opens Form1 through its default instance. This form is neither hidden nor closed, and no
    ''' picture box on any picture form is changed.
    ''' </summary>
    Private Sub LinkLabel30_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel30.LinkClicked
        Form1.Show()
    End Sub

    ''' <summary>
    ''' Opens PrtControl the same way, leaving this form and the picture forms as they are.
    ''' </summary>
    Private Sub LinkLabel31_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel31.LinkClicked
        PrtControl.Show()
    End Sub
End Class
