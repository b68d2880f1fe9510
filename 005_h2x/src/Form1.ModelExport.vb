#Region " Imports "

Imports System.IO
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports Sounds = zH2Sig.zH2Sig.Sounds
Imports Strings = zH2Sig.zH2Sig.Strings

#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Classes "

#End Region

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        If map.SelectedTag = -1 Then Exit Sub
        Dim streemdirectory As String = my.Name(map.SelectedTag)
        ' Mid is 1-based and LastIndexOf is 0-based, so +2 starts just after the last backslash:
        ' "a\b" gives 1, so Mid starts at 3 and returns "b". With no backslash, it starts at 1 and
        ' keeps the whole name. Mid clamps the overlong length.
        streemdirectory = Mid(streemdirectory, streemdirectory.LastIndexOf("\") + 2, Len(streemdirectory) - streemdirectory.LastIndexOf("\") + 2)
        Dim def = streemdirectory & "[" & my.TagType(map.SelectedTag) & "].obj"

        SaveFileDialog2.FileName = def
        Dim result = SaveFileDialog2.ShowDialog()

        If result <> DialogResult.OK Then Exit Sub

        ' FileMode.Create overwrites an existing file.
        Dim fs As New FileStream(SaveFileDialog2.FileName, FileMode.Create)
        Dim sw As New StreamWriter(fs)
        Dim i, j, k As Object
        ' These three loops must keep the same order and count so one index addresses a matching
        ' position, texture coordinate and normal.
        For i = 0 To h2x.ModelData.VerticeCount(h2x.ModelData.modnum) - 1
            ' Str always uses a period for decimals and puts a leading space before positive
            ' numbers, which Trim removes.
            sw.WriteLine("v " + Trim(Str(h2x.ModelData.xyz.X(h2x.ModelData.modnum)(i))) + " " + Trim(Str(h2x.ModelData.xyz.Y(h2x.ModelData.modnum)(i))) + " " + Trim(Str(h2x.ModelData.xyz.Z(h2x.ModelData.modnum)(i))))
        Next
        For i = 0 To h2x.ModelData.VerticeCount(h2x.ModelData.modnum) - 1
            sw.WriteLine("vt " + Trim(Str(h2x.ModelData.xyz.U(h2x.ModelData.modnum)(i))) + " " + Trim(Str(h2x.ModelData.xyz.V(h2x.ModelData.modnum)(i))))
        Next
        For i = 0 To h2x.ModelData.VerticeCount(h2x.ModelData.modnum) - 1
            sw.WriteLine("vn " + Trim(Str(h2x.ModelData.xyz.nX(h2x.ModelData.modnum)(i))) + " " + Trim(Str(h2x.ModelData.xyz.nY(h2x.ModelData.modnum)(i))) + " " + Trim(Str(h2x.ModelData.xyz.nZ(h2x.ModelData.modnum)(i))))
        Next
        For i = 0 To h2x.ModelData.InfoBlockCount(h2x.ModelData.modnum) - 1
            sw.WriteLine("g case.1." & Trim(Str(i)))
            sw.WriteLine("s case.1." & Trim(Str(i)))
            ' Each run of three indices forms one triangle.
            For j = 0 To h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i).Length / 3 - 1
                Dim faceLine
                ' OBJ indices are 1-based, so stored index 0 becomes 1. The same number is used
                ' for v, vt and vn, which relies on the three lists above having equal count and
                ' order.
                faceLine = "f " & Trim(Str(h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i)(j * 3) + 1)) & "/"
                faceLine = faceLine + Trim(Str(h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i)(j * 3) + 1)) + "/"
                faceLine = faceLine + Trim(Str(h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i)(j * 3) + 1))
                faceLine = faceLine + " " + Trim(Str(h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i)(j * 3 + 1) + 1)) + "/"
                faceLine = faceLine + Trim(Str(h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i)(j * 3 + 1) + 1)) + "/"
                faceLine = faceLine + Trim(Str(h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i)(j * 3 + 1) + 1))
                faceLine = faceLine + " " + Trim(Str(h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i)(j * 3 + 2) + 1)) + "/"
                faceLine = faceLine + Trim(Str(h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i)(j * 3 + 2) + 1)) + "/"
                faceLine = faceLine + Trim(Str(h2x.ModelData.FixedIndices(h2x.ModelData.modnum)(i)(j * 3 + 2) + 1))
                sw.WriteLine(faceLine)

            Next
        Next
        ' Closing the writer first flushes its buffered text.
        sw.Close()
        fs.Close()

    End Sub

    Private Sub modelPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles modelPanel.Paint

    End Sub

    Private Sub modelPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles modelPanel.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If modelPanel.Visible = True Then
                modelPanel.Visible = False
            Else
                modelPanel.Visible = True
            End If
        End If
    End Sub

End Class
