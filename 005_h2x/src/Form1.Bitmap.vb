' Reads one tag's bitmap records from the open map file into the shared bitm structure. It then
' loads each record's raw submaps, either from that file or from a sibling map file picked by the
' top two bits of each submap offset. BitmData finds the reference slot holding the records,
' parses fixed 116-byte entries, totals the raw sizes and shows the result on the model panel.
' ReadBoundedRaw clips every raw read to the stream length. The rest of the class lays out panels
' on resize and sends right-clicks on ListView1 to the model or scenario loaders.
Imports System.Runtime.InteropServices.Marshal
Imports System.IO
Imports System.IO.File
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The offset parameter is the tag's position in the open file and is added to each record
    ''' address; xsize is not read here.
    ''' </summary>
    Public Function BitmData(ByVal offset, ByVal xsize)
        Dim binread As System.IO.BinaryReader
        Dim fstr As New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open)
        binread = New System.IO.BinaryReader(fstr)
        Dim pc, binaryread
        Dim i, ii, hexoff, a As Object
        Dim lenoff As Long
        ' Takes the first of slots 0 to 8 whose Location is 72, and that slot's PacketCount and
        ' TranslationMinusOffset then locate the records; if none match, PackCount keeps its
        ' earlier value.
        For i = 0 To 8
            If ref.Location(i) = 72 Then
                bitm.PackCount = i
                Exit For
            End If
        Next
        ' Every per-record array gets the same length, the record count, so index i refers to the
        ' same record in each of them.
        ReDim bitm.RawOffset(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.RawSize(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.ExternalMap(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.SubMapCount(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.Width(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.Height(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.Depth(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.Type(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.Format(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.Flags(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.RegPointX(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.RegPointY(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.MipMapCount(ref.PacketCount(bitm.PackCount) - 1)
        ReDim bitm.PixelOffset(ref.PacketCount(bitm.PackCount) - 1)
        Dim rawsize As Object = 0
        Dim RealSize As Object = 0
        Dim TotalSize As Object = 0
        Dim ID As Object = 0
        For i = 0 To ref.PacketCount(bitm.PackCount) - 1
            ' Records sit 116 bytes apart: ten Int16 fields start 4 bytes in, a discarded Int32
            ' follows at +24, six submap offsets start at +28 and six sizes at +52.
            binread.BaseStream.Seek(offset + ref.TranslationMinusOffset(bitm.PackCount) + 116 * i + 4, 0)
            bitm.Width(i) = binread.ReadInt16 'Bitm.Width
            bitm.Height(i) = binread.ReadInt16 'Bitm.Height
            bitm.Depth(i) = binread.ReadInt16 'Bitm.Depth
            bitm.Type(i) = binread.ReadInt16 'Bitm.Type
            bitm.Format(i) = binread.ReadInt16 'Bitm.Format
            bitm.Flags(i) = binread.ReadInt16 'Bitm.Flags
            bitm.RegPointX(i) = binread.ReadInt16 'Bitm.RegPointX
            bitm.RegPointY(i) = binread.ReadInt16 'Bitm.RegPointY
            bitm.MipMapCount(i) = binread.ReadInt16 'Bitm.MipmapCount
            bitm.PixelOffset(i) = binread.ReadInt16 'Bitm.PixelOffset
            binread.ReadInt32() 'Unknown data after minimapcount, attached to pixeloffset.
            ' Each record gets six slots per table, matching the six offset and size entries.
            ReDim bitm.RawOffset(i)(5)
            ReDim bitm.RawSize(i)(5)
            ReDim bitm.ExternalMap(i)(5)
            'RawOffset is value one from the table 5 below.  RawSize is the map size for each.


            bitm.SubMapCount(i) = 6
            For ii = 0 To 5
                binread.BaseStream.Seek(offset + ref.TranslationMinusOffset(bitm.PackCount) + 116 * i + 28 + ii * 4, 0)
                lenoff = binread.ReadInt32
                ' An offset of -1 ends the submap list, and its index becomes the submap count.
                ' The table has room for at most 6 submaps, so with no -1 the count stays 6.
                If lenoff = -1 Then
                    bitm.SubMapCount(i) = ii
                    Exit For
                End If

                ' Hex of a negative value gives 16 digits, so the ninth digit is the top digit of
                ' the 32-bit word; an 8-digit result has it first, and a shorter one yields an
                ' empty string. Example: &H80001000 read as Int32 is negative, Hex gives
                ' FFFFFFFF80001000, and the digit taken is 8.
                hexoff = Hex(lenoff)
                If Len(hexoff) <> 8 Then
                    hexoff = Mid(hexoff, 9, 1)
                Else
                    hexoff = Mid(hexoff, 1, 1)


                End If
                Dim chk As Object

                ' The first two characters from HEX_2_BIN choose the source: 01 is mainmenu.map,
                ' 10 is shared.map, 11 is single_player_shared.map, and anything whose Val is 0
                ' means the open file.
                chk = Mid((HEX_2_BIN(hexoff)), 1, 2)
                If Val(chk) <> 0 Then
                    If chk = "01" Then bitm.ExternalMap(i)(ii) = 1
                    If chk = "10" Then bitm.ExternalMap(i)(ii) = 2
                    If chk = "11" Then bitm.ExternalMap(i)(ii) = 3
                Else
                    bitm.ExternalMap(i)(ii) = 0

                End If

                ' Clearing the top two bits leaves the offset inside the chosen file; for
                ' &H80001000 that is 4096.
                lenoff = lenoff And &H3FFFFFFF
                bitm.RawOffset(i)(ii) = lenoff


                binread.BaseStream.Seek(offset + ref.TranslationMinusOffset(bitm.PackCount) + 116 * i + 52 + ii * 4, 0)

                bitm.RawSize(i)(ii) = binread.ReadInt32
            Next


        Next
        binread.Close()
        fstr.Close()

        ' rawsize is not reset per record, so it sums over all records. Each submap after the
        ' first adds the gap between the previous offset and its own, and the first uses its
        ' stored size. Example: offsets 1000, 800, 700 with size 150 give 100 + 200 + 150 = 450.
        For i = 0 To ref.PacketCount(bitm.PackCount) - 1

            For ii = bitm.SubMapCount(i) - 1 To 0 Step -1
                If ii <> 0 Then
                    rawsize += bitm.RawOffset(i)(ii - 1) - bitm.RawOffset(i)(ii)
                Else
                    rawsize += bitm.RawSize(i)(ii) 'This looks confusing but CurrentRawOffset - NextRawOffset = size of current.
                End If
            Next
        Next
        'NOTE: Raw size includes first submap; bitm.rawsize(0) if not the size.
        ReDim bitm.RawData(ref.PacketCount(bitm.PackCount) - 1)
        For i = 0 To ref.PacketCount(bitm.PackCount) - 1
            ' A record whose SubMapCount is 0 gets an empty array, and its inner loop does not
            ' run.
            ReDim bitm.RawData(i)(bitm.SubMapCount(i) - 1)
            For ii = 0 To bitm.SubMapCount(i) - 1
                If bitm.ExternalMap(i)(ii) = 0 Then
                    ' The open file is reopened for each internal submap and closed straight after
                    ' the read.
                    fstr = New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open)
                    binread = New System.IO.BinaryReader(fstr)
                    bitm.RawData(i)(ii) = ReadBoundedRaw(binread, bitm.RawOffset(i)(ii), bitm.RawSize(i)(ii))
                    binread.Close()
                    fstr.Close()
                Else
                    Dim line
                    line = ""
                    ' External files are looked up in the directory of the open file, keeping its
                    ' trailing separator.
                    If bitm.ExternalMap(i)(ii) = 1 Then line = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "mainmenu.map"
                    If bitm.ExternalMap(i)(ii) = 2 Then line = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "shared.map"
                    If bitm.ExternalMap(i)(ii) = 3 Then line = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "single_player_shared.map"
                    Dim fstr2 As New System.IO.FileStream(line, System.IO.FileMode.Open)
                    Dim binr2 As New System.IO.BinaryReader(fstr2)
                    ' An empty external file leaves this submap empty and ends the function at
                    ' once, so later submaps, TotalSize and both labels are not updated.
                    If fstr2.Length < 1 Then
                        ReDim bitm.RawData(i)(ii)(-1)
                        Exit Function
                    Else
                        bitm.RawData(i)(ii) = ReadBoundedRaw(binr2, bitm.RawOffset(i)(ii), bitm.RawSize(i)(ii))
                        binr2.Close()
                        fstr2.Close()

                    End If

                End If
            Next
        Next


        bitm.RealSize = RealSize
        bitm.TotalSize = rawsize
        modelrawsize.Text = rawsize
        ' The label shows the source of only the first submap of the first record.
        If bitm.ExternalMap(0)(0) = 0 Then
            modelexternal.Text = "False"
        Else
            If bitm.ExternalMap(0)(0) = 1 Then modelexternal.Text = "Main Menu"
            If bitm.ExternalMap(0)(0) = 2 Then modelexternal.Text = "Shared MP"
            If bitm.ExternalMap(0)(0) = 3 Then modelexternal.Text = "Shared SP"
        End If
    End Function

    ''' <summary>
    ''' An offset outside the stream moves to its end, and the count is clamped between 0 and the
    ''' bytes left, so a read never passes the end. Example: with length 1000, offset 900 and size
    ''' 300, it reads 100 bytes; with offset 1200, it reads none.
    ''' </summary>
    Private Function ReadBoundedRaw(ByVal reader As System.IO.BinaryReader, ByVal rawOffset As Long, ByVal rawSize As Long) As Byte()
        Dim length As Long = reader.BaseStream.Length
        If rawOffset < 0 OrElse rawOffset > length Then rawOffset = length
        Dim count As Long = Math.Min(Math.Max(rawSize, 0L), length - rawOffset)
        reader.BaseStream.Seek(rawOffset, SeekOrigin.Begin)
        Return reader.ReadBytes(CInt(count))
    End Function

    ''' <summary>
    ''' Panels right of ListView1 stretch to the form width less 8 and its height less 53; ListView1
    ''' shrinks to leave room for names and swap stacked beneath it with 2-pixel gaps.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        pluginpanel.Width = Me.Width - ListView1.Location.X - 8
        pluginpanel.Height = Me.Height - 53 - Button6.Height - 5
        ' Button6 sits 3 pixels inside pluginpanel's right edge and modelPanel's bottom edge.
        Button6.Left = (pluginpanel.Left + pluginpanel.Width) - Button6.Width - 3
        Button6.Top = (modelPanel.Top + modelPanel.Height) - Button6.Height - 3

        scnrpanel.Width = Me.Width - ListView1.Location.X - 8
        scnrpanel.Height = Me.Height - 53



        modelPanel.Width = Me.Width - ListView1.Location.X - 8
        modelPanel.Height = Me.Height - 53

        ListView1.Width = Me.Width - ListView1.Location.X - 8
        ListView1.Height = Me.Height - names.Height - swap.Height - 2 - 2 - 53


        TreeView1.Height = Me.Height - 53
        tagtypes2.Top = ListView1.Location.Y + ListView1.Height + 2
        names.Top = ListView1.Location.Y + ListView1.Height + 2
        swap.Top = names.Location.Y + names.Height + 2
        names.Width = Me.Width - names.Location.X - 10
        swap.Width = Me.Width - swap.Location.X - 8
    End Sub


    Private Sub Button3_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub ListView3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.SelectedIndexChanged
        Dim i, ii

        For i = 0 To ListView3.Items.Count - 1
            ListView3.Focus()
            ' The first selected item's position goes through ModelOrder, so modnum holds the
            ' model index stored there, not the list position.
            If ListView3.Items(i).Selected = True Then
                h2x.ModelData.modnum = h2x.ModelData.ModelOrder(i)


                Exit For
            End If
        Next
    End Sub
    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        ' Only right clicks act, and a SelectedTag of -1 means no tag is chosen.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If map.SelectedTag = -1 Then
                Exit Sub
            End If
            If my.TagType(map.SelectedTag) = "mode" Then
                If modelPanel.Visible Then
                    modelPanel.Visible = False
                Else

                    ' map.Scanned makes Scan run only the first time a model panel opens for this
                    ' map, before ModelData reads the tag.
                    If my.TagType(map.SelectedTag) = "mode" And map.Scanned = False Then
                        Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                        map.Scanned = True
                        ShowIt(True)
                    End If
                    ' Model data is reloaded each time the panel is opened, not only after a scan.
                    If my.TagType(map.SelectedTag) = "mode" Then ModelData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                    modelPanel.Visible = True
                End If
            End If
            If my.TagType(map.SelectedTag) = "scnr" Then
                If scnrpanel.Visible Then
                    scnrpanel.Visible = False
                Else

                    ' The scenario panel is shown first and its data is reloaded on every opening.
                    scnrpanel.Visible = True
                    If my.TagType(map.SelectedTag) = "scnr" Then ScenarioAIData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                End If
            End If
        End If
    End Sub


    Private Sub Button5_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Hands control to ModelViewer.Main.
        ModelViewer.Main()
    End Sub
End Class
