''' <summary>
''' About dialog: the button closes the form, and each of the two link labels opens its own fixed
''' web address in the default browser through Process.Start.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub lnkHalomods_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHalomods.LinkClicked
        'open forum site
        System.Diagnostics.Process.Start("http://www.modding-forum.example")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.editor-home.example")
    End Sub

End Class
