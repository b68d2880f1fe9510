''' <summary>
''' Inserts a run of zero bytes into a meta file at a hex offset, then shifts the offsets stored in
''' the file's companion ".xml" so they still point at the same data. The inject handler saves
''' everything from the offset to the end of the file, writes the zeros there and writes the saved
''' tail back after them. It then moves every Reflexive, Dependency or LoneID offset that sits at or
''' past the start offset by the byte count. A meta file chosen with the select button and a
''' matching ".xml" beside it are both required.
''' </summary>
Public Class frmBlankSpaceInject

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub butInjectSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butInjectSpace.Click
        Dim numOfBytes As Integer
        Dim i As Integer
        Dim startOffset As Integer
        Dim fsStream As IO.FileStream
        Dim brReader As IO.BinaryReader
        Dim bwWriter As IO.BinaryWriter
        Dim buffer As Byte()

        Dim xmlMetaDoc As Xml.XmlDocument
        Dim xmlChild As Xml.XmlNode
        Dim reflexive1 As Integer
        Dim reflexive2 As Integer

        If txtMetaPath.Text = "" Then MsgBox("You must select a meta file to insert blank space to", MsgBoxStyle.Information, "Insert Blank Space in Meta") : Exit Sub
        If txtStartOffset.Text = "" Then MsgBox("You must enter a starting offset", MsgBoxStyle.Information, "Insert Blank Space in Meta") : Exit Sub
        If txtNumOfBytes.Text = "" Then MsgBox("You must enter an amout of bytes to inject", MsgBoxStyle.Information, "Insert Blank Space in Meta") : Exit Sub
        If IO.File.Exists(txtMetaPath.Text & ".xml") = False Then MsgBox("Cannot find the dependency file", MsgBoxStyle.Information, "Insert Blank Space in Meta") : Exit Sub

        ' The start offset is typed as hex, so "1A0" gives 416, while the byte count goes through
        ' Val and is read as decimal.
        startOffset = CInt("&H" & txtStartOffset.Text)
        numOfBytes = Val(txtNumOfBytes.Text)

        fsStream = New IO.FileStream(txtMetaPath.Text, IO.FileMode.Open)
        Try
        brReader = New IO.BinaryReader(fsStream)
        bwWriter = New IO.BinaryWriter(fsStream)
        ' The buffer holds the tail of the file, so a 1000-byte file with offset 416 gives 584
        ' bytes.
        ReDim buffer(brReader.BaseStream.Length - startOffset - 1)
        brReader.BaseStream.Position = startOffset
        buffer = brReader.ReadBytes(buffer.Length)
        ' Rewinding to the offset lets the zeros land where the tail began, and the tail follows
        ' them, so the file grows by numOfBytes.
        brReader.BaseStream.Position = startOffset
        For i = 1 To numOfBytes
            bwWriter.Write(System.Convert.ToByte(&H0))
        Next
        bwWriter.Write(buffer)
        Finally
            fsStream.Close()
        End Try
        fsStream = Nothing
        brReader.Close()
        brReader = Nothing
        bwWriter.Close()
        bwWriter = Nothing

        xmlMetaDoc = New Xml.XmlDocument()
        xmlMetaDoc.XmlResolver = Nothing
        xmlMetaDoc.Load(txtMetaPath.Text & ".xml")
        For Each xmlChild In xmlMetaDoc.SelectNodes("/Data/*")
            Select Case xmlChild.Name
                Case "Reflexive"
                    reflexive1 = MainSc.HexToDec(xmlChild.ChildNodes(0).InnerText)
                    reflexive2 = MainSc.HexToDec(xmlChild.ChildNodes(1).InnerText)
                    ' A Reflexive keeps two offsets, in its first two child nodes, and only those
                    ' at or past the start move, so 0x200 with start 0x1A0 and 16 bytes becomes
                    ' 0x210.
                    If reflexive1 >= Val("&H" & txtStartOffset.Text) Then reflexive1 = reflexive1 + numOfBytes
                    If reflexive2 >= Val("&H" & txtStartOffset.Text) Then reflexive2 = reflexive2 + numOfBytes

                    xmlChild.ChildNodes(0).InnerText = "0x" & Hex(reflexive1)
                    xmlChild.ChildNodes(1).InnerText = "0x" & Hex(reflexive2)
                ' Dependency and LoneID entries carry a single offset, in the first child node.
                Case "Dependency", "LoneID"
                    reflexive1 = MainSc.HexToDec(xmlChild.ChildNodes(0).InnerText)
                    If reflexive1 >= Val("&H" & txtStartOffset.Text) Then reflexive1 = reflexive1 + numOfBytes
                    xmlChild.ChildNodes(0).InnerText = "0x" & Hex(reflexive1)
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
        If ofdOpen.ShowDialog = DialogResult.Cancel Then Exit Sub
        txtMetaPath.Text = ofdOpen.FileName
    End Sub

    Private Sub frmBlankSpaceInject_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        MainSc.CloseingMDIForms(e)
        Me.Hide()
    End Sub
End Class
