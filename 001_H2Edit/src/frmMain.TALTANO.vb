Partial Public Class frmMain

    ' A TALTANO patch: the tag "TALTANO3", two characters (CrLf) and a 50-character description,
    ' as frmApplyTALTANO reads them, then the section patch of 019's SPPF.
    Const TALTANOHeaderSize As Integer = 60

    Public Sub LoadTALTANOPatcher()
        ShowChild(ApplyTALTANOPatchSc)
    End Sub

    Public Sub LoadTALTANOMaker()
        ShowChild(MakeTALTANOPatchSc)
    End Sub

    Public Sub MakeTALTANO()
        Dim tmpPatch As String = IO.Path.GetTempFileName()
        Dim patcher As New SPPF.SPPF
        patcher.Create(MakeTALTANOPatchSc.txtOriginalMap.Text, MakeTALTANOPatchSc.txtModdedMap.Text, tmpPatch, New ProgressBar)
        Dim header As String = "TALTANO3" & vbCrLf & Mid(MakeTALTANOPatchSc.txtPatchDescription.Text, 1, 50).PadRight(50)
        Dim data() As Byte = IO.File.ReadAllBytes(tmpPatch)
        Dim fs As New IO.FileStream(MakeTALTANOPatchSc.txtTALTANOPatch.Text, IO.FileMode.Create)
        fs.Write(System.Text.Encoding.ASCII.GetBytes(header), 0, TALTANOHeaderSize)
        fs.Write(data, 0, data.Length)
        fs.Close()
        IO.File.Delete(tmpPatch)
        MsgBox("The patch has been made", MsgBoxStyle.Information, "Make TALTANO Patch")
    End Sub

    ''' <summary>
    ''' The original map becomes the patched one; the patch file is left as it was.
    ''' </summary>
    Public Sub ApplyTALTANO()
        Dim tmpPatch As String = IO.Path.GetTempFileName()
        Dim data() As Byte = IO.File.ReadAllBytes(ApplyTALTANOPatchSc.txtTALTANOPatch.Text)
        Dim fs As New IO.FileStream(tmpPatch, IO.FileMode.Create)
        fs.Write(data, TALTANOHeaderSize, data.Length - TALTANOHeaderSize)
        fs.Close()
        Dim patcher As New SPPF.SPPF
        patcher.Apply(ApplyTALTANOPatchSc.txtOriginalMap.Text, tmpPatch, New ProgressBar)
        IO.File.Delete(tmpPatch)
        MsgBox("The patch has been applied", MsgBoxStyle.Information, "Apply TALTANO Patch")
    End Sub

End Class
