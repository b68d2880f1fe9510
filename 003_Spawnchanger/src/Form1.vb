''' <summary>
''' Edits four consecutive 32-bit floats inside fixed-size 52-byte entries of a binary file, then
''' recomputes a checksum stored in the file's header. Opening a file loads every byte into memory
''' and parses the tag table into parallel arrays. It then finds the entry block through the tag
''' whose class reads "scnr" and stores the block's file offset in pos and its entry count in
''' globalamount. Selecting an index reads that entry's floats into the four text boxes. The buttons
''' write the boxes back to one, all or a range of entries, always going through writey. The resign
''' menu XORs the data into the header.
''' </summary>
Public Class Form1

    Dim open As New OpenFileDialog
    ''' <summary>
    ''' Parallel arrays sized by loadtagsfast. Index i in each of them describes the same tag
    ''' record.
    ''' </summary>
    Dim TagID() As Double
    Dim TagOffset() As Double
    Dim TagMetaSize() As Double
    Dim TagTag() As String
    Dim tagnames() As String
    Dim RealTagOff As Long
    Dim endtagoFf As Long
    Dim tagcount As Long
    Dim realtagcount As Long
    Dim bytearray() As Byte
    Dim position As Long
    Dim secmagic As Long
    Dim this As Long
    Dim that As Long
    Dim pos As Long
    Dim globalamount As Long

    ''' <summary>
    ''' Writes the four text box values as singles to entry amount. For amount 3, count is 156, so
    ''' the values land at pos+156, +160, +164 and +168. The function returns at once when no entry
    ''' is selected. Any conversion or file error jumps to out and skips the remaining writes.
    ''' </summary>
    Private Function writey(ByVal amount As Long)
        On Error GoTo out
        If combo1.Text = "" Then Exit Function
        Dim count As Long = amount * 52
        Dim binwriter As New IO.BinaryWriter(New IO.FileStream(open.FileName, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite))
        Dim text1y As Single = TextBox1.Text
        Dim text2y As Single = TextBox2.Text
        Dim text3y As Single = TextBox3.Text
        Dim text4y As Single = TextBox4.Text
        binwriter.BaseStream.Seek(pos + count + 0, IO.SeekOrigin.Begin)
        binwriter.Write(text1y)
        binwriter.BaseStream.Seek(pos + count + 4, IO.SeekOrigin.Begin)
        binwriter.Write(text2y)
        binwriter.BaseStream.Seek(pos + count + 8, IO.SeekOrigin.Begin)
        binwriter.Write(text3y)
        binwriter.BaseStream.Seek(pos + count + 12, IO.SeekOrigin.Begin)
        binwriter.Write(text4y)
        binwriter.BaseStream.Close()
        binwriter.Close()
out:
    End Function

    ''' <summary>
    ''' Val parses the "&amp;H" prefix as hexadecimal, so "1F" gives 31.
    ''' </summary>
    Private Function HexToDec(ByVal HexStr As String) As Double
        HexToDec = Val("&H" + HexStr)
    End Function

    ''' <summary>
    ''' XORs every 4-byte little-endian integer from offset 2048 up to the last whole word of the
    ''' file. It writes the result at offset 720, which lies below 2048, so the stored value is not
    ''' part of its own sum. Both streams share ReadWrite access, so they can stay open on the same
    ''' file at once.
    ''' </summary>
    Private Sub resignmap(ByVal path As String)
        Dim binreader As New IO.BinaryReader(New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
        Dim binwriter As New IO.BinaryWriter(New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite))
        Dim checksum As Integer = 0
        binreader.BaseStream.Seek(2048, IO.SeekOrigin.Begin)
        For offset As Integer = 2048 To binreader.BaseStream.Length - 4 Step 4
            checksum = checksum Xor binreader.ReadInt32
        Next
        binwriter.BaseStream.Seek(720, IO.SeekOrigin.Begin)
        binwriter.Write(checksum)
        binreader.BaseStream.Close()
        binwriter.BaseStream.Close()
        binreader.Close()
        binwriter.Close()
        MessageBox.Show("Done. New signature is " & Hex(checksum))
    End Sub

#Region "FAST loading"

    ''' <summary>
    ''' Reads a little-endian 32-bit value from bytearray. Bytes 10 20 03 00 are padded to two
    ''' digits each, reversed to "00032010" and parsed as 204816.
    ''' </summary>
    Private Function Load4Hex(ByRef offset As Double) As Double
        Dim [sByte](3) As Object
        [sByte](0) = Hex(bytearray(offset + 0))
        [sByte](1) = Hex(bytearray(offset + 1))
        [sByte](2) = Hex(bytearray(offset + 2))
        [sByte](3) = Hex(bytearray(offset + 3))
        If Not Len([sByte](0)) = 2 Then [sByte](0) = "0" + [sByte](0)
        If Not Len([sByte](1)) = 2 Then [sByte](1) = "0" + [sByte](1)
        If Not Len([sByte](2)) = 2 Then [sByte](2) = "0" + [sByte](2)
        If Not Len([sByte](3)) = 2 Then [sByte](3) = "0" + [sByte](3)
        Dim sUltBytes As Object
        sUltBytes = [sByte](3) + [sByte](2) + [sByte](1) + [sByte](0)
        Load4Hex = HexToDec(sUltBytes)
    End Function

    Private Function load1string(ByVal offset As Long) As String
        ' Turns one byte back into the character with that code. Byte 0 gives Chr(0), which is the
        ' name terminator loadtagsfast looks for.
        load1string = sHexDecode(Hex(bytearray(offset)))
    End Function

    ''' <summary>
    ''' Requires bytearray to be loaded. It reads header values at offsets 16, 20 and 708, then
    ''' derives two offset corrections. classmagic is kept in secmagic and later turns pointers into
    ''' file offsets.
    ''' </summary>
    Private Function loadtagsfast()
        Dim current As Long
        Dim count As Long = 0
        Dim loseindex As Double = 0

        Dim check As String = "00"
        Dim checkHex As String = sHexDecode(check)
        Dim indexarraystart As Long
        indexarraystart = Load4Hex(16)
        Dim indextag As Long
        indextag = Load4Hex(708)
        Dim tagarraystart As Object
        tagarraystart = Load4Hex(16) + 32
        Dim trueoffset As Double
        trueoffset = Load4Hex(indexarraystart)
        Dim secondmagic As Object
        Dim meta As Object
        secondmagic = trueoffset - tagarraystart
        meta = Load4Hex(20) + indexarraystart
        Dim offsetclass As Object
        offsetclass = Load4Hex(indexarraystart + 8) - secondmagic
        Dim classmagic As Object
        classmagic = Load4Hex(offsetclass + 8) - meta
        secmagic = classmagic
        tagcount = Load4Hex(indexarraystart + 4)
        ' Skips tagcount records of 12 bytes each. With tagcount 5, the 16-byte tag records start
        ' at indexarraystart+92.
        RealTagOff = indexarraystart + 32 + tagcount * 12
        realtagcount = Load4Hex(indexarraystart + 24)
        endtagoFf = RealTagOff + realtagcount * 16
        ReDim TagTag(realtagcount - 1)
        ReDim TagID(realtagcount - 1)
        ReDim TagOffset(realtagcount - 1)
        ReDim TagMetaSize(realtagcount - 1)
        ReDim tagnames(realtagcount - 1)

        ' Each record holds a class at +0, an id at +4, a pointer at +8 and a size at +12. Names
        ' are read in sequence from indextag, and loseindex carries over between records. This
        ' pairs the i-th null-terminated name with the i-th record, terminator included.
        For current = RealTagOff To endtagoFf - 1 Step 16
            Dim buffer As String = "dont skip the fucking do until"
            ' The class bytes are read as a number and re-spelled through hex. Stored bytes 72 6E
            ' 63 73 become 0x73636E72, which decodes to "scnr".
            Dim tagclass As Object = sHexDecode(Hex(Load4Hex(current + 0)))
            Dim nametag As Object = Load4Hex(current + 8) - classmagic
            Dim metasize As Object = Load4Hex(current + 12)
            Dim id As Object = Load4Hex(current + 4)
            Dim sName As String = ""
            Do Until buffer = checkHex
                buffer = load1string(indextag + loseindex)
                sName = sName & buffer
                loseindex = loseindex + 1
            Loop

            TagTag(count) = tagclass
            TagID(count) = id
            tagnames(count) = sName
            TagOffset(count) = nametag
            TagMetaSize(count) = metasize
            sName = ""
            count = count + 1
        Next
    End Function

#End Region

    ''' <summary>
    ''' Each character becomes two uppercase hex digits, so "A" gives "41".
    ''' </summary>
    Private Function sHexEncode(ByRef sData As String) As String

        Dim sHex As String
        Dim loseindex As Short
        Dim sRes As String
        For loseindex = 1 To Len(sData)
            sHex = Hex$(Asc(Mid$(sData, loseindex, 1)))
            If Len(sHex) = 1 Then
                sHex = "0" & sHex
            End If

            sRes = sRes & sHex
        Next
        sHexEncode = sRes
    End Function

    ''' <summary>
    ''' Each pair of hex digits becomes one character, so "4142" gives "AB".
    ''' </summary>
    Private Function sHexDecode(ByRef sData As String) As String

        Dim sChar As String
        Dim loseindex As Short
        Dim sRes As String

        For loseindex = 1 To Len(sData) Step 2
            sChar = Chr(CInt("&H" & Mid$(sData, loseindex, 2)))
            sRes = sRes & sChar
        Next
        sHexDecode = sRes

    End Function

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        If open.ShowDialog = DialogResult.OK Then
            ReDim bytearray(FileLen(open.FileName) - 1)
            Dim binaryread As New IO.BinaryReader(New IO.FileStream(open.FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
            binaryread.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            bytearray = binaryread.ReadBytes(FileLen(open.FileName))
            loadtagsfast()
            ' The loop keeps the last "scnr" match. If no tag matches, position keeps its earlier
            ' value.
            For x As Long = 0 To realtagcount - 1
                If TagTag(x) = "scnr" Then
                    position = x
                End If
            Next
            ' The entry count sits at +256 in the chosen tag and a pointer at +260. Subtracting
            ' secmagic turns the pointer into the file offset pos, which every read and write of
            ' entries adds to.
            binaryread.BaseStream.Seek(TagOffset(position) + 256, IO.SeekOrigin.Begin)
            Dim irange As Object = binaryread.ReadInt32
            globalamount = irange
            binaryread.BaseStream.Seek(TagOffset(position) + 256 + 4, IO.SeekOrigin.Begin)
            pos = binaryread.ReadInt32 - secmagic
            combo1.Items.Clear()
            ' Indices 0 through irange - 1 are listed, one item for each entry of the block.
            For y As Long = 0 To irange - 1
                combo1.Items.Add(y)
            Next
            binaryread.BaseStream.Close()
            binaryread.Close()
        End If
    End Sub

    Private Sub combo1_TextChanged(sender As Object, e As EventArgs) Handles combo1.TextChanged
        ' A non-numeric selection raises an error that jumps to out, so the boxes keep their old
        ' values.
        On Error GoTo out
        If combo1.Text = "" Then Exit Sub
        Dim count As Long = combo1.Text * 52
        Dim binaryreader As New IO.BinaryReader(New IO.FileStream(open.FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
        binaryreader.BaseStream.Seek(pos + count + 0, IO.SeekOrigin.Begin)
        Dim sin1 As Object = binaryreader.ReadSingle
        binaryreader.BaseStream.Seek(pos + count + 4, IO.SeekOrigin.Begin)
        Dim sin2 As Object = binaryreader.ReadSingle
        binaryreader.BaseStream.Seek(pos + count + 8, IO.SeekOrigin.Begin)
        Dim sin3 As Object = binaryreader.ReadSingle
        binaryreader.BaseStream.Seek(pos + count + 12, IO.SeekOrigin.Begin)
        Dim sin4 As Object = binaryreader.ReadSingle
        TextBox1.Text = sin1
        TextBox2.Text = sin2
        TextBox3.Text = sin3
        TextBox4.Text = sin4
        binaryreader.BaseStream.Close()
        binaryreader.Close()
out:
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Writes the shown values back to the selected entry only.
        writey(combo1.Text)
    End Sub

    Private Sub ResignToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResignToolStripMenuItem.Click
        resignmap(open.FileName)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' globalamount is the entry count, matching the combo list.
        For x As Long = 0 To globalamount - 1
            ' Each call writes the same four boxed values, so every entry gets identical floats.
            writey(x)
        Next
    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Parses "AtoB" as an inclusive range. For "12to20", posis and revs are 3, Left takes 2
        ' characters ("12") and Right takes 6-3-1=2 characters ("20"). When the start exceeds the
        ' end, nothing is written.
        Dim instring As String = InputBox("From wat to wat? Example (0to10) without ()'s")
        Dim lastoneleft As Long
        Dim lastoneright As Long
        Dim posis As Long = InStr(instring, "to")
        Dim revs As Long = InStrRev(instring, "to")
        lastoneleft = Strings.Left(instring, posis - 1)
        lastoneright = Strings.Right(instring, Len(instring) - revs - 1)
        For x As Long = lastoneleft To lastoneright
            writey(x)
        Next
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
