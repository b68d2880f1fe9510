Imports System.Drawing.Imaging
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub SaveAI(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim stream As System.IO.FileStream
        Dim reader As System.IO.BinaryReader
        Dim writer As System.IO.BinaryWriter

        If my.TagType(map.SelectedTag) <> "scnr" Then Exit Sub


        Dim offset = my.Offset(map.SelectedTag)
        Dim reflexsize = my.Size(map.SelectedTag)


        stream = New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open)
        reader = New System.IO.BinaryReader(stream)

        'determine the pointer
        Dim AIcount
        Dim AIfirstelement
        ' The scenario's AI block header starts 352 bytes into the tag: a 16-bit entry count, 16
        ' unused-here bits, then a 32-bit pointer at offset+356.
        reader.BaseStream.Seek(offset + 352, System.IO.SeekOrigin.Begin)
        AIcount = reader.ReadInt16
        reader.ReadInt16()

        If AIcount = 0 Then
            reader.Close()
            Exit Sub
        End If
        ' Subtracting SecondaryMagic turns the stored pointer into a file offset.
        AIfirstelement = reader.ReadInt32 - map.SecondaryMagic
        reader.Close()

        ' Closing the reader also closes its stream, so the file is reopened to write.
        stream = New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open)
        writer = New System.IO.BinaryWriter(stream)
        Try


        Dim pos As Integer = 0
        For i = 0 To AIcount - 1


            ' Entries are 116 bytes apart. For example, entry 2's character is at
            ' AIfirstelement+232+54.
            writer.BaseStream.Seek(AIfirstelement + (i * 116) + 54, System.IO.SeekOrigin.Begin)
            ' CShort throws if the label text is not a whole number in the 16-bit range.
            writer.Write(CShort(AIData.charlabel(i).Text))

            writer.BaseStream.Seek(AIfirstelement + (i * 116) + 60, System.IO.SeekOrigin.Begin)
            writer.Write(CShort(AIData.weaplabel(i).SelectedIndex))


            For j = 0 To AIData.LocCount(i) - 1


                ' Spawn points are 100 bytes apart. X, Y and Z are three consecutive singles at
                ' +4, +8 and +12.
                writer.BaseStream.Seek((AIData.LocReflex(i) + (j * 100) + 4), System.IO.SeekOrigin.Begin)
                writer.Write(System.Convert.ToSingle(AIData.Xlabel(i)(j).Text))
                writer.Write(System.Convert.ToSingle(AIData.Ylabel(i)(j).Text))
                writer.Write(System.Convert.ToSingle(AIData.Zlabel(i)(j).Text))

                ' The facing value sits at +20, past the +16 gap after Z.
                writer.BaseStream.Seek((AIData.LocReflex(i) + (j * 100) + 20), System.IO.SeekOrigin.Begin)
                writer.Write(System.Convert.ToSingle(AIData.Rlabel(i)(j).Text))

            Next

        Next
        Finally
            writer.Close()
            stream.Close()
        End Try
        MsgBox("done")

    End Sub

    Private Sub scnrpanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles scnrpanel.Paint
        Application.DoEvents()
    End Sub

    Private Sub scnrpanel_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles scnrpanel.QueryContinueDrag

    End Sub

    Private Sub scnrpanel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles scnrpanel.VisibleChanged
        Application.DoEvents()
    End Sub

    Private Sub scnrpanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles scnrpanel.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            If scnrpanel.Visible = True Then
                scnrpanel.Visible = False
            Else
                scnrpanel.Visible = True
            End If


        End If
    End Sub


    Private Sub crap(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then

            If Me.scnrpanel.Visible = True Then
                Me.scnrpanel.Visible = False
            Else
                Me.scnrpanel.Visible = True
            End If


        End If
    End Sub

    Private Sub colldata()





    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
