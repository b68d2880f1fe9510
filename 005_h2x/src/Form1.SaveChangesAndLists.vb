Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim temp As Int32
        ' metasize.Text must convert to an Int32, or the assignment throws before anything is
        ' written.
        temp = metasize.Text
        Dim mapFile As FileStream
        mapFile = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
        Dim rd As BinaryWriter
        rd = New BinaryWriter(mapFile)
        ' Tag entries are 16 bytes, with the size at byte 12. For SelectedTag 3, the size sits at
        ' TagsOffset + 60.
        rd.Seek(map.TagsOffset + (map.SelectedTag * 16) + 12, SeekOrigin.Begin)
        rd.Write(temp)
        Dim wr As New StreamWriter(mapFile)
        wr.BaseStream.Seek((map.TagsOffset + (map.SelectedTag * 16)), SeekOrigin.Begin)
        Dim temp2 As String
        ' The type code is stored in the file with its characters reversed.
        temp2 = StrReverse(tagtypes.SelectedItem)
        wr.Write(temp2)
        wr.Close()
        mapFile.Close()
        ' Closing a StreamWriter also closes its stream, so each later write opens a new
        ' FileStream.
        mapFile = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
        Dim up As New StreamWriter(mapFile)
        up.BaseStream.Seek(my.NameOffset(map.SelectedTag), SeekOrigin.Begin)
        Dim temp3 As String
        temp3 = Trim(metaname.Text)
        up.Write(temp3)
        up.Close()
        mapFile = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
        Dim his As BinaryWriter
        his = New BinaryWriter(mapFile)
        Dim temp4 As Object
        his.BaseStream.Seek((my.NameOffset(map.SelectedTag)) + Len(temp3), SeekOrigin.Begin)
        ' The loop runs MaxLength - Len + 1 times. For MaxLength 32 and a 10-character name, it
        ' writes 23 zeros, ending at NameOffset + 32.
        For temp4 = 0 To metaname.MaxLength - Len(temp3)
            his.BaseStream.WriteByte(0)
        Next
        his.Close()
        rd.Close()
        mapFile.Close()
        ' Open is true only for the programmatic click that reloads the map.
        map.Open = True
        Open.PerformClick()
        map.Open = False

    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click

        ListView1.Focus()
        If (ListView1.SelectedItems.Count - 1) < 0 Then
        Else

            If prog.ShowLoneID = True Or prog.ShowDepend = True Then
                Dim META As Object
                Dim named As Object
                ' Rows read "type - name", so the type is the first 4 characters and the name
                ' starts at character 8. "abcd - xyz" gives "abcd" and "xyz".
                META = Mid(ListView1.SelectedItems.Item(0).Text, 1, 4)
                named = Mid(ListView1.SelectedItems.Item(0).Text, 8, (Len(ListView1.SelectedItems.Item(0).SubItems(0).Text)))
                If tagtypes2.FindString(META) <> (-1) Then tagtypes2.SelectedIndex = tagtypes2.FindString(META)
                If names.FindString(named) <> (-1) Then names.SelectedIndex = names.FindString(named)
            End If

        End If

    End Sub

    Private Sub swap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swap.Click
        Dim select1 As ListView.SelectedIndexCollection
        select1 = New ListView.SelectedIndexCollection(ListView1)
        Dim chart As Object
        ' The row index chart also indexes dep.Location and lone.Location, so the list rows must
        ' stay in the same order as those arrays.
        For chart = 0 To ListView1.Items.Count - 1
            ListView1.Focus()
            If ListView1.Items.Item(chart).Selected = True Then
                If prog.ShowItems = True Then
                    Dim tw As Object
                    Dim dash As Object
                    Dim here As Object
                    Dim ms As Object
                    Dim file As FileStream
                    Dim off As Object
                    Dim far As BinaryWriter
                    tw = ListView1.Items(chart).Text
                    dash = ListView1.Items(chart).Text.LastIndexOf("-")
                    ' LastIndexOf is 0-based and Mid is 1-based, so dash + 3 skips the "- "
                    ' separator. For "1A - name - 40", dash is 10 and the text taken is "40". Mid
                    ' stops at the end of the string, so the long length does no harm.
                    here = Mid(tw, dash + 3, Len(tw) - dash + 3)
                    off = Convert.ToInt64(here, 10)

                    ms = ListView1.Items(chart).Text.IndexOf("-")
                    Dim intData As Int16
                    Dim nullData As Int32
                    Dim NullBytes As Byte = 0
                    Dim itemsize As Byte

                    file = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
                    far = New BinaryWriter(file)
                    far.Seek(my.Offset(map.SelectedTag) + off, SeekOrigin.Begin)
                    If names.Items.Item(names.SelectedIndex) = "Nulled Out" Then
                        nullData = 0
                        ' A 4-byte zero clears the index, the zero byte and the length together.
                        far.Write(nullData)
                        ListView1.Items.Item(chart).Text = (Hex(nullData) & " - " & names.SelectedItem & " - " & Trim(Str(off)))
                    Else

                        ' The names list starts at item 1, so combo index i stands for item i + 1.
                        ' "Nulled Out" is the extra last entry.
                        intData = names.SelectedIndex + 1
                        ' it_Click lists a record only when this length equals the item name's
                        ' length. A length over 255 overflows the Byte and throws.
                        itemsize = Len(names.SelectedItem)
                        ' This layout matches the reader in it_Click: an Int16 item index, a zero
                        ' byte, then a byte holding the name length.
                        far.Write(intData)
                        far.Write(NullBytes)
                        far.Write(itemsize)
                        ListView1.Items.Item(chart).Text = (Hex(intData) & " - " & names.SelectedItem & " - " & Trim(Str(off)))
                    End If
                    far.Close()
                    file.Close()
                Else
                    Dim mapFile As FileStream
                    mapFile = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
                    Dim website As BinaryWriter
                    website = New BinaryWriter(mapFile)

                    If prog.ShowDepend = True Then

                        Dim chart2 As Object

                        If names.SelectedItem = "Nulled Out" Then
                            website.BaseStream.Seek(my.Offset(map.SelectedTag) + dep.Location(chart), SeekOrigin.Begin)
                            ' The literal -1 is an Int32, so all four bytes become FF.
                            website.Write(-1)

                        Else

                            For chart2 = 0 To map.FileCount - 1
                                ' Both name and type must match, because the same name can appear
                                ' under several types. The first match wins, and with no match the
                                ' ident is left unchanged.
                                If (my.Name(chart2) = names.SelectedItem) And (my.TagType(chart2) = tagtypes2.SelectedItem) Then
                                    website.BaseStream.Seek(my.Offset(map.SelectedTag) + dep.Location(chart), SeekOrigin.Begin)
                                    website.Write(my.Ident(chart2))
                                    Exit For
                                End If

                            Next chart2


                        End If
                        mapFile.Close()

                        'swaps the metatypes
                        mapFile = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
                        Dim there As StreamWriter
                        there = New StreamWriter(mapFile)
                        Dim spike2 As String
                        spike2 = StrReverse(tagtypes2.SelectedItem)
                        ' The type code sits in the 4 bytes just before the ident, with its
                        ' characters reversed. It is written even when the reference was nulled
                        ' out.
                        there.BaseStream.Seek(my.Offset(map.SelectedTag) + dep.Location(chart) - 4, SeekOrigin.Begin)
                        there.Write(spike2)
                        there.Close()


                        'swaps the display for this tree
                        dep.Name(chart) = names.SelectedItem
                        dep.TagType(chart) = tagtypes2.SelectedItem
                        ListView1.Items.Item(chart).Text = (tagtypes2.SelectedItem & " - " & names.SelectedItem)

                    Else

                        'sets the tag ident value
                        website.BaseStream.Seek(my.Offset(map.SelectedTag) + lone.Location(chart), SeekOrigin.Begin)
                        Dim rock As Object


                        ' With no match, nothing is written and the row text stays as it was.
                        For rock = 0 To map.FileCount - 1
                            If (my.Name(rock) = names.SelectedItem) And (my.TagType(rock) = tagtypes2.SelectedItem) Then
                                website.Write(my.Ident(rock))
                                lone.Name(chart) = names.SelectedItem
                                lone.TagType(chart) = tagtypes2.SelectedItem
                                ListView1.Items.Item(chart).Text = (tagtypes2.SelectedItem & " - " & names.SelectedItem)
                                Exit For
                            End If
                        Next rock
                    End If

                    website.Close()
                    mapFile.Close()
                End If

            End If
        Next chart
        ' The message shows only when at least one row is selected.
        If ListView1.SelectedItems.Count > 0 Then MsgBox("Swapped")
    End Sub

    Private Sub metasize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles metasize.TextChanged

    End Sub

    Private Sub items_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Returns the index of the first tag whose data contains the offset, or -1 when none does.
    ''' </summary>
    Function FindByOff(ByVal temp As Int32)
        FindByOff = -1
        Dim tagIndex As Object
        For tagIndex = 0 To map.FileCount - 1
            ' The range is half-open: an offset equal to Offset + Size is outside this tag.
            If (temp >= my.Offset(tagIndex) And temp < my.Offset(tagIndex) + my.Size(tagIndex)) Then
                FindByOff = tagIndex
                Exit For
            End If
        Next tagIndex

    End Function

    Private Sub reflex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reflex.Click

        ' A second click turns the reflexive view off and redraws it, leaving the other modes
        ' unchanged.
        If prog.ShowReflexive = True Then
            prog.ShowReflexive = False
            reflex.BackColor = Color.White
            ShowIt(True)
            Exit Sub
        End If
        prog.ShowReflexive = True
        reflex.BackColor = Color.CornflowerBlue
        prog.ShowItems = False
        tagtypes2.Visible = False
        names.Visible = False
        swap.Visible = False
        prog.ShowLoneID = False
        loneid.BackColor = Color.White
        prog.ShowDepend = False
        dependency.BackColor = Color.White
        it.BackColor = Color.White
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        Dim tagIndex As Object
        For tagIndex = 0 To map.FileCount - 1
            If Trim(my.Name(tagIndex)) = Trim(TreeView1.SelectedNode.Text) Then
                If my.TagType(tagIndex) = Mid(TreeView1.SelectedNode.Parent.Text, 1, 4) Then
                    If map.Scanned = False Then
                        ' Scan always covers the selected tag, not tagIndex; the loop only checks
                        ' that the tree node matches some tag. Once map.Scanned is set, later
                        ' clicks skip the scan.
                        Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                        map.Scanned = True
                    End If
                    ShowIt(True)
                End If
            End If
        Next tagIndex

    End Sub

    Private Sub it_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles it.Click
        Dim mapFile As FileStream
        Dim read As BinaryReader
        If map.SelectedTag = (-1) Then Exit Sub
        prog.ShowItems = True
        prog.ShowReflexive = False
        reflex.BackColor = Color.White
        prog.ShowLoneID = False
        loneid.BackColor = Color.White
        prog.ShowDepend = False
        dependency.BackColor = Color.White
        it.BackColor = Color.CornflowerBlue
        ListView1.Clear()
        mapFile = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
        read = New BinaryReader(mapFile)
        read.BaseStream.Seek(my.Offset(map.SelectedTag), SeekOrigin.Begin)
        Dim place As Object
        Dim address As Object
        Dim namez As Object
        ' Each record is 4 bytes, so a tag of Size bytes holds Size / 4 records.
        For place = 0 To (my.Size(map.SelectedTag) / 4) - 1
            address = read.ReadInt16
            read.ReadByte()
            namez = read.ReadByte
            ' A record is listed only if its index is from 1 to ItemCount - 1 and its length byte
            ' is nonzero and equals that item's name length. Any other 4-byte group is passed
            ' over.
            If (address < map.ItemCount) And (address > 0) And (namez > 0) Then
                If Len(item.itemname(address)) = namez Then
                    ListView1.Items.Add((Hex(address) & " - " & item.itemname(address)) & " - " & Trim(Str(place * 4)))
                End If
            End If

        Next place
        read.Close()
        mapFile.Close()
        names.Items.Clear()
        names.Sorted = False
        Dim itemIndex As Object
        ' Item 0 is never offered, in line with the index > 0 test when reading.
        For itemIndex = 1 To map.ItemCount - 1
            names.Items.Add(item.itemname(itemIndex))
        Next itemIndex
        names.Items.Add("Nulled Out")
        names.Left = 476
        names.Width = Me.Width - names.Location.X - 10
        tagtypes2.Visible = False
        names.Visible = True
        swap.Visible = True

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' -1 marks that no tag is selected; it_Click does nothing while it holds.
        map.SelectedTag = -1

    End Sub
    ''' <summary>
    ''' Maps one hex digit, in either case, to four binary digits. "h" or "H" gives an empty string,
    ''' and any other input returns Nothing.
    ''' </summary>
    Function HEX_2_BIN(ByRef sHEX_DIGIT As String) As String

        Select Case UCase(sHEX_DIGIT)
            Case "0"
                HEX_2_BIN = "0000"
            Case "1"
                HEX_2_BIN = "0001"
            Case "2"
                HEX_2_BIN = "0010"
            Case "3"
                HEX_2_BIN = "0011"
            Case "4"
                HEX_2_BIN = "0100"
            Case "5"
                HEX_2_BIN = "0101"
            Case "6"
                HEX_2_BIN = "0110"
            Case "7"
                HEX_2_BIN = "0111"
            Case "8"
                HEX_2_BIN = "1000"
            Case "9"
                HEX_2_BIN = "1001"
            Case "A"
                HEX_2_BIN = "1010"
            Case "B"
                HEX_2_BIN = "1011"
            Case "C"
                HEX_2_BIN = "1100"
            Case "D"
                HEX_2_BIN = "1101"
            Case "E"
                HEX_2_BIN = "1110"
            Case "F"
                HEX_2_BIN = "1111"
            Case "h", "H"
                HEX_2_BIN = ""
        End Select

    End Function

    ''' <summary>
    ''' Maps a four-character binary group to one hex digit. "h" or "H" gives an empty string, and
    ''' any other input returns Nothing.
    ''' </summary>
    Function BIN_2_HEX(ByRef sHEX_DIGIT As String) As String

        Select Case UCase(sHEX_DIGIT)
            Case "0000"
                BIN_2_HEX = "0"
            Case "0001"
                BIN_2_HEX = "1"
            Case "0010"
                BIN_2_HEX = "2"
            Case "0011"
                BIN_2_HEX = "3"
            Case "0100"
                BIN_2_HEX = "4"
            Case "0101"
                BIN_2_HEX = "5"
            Case "0110"
                BIN_2_HEX = "6"
            Case "0111"
                BIN_2_HEX = "7"
            Case "1000"
                BIN_2_HEX = "8"
            Case "1001"
                BIN_2_HEX = "9"
            Case "1010"
                BIN_2_HEX = "A"
            Case "1011"
                BIN_2_HEX = "B"
            Case "1100"
                BIN_2_HEX = "C"
            Case "1101"
                BIN_2_HEX = "D"
            Case "1110"
                BIN_2_HEX = "E"
            Case "1111"
                BIN_2_HEX = "F"
            Case "h", "H"
                BIN_2_HEX = ""
        End Select
    End Function


    Private Sub findoffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Function Signed16ToFloat(ByVal val As Single, ByVal min As Single, ByVal max As Single) As Single
        ' Return a value between min and max from a number between -32768 and 32767

        Const SIGNED_MIN As Single = -32768
        Const SIGNED_MAX As Single = 32767
        Dim n As Single

        ' n runs from 0 to 1 across the signed range: -32768 gives min and 32767 gives max. 0
        ' gives 32768 / 65535, about 0.500008, so for -1 to 1 the result is about 0.0000153.
        ' Inputs outside the range extrapolate.
        n = (val - SIGNED_MIN) / (SIGNED_MAX - SIGNED_MIN)
        Return n * (max - min) + min
    End Function
End Class
