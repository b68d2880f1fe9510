' Appends a user-chosen number of copies of one byte value to the end of an existing file. The
' click handler asks for a file, then a count, then a hex byte, and stops at the first invalid
' answer. It then writes the bytes one at a time while a progress bar tracks the count.
Imports System.IO
Public Class frmMain

    <STAThread()> Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub butAddByte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddByte.Click
        ofdOpen.Title = "Select a file to add bytes to"
        ofdOpen.FileName = ""
        ofdOpen.Filter = "all files (*.*)|*.*"
        If ofdOpen.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        ElseIf ofdOpen.FileName = "" Then
            Exit Sub
        End If
        ' FileMode.Open needs the file to exist already.
        Dim fsByte As New FileStream(ofdOpen.FileName, FileMode.Open)
        Dim bwByte As New BinaryWriter(fsByte)
        ' Moving to the end makes the writes extend the file instead of overwriting its start.
        bwByte.BaseStream.Position = bwByte.BaseStream.Length
        Dim iNumBytes As Integer
        ' If the text is not a whole number, TryParse leaves iNumBytes at 0, which the next check
        ' rejects.
        Integer.TryParse(InputBox("How many bytes would you like to add?", "How many byte h4x?"), iNumBytes)
        If iNumBytes < 1 Then
            MsgBox("You must enter a number greater than 0", MsgBoxStyle.Information, "Number of bytes")
            bwByte.Close()
            Exit Sub
        End If
        Dim sByteType As String = InputBox("What byte would you like to add (ie. 00 or ff)?", "Kind of byte h4x?", "ff")
        If sByteType = "" Then
            sByteType = "ff"
        End If
        ' The text is read as hexadecimal, so "ff" gives 255 and "00" gives 0; anything above ff
        ' cannot fit in a Byte.
        Dim bByte As Byte
        If Not Byte.TryParse(sByteType, System.Globalization.NumberStyles.HexNumber, Nothing, bByte) Then
            MsgBox("You must enter a hex byte from 00 to ff", MsgBoxStyle.Information, "Kind of byte")
            bwByte.Close()
            Exit Sub
        End If
        pbrStatus.Minimum = 1
        pbrStatus.Maximum = iNumBytes
        pbrStatus.Value = 1
        Dim iCount As Integer
        ' The button is disabled because DoEvents in the loop lets clicks through, which could
        ' start a second run on the same file.
        butAddByte.Enabled = False
        For iCount = 1 To iNumBytes
            Application.DoEvents()
            bwByte.Write(bByte)
            pbrStatus.Value = iCount
        Next
        butAddByte.Enabled = True
        MsgBox("Done! added " + CStr(iNumBytes) + " bytes of " + sByteType + ".", MsgBoxStyle.Information, "Complete")
        pbrStatus.Value = 1
        fsByte.Close()
        fsByte = Nothing
        bwByte.Close()
        bwByte = Nothing
    End Sub

End Class
