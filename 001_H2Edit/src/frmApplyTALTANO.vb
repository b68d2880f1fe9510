Imports System.IO

Public Class frmApplyTALTANO

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Hiding before clearing means a window shown again has no leftover paths, version or
    ''' description.
    ''' </summary>
    Private Sub frmApplyTALTANO_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        MainSc.CloseingMDIForms(e)
        Me.Hide()
        txtOriginalMap.Text = ""
        txtTALTANOPatch.Text = ""
        lblPatchVersion.Text = ""
        lblPatchDescription.Text = ""
    End Sub

    Private Sub butApplyPatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApplyPatch.Click
        ' Both boxes must be filled and the patch's tag, read when it was chosen, a known TALTANO version.
        If txtOriginalMap.Text = "" Or txtTALTANOPatch.Text = "" Then
            MsgBox("You must fill all the fields before making a patch", MsgBoxStyle.Information, "Apply TALTANO Patch")
        ElseIf lblPatchVersion.Text = "" Then
            MsgBox("The chosen patch is not a TALTANO patch", MsgBoxStyle.Information, "Apply TALTANO Patch")
        Else
            MainSc.ApplyTALTANO()
        End If
    End Sub

    Private Sub butTALTANOPatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTALTANOPatch.Click
        Dim TALTANOReader As BinaryReader
        Dim TALTANOStream As FileStream
        Dim TALTANOMagic As String
        Dim strTALTANOVer As String

        ofdOpen.Title = "Select the patch to make"
        ofdOpen.FileName = ""
        ofdOpen.Filter = "TALTANO Patch (*.taltano)|*.taltano"
        If ofdOpen.ShowDialog = DialogResult.Cancel Then Exit Sub
        txtTALTANOPatch.Text = ofdOpen.FileName

        TALTANOStream = New FileStream(txtTALTANOPatch.Text, FileMode.Open, FileAccess.Read)
        TALTANOReader = New BinaryReader(TALTANOStream)
        Try

        ' The first eight bytes are read one by one as characters, so the bytes 54 41 4C 54 41 4E
        ' 4F 33 give "TALTANO3".
        TALTANOMagic = Chr(TALTANOReader.ReadByte) & Chr(TALTANOReader.ReadByte) & _
                   Chr(TALTANOReader.ReadByte) & Chr(TALTANOReader.ReadByte) & _
                   Chr(TALTANOReader.ReadByte) & Chr(TALTANOReader.ReadByte) & _
                   Chr(TALTANOReader.ReadByte) & Chr(TALTANOReader.ReadByte)
        ' An unknown tag leaves strTALTANOVer unset, so the version label comes out blank.
        Select Case TALTANOMagic
            Case "TALTANO1"
                strTALTANOVer = "TALTANO v1"
            Case "TALTANO2"
                strTALTANOVer = "TALTANO v2"
            Case "TALTANO3"
                strTALTANOVer = "TALTANO v3"
        End Select
        lblPatchVersion.Text = strTALTANOVer

        ' Two characters after the tag are skipped, and the description is the next 50 characters.
        TALTANOReader.ReadChars(2)
        lblPatchDescription.Text = New String(TALTANOReader.ReadChars(50))
        Finally
            TALTANOReader.Close()
            TALTANOReader = Nothing
        End Try
    End Sub

    Private Sub butOriginalMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOriginalMap.Click
        ofdOpen.Title = "Select the Halo map to patch"
        ofdOpen.FileName = ""
        ofdOpen.Filter = "Halo Map File (*.map)|*.map"
        If ofdOpen.ShowDialog = DialogResult.Cancel Then Exit Sub
        txtOriginalMap.Text = ofdOpen.FileName
    End Sub

End Class
