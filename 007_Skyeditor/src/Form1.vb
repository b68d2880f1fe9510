' Reads a whole file into memory, walks its tag table to record each entry's class, ID, offset,
' size and name, and lists the entries whose class is "vehi". Selecting one reads two 32-bit
' values at fixed distances past that tag's offset straight from the file and shows them as
' radio-button choices. Button1 writes the chosen values back to the same two positions. The open
' dialog's file name and listbox2, whose items line up index for index with ListBox1, link
' loading, selecting and saving, so a file must be opened first.
Imports System.IO
Public Class Form1
    Dim open As New OpenFileDialog
    
    ''' <summary>
    ''' These five arrays run in parallel, one slot for each of the realtagcount entries that
    ''' loadtagsfast reads.
    ''' </summary>
    Private TagID() As Double
    Private TagOffset() As Double
    Private TagMetaSize() As Double
    Private TagTag() As String
    Private tagnames() As String
    Private RealTagOff As Long 'Real tag offset
    Private endtagoFf As Long
    Private tagcount As Long
    Private realtagcount As Long
    Private bytearray() As Byte
    ''' <summary>
    ''' Holds the rebased offset of each listed tag at the same index as its name in ListBox1, so a
    ''' selection's index finds its offset.
    ''' </summary>
    Dim listbox2 As New ListBox

    ''' <summary>
    ''' Val parses the "&amp;H" prefix as hexadecimal, so "210" gives 528.
    ''' </summary>
    Private Function HexToDec(ByVal HexStr As String) As Double
        Dim dHoldVal As Double
        dHoldVal = Val("&H" & HexStr)
        HexToDec = dHoldVal
    End Function
    ''' <summary>
    ''' Reads four bytes as a little-endian number by building the hex string with the highest byte
    ''' first. For example, bytes 10 02 00 00 give "00000210", which is 528. Single-digit bytes are
    ''' zero-padded so each byte keeps two hex places.
    ''' </summary>
    Private Function Load4Hex(ByRef offset As Double) As Double
        Dim x1, x2, x3, x4, r1 As Object
        x1 = Hex(bytearray(offset + 0)) 'Next we put the first 4 hex values in 1 string
        x2 = Hex(bytearray(offset + 1))
        x3 = Hex(bytearray(offset + 2))
        x4 = Hex(bytearray(offset + 3))
        If Len(x1) = 1 Then x1 = "0" + x1
        If Len(x2) = 1 Then x2 = "0" + x2
        If Len(x3) = 1 Then x3 = "0" + x3
        If Len(x4) = 1 Then x4 = "0" + x4
        r1 = x4 + x3 + x2 + x1
        Load4Hex = HexToDec(r1)
        Exit Function
    End Function
    ''' <summary>
    ''' Hex of a byte below 16 is a single digit, and sHexDecode still turns that into one
    ''' character.
    ''' </summary>
    Private Function load1string(ByVal offset As Long) As String
        load1string = sHexDecode(Hex(bytearray(offset)))
    End Function
    Private Function loadtagsfast()
        Dim x As Long
        Dim counter As Long = 0
        Dim numc As Double = 0
        Dim BobeTab1offset As Long
        Dim HdrTab5 As Long
        ' Character 0 ends each name in the name block.
        Dim null As String = sHexDecode("00")
        Dim gstring As String, ttagstring As Object
        BobeTab1offset = Load4Hex(16)
        HdrTab5 = Load4Hex(708)
        Dim BobeTab2Off As Object = Load4Hex(16) + 32
        Dim BobeTab3Off As Object = Load4Hex(BobeTab1offset) - BobeTab2Off
        Dim BobeTab4Off As Object = Load4Hex(20) + BobeTab1offset
        Dim BobeTab5Off As Object = Load4Hex(BobeTab1offset + 8) - BobeTab3Off
        Dim BobeTab6Off As Object = Load4Hex(BobeTab5Off + 8) - BobeTab4Off
        tagcount = Load4Hex((BobeTab1offset + 4))
        ' The real tag entries start after a 32-byte header and tagcount 12-byte records. For
        ' example, a table at 4096 with 10 such records starts them at 4096 + 32 + 120 = 4248.
        RealTagOff = BobeTab1offset + 32 + tagcount * 12
        realtagcount = Load4Hex((BobeTab1offset + 24))
        ' Each real tag entry is 16 bytes: class at +0, ID at +4, raw offset at +8 and size at
        ' +12.
        endtagoFf = RealTagOff + realtagcount * 16
        ReDim TagTag(realtagcount - 1)
        ReDim TagID(realtagcount - 1)
        ReDim TagOffset(realtagcount - 1)
        ReDim TagMetaSize(realtagcount - 1)
        ReDim tagnames(realtagcount - 1)
        For x = RealTagOff To endtagoFf - 1 Step 16
            ' Any non-null value works here; it only makes the While below run at least once for
            ' each tag.
            gstring = "dont skip the fucking do until"
            ' Reading the class as little-endian and then hex-decoding puts the highest byte
            ' first, so characters stored reversed come out in reading order.
            ttagstring = sHexDecode(Hex(Load4Hex(x + 0))) 'This loads the tags tag
            ' Raw offsets are rebased by subtracting BobeTab6Off before they are stored.
            Dim k1 As Object = Load4Hex(x + 8) - BobeTab6Off
            Dim k15 As Object = Load4Hex(x + 12)
            Dim k2 As Object = Load4Hex(x + 4)
            Dim k3 As String = ""
            ' numc is never reset, so each tag's name continues where the previous one ended.
            ' Names are read back to back from HdrTab5, and each kept name ends with its character
            ' 0.
            While gstring <> null
                gstring = load1string(HdrTab5 + numc)
                k3 += gstring
                numc += 1
            End While
            TagTag(counter) = ttagstring
            TagID(counter) = k2
            tagnames(counter) = k3
            TagOffset(counter) = k1
            TagMetaSize(counter) = k15
            k3 = ""
            counter += 1
        Next

    End Function

    Private Function sHexEncode(ByRef sData As String) As String
        Dim sDataN As String, sHexEc As String, lC As Short
        For lC = 1 To Len(sData)
            sDataN = Hex(Asc(Mid$(sData, lC, 1)))
            If Len(sDataN) = 1 Then sDataN = "0" & sDataN
            sHexEc = sHexEc & sDataN
        Next lC
        sHexEncode = sHexEc
    End Function

    'This function converts ascii hexadeciamls to ascii strings
    'ie. sHexDecode("7465787400") = "text"
    Private Function sHexDecode(ByRef sData As String) As String
        Dim sDataN As String, sHexEc As String, lC As Short
        For lC = 1 To Len(sData) Step 2
            sDataN = Chr("&H" & Mid$(sData, lC, 2))
            sHexEc = sHexEc & sDataN
        Next lC
        sHexDecode = sHexEc
    End Function

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If open.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim x As Long
            Dim prober As New BinaryReader(New FileStream(open.FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Dim filesize As Long = FileLen(open.FileName)

            ' The array sized here is replaced by the one ReadBytes returns.
            ReDim bytearray(filesize - 1)
            prober.BaseStream.Seek(0, SeekOrigin.Begin)
            bytearray = prober.ReadBytes(filesize)
            prober.Close()

            ' The lists are rebuilt from the new tag arrays, so old entries from a previous file
            ' are dropped.
            loadtagsfast()
            ListBox1.Items.Clear()
            listbox2.Items.Clear()

            For x = 0 To realtagcount - 1

                If TagTag(x) = "vehi" Then
                    ListBox1.Items.Add(tagnames(x))
                    listbox2.Items.Add(TagOffset(x))

                End If
            Next
        End If
    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        If open.FileName = "" Then Exit Sub
        Dim goldfish As Long = ListBox1.Items.IndexOf(ListBox1.SelectedItem)
        If goldfish < 0 Then Exit Sub
        ' The same index in listbox2 gives this tag's offset, because both lists are filled
        ' together.
        Dim trout As Long = listbox2.Items.Item(goldfish)
        Dim prober As New BinaryReader(New FileStream(open.FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
        ' The two values sit 1148 and 1124 bytes past the tag's offset. Button1_Click writes to
        ' the same positions.
        prober.BaseStream.Seek(trout + 1148, SeekOrigin.Begin)
        Dim lights1 As Object = prober.ReadInt32
        prober.BaseStream.Seek(trout + 1124, SeekOrigin.Begin)
        Dim lights2 As Object = prober.ReadInt32
        prober.Close()
        If lights1 = 0 Then
            RadioButton1.Checked = True
        ElseIf lights1 = 285214107 Then
            RadioButton2.Checked = True
        ElseIf lights1 = 167775632 Then
            RadioButton3.Checked = True
        Else
            RadioButton1.Checked = False
            RadioButton2.Checked = False
            RadioButton3.Checked = False
        End If
        If lights2 = 167775632 Then
            RadioButton5.Checked = True
        ElseIf lights2 = 0 Then
            RadioButton7.Checked = True
        ElseIf lights2 = 251658459 Then
            RadioButton4.Checked = True
        ElseIf lights2 = 285214107 Then
            RadioButton6.Checked = True
        Else
            RadioButton4.Checked = False
            RadioButton5.Checked = False
            RadioButton6.Checked = False
            RadioButton7.Checked = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim goldfish As Long = ListBox1.Items.IndexOf(ListBox1.SelectedItem)
        If goldfish < 0 Then Exit Sub
        Dim trout As Long = listbox2.Items.Item(goldfish)
        ' The writer is opened before the choices are checked, so each error branch below closes
        ' it before leaving.
        Dim prober As New BinaryWriter(New FileStream(open.FileName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite))
        Dim lights1 As Integer = 0
        Dim lights2 As Integer = 0
        ' Each button maps to the same value that ListBox1_Click recognises. If the two tables
        ' differ, a saved value would not show again when the tag is reselected.
        If RadioButton1.Checked = True Then
            lights1 = 0
        ElseIf RadioButton2.Checked = True Then
            lights1 = 285214107
        ElseIf RadioButton3.Checked = True Then
            lights1 = 167775632
        Else
            MsgBox("Error")
            prober.Close()
            Exit Sub
        End If
        If RadioButton5.Checked = True Then
            lights2 = 167775632
        ElseIf RadioButton7.Checked = True Then
            lights2 = 0
        ElseIf RadioButton4.Checked = True Then
            lights2 = 251658459
        ElseIf RadioButton6.Checked = True Then
            lights2 = 285214107
        Else
            MsgBox("Error")
            prober.Close()
            Exit Sub
        End If
        ' Only these eight bytes are overwritten, and the in-memory bytearray is left unchanged.
        prober.BaseStream.Seek(trout + 1148, SeekOrigin.Begin)
        prober.Write(lights1)
        prober.BaseStream.Seek(trout + 1124, SeekOrigin.Begin)
        prober.Write(lights2)
        prober.Close()

    End Sub
End Class
