' Inserts a run of zero bytes into a meta file at a hex offset, then shifts the offsets stored in
' the matching .xml file so they still point at the same data. The user picks the file with
' butSelectMeta. butInjectSpace then checks the inputs, rewrites the binary file in place, and
' updates each Reflexive, Dependency and LoneID entry whose offset lies at or past the insertion
' point.
Imports H2Edit.modMain

Public Class frmBlankSpaceInject
    Inherits System.Windows.Forms.Form

    Private Sub butInjectSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butInjectSpace.Click
        If txtMetaPath.Text = "" Then
            MsgBox("You must select a meta file to insert blank space to", MsgBoxStyle.Information, "Insert Blank Space in Meta")
            Return
        End If
        If txtStartOffset.Text = "" Then
            MsgBox("You must enter a starting offset", MsgBoxStyle.Information, "Insert Blank Space in Meta")
            Return
        End If
        If txtNumOfBytes.Text = "" Then
            MsgBox("You must enter an amout of bytes to inject", MsgBoxStyle.Information, "Insert Blank Space in Meta")
            Return
        End If

        If Not System.IO.File.Exists(txtMetaPath.Text & ".xml") Then
            MsgBox("Cannot find the dependency file", MsgBoxStyle.Information, "Insert Blank Space in Meta")
            Return
        End If

        ' The offset is typed as hex without a prefix, while the byte count is read as decimal by
        ' Val.
        Dim StartOffset As Integer = CInt("&H" & txtStartOffset.Text)
        Dim numOfBytes As Integer = Val(txtNumOfBytes.Text)
        Dim temp As Integer
        Dim bytes() As Byte

        Dim objMetaStream As New IO.FileStream(txtMetaPath.Text, IO.FileMode.Open)
        Dim objBReader As New IO.BinaryReader(objMetaStream)
        Dim objBWriter As New IO.BinaryWriter(objMetaStream)
        Try

        ' The buffer holds everything from StartOffset to the end of the file. The tail is read
        ' before any write so the zeros don't overwrite data that hasn't been saved yet.
        ReDim bytes(objBReader.BaseStream.Length - StartOffset - 1)

        objBReader.BaseStream.Position = StartOffset
        bytes = objBReader.ReadBytes(bytes.Length)
        ' Reader and writer share one stream, so rewinding here makes the writes start at the
        ' insertion point. Writing the zeros and then the saved tail grows the file by numOfBytes.
        objBReader.BaseStream.Position = StartOffset

        For i As Integer = 1 To numOfBytes
            objBWriter.Write(Convert.ToByte(0))
        Next
        objBWriter.Write(bytes)

        Finally
        objMetaStream.Close()
        objMetaStream = Nothing
        objBReader.Close()
        objBReader = Nothing
        objBWriter.Close()
        objBWriter = Nothing
        End Try

        '########## Adjust META ##########
        Dim xmlMetaDoc As New System.Xml.XmlDocument()
        xmlMetaDoc.Load(txtMetaPath.Text & ".xml")
        ' With a start of 0x10 and 4 bytes, an entry at 0x20 moves to 0x24 while one at 0x8 stays
        ' put. An offset equal to the start moves too, because the data there was pushed down.
        For Each xmlTempNode As System.Xml.XmlNode In xmlMetaDoc.SelectNodes("/Data/*")
            Select Case xmlTempNode.Name
                Case "Reflexive"
                    temp = MainSc.HexToDec(xmlTempNode.ChildNodes(0).InnerText)
                    Dim temp2 As Integer = MainSc.HexToDec(xmlTempNode.ChildNodes(1).InnerText)
                    If temp >= Val("&H" & txtStartOffset.Text) Then temp += numOfBytes
                    If temp2 >= Val("&H" & txtStartOffset.Text) Then temp2 += numOfBytes
                    xmlTempNode.ChildNodes(0).InnerText = "0x" & Hex(temp)
                    xmlTempNode.ChildNodes(1).InnerText = "0x" & Hex(temp2)
                Case "Dependency", "LoneID"
                    temp = MainSc.HexToDec(xmlTempNode.ChildNodes(0).InnerText)
                    If temp >= Val("&H" & txtStartOffset.Text) Then temp += numOfBytes
                    xmlTempNode.ChildNodes(0).InnerText = "0x" & Hex(temp)
            End Select
        Next
        xmlMetaDoc.Save(txtMetaPath.Text & ".xml")
        xmlMetaDoc = Nothing

        MsgBox("Done inserting blank space into meta", MsgBoxStyle.Information, "Insert Blank Space in Meta")
    End Sub

    Private Sub butSelectMeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectMeta.Click
        ofdOpen.Title = "Inject Blank Space in Meta"
        ofdOpen.Filter = "Binary Metadata|*.meta|All Files|*.*"
        ofdOpen.FileName = "*.meta"

        Dim result As DialogResult = ofdOpen.ShowDialog

        If result = DialogResult.Cancel Then
            Return
        End If

        txtMetaPath.Text = ofdOpen.FileName
    End Sub
End Class
