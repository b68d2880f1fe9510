' Edits a binary map file in place through a form. Open reads the whole file into bytearray, and
' loadtagsfast parses its tag index into parallel arrays. The scnr tag's values at +288 and +292
' give the count of 144-byte entries (globalamount) and their file offset (pos, which is the
' stored pointer minus secmagic). Picking an index in Combo1 shows that entry's position, fourth
' value and tag reference, and Save writes them back at offsets 68 to 95 of the entry. Add chunks
' builds an edited 144-byte copy of the chosen entry, writes TextBox1 copies of it, patches the
' header and the scnr count and pointer, and then reloads everything. Every other action relies on
' the state Open sets, so a file must be opened first.
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Its FileName is the path every handler reopens, and it stays empty until a file is chosen.
    ''' </summary>
    Dim open As New OpenFileDialog
    ''' <summary>
    ''' These parallel arrays are indexed by tag number and filled by loadtagsfast with the ID, the
    ''' file offset of the tag's data, the size field, the four-character class and the name. Each
    ''' name keeps its terminating Chr(0).
    ''' </summary>
    Dim TagID() As Double
    Dim TagOffset() As Double
    Dim TagMetaSize() As Double
    Dim TagTag() As String
    Dim tagnames() As String
    ''' <summary>
    ''' RealTagOff is where the 16-byte index records begin, endtagoFf is one past the last of them,
    ''' and realtagcount is the number of records.
    ''' </summary>
    Dim RealTagOff As Long
    Dim endtagoFf As Long
    Dim tagcount As Long
    Dim realtagcount As Long
    Dim bytearray() As Byte
    ''' <summary>
    ''' Index of the scnr tag in the parallel arrays. When several exist, the last one wins.
    ''' </summary>
    Dim position As Long
    ''' <summary>
    ''' Offset that loadtagsfast computes and that is subtracted from pointers stored in the file to
    ''' turn them into file offsets.
    ''' </summary>
    Dim secmagic As Long
    Dim this As Long
    Dim that As Long
    ''' <summary>
    ''' File offset of entry 0 of the 144-byte entry block; entry k starts at pos + k * 144.
    ''' </summary>
    Dim pos As Long
    ''' <summary>
    ''' Number of entries in that block, read from scnr + 288.
    ''' </summary>
    Dim globalamount As Long
    ''' <summary>
    ''' 144-byte template entry that Put4Hex patches and that Add chunks writes out.
    ''' </summary>
    Dim newarray(143) As Byte
    Dim xtemp As String
    Dim ttext As String
    ''' <summary>
    ''' File offset of the scnr index record's size field (record start + 12), which the in-place
    ''' insert enlarges.
    ''' </summary>
    Dim sizetoedit As Long
    ''' <summary>
    ''' Number of consecutive bytes equal to 205 at the end of the file, as counted by checkcdcd.
    ''' </summary>
    Dim cdcd As Long
    ''' <summary>
    ''' Rebuilds the file at path from bytearray: first the leading offsetdec bytes, then amount - 1
    ''' copies of addme, then the rest of bytearray from offsetdec onward. It copies bytearray, the
    ''' copy taken at the last load, rather than the file, so bytearray must match the file when it
    ''' runs. bytes2 is the current file length.
    ''' </summary>
    Private Function addbytesfast(ByVal offsetdec As Long, ByVal addme As Byte, ByVal amount As Long, ByVal path As String)
        Dim i1 As Long
        Dim bytes2 As Long
        Dim bytes() As Byte
        Dim bytes3() As Byte
        bytes2 = FileLen(path)
        ReDim bytes(offsetdec - 1)
        ' bytes3 gets one element more than the loop fills, so its last element stays zero and is
        ' written too. With offsetdec 100 and amount 9, the file grows by 8 + 1 = 9 bytes.
        ReDim bytes3((bytes2 - offsetdec))

        For i1 = 0 To offsetdec - 1

            bytes(i1) = bytearray(i1)

        Next i1
        i1 = 0
        For i1 = (offsetdec) To bytes2 - 1

            bytes3(i1 - offsetdec) = bytearray(i1)

        Next i1
        i1 = 0

        ' OpenOrCreate does not truncate, but the rewritten content is longer than the old file
        ' and so covers all of it.
        Dim h As New System.IO.BinaryWriter(New FileStream(path, System.IO.FileMode.OpenOrCreate, FileAccess.Write, FileShare.ReadWrite))

        h.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
        h.Write(bytes)


        For i1 = 0 To amount - 2

            h.Write(addme)

        Next i1

        h.Write(bytes3)

        h.BaseStream.Close()
        h.Close()

    End Function
    ''' <summary>
    ''' Byte-swaps a hex string of up to 8 digits. It left-pads to 8 digits, reverses each of the
    ''' four two-digit pairs and appends them, then reverses the whole result. Example: "1A2B3C4D"
    ''' gives "A1B2C3D4", which reversed is "4D3C2B1A". Longer input keeps only its last 8 digits.
    ''' </summary>
    Private Function Endian(ByVal hexttext As String) As String
        Dim i1 As Long
        xtemp = Strings.Right("0000000" & hexttext, 8)
        ttext = ""
        For i1 = 1 To 4
            ttext = ttext & StrReverse(Strings.Right(Strings.Left(xtemp, i1 * 2), 2))
        Next
        Endian = StrReverse(ttext)
    End Function
    ''' <summary>
    ''' Writes the edited fields back into entry number amount, at pos + amount * 144. x, y, z and
    ''' the fourth value go as Singles at 68, 72, 76 and 80, and the tag ID goes at 92, the same
    ''' offsets Combo1_TextChanged reads. Any error, such as non-numeric text boxes, jumps to ender
    ''' and returns.
    ''' </summary>
    Private Function writey(ByVal amount As Long)
        Dim tagzz As Integer
        On Error GoTo ender
        ' Nothing is written when no entry index is chosen.
        If Combo1.Text = "" Then
            Exit Function
        End If
        Dim hf As Single
        Dim updownint As Long
        updownint = amount * 144
        Dim t1 As String
        Dim t2 As String
        Dim h As New System.IO.BinaryWriter(New FileStream(open.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Write, FileShare.ReadWrite))

        Dim hx As Single
        Dim hy As Single
        Dim hz As Single

        hx = TextBox5.Text
        hy = TextBox2.Text
        hz = TextBox3.Text
        hf = TextBox4.Text

        ' ComboBox1 items read "class - name", so the first four characters give the class and
        ' dropping the first seven gives the name.
        t1 = Strings.Left(Me.ComboBox1.SelectedItem, 4)
        t2 = Strings.Right(Me.ComboBox1.SelectedItem, Len(Me.ComboBox1.SelectedItem) - 7)

        ' The last tag matching both class and name supplies the ID. With no match, tagzz stays 0.
        For i As Long = 0 To realtagcount - 1
            If TagTag(i) = t1 AndAlso tagnames(i) = t2 Then
                tagzz = TagID(i)
            End If
        Next

        h.BaseStream.Seek(pos + updownint + 68, System.IO.SeekOrigin.Begin)
        h.Write(hx)
        h.BaseStream.Seek(pos + updownint + 72, System.IO.SeekOrigin.Begin)
        h.Write(hy)
        h.BaseStream.Seek(pos + updownint + 76, System.IO.SeekOrigin.Begin)
        h.Write(hz)
        h.BaseStream.Seek(pos + updownint + 80, System.IO.SeekOrigin.Begin)
        h.Write(hf)

        h.BaseStream.Seek(pos + updownint + 88, System.IO.SeekOrigin.Begin)
        ' The four tag characters land at 88..91, where Combo1_TextChanged reads them.
        h.Write(StrReverse(t1).ToCharArray())

        h.BaseStream.Seek(pos + updownint + 92, System.IO.SeekOrigin.Begin)
        ' tagzz is an Integer, so exactly four bytes are written.
        h.Write(tagzz)

        h.BaseStream.Close()
        h.Close()
ender:
        Exit Function

    End Function

    ''' <summary>
    ''' Shows the entry chosen in Combo1. It reads the three position Singles, the fourth Single,
    ''' the four class characters and the tag ID from the offsets writey uses, then selects the
    ''' matching ComboBox1 item and fills the text boxes. Any error, including non-numeric text in
    ''' Combo1, jumps to ender.
    ''' </summary>
    Private Sub Combo1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.TextChanged
        On Error GoTo ender
        If Combo1.Text = "" Then
            Exit Sub
        End If
        Dim updownint As Long
        Dim i1 As Long

        updownint = Combo1.Text * 144
        Dim h As New System.IO.BinaryReader(New FileStream(open.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))
        Dim ppx As Object
        Dim ppy As Object
        Dim ppz As Object
        Dim taltano As Object
        Dim tag As Object
        Dim ttag As Object
        h.BaseStream.Seek(pos + updownint + 68, System.IO.SeekOrigin.Begin)
        ppx = h.ReadSingle
        h.BaseStream.Seek(pos + updownint + 72, System.IO.SeekOrigin.Begin)
        ppy = h.ReadSingle
        h.BaseStream.Seek(pos + updownint + 76, System.IO.SeekOrigin.Begin)
        ppz = h.ReadSingle
        h.BaseStream.Seek(pos + updownint + 80, System.IO.SeekOrigin.Begin)
        taltano = h.ReadSingle

        h.BaseStream.Seek(pos + updownint + 88, System.IO.SeekOrigin.Begin)
        ' The class characters are stored back to front, so reversing them gives the class as
        ' listed, for example "itmc".
        ttag = StrReverse(New String(h.ReadChars(4)))

        h.BaseStream.Seek(pos + updownint + 92, System.IO.SeekOrigin.Begin)
        tag = h.ReadInt32

        ' The first tag whose ID equals the stored ID ends the search. ComboBox1 is set only when
        ' the stored class is itmc or vehc, and the item text pairs the stored class with that
        ' tag's name.
        For i1 = 0 To realtagcount - 1
            If tag = TagID(i1) Then
                If ttag = "itmc" Then
                    Me.ComboBox1.SelectedItem = "itmc - " & tagnames(i1)
                End If
                If ttag = "vehc" Then
                    Me.ComboBox1.SelectedItem = "vehc - " & tagnames(i1)
                End If

                Exit For
            End If
        Next

        TextBox5.Text = ppx
        TextBox2.Text = ppy
        TextBox3.Text = ppz
        TextBox4.Text = taltano

        h.BaseStream.Close()
        h.Close()
ender:
        Exit Sub

    End Sub
    ''' <summary>
    ''' Left-pads a hex string to 8 digits and writes its four pairs, in string order, as bytes at
    ''' newarray(tLoc) through newarray(tLoc + 3). Fed with Endian's output, this stores the value
    ''' little-endian: &amp;H12345678 becomes "78563412" and then the bytes 78 56 34 12.
    ''' </summary>
    Public Function Put4Hex(ByVal HexString As String, ByVal tLoc As Long)
        HexString = Strings.Right("00000000" & HexString, 8)
        newarray(tLoc + 0) = HexToDec(Strings.Right(Strings.Left(HexString, 2), 2))
        newarray(tLoc + 1) = HexToDec(Strings.Right(Strings.Left(HexString, 4), 2))
        newarray(tLoc + 2) = HexToDec(Strings.Right(Strings.Left(HexString, 6), 2))
        newarray(tLoc + 3) = HexToDec(Strings.Right(Strings.Left(HexString, 8), 2))
    End Function
    ''' <summary>
    ''' Parses hex digits through Val with the &amp;H prefix.
    ''' </summary>
    Private Function HexToDec(ByVal HexStr As String) As Double
        HexToDec = Val("&H" + HexStr)
    End Function
    ''' <summary>
    ''' Adds TextBox1 new entries modelled on the entry chosen in Combo1, using one of two layouts
    ''' picked by the radio buttons, then reloads the file. Under On Error Resume Next a failing
    ''' step is skipped while the rest still run, so a failure can leave the file partly changed.
    ''' </summary>
    Private Sub AddChunksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddChunksToolStripMenuItem.Click
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        On Error Resume Next
        Dim iamount As Object
        Dim chr As Object
        Dim i As Long
        Dim amt As Int32

        If RadioButton2.Checked = True Then
            ' cdcd is needed below to move the trailing run of 205 bytes.
            checkcdcd(open.FileName)

            Dim neworig() As Byte
            Dim amty As Int32
            ' neworig will hold all globalamount existing entries, 144 bytes each.
            ReDim neworig(globalamount * 144 - 1)
            amty = FileLen(open.FileName)
            Dim ohx As Long
            ohx = Combo1.Text * 144
            Dim teh As New System.IO.BinaryReader(New FileStream(open.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))
            Dim h As New System.IO.BinaryWriter(New FileStream(open.FileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write, FileShare.ReadWrite))
            ' The .tmp file is a scratch buffer. The four Singles are written through h3 and read
            ' back through h2 as Int32, which yields their raw bit patterns for Hex.
            Dim h3 As New System.IO.BinaryWriter(New FileStream(open.FileName & ".tmp", System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write, FileShare.ReadWrite))
            Dim h2 As New System.IO.BinaryReader(New FileStream(open.FileName & ".tmp", System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))

            Dim tehh As New System.IO.BinaryReader(New FileStream(open.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))


            tehh.BaseStream.Seek(pos + ohx, System.IO.SeekOrigin.Begin)
            ReDim newarray(143)
            ' Starting from a byte copy of the chosen entry lets every field not patched below
            ' keep its value.
            newarray = tehh.ReadBytes(144)
            'Load Vehc Information Into NewArray()
            Dim ppx As Object
            Dim ppy As Object
            Dim ppz As Object
            Dim taltano As Object

            Dim hx As Single
            Dim hy As Single
            Dim hz As Single
            Dim hf As Single

            hx = TextBox5.Text
            hy = TextBox2.Text
            hz = TextBox3.Text
            hf = TextBox4.Text

            h3.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            h3.Write(CType(hx, Single))
            h3.Write(CType(hy, Single))
            h3.Write(CType(hz, Single))
            h3.Write(CType(hf, Single))


            h3.BaseStream.Close()
            h3.Close()

            h2.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            ppx = h2.ReadInt32

            h2.BaseStream.Seek(4, System.IO.SeekOrigin.Begin)
            ppy = h2.ReadInt32

            h2.BaseStream.Seek(8, System.IO.SeekOrigin.Begin)
            ppz = h2.ReadInt32

            h2.BaseStream.Seek(12, System.IO.SeekOrigin.Begin)
            taltano = h2.ReadInt32

            ' Each bit pattern goes through Hex, Endian and Put4Hex, so it lands little-endian at
            ' the same offsets writey uses.
            Put4Hex(Endian(Hex(ppx)), 68)
            Put4Hex(Endian(Hex(ppy)), 72)
            Put4Hex(Endian(Hex(ppz)), 76)
            Put4Hex(Endian(Hex(taltano)), 80)

            Dim t1 As String
            Dim t2 As String
            Dim tagzz As Long
            t1 = Strings.Left(Me.ComboBox1.SelectedItem, 4)
            t2 = Strings.Right(Me.ComboBox1.SelectedItem, Len(Me.ComboBox1.SelectedItem) - 7)

            For i = 0 To realtagcount - 1
                If TagTag(i) = t1 Then
                    If tagnames(i) = t2 Then
                        tagzz = TagID(i)
                    End If
                End If

            Next

            ' The class is hex-encoded and byte-swapped, so its characters are stored back to
            ' front, which Combo1_TextChanged undoes with StrReverse.
            Put4Hex(Endian(sHexEncode(t1)), 88)
            Put4Hex(Endian(Hex(tagzz)), 92)

            h.BaseStream.Flush()

            teh.BaseStream.Seek(pos, System.IO.SeekOrigin.Begin)
            ReDim neworig(globalamount * 144 - 1)
            ' The existing block is copied so it can be rewritten at the old end of the file.
            neworig = teh.ReadBytes(144 * (globalamount))
            Dim start As Long
            ' start is the new end of the file, 65536 bytes past the old one.
            start = FileLen(open.FileName) + 65536

            Dim npath As String
            npath = open.FileName
            ' The trailing run of cdcd bytes equal to 205 is overwritten with zeros, and then a
            ' run of the same length is written so that it ends at start. With a 100000-byte file
            ' and cdcd 2048, the run moves from 97952 to 163488.
            h.BaseStream.Seek(amty - cdcd, System.IO.SeekOrigin.Begin)

            Dim s As Long
            Dim retf As Byte
            retf = 0
            For s = 0 To cdcd - 1
                h.Write(retf)
            Next

            'Part 1, Fill Empty Data Before the map with x0000 "00" as a byte. If you don't do this, the server crashes on startup.

            h.BaseStream.Seek(start - cdcd, System.IO.SeekOrigin.Begin)

            Dim retz As Byte
            retz = 205
            For s = 0 To cdcd - 1
                h.Write(retz)
            Next

            'Part2:ITMC Tags [To Edit] At The Current Map's End 
            h.BaseStream.Seek(amty, System.IO.SeekOrigin.Begin)
            ' The copied existing entries and then the new ones are written from the old end of
            ' the file. With globalamount 10 and 2 new entries, that is 1728 bytes starting at
            ' amty.
            h.Write(neworig)

            For i = 0 To TextBox1.Text - 1
                h.Write(newarray)
            Next

            'Part3, Tag Data From Start Of Map/End
            teh.BaseStream.Seek(24, System.IO.SeekOrigin.Begin)
            Dim findme As Int32
            findme = teh.ReadInt32
            findme = findme + 65536
            h.BaseStream.Seek(24, System.IO.SeekOrigin.Begin)
            h.Write(findme)
            teh.BaseStream.Seek(28, System.IO.SeekOrigin.Begin)
            Dim findme2 As Int32
            findme2 = teh.ReadInt32
            findme2 = findme2 + 65536
            h.BaseStream.Seek(28, System.IO.SeekOrigin.Begin)
            h.Write(findme2)

            Dim t3 As Int32
            ' Header offset 8 receives the new file length, amty + 65536.
            t3 = amty + 65536
            h.BaseStream.Seek(8, System.IO.SeekOrigin.Begin)
            h.Write(t3)

            ' teh still sees the count the file held before this handler, because h has not yet
            ' written there.
            teh.BaseStream.Seek(TagOffset(position) + 288, System.IO.SeekOrigin.Begin)
            Dim iamtn As Int32

            iamtn = teh.ReadInt32

            iamtn = iamtn + TextBox1.Text

            'Part 4,  ITMC Amount (Plus The RAW From The Scnr's (*) Chunks)
            'This must be done last.

            h.BaseStream.Seek(TagOffset(position) + 288, System.IO.SeekOrigin.Begin)
            h.Write(iamtn)

            h.BaseStream.Seek(TagOffset(position) + 292, System.IO.SeekOrigin.Begin)
            Dim blah3 As Int32
            ' The pointer at scnr + 292 becomes amty + secmagic, so on reload pos = pointer -
            ' secmagic = amty, the start of the relocated block.
            blah3 = amty + secmagic
            h.Write(blah3)

            h.BaseStream.Close()
            h.Close()
            tehh.BaseStream.Close()
            tehh.Close()
            teh.BaseStream.Close()
            teh.Close()
            h2.BaseStream.Close()
            h2.Close()
            Kill(open.FileName & ".tmp")
            'Vehc's sorted and it should work
            MsgBox("Done", MsgBoxStyle.OkOnly, "Done")


        End If
        ' In this layout the new entries go right after the existing block instead of at the file
        ' end.
        If RadioButton1.Checked = True Then
            Dim amty2 As Int32
            amty2 = FileLen(open.FileName)
            Dim ohx2 As Long
            ohx2 = Combo1.Text * 144
            Dim teh As New System.IO.BinaryReader(New FileStream(open.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))

            Dim h As New System.IO.BinaryWriter(New FileStream(open.FileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write, FileShare.ReadWrite))
            Dim h3 As New System.IO.BinaryWriter(New FileStream(open.FileName & ".tmp", System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write, FileShare.ReadWrite))
            Dim h2 As New System.IO.BinaryReader(New FileStream(open.FileName & ".tmp", System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))
            Dim tehh As New System.IO.BinaryReader(New FileStream(open.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))


            tehh.BaseStream.Seek(pos + ohx2, System.IO.SeekOrigin.Begin)
            ReDim newarray(143)
            newarray = tehh.ReadBytes(144)
            'Load Vehc Information Into NewArray()
            Dim ppx As Object
            Dim ppy As Object
            Dim ppz As Object
            Dim taltano As Object

            Dim hx As Single
            Dim hy As Single
            Dim hz As Single
            Dim hf As Single

            hx = TextBox5.Text
            hy = TextBox2.Text
            hz = TextBox3.Text
            hf = TextBox4.Text

            h3.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            h3.Write(CType(hx, Single))
            h3.Write(CType(hy, Single))
            h3.Write(CType(hz, Single))
            h3.Write(CType(hf, Single))


            h3.BaseStream.Close()
            h3.Close()

            h2.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            ppx = h2.ReadInt32

            h2.BaseStream.Seek(4, System.IO.SeekOrigin.Begin)
            ppy = h2.ReadInt32

            h2.BaseStream.Seek(8, System.IO.SeekOrigin.Begin)
            ppz = h2.ReadInt32

            h2.BaseStream.Seek(12, System.IO.SeekOrigin.Begin)
            taltano = h2.ReadInt32

            Put4Hex(Endian(Hex(ppx)), 68)
            Put4Hex(Endian(Hex(ppy)), 72)
            Put4Hex(Endian(Hex(ppz)), 76)
            Put4Hex(Endian(Hex(taltano)), 80)

            Dim t1 As String
            Dim t2 As String
            Dim tagzz As Long
            t1 = Strings.Left(Me.ComboBox1.SelectedItem, 4)
            t2 = Strings.Right(Me.ComboBox1.SelectedItem, Len(Me.ComboBox1.SelectedItem) - 7)

            For i = 0 To realtagcount - 1
                If TagTag(i) = t1 Then
                    If tagnames(i) = t2 Then
                        tagzz = TagID(i)
                    End If
                End If

            Next

            Put4Hex(Endian(sHexEncode(t1)), 88)
            Put4Hex(Endian(Hex(tagzz)), 92)

            ' addbytesfast inserts bytes at the end of the existing block, growing the file by 9
            ' bytes as traced there.
            addbytesfast((pos + (globalamount * 144)), 144 * TextBox1.Text, 9, open.FileName)

            ' The new copies are then written starting at the end of the existing block.
            h.BaseStream.Seek(pos + (globalamount * 144), System.IO.SeekOrigin.Begin)

            'Part 2,  ITMC Tags At The Current Map's End
            For i = 0 To TextBox1.Text - 1
                h.Write(newarray)

            Next

            Dim thish As Int32
            ' The scnr record's size field grows by pos + globalamount * 144, the end offset of
            ' the existing block.
            teh.BaseStream.Seek(sizetoedit, System.IO.SeekOrigin.Begin)
            thish = teh.ReadInt32 + pos + (globalamount * 144)
            'Part 3,  Tag Data From Start Of Map/End

            h.BaseStream.Seek(sizetoedit, System.IO.SeekOrigin.Begin)
            h.Write(thish)

            Dim t3 As Int32
            ' Header offset 8 gets the old length plus the new and existing entries. With amty2
            ' 200000, 2 new entries and 10 existing ones, that is 200000 + 288 + 1440 = 201728.
            t3 = amty2 + (TextBox1.Text * 144) + (globalamount * 144)
            h.BaseStream.Seek(8, System.IO.SeekOrigin.Begin)
            h.Write(t3)

            teh.BaseStream.Seek(TagOffset(position) + 288, System.IO.SeekOrigin.Begin)
            Dim iamtn As Int32

            iamtn = teh.ReadInt32

            iamtn = iamtn + TextBox1.Text

            'Part 4,  ITMC Amount (Plus The RAW Chunks)
            'This must be done last.

            h.BaseStream.Seek(TagOffset(position) + 288, System.IO.SeekOrigin.Begin)
            h.Write(iamtn)

            h.BaseStream.Seek(TagOffset(position) + 292, System.IO.SeekOrigin.Begin)
            Dim blah3 As Int32
            ' The pointer is set to amty2 + secmagic, the same as in the other branch.
            blah3 = amty2 + secmagic
            h.Write(blah3)

            h.BaseStream.Close()
            h.Close()
            tehh.BaseStream.Close()
            tehh.Close()
            teh.BaseStream.Close()
            teh.Close()
            h2.BaseStream.Close()
            h2.Close()
            Kill(open.FileName & ".tmp")
            'Vehc's sorted and it should work
            MsgBox("Done", MsgBoxStyle.OkOnly, "Done")

        End If

        ' Reloads the file in the same way as OpenToolStripMenuItem_Click, so that bytearray, the
        ' tag tables, pos, globalamount and both lists reflect the changed file.
        ReDim bytearray(FileLen(open.FileName) - 1)
        Dim tag As Object
        Dim h4 As New System.IO.BinaryReader(New FileStream(open.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))
        h4.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
        bytearray = h4.ReadBytes(FileLen(open.FileName))
        loadtagsfast()
        ComboBox1.Items.Clear()
        For i = 0 To realtagcount - 1
            If TagTag(i) = "scnr" Then
                position = i
            End If
            If TagTag(i) = "itmc" Then
                ComboBox1.Items.Add("itmc - " & tagnames(i))
            End If
            If TagTag(i) = "vehc" Then
                ComboBox1.Items.Add("vehc - " & tagnames(i))
            End If
        Next
        h4.BaseStream.Seek(TagOffset(position) + 288, System.IO.SeekOrigin.Begin)
        tag = h4.ReadInt32
        globalamount = tag
        h4.BaseStream.Seek(TagOffset(position) + 288 + 4, System.IO.SeekOrigin.Begin)
        pos = h4.ReadInt32 - secmagic
        Me.Combo1.Items.Clear()
        For i = 0 To tag - 1
            Me.Combo1.Items.Add(i)
        Next
        h4.BaseStream.Close()
        h4.Close()

    End Sub

    Private Sub SaveCurrentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentToolStripMenuItem.Click
        ' Saves the fields of the entry whose index is shown in Combo1.
        writey(CLng(Combo1.Text))
    End Sub

    Private Sub ResignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResignToolStripMenuItem.Click
        If open.FileName = "" Then
            Exit Sub
        End If
        resignmap(open.FileName)
    End Sub

    ''' <summary>
    ''' Recomputes the checksum as the XOR of each little-endian 32-bit word from offset 2048
    ''' through the last whole word, and stores it at offset 720. With a 2056-byte file the loop
    ''' reads the words at 2048 and 2052. Up to three trailing bytes that don't fill a word are left
    ''' out.
    ''' </summary>
    Private Sub resignmap(ByVal path As String)
        Dim krd As System.IO.BinaryReader
        krd = New System.IO.BinaryReader(New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
        Dim cush2 As System.IO.BinaryWriter
        Dim sig As Integer
        cush2 = New System.IO.BinaryWriter(New FileStream(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite))
        sig = 0
        krd.BaseStream.Seek(2048, SeekOrigin.Begin)
        For z3 As Integer = 2048 To krd.BaseStream.Length - 4 Step 4
            sig = sig Xor krd.ReadInt32
        Next

        cush2.BaseStream.Seek(720, SeekOrigin.Begin)
        cush2.Write(sig)
        krd.BaseStream.Close()
        cush2.BaseStream.Close()
        krd.Close()
        cush2.Close()
        MessageBox.Show("Done. New signature is " & Hex(sig))
    End Sub

    ''' <summary>
    ''' Reads a little-endian 32-bit value from bytearray. Each byte becomes two hex digits, and the
    ''' pairs are joined highest byte first before parsing. For example, bytes 10 00 00 00 give
    ''' "00000010", which is 16.
    ''' </summary>
    Private Function Load4Hex(ByRef offset As Double) As Double
        Dim byte1 As Object
        Dim byte2 As Object
        Dim byte3 As Object
        Dim byte4 As Object
        Dim Result As Object
        byte1 = Hex(bytearray(offset + 0))
        byte2 = Hex(bytearray(offset + 1))
        byte3 = Hex(bytearray(offset + 2))
        byte4 = Hex(bytearray(offset + 3))

        If Len(byte1) = 1 Then
            byte1 = "0" & byte1
        End If

        If Len(byte2) = 1 Then
            byte2 = "0" & byte2
        End If

        If Len(byte3) = 1 Then
            byte3 = "0" & byte3
        End If

        If Len(byte4) = 1 Then
            byte4 = "0" & byte4
        End If

        Result = byte4 + byte3 + byte2 + byte1
        Load4Hex = HexToDec(Result)
    End Function
    ''' <summary>
    ''' Turns one byte of bytearray into one character. Byte 0 gives "0", which sHexDecode still
    ''' turns into Chr(0).
    ''' </summary>
    Private Function load1string(ByVal offset As Long) As String
        load1string = sHexDecode(Hex(bytearray(offset)))
    End Function
    ''' <summary>
    ''' Parses the tag index, located by the value at offset 16, and the name strings, which start
    ''' at the value at offset 708. tagcount 12-byte records at ITMCOffset + 32 are skipped. The
    ''' realtagcount records that follow are 16 bytes each: class at +0, ID at +4, pointer at +8
    ''' (minus secmagic gives TagOffset) and size at +12.
    ''' </summary>
    Private Function loadtagsfast()
        Dim ITMCOffset As Long
        Dim vOFfset As Object
        Dim m As Long
        Dim [cchar] As String
        Dim tagname As String
        Dim GlobalOffset As Double
        m = 0
        GlobalOffset = 0
        Dim that As Long
        [cchar] = "00"
        Dim cchar2 As String
        ' cchar2 is Chr(0), the terminator of each name.
        cchar2 = sHexDecode([cchar])
        ITMCOffset = Load4Hex(16)
        that = Load4Hex(708)

        vOFfset = Load4Hex(16) + 32

        Dim nez As Object
        Dim nez2 As Object
        nez = Load4Hex(ITMCOffset) - vOFfset
        Dim itmc2 As Object
        'Math Is Done. Search Starts Here. Also CAREFUL! The ITMC RawTag Needs To Be OVERWRITTEN.
        itmc2 = Load4Hex(20) + ITMCOffset
        Dim thebytes1 As Object

        nez2 = Load4Hex(ITMCOffset + 8) - nez
        ' secmagic is the value at nez2 + 8 minus itmc2, and every stored pointer is later reduced
        ' by it.
        thebytes1 = Load4Hex(nez2 + 8) - itmc2
        secmagic = thebytes1
        tagcount = Load4Hex(ITMCOffset + 4)
        ' With tagcount 5 and ITMCOffset 1000, the records begin at 1000 + 32 + 60 = 1092.
        RealTagOff = ITMCOffset + 32 + (tagcount * 12)
        realtagcount = Load4Hex(ITMCOffset + 24)
        endtagoFf = RealTagOff + (realtagcount * 16)
        ReDim TagTag(realtagcount - 1)
        ReDim TagID(realtagcount - 1)
        ReDim TagOffset(realtagcount - 1)
        ReDim TagMetaSize(realtagcount - 1)
        ReDim tagnames(realtagcount - 1)
        Dim ctag As String
        Dim blah As Object
        Dim blah2 As Object
        Dim blah4 As Object
        Dim tagnamec As Object
        For l As Long = RealTagOff To endtagoFf - 1 Step 16
            ' ctag must differ from the terminator so that the Do Until, which tests first, reads
            ' the next name.
            ctag = "dont skip the fucking do until"
            ' The class is read as a little-endian value, so its decoded characters come out
            ' reversed from file order.
            blah = sHexDecode(Hex(Load4Hex(l + 0)))
            blah2 = Load4Hex(l + 8) - thebytes1
            blah4 = Load4Hex(l + 12)
            tagnamec = Load4Hex(l + 4)
            ' sizetoedit ends up pointing into the last scnr record.
            If blah = "scnr" Then
                sizetoedit = l + 12
            End If
            tagname = ""
            ' The terminator is appended before the test, so each name keeps a trailing Chr(0).
            ' GlobalOffset carries on across records, so the k-th name pairs with the k-th record.
            Do Until ctag = cchar2
                ctag = load1string(that + GlobalOffset)
                tagname = tagname & ctag
                GlobalOffset = GlobalOffset + 1
            Loop
            TagTag(m) = blah
            TagID(m) = tagnamec
            tagnames(m) = tagname
            TagOffset(m) = blah2
            TagMetaSize(m) = blah4
            tagname = ""
            m = m + 1
        Next l
    End Function
    ''' <summary>
    ''' Used to turn the four-character class into eight hex digits for Put4Hex.
    ''' </summary>
    Private Function sHexEncode(ByRef sData As String) As String

        'Purpose   : Converts ANSI string to Hex
        'Inputs    : sData
        'Outputs   : Returns converted string
        'Objective : This function will convert a readable string to a 2 digit
        '          : hexadecimal string.

        Dim i As Short
        Dim sThis As String
        Dim sHex As String

        ' Every character in sData requires looping
        For i = 1 To Len(sData)
            sThis = Hex(Asc(Mid(sData, i, 1)))

            ' Hex returns only significant values, so add
            ' a leading zero for any values less than 16.

            If Len(sThis) = 1 Then sThis = "0" & sThis

            sHex = sHex & sThis
        Next i

        sHexEncode = sHex

    End Function
    ''' <summary>
    ''' An odd-length input ends with a one-digit pair, which still parses, and load1string relies
    ''' on this.
    ''' </summary>
    Private Function sHexDecode(ByRef sData As String) As String

        'Purpose   : Converts Hex to ANSI string
        'Inputs    : Hex string
        'Outputs   : Returns converted string
        'Objective : This function will convert a hexadecimal string to a
        '          : readable string.

        Dim i As Short
        Dim sThis As String
        Dim sText As String

        ' 2 digits of sData become 1 when Chr is used, so loop
        ' stepping 2 digits at a time

        For i = 1 To Len(sData) Step 2
            sThis = Chr(CInt("&H" & Mid(sData, i, 2)))
            sText = sText & sThis
        Next i

        sHexDecode = sText

    End Function
    ''' <summary>
    ''' Counts, from the last byte backwards, how many bytes in a row equal 205, stopping at the
    ''' first byte that does not. A file ending in 07 followed by three 205 bytes gives cdcd 3.
    ''' </summary>
    Private Function checkcdcd(ByVal path As String)
        Dim stepback As Long
        Dim cc As New System.IO.BinaryReader(New FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))
        Dim nofound As Boolean
        Dim gc As Long
        Dim ouse As Byte
        nofound = False
        ouse = 0
        cdcd = 0

        gc = FileLen(path) - 1
        While (nofound = False)


            cc.BaseStream.Seek(gc - stepback, SeekOrigin.Begin)
            ouse = cc.ReadByte
            If ouse = 205 Then
                cdcd = cdcd + 1
            End If
            If ouse <> 205 Then
                nofound = True
            End If

            stepback = stepback + 1
        End While
    End Function
    ''' <summary>
    ''' Loads the chosen file. bytearray takes the whole file, loadtagsfast parses the index, and
    ''' ComboBox1 lists the itmc and vehc tags. The scnr tag's values at +288 and +292 then set
    ''' globalamount and pos.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If open.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ReDim bytearray(FileLen(open.FileName) - 1)
            Dim tag As Object
            Dim i As Long
            Dim h As New System.IO.BinaryReader(New FileStream(open.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite))
            h.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            bytearray = h.ReadBytes(FileLen(open.FileName))
            loadtagsfast()
            ComboBox1.Items.Clear()
            For i = 0 To realtagcount - 1
                If TagTag(i) = "scnr" Then
                    position = i
                End If
                If TagTag(i) = "itmc" Then
                    ComboBox1.Items.Add("itmc - " & tagnames(i))
                End If
                If TagTag(i) = "vehc" Then
                    ComboBox1.Items.Add("vehc - " & tagnames(i))
                End If
            Next
            h.BaseStream.Seek(TagOffset(position) + 288, System.IO.SeekOrigin.Begin)
            tag = h.ReadInt32
            globalamount = tag
            h.BaseStream.Seek(TagOffset(position) + 288 + 4, System.IO.SeekOrigin.Begin)
            ' The stored pointer minus secmagic gives the file offset of the entry block.
            pos = h.ReadInt32 - secmagic
            Me.Combo1.Items.Clear()
            ' Indices are listed from 0 through the count - 1.
            For i = 0 To tag - 1
                Me.Combo1.Items.Add(i)
            Next
            h.BaseStream.Close()
            h.Close()
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Shows the About form.
        Form2.Show()
    End Sub

End Class
