' Handles picking a tag in the tree view and loads a selected animation tag's raw packet data. The
' AfterSelect handler finds the tag whose name and four-character type match the chosen node,
' stores its index in map.SelectedTag, and fills the detail fields. It then calls Scan, BitmData,
' Plugin, ModelData or colldata depending on the tag type and the visible panels, using
' map.Scanned so one selection is scanned at most once. AnimationData reads the packet table of
' the reflexive whose location is 176, then reads each packet's bytes into anim.RawData, either
' from the open map or from a shared map next to it.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim count As Object
        Dim filename As Object
        ' A selection that matches no entry leaves SelectedTag at -1.
        map.SelectedTag = -1
        For count = 0 To map.FileCount - 1
            If Trim(my.Name(CInt(count))) = Trim(TreeView1.SelectedNode.Text) Then
                ' The name alone is not unique; the parent node's first four characters must also
                ' equal the tag type.
                If my.TagType(CInt(count)) = Mid(TreeView1.SelectedNode.Parent.Text, 1, 4) Then
                    map.SelectedTag = count
                    metaname.Text = Trim(my.Name(CInt(count)))
                    ' Capping MaxLength at the current length keeps any edit to the name from
                    ' growing beyond the space the stored name uses.
                    metaname.MaxLength = Len(metaname.Text)
                    offset.Text = Hex(my.Offset(CInt(count)))
                    ' Hex of a wide negative value gives 16 digits; characters 9 to 16 keep its
                    ' low eight.
                    If Len(Hex(my.Ident(CInt(count)))) = 8 Then
                        ident.Text = Hex(my.Ident(CInt(count)))
                    Else
                        ident.Text = Mid(Hex(my.Ident(CInt(count))), 9, 8)
                    End If
                    metasize.Text = Trim(Str(my.Size(CInt(count))))
                    tagtypes.SelectedIndex = tagtypes.FindString(my.TagType(map.SelectedTag))
                    ' Scanned is cleared for each new selection, so the model panel below rescans
                    ' only if no scan ran here.
                    map.Scanned = False
                    If my.TagType(map.SelectedTag) = "mode" Or my.TagType(map.SelectedTag) = "jmad" Or my.TagType(map.SelectedTag) = "bitm" Then
                        Panel3.Visible = True
                    Else
                        Panel3.Visible = False
                    End If
                    ' Bitmap tags are always scanned, whatever the display options are, because
                    ' BitmData runs right after the scan.
                    If prog.ShowDepend = True Or prog.ShowLoneID = True Or prog.ShowReflexive = True Or my.TagType(map.SelectedTag) = "bitm" Then
                        Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                        map.Scanned = True
                        ShowIt(True)
                        If my.TagType(map.SelectedTag) = "bitm" Then Call BitmData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                    End If
                    If prog.ShowItems = True Then Call it_Click(it, EventArgs.Empty)
                    If pluginpanel.Visible = True Then
                        ' The reflexive position table is emptied and resized before the plugin
                        ' for this tag type is loaded from plugins/<type>.txt under the
                        ' application folder.
                        ReDim Reflexives.ReflexPosition(100000)
                        filename = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins", my.TagType(map.SelectedTag) & ".txt")
                        Plugin(filename)
                    End If
                    If modelPanel.Visible = True Then
                        If map.Scanned = False Then
                            Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                            map.Scanned = True
                            ShowIt(True)
                        End If
                        Call ModelData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                    End If
                    If my.TagType(map.SelectedTag) = "coll" Then
                        Call colldata()
                    End If
                    ' Leaving here skips the not-found reset below, so SelectedTag keeps the
                    ' match.
                    Exit For
                End If
            End If
            If count = map.FileCount - 1 Then
                map.SelectedTag = -1
            End If
        Next
        TreeView1.Focus()
    End Sub
    Function AnimationData(ByVal offset, ByVal xsize)
        Dim count
        Dim bs As IO.FileStream = New IO.FileStream(OpenFileDialog1.FileName, FileMode.Open)
        Dim br As BinaryReader = New BinaryReader(bs)
        ' The first of slots 0 to 8 whose location is 176 picks the packet table; if none matches,
        ' PackCount keeps its earlier value.
        For count = 0 To 8
            If ref.Location(count) = 176 Then
                anim.PackCount = count
                Exit For
            End If
        Next
        ReDim anim.RawOffset(ref.PacketCount(anim.PackCount) - 1)
        ReDim anim.RawSize(ref.PacketCount(anim.PackCount) - 1)
        ReDim anim.External(ref.PacketCount(anim.PackCount) - 1)
        ReDim anim.ExternalMap(ref.PacketCount(anim.PackCount) - 1)
        Dim tempSize As Object = 0, realSize As Object = 0
        Dim countended As Object = 0, countnoted As Object = 0
        Dim countsub
        For countsub = 0 To ref.PacketCount(anim.PackCount) - 1
            ' Each table entry is 20 bytes; the size sits 4 bytes into it and the raw offset
            ' follows.
            br.BaseStream.Seek(offset + ref.TranslationMinusOffset(anim.PackCount) + (20 * countsub) + 4, 0)
            anim.RawSize(countsub) = br.ReadInt32
            Dim rawoffcount1 As Long = br.ReadInt32
            Dim rawoffcount As Object = Hex(rawoffcount1)
            ' Only the first hex digit of the offset's low 32 bits is kept; a negative value gives
            ' 16 hex digits, so that digit is the ninth.
            If Len(rawoffcount) <> 8 Then
                rawoffcount = Mid(rawoffcount, 9, 1)
            Else
                rawoffcount = Mid(rawoffcount, 1, 1)
            End If
            ' The first two characters from HEX_2_BIN are the two top flag bits: "01" maps to 1,
            ' "10" to 2 and "11" to 3, and any nonzero pattern marks the packet as external.
            Dim rawoffcheck As Object = Mid(HEX_2_BIN(rawoffcount), 1, 2)
            If Val(rawoffcheck) <> 0 Then
                anim.External(countsub) = True
                If rawoffcheck = "01" Then
                    anim.ExternalMap(countsub) = 1
                End If
                If rawoffcheck = "10" Then
                    anim.ExternalMap(countsub) = 2
                End If
                If rawoffcheck = "11" Then
                    anim.ExternalMap(countsub) = 3
                End If
            Else
                anim.ExternalMap(countsub) = 0
            End If
            ' Clearing the two flag bits leaves the plain file offset; for example &H80000200
            ' becomes &H200.
            rawoffcount1 = rawoffcount1 And &H3FFFFFFF
            anim.RawOffset(countsub) = rawoffcount1
            ' TotalSize adds the gaps between successive internal packet offsets, plus the last
            ' internal packet's size. Take internal packets at &H100 (size &H20) and &H140 (size
            ' &H10), the last being at &H140: TotalSize is &H50 and RealSize is &H30.
            If Val(rawoffcheck) = 0 Then
                If countnoted > 0 Then
                    tempSize = tempSize + (anim.RawOffset(countsub) - anim.RawOffset(countended))
                End If
                countnoted = countnoted + 1
                realSize = realSize + anim.RawSize(countsub)
                countended = countsub
            End If
            ' On the last entry, the size of the last internal packet closes TotalSize.
            If countsub = ref.PacketCount(anim.PackCount) - 1 And countnoted > 0 Then
                tempSize = tempSize + anim.RawSize(countended)
            End If
        Next
        br.Close()
        bs.Close()
        ReDim anim.RawData(ref.PacketCount(anim.PackCount) - 1)
        For countsub = 0 To ref.PacketCount(anim.PackCount) - 1
            ' Internal packets are read from the open map file at their masked offset.
            If anim.External(countsub) = False Then
                Dim tempdata(anim.RawSize(countsub)) As Byte
                anim.RawData(countsub) = tempdata
                bs = New IO.FileStream(OpenFileDialog1.FileName, FileMode.Open)
                br = New BinaryReader(bs)
                anim.External(countsub) = False
                br.BaseStream.Seek(anim.RawOffset(countsub), 0)
                ' ReadBytes replaces the placeholder array and returns fewer bytes if the stream
                ' ends first.
                anim.RawData(countsub) = br.ReadBytes(anim.RawSize(countsub))
                br.Close()
                bs.Close()
            Else
                Dim tempdata(anim.RawSize(countsub)) As Byte
                anim.RawData(countsub) = tempdata
                Dim externalfile
                externalfile = ""
                If anim.ExternalMap(countsub) = 1 Then
                    ' External packets come from a shared map in the same folder as the open map,
                    ' chosen by the flag value.
                    externalfile = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "mainmenu.map"
                End If
                If anim.ExternalMap(countsub) = 2 Then
                    externalfile = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "shared.map"
                End If
                If anim.ExternalMap(countsub) = 3 Then
                    externalfile = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "single_player_shared.map"
                End If
                Dim bss As IO.FileStream = New IO.FileStream(CStr(externalfile), FileMode.Open)
                Dim brr As BinaryReader = New BinaryReader(bss)
                ' An empty external file ends the function early, so RealSize, TotalSize and the
                ' size field are not updated.
                If bss.Length < 1 Then
                    brr.Close()
                    bss.Close()
                    Exit Function
                End If
                brr.BaseStream.Seek(anim.RawOffset(countsub), 0)
                anim.RawData(countsub) = brr.ReadBytes(anim.RawSize(countsub))
                brr.Close()
                bss.Close()
            End If
        Next
        ' RealSize sums only internal packet sizes, while TotalSize also counts the gaps between
        ' internal packets.
        anim.RealSize = realSize
        anim.TotalSize = tempSize
        modelrawsize.Text = realSize
        modelexternal.Text = False
    End Function

End Class
