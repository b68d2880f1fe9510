Imports System.Reflection
Imports Xunit
Imports EB = EffectBrowserFinal.My.MyProject

Public Class EffectBrowserFinalTests
    Implements IDisposable

    ' A link is clicked the way the control raises LinkClicked for a mouse click.
    Private Shared Sub Click(f As Form, n As Integer)
        ' The link is found by its designer name, so LinkLabel n must be a top-level control of
        ' the form; Links(0) is the label's first link area.
        Dim l = CType(f.Controls("LinkLabel" & n), LinkLabel)
        ' OnLinkClicked is protected, so it is reached by reflection; it raises LinkClicked with
        ' the first link and runs the form's handler.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
    End Sub

    Private Shared Function Open(b As Button, f As Form) As Form
        ' PerformClick only raises Click when the button can be selected, and that needs its form
        ' to be visible.
        b.FindForm().Show()
        b.PerformClick()
        Assert.True(f.Visible)
        Return f
    End Function

    ' Links first..last of src show target with only PictureBox(box, box+1, ...) visible.
    Private Shared Sub Links(src As Form, first As Integer, last As Integer, target As Form, box As Integer)
        src.Show()
        For i = first To last
            Click(src, i)
            ' Only top-level controls named PictureBox are counted, so other controls on the
            ' target form don't affect the check.
            Dim shown = target.Controls.OfType(Of PictureBox).Where(Function(p) p.Visible AndAlso p.Name.StartsWith("PictureBox"))
            Assert.True(target.Visible)
            ' The link number is put in front on both sides so that a failure names the link. For
            ' example, Links(src, 8, 10, target, 7) expects link 9 to show PictureBox8 alone (7 +
            ' 9 - 8).
            Assert.Equal(i & ">PictureBox" & (box + i - first), i & ">" & String.Join(",", shown.Select(Function(p) p.Name)))
        Next
    End Sub

    ' The forms are default instances: closing them makes the next test get fresh ones.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the forms first, because closing one removes it from OpenForms during the
        ' loop. The assembly filter leaves the test host's own forms open.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Assembly Is GetType(EffectBrowserFinal.Form1).Assembly).ToList()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub Form1OpensEffectBrowserAndPrtControl()
        ' The first call shows PrtControl, and the next two calls click buttons on it.
        Open(EB.Forms.Form1.Button2, EB.Forms.PrtControl)
        Open(EB.Forms.PrtControl.Button1, EB.Forms.WIP)
        Open(EB.Forms.PrtControl.Button8, EB.Forms.ExplosionLarge)
        Open(EB.Forms.Form1.Button1, EB.Forms.EffectBrowser)
    End Sub

    <Fact>
    Public Sub EffectBrowserHidesForm1AndMainBringsItBack()
        Dim main = EB.Forms.Form1, browser = EB.Forms.EffectBrowser
        main.Show()
        browser.Show()
        Assert.False(main.Visible)
        ' Link 11 is the browser's way back: it shows Form1 again and disposes the browser, so the
        ' default instance is created anew on next use.
        Click(browser, 11)
        Assert.True(main.Visible)
        Assert.True(browser.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExplosionLinksShowForm2Pictures()
        Links(EB.Forms.EffectBrowser, 1, 6, EB.Forms.Form2, 1)
        ' Link 7 breaks the run: it shows PictureBox3 rather than PictureBox7.
        Links(EB.Forms.EffectBrowser, 7, 7, EB.Forms.Form2, 3)
        ' Links 8 to 10 go on from PictureBox7 to PictureBox9.
        Links(EB.Forms.EffectBrowser, 8, 10, EB.Forms.Form2, 7)
    End Sub

    <Fact>
    Public Sub EnergyLinksShowTheirPictures()
        Dim f = Open(EB.Forms.PrtControl.Button2, EB.Forms.Energy)
        ' Link 1 maps to PictureBox10, and links 2 to 10 then map to PictureBox1 to 9 of the same
        ' form.
        Links(f, 1, 1, EB.Forms.PRT_Pics_Energy, 10)
        Links(f, 2, 10, EB.Forms.PRT_Pics_Energy, 1)
        Links(f, 11, 20, EB.Forms.PRTs_Pics_Energy_Page_2, 1)
        Links(f, 21, 23, EB.Forms.PRTs_Pics_Energy_page_3, 1)
        ' Link 24 is not checked. Links 25 to 29 show PictureBox4 to 8 of page 3.
        Links(f, 25, 29, EB.Forms.PRTs_Pics_Energy_page_3, 4)
    End Sub

    <Fact>
    Public Sub FlareLinksShowTheirPictures()
        Links(Open(EB.Forms.PrtControl.Button3, EB.Forms.Flares), 1, 9, EB.Forms.Flare_Pics, 1)
    End Sub

    <Fact>
    Public Sub SmokeLinksShowTheirPictures()
        Dim f = Open(EB.Forms.PrtControl.Button4, EB.Forms.Smoke)
        Links(f, 1, 13, EB.Forms.Smoke_Pics, 1)
        Links(f, 14, 27, EB.Forms.Smoke_Pics_page_2, 1)
    End Sub

    <Fact>
    Public Sub SolidLinksShowTheirPictures()
        Dim f = Open(EB.Forms.PrtControl.Button5, EB.Forms.Solids)
        Links(f, 1, 10, EB.Forms.Solid_Pics, 1)
        Links(f, 11, 20, EB.Forms.Solid_Pics_2, 1)
        Links(f, 21, 30, EB.Forms.Solid_Pics_3, 1)
        Links(f, 31, 36, EB.Forms.Solid_Pics_4, 1)
    End Sub

    <Fact>
    Public Sub SparkLinksShowTheirPictures()
        Dim f = Open(EB.Forms.PrtControl.Button6, EB.Forms.Sparks)
        Links(f, 1, 10, EB.Forms.Spark_Pics, 1)
        Links(f, 11, 18, EB.Forms.Spark_Pics_2, 1)
    End Sub

    <Fact>
    Public Sub WeaponFlareLinksShowTheirPictures()
        Links(Open(EB.Forms.PrtControl.Button7, EB.Forms.WeaponFlares), 1, 3, EB.Forms.WeaponFlare_Pics, 1)
    End Sub

    <Fact>
    Public Sub CharacterLinksShowTheirPictures()
        Links(Open(EB.Forms.PrtControl.Button9, EB.Forms.Characters), 1, 4, EB.Forms.Characters_Pics, 1)
    End Sub

    <Fact>
    Public Sub VehicleLinksShowTheirPictures()
        Links(Open(EB.Forms.PrtControl.Button10, EB.Forms.Vehicles), 1, 14, EB.Forms.Vehical_Pics, 1)
    End Sub

    <Fact>
    Public Sub WeaponLinksShowTheirPictures()
        Dim f = Open(EB.Forms.PrtControl.Button11, EB.Forms.Weapons)
        Links(f, 1, 14, EB.Forms.Weapon_Pics, 1)
        ' Link 15 uses PictureBox12 of the first weapon form again, the same picture link 12
        ' shows.
        Links(f, 15, 15, EB.Forms.Weapon_Pics, 12)
        Links(f, 16, 21, EB.Forms.Weapon_Pics_2, 1)
    End Sub
End Class
