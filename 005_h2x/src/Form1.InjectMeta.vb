' Replaces the meta of the selected tag in the open map with a meta file the user picks, then
' patches the copied bytes so they fit this map. The meta bytes are written at the tag's offset
' and the rest of the tag's slot is zero-filled. A companion ".data" text file then drives the
' rewrites of tag references, reflexive pointers and script references, and each reflexive it
' lists is recorded in the import arrays. For mode, jmad and bitm, a ".rawd" file lists raw
' chunks; each chunk is either copied into the replaced tag's internal raw area or referenced in
' another map by setting the top two bits of its stored offset. Every map write goes through one
' BinaryWriter, which is closed at the finish label before the tag is rescanned.
Imports System.IO
Imports System.Math


Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The steps run in a fixed order. The meta bytes must be in the map before any reference is
    ''' patched, because each patch overwrites a field inside those bytes. The reflexive list built
    ''' while reading the .data file is what the raw steps later use to find their entry tables.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A SelectedTag of -1 means no tag is selected, so nothing happens. Nothing happens either
        ' when the dialog returns anything but OK.
        If map.SelectedTag <> -1 Then
            Dim verifyicaly
            verifyicaly = OpenFileDialog2.ShowDialog()

            If verifyicaly <> vbOK Then Exit Sub

            ' The import arrays are sized to 10001 slots and the count is reset to 0. The list
            ' then holds only the reflexives from this .data file, up to 10001 of them.
            ReDim import.Location(10000)
            ReDim import.ID(10000)

            ReDim import.TagType(10000)
            ReDim import.Name(10000)
            ReDim import.IsID(10000)
            ReDim import.IsDep(10000)
            ReDim import.IsReflex(10000)
            ReDim import.Translation(10000)
            ReDim import.PacketCount(10000)
            ReDim import.TranslationMinusOffset(10000)
            ReDim import.Exists(10000)
            import.Count = 0

            Dim s2 As New FileStream(OpenFileDialog2.FileName, FileMode.Open)
            Dim r2 As New BinaryReader(s2)

            ' The meta must fit the selected tag's slot. A longer file is refused before the map
            ' is opened. A shorter one is accepted and padded.
            If s2.Length > my.Size(map.SelectedTag) Then
                MsgBox("Too Big")
                s2.Close()
                Exit Sub
            End If

            Dim sizeext
            ' Example: a 0x3000-byte slot and a 0x2E00-byte file give sizeext 0x200. That many
            ' zero bytes follow the new meta, so no byte of the old tag remains in the slot.
            sizeext = my.Size(map.SelectedTag) - s2.Length

            Dim lenght
            lenght = s2.Length
            Dim tmp(s2.Length - 1) As Byte
            r2.BaseStream.Seek(0, SeekOrigin.Begin)
            tmp = r2.ReadBytes(s2.Length)
            r2.Close()
            s2.Close()

            'scan meta
            If my.TagType(map.SelectedTag) = "mode" Or my.TagType(map.SelectedTag) = "jmad" Then
                ' For mode and jmad tags, Scan runs once per selection, guarded by map.Scanned.
                ' ModelData or AnimationData then runs over the tag. All of this happens while the
                ' map still holds the old tag, before any write below.
                If map.Scanned = False Then
                    Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                    map.Scanned = True
                    ShowIt(True)
                End If
                If my.TagType(map.SelectedTag) = "mode" Then ModelData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag)) Else AnimationData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))

            End If


            ' The map named in OpenFileDialog1 is opened for writing. The writer w stays open
            ' through every patch below and is closed only at finish.
            Dim s As New FileStream(OpenFileDialog1.FileName, FileMode.Open)
            Dim w As New BinaryWriter(s)
            w.Seek(my.Offset(map.SelectedTag), SeekOrigin.Begin)
            w.Write(tmp)

            ' When the file exactly fills the slot, sizeext is 0. extraspace is then an empty
            ' array and the write adds nothing.
            Dim extraspace(sizeext - 1) As Byte
            w.Seek(my.Offset(map.SelectedTag) + lenght, SeekOrigin.Begin)
            w.Write(extraspace)

            ' The companion text file has the meta file's full path plus ".data". Its first two
            ' lines give the name and the tag type, and every later line is a patch record.
            Dim s4m As New FileStream(OpenFileDialog2.FileName + ".data", FileMode.Open)
            Dim r4m As New StreamReader(s4m)

            ' An empty map or an empty .data file stops the handler here, after the meta bytes are
            ' already written.
            If s.Length < 1 Then Exit Sub
            If s4m.Length < 1 Then Exit Sub
            Dim g As Object
            Dim bodo As Object
            g = r4m.ReadLine
            ' The name starts at character 10 of the first line. It is cut to the textbox's
            ' MaxLength only for display. bodo keeps the full name, which is compared with
            ' reference names below to spot references to the injected tag itself.
            bodo = Mid(g, 10, Len(g))
            metaname.Text = Mid(bodo, 1, metaname.MaxLength)
            g = r4m.ReadLine
            ' The four characters from position 9 of the second line select the tagtypes entry.
            ' The raw steps below branch on this selection, not on the map's own type for the
            ' selected tag.
            tagtypes.SelectedIndex = tagtypes.FindString( _
            Mid(g, 9, 4))
            ' metasize shows the injected length. The rescan at finish uses that value as its
            ' size.
            metasize.Text = lenght

            Dim tif As String = ""
            ' Records are read until a blank line or the end of the file, since ReadLine returns
            ' Nothing at the end and VB treats Nothing as equal to "". Each line is tested against
            ' all three prefixes. The GoTo labels only skip the rest of one record kind when its
            ' first separator is missing.
            Do
                tif = r4m.ReadLine
                'dependancies
                If Mid(tif, 1, 12) = "TagReference" Then
                    ' A TagReference line reads "TagReference|offset|name|type". The text after
                    ' the 13-character prefix is split at each "|" into a tag-relative offset, the
                    ' referenced tag's name and its type.
                    Dim off1 As String = Mid(tif, 14, Len(tif) - 13)
                    If InStr(off1, "|") = 0 Then GoTo end1
                    Dim off As Object
                    off = Mid(off1, 1, InStr(off1, "|") - 1)
                    Dim listendo As String = Mid(off1, InStr(off1, "|") + 1, Len(off1) - InStr(off1, "|") + 2)
                    If InStr(listendo, "|") = 0 Then GoTo end1
                    Dim tytp As String = Mid(listendo, InStr(listendo, "|") + 1, Len(listendo) - InStr(listendo, "|") + 2)

                    listendo = Mid(listendo, 1, InStr(listendo, "|") - 1)
                    Dim z, y As Object
                    y = 0
                    z = -1
                    ' Scans every map tag of the wanted type. An exact name match writes that
                    ' tag's ident. A reference to the injected meta's own name and type writes the
                    ' selected tag's ident. Otherwise the index is kept in z; if no match turns
                    ' up, the last tag of that type in index order supplies the ident. If no tag
                    ' of the type exists, nothing is written and the copied value stays.
                    For y = 0 To map.FileCount - 1
                        If Trim(my.TagType(y)) = Trim(tytp) Then
                            If Trim(listendo) = Trim(my.Name(y)) Then
                                ' Record offsets are relative to the tag start, so every patch
                                ' seeks to the selected tag's offset plus the record offset.
                                w.Seek(my.Offset(map.SelectedTag) + off, SeekOrigin.Begin)
                                w.Write(my.Ident(y))
                                Exit For
                            ElseIf listendo = bodo And tytp = my.TagType(map.SelectedTag) Then
                                w.Seek(my.Offset(map.SelectedTag) + off, SeekOrigin.Begin)
                                w.Write(my.Ident(map.SelectedTag))
                                Exit For
                            Else
                                z = y
                            End If
                        End If
                        ' The fallback runs on the final index and is reached only when no Exit
                        ' For fired. Example: tags 3 and 8 have type "shad" and neither name
                        ' matches, so tag 8's ident is written.
                        If y = map.FileCount - 1 Then
                            If z <> -1 Then
                                w.Seek(my.Offset(map.SelectedTag) + off, SeekOrigin.Begin)
                                w.Write(my.Ident(z))
                            End If
                        End If
                    Next y
                End If
                '+++ end dependancies
end1:
                'reflex start
                If Mid(tif, 1, 9) = "Reflexive" Then
                    ' A Reflexive line carries five fields after "Reflexive|": offset,
                    ' translation, entry count, "type-name" of the owning tag, and that tag's
                    ' size. The owner field is cut at its first "-", so everything after that dash
                    ' is the name.
                    Dim tyndif As String = Mid(tif, 11, Len(tif) - 10)
                    If InStr(tyndif, "|") = 0 Then GoTo end2
                    Dim offaddress2, trans As Object
                    offaddress2 = Mid(tyndif, 1, InStr(tyndif, "|") - 1)
                    trans = Mid(tyndif, InStr(tyndif, "|") + 1, Len(tyndif) - InStr(tyndif, "|") + 1)
                    Dim packetlistpart, rest, andalse, top As Object
                    packetlistpart = Mid(trans, InStr(trans, "|") + 1, Len(trans) - InStr(trans, "|") + 1)
                    trans = Mid(trans, 1, InStr(trans, "|") - 1)

                    andalse = Mid(packetlistpart, InStr(packetlistpart, "|") + 1, Len(packetlistpart) - InStr(packetlistpart, "|") + 1)
                    packetlistpart = Mid(packetlistpart, 1, InStr(packetlistpart, "|") - 1)
                    rest = Mid(andalse, InStr(andalse, "|") + 1, Len(andalse) - InStr(andalse, "|") + 1)
                    andalse = Mid(andalse, 1, InStr(andalse, "|") - 1)
                    top = Mid(andalse, InStr(andalse, "-") + 1, Len(andalse) - InStr(andalse, "-") + 1)
                    andalse = Mid(andalse, 1, InStr(andalse, "-") - 1)

                    ' Reflexives are recorded in file order. The mode branch later reads record 2,
                    ' and the jmad and bitm branches look records up by their offsets 176 and 72.
                    import.Location(import.Count) = offaddress2
                    import.TranslationMinusOffset(import.Count) = trans
                    import.IsReflex(import.Count) = True
                    import.PacketCount(import.Count) = packetlistpart
                    import.Count = import.Count + 1
                    w.Seek(my.Offset(map.SelectedTag) + offaddress2, SeekOrigin.Begin)
                    ' When the owner name equals the injected meta's name, the pointer targets the
                    ' new meta itself: tag offset + translation + SecondaryMagic. Example: offset
                    ' 0x10000 and translation 0x40 give 0x10040 plus the magic.
                    If top = bodo Then
                        Dim ty As Integer
                        ty = my.Offset(map.SelectedTag) + trans + map.SecondaryMagic
                        w.Write(ty)
                    Else
                        ' Otherwise the owner is found by type, name and size together. Its offset
                        ' plus the translation plus the magic is written. When no tag matches all
                        ' three, the pointer copied with the meta is left as it was.
                        Dim z, y As Object
                        z = -1
                        For y = 0 To map.FileCount - 1
                            If my.TagType(y) = andalse And my.Name(y) = top And my.Size(y) = rest Then
                                z = y
                                Exit For
                            End If
                        Next
                        Dim value As Integer
                        If z <> -1 Then
                            value = my.Offset(z) + trans + map.SecondaryMagic
                            w.Write(value)
                        End If

                    End If
                End If
end2:
                'allow 15 scriptref
                If Mid(tif, 1, 15) = "ScriptReference" Then
                    ' A ScriptReference line reads "ScriptReference|name|offset" after the
                    ' 16-character prefix. The offset is read with Val.
                    Dim andandand As String = Mid(tif, 17, Len(tif) - 16)
                    If InStr(andandand, "|") = 0 Then GoTo end3
                    Dim paik As Object = Mid(andandand, 1, InStr(andandand, "|") - 1)
                    Dim offd As Object = Val(Mid(andandand, InStr(andandand, "|") + 1, Len(andandand) - InStr(andandand, "|") + 1))
                    Dim i As Object


                    ' A name found in item.itemname writes four bytes at the offset: the item
                    ' index as a Short, a zero byte, then the name's length as a byte. With no
                    ' match, the last pass writes index 1, zero and length 7 instead. With
                    ' ItemCount 0 the loop doesn't run and nothing is written.
                    For i = 0 To map.ItemCount - 1
                        If paik = item.itemname(i) Then
                            w.Seek(my.Offset(map.SelectedTag) + offd, SeekOrigin.Begin)
                            Dim insert As Short
                            insert = i
                            w.Write(insert)
                            Dim conso As Byte
                            ' Example: a name "abc" at index 12 is stored little-endian as the
                            ' bytes 0C 00 00 03.
                            conso = Len(item.itemname(i))
                            Dim qcosnt As Byte
                            qcosnt = 0
                            w.Write(qcosnt)
                            w.Write(conso)
                            Exit For
                        ElseIf i = map.ItemCount - 1 Then
                            Dim insert As Short
                            Dim qcosnt As Byte
                            Dim conso As Byte = 7
                            insert = 1
                            qcosnt = 0
                            w.Seek(my.Offset(map.SelectedTag) + offd, SeekOrigin.Begin)
                            w.Write(insert)
                            w.Write(qcosnt)
                            w.Write(conso)
                        End If
                    Next
                End If
end3:
            Loop Until tif = ""
            ' For models, the first .rawd line is skipped. The second line gives a one-digit map
            ' number at character 10 (themodel). A chunk is copied from its own .raw file only
            ' when that number and the chunk's flag are both 0.
            If tagtypes.SelectedItem = "mode" Then
                Dim RawName(500) As Object
                Dim RawOffset(500) As Integer
                Dim RawSize(500) As Object

                Dim s8 As New FileStream(OpenFileDialog2.FileName + ".rawd", FileMode.Open)
                Dim r8 As New StreamReader(s8)

                Dim themodel As Object = 0
                Dim ly As String = r8.ReadLine
                Dim lemodel As Object = r8.ReadLine
                themodel = Val(Mid(lemodel, 10, 1))
                Dim lz As String = ""

                Dim q, TotalSize As Object
                TotalSize = 0
                q = 0
                ' Each later line is "size|offset|flag". RawName gets the byte size, which is also
                ' added to TotalSize; RawOffset gets the source offset and RawSize the flag.
                ' IndexOf is zero-based and Mid one-based, so Mid(lz, 1, IndexOf) takes the text
                ' before the "|" and IndexOf + 2 starts just after it.
                Do
                    lz = r8.ReadLine
                    If lz <> "" Then
                        RawName(q) = Mid(lz, 1, lz.IndexOf("|"))
                        TotalSize = TotalSize + RawName(q)
                        RawOffset(q) = Val(Mid(lz, lz.IndexOf("|") + 2, Len(lz) - lz.IndexOf("|") + 2))
                        Dim locf As Object = Mid(lz, lz.IndexOf("|") + 2, Len(lz) - lz.IndexOf("|") + 2)
                        RawOffset(q) = Val(Mid(locf, 1, locf.IndexOf("|")))
                        RawSize(q) = Val(Mid(locf, locf.IndexOf("|") + 2, Len(locf) - locf.IndexOf("|") + 2))
                        q = q + 1
                    End If
                Loop Until lz = ""
                r8.Close()
                s8.Close()

                Dim model As Boolean = False
                ' Copying is offered only when the map's tag is a model whose first raw block is
                ' internal (ExternalMap(0) = 0), and the source's first chunk flag and map number
                ' are both 0.
                If my.TagType(map.SelectedTag) = "mode" Then
                    If RawSize(0) = 0 And themodel = 0 And h2x.ModelData.ExternalMap(0) = 0 Then
                        Dim yesnan = MsgBox("Do you want to inject the raw data too?", MsgBoxStyle.YesNo)
                        If yesnan <> vbYes Then GoTo finish
                        ' TotalSize sums every listed chunk, including chunks the copy loop below
                        ' skips.
                        If h2x.ModelData.TotalSize < TotalSize Then
                            MsgBox("Not Enough Room For Raw Data")
                            GoTo finish
                        End If
                        Dim k, sizee As Object
                        k = h2x.ModelData.RawOffset(0)
                        For sizee = 0 To q - 1

                            ' Chunks are written back to back, starting at the replaced model's
                            ' first raw offset. After each chunk come em zero bytes. The next
                            ' chunk starts right after the previous chunk, so only the last
                            ' padding remains. Example: old total 10000 and new total 9000 leave
                            ' 1000 zero bytes after the final chunk. A new total over
                            ' h2x.ModelData.TotalSize is refused above.
                            If (RawSize(sizee) = 0 And themodel = 0) Then
                                Dim s8z As New FileStream(OpenFileDialog2.FileName + "(" + Trim(Str(sizee)) + ").raw", FileMode.Open)

                                Dim r8q As New BinaryReader(s8z)

                                Dim bs(RawName(sizee) - 1) As Byte
                                Dim em = h2x.ModelData.TotalSize - TotalSize

                                Dim gc(em - 1) As Byte
                                r8q.BaseStream.Read(bs, 0, RawName(sizee))
                                w.Seek(k, SeekOrigin.Begin)
                                w.Write(bs)

                                w.Write(gc)

                                k = k + RawName(sizee)
                                r8q.Close()
                                s8z.Close()
                            End If
                        Next
                    Else
                        ' Internal raw can't be placed over a target whose raw is external or that
                        ' isn't a model. The handler then goes to finish without patching any raw
                        ' offset.
                        If themodel = 0 And RawSize(0) = 0 And (h2x.ModelData.ExternalMap(0) <> 0 Or my.TagType(map.SelectedTag) <> "mode") Then
                            MsgBox("The raw data for the model you are injecting was not located externally. You must inject over another internal model for it to work.")
                            GoTo finish
                        End If
                        ' When the source raw lives in another map, the stored offsets are kept
                        ' and flagged instead of copied, once the user agrees.
                        If themodel <> 0 Or RawSize(0) <> 0 Then
                            Dim yesnan = MsgBox("Reference model external raw data?", MsgBoxStyle.YesNo)
                            If yesnan <> vbYes Then GoTo finish
                            model = True
                        End If
                    End If
                Else
                    ' When the map's tag isn't a model, only an external source can go ahead. An
                    ' internal one shows "Error" and leaves the handler at once, without reaching
                    ' finish.
                    If themodel <> 0 Or RawSize(0) <> 0 Then
                        Dim yesnan = MsgBox("Reference model external raw data?", MsgBoxStyle.YesNo)
                        If yesnan <> vbYes Then GoTo finish
                        model = True
                    Else
                        MsgBox("Error")
                        Exit Sub
                    End If
                End If

                ' q is reused as a running byte count, so each entry's offset follows the chunks
                ' laid back to back by the copy loop.
                q = 0
                Dim oinr As New BinaryReader(s)
                Dim i
                ' Model raw offsets are patched in import record 2, the third reflexive listed.
                ' Its entries are 92 bytes long with the offset at +56. Example: translation 0x200
                ' puts entry 3's field at the tag offset + 0x200 + 56 + 276.
                For i = 0 To import.PacketCount(2) - 1
                    w.Seek(my.Offset(map.SelectedTag) + import.TranslationMinusOffset(2) + 56 + (i * 92), SeekOrigin.Begin)
                    If model = False Then
                        Dim v As Integer
                        ' In the internal case, entry i gets the first raw offset plus the sizes
                        ' of the chunks before it. Example: sizes 4000 and 2500 give RawOffset(0)
                        ' and RawOffset(0) + 4000.
                        v = h2x.ModelData.RawOffset(0) + q
                        w.Write(v)
                    Else
                        Dim value As Integer
                        Dim flagged As Object
                        ' In the external case, the source offset is written with its top two bits
                        ' set from the first chunk's flag: 1, 2 and 3 give 0x40000000, 0x80000000
                        ' and 0xC0000000. themodel is used when that flag is 0. The same bits go
                        ' on every entry; for example 0x1234 with flag 2 becomes 0x80001234.
                        value = RawOffset(i)
                        If RawSize(0) = 1 Then

                            flagged = value Or &H40000000

                        ElseIf RawSize(0) = 2 Then

                            flagged = value Or &H80000000

                        ElseIf RawSize(0) = 3 Then

                            flagged = value Or &HC0000000

                        ElseIf themodel = 1 Then

                            flagged = value Or &H40000000

                        ElseIf themodel = 2 Then

                            flagged = value Or &H80000000

                        ElseIf themodel = 3 Then

                            flagged = value Or &HC0000000

                        Else

                        End If
                        w.Write(flagged)

                    End If

                    q = q + RawName(i)

                Next i

                oinr.Close()



            End If

            ' For animations, the first .rawd line holds the total raw size from character 17 and
            ' the second holds the map number. Chunk lines are parsed as for models but not
            ' summed.
            If tagtypes.SelectedItem = "jmad" Then
                Dim RawName(500) As Object
                Dim RawOffset(500) As Integer
                Dim RawSize(500) As Object
                Dim s8 As New FileStream(OpenFileDialog2.FileName + ".rawd", FileMode.Open)
                Dim r8 As New StreamReader(s8)

                Dim themodel As Object = 0

                Dim lo As String = r8.ReadLine
                Dim totaltotal = Val(Mid(lo, 17, Len(lo) - 16))
                Dim lemodel As Object = r8.ReadLine
                themodel = Val(Mid(lemodel, 10, 1))
                Dim lz As String = ""
                Dim rawcount As Object
                rawcount = 0
                Do
                    lz = r8.ReadLine
                    If lz <> "" Then
                        RawName(rawcount) = Mid(lz, 1, lz.IndexOf("|"))
                        Dim locf As Object = Mid(lz, lz.IndexOf("|") + 2, Len(lz) - lz.IndexOf("|") + 2)
                        RawOffset(rawcount) = Val(Mid(locf, 1, locf.IndexOf("|")))
                        RawSize(rawcount) = Val(Mid(locf, locf.IndexOf("|") + 2, Len(locf) - locf.IndexOf("|") + 2))
                        rawcount = rawcount + 1
                    End If
                Loop Until lz = ""

                r8.Close()
                s8.Close()

                ' The prompt appears only when the map's tag is an animation. For any other tag
                ' the copy goes ahead without asking.
                If my.TagType(map.SelectedTag) = "jmad" Then
                    Dim yesnan = MsgBox("Do you want to inject the raw data and reference external raw data too?", MsgBoxStyle.YesNo)
                    If yesnan <> vbYes Then GoTo finish
                End If
                ' The space check uses the total read from the file, not a sum of chunk sizes.
                If anim.TotalSize < totaltotal Then
                    MsgBox("Not Enough Room For Raw Data")
                    GoTo finish
                End If
                ' The copy starts at the first anim raw block whose ExternalMap is 0. If no block
                ' is internal, oip stays 0 and block 0's offset is used.
                Dim oip As Object = 0
                Dim iopert As Integer
                For iopert = 0 To anim.RawOffset.Length - 1
                    If anim.ExternalMap(iopert) = 0 Then
                        oip = iopert
                        Exit For
                    End If
                Next
                Dim q As Object

                q = anim.RawOffset(oip)

                Dim y As Integer
                For y = 0 To rawcount - 1

                    ' Chunks with flag 0 from a source whose map number is 0 are read from
                    ' "path(n).raw" and written back to back from q. Each is followed by
                    ' anim.TotalSize - totaltotal zero bytes, which the next chunk overwrites.
                    ' Example: 50000 against 48000 leaves 2000 zeros after the last chunk.
                    If RawSize(y) = 0 And themodel = 0 Then

                        Dim s8z As New FileStream(OpenFileDialog2.FileName + "(" + Trim(Str(y)) + ").raw", FileMode.Open)

                        Dim r8q As New BinaryReader(s8z)

                        Dim bs(RawName(y) - 1) As Byte
                        Dim extend As Object
                        extend = anim.TotalSize - totaltotal
                        Dim inextend(extend - 1) As Byte
                        r8q.BaseStream.Read(bs, 0, RawName(y))
                        w.Seek(q, SeekOrigin.Begin)
                        w.Write(bs)

                        w.Write(inextend)
                        q = q + RawName(y)
                        r8q.Close()
                        s8z.Close()
                    End If

                Next y

                Dim filesize As Object = 0
                Dim three
                three = 0

                Dim reflex As Integer

                ' The animation entry table is the reflexive recorded at offset 176; if there is
                ' none, record 0 is used. Entries are 20 bytes long with the raw offset at +8.
                For reflex = 0 To import.Count - 1
                    If import.Location(reflex) = 176 And import.IsReflex(reflex) = True Then
                        three = reflex
                        Exit For
                    End If
                Next
                Dim onr As New BinaryReader(s)
                For y = 0 To import.PacketCount(three) - 1
                    w.Seek(my.Offset(map.SelectedTag) + import.TranslationMinusOffset(three) + 8 + (y * 20), SeekOrigin.Begin)
                    ' Copied chunks get the internal start plus the bytes copied before them.
                    ' filesize counts only copied chunks, matching the copy loop's layout.
                    If RawSize(y) = 0 And themodel = 0 Then
                        Dim location As Integer
                        location = anim.RawOffset(oip) + filesize
                        w.Write(location)
                        filesize = filesize + RawName(y)
                    Else
                        Dim location As Integer
                        location = RawOffset(y)
                        ' A flag-0 chunk from another map takes themodel's bits, unless themodel
                        ' equals map.ExternalMap; then nothing is written and the stored offset
                        ' stays. A nonzero chunk flag picks the bits for that entry alone.
                        ' Example: 0x500 with flag 3 becomes 0xC0000500.
                        If RawSize(y) = 0 And map.ExternalMap <> themodel Then
                            If themodel = 1 Then
                                w.Write(location Or &H40000000)
                            End If
                            If themodel = 2 Then
                                w.Write(location Or &H80000000)
                            End If
                            If themodel = 3 Then
                                w.Write(location Or &HC0000000)
                            End If
                        ElseIf map.ExternalMap <> themodel And RawSize(y) = 0 Then
                            location = anim.RawOffset(0) + filesize

                            w.Write(location)
                            filesize = filesize + RawName(y)

                        End If
                        If RawSize(y) = 1 Then
                            w.Write(location Or &H40000000)
                        End If
                        If RawSize(y) = 2 Then
                            w.Write(location Or &H80000000)
                        End If
                        If RawSize(y) = 3 Then
                            w.Write(location Or &HC0000000)
                        End If
                    End If
                Next y
                onr.Close()

            End If
            'Bitmaps++++
            If tagtypes.SelectedItem = "bitm" Then
                Dim RawName(500) As Object
                Dim RawOffset(500) As Integer
                Dim RawSize(500) As Object
                Dim s8 As New FileStream(OpenFileDialog2.FileName + ".rawd", FileMode.Open)
                Dim r8 As New StreamReader(s8)

                Dim themodel As Object = 0
                Dim ly As String = r8.ReadLine
                Dim lemodel As Object = r8.ReadLine
                themodel = Val(Mid(lemodel, 10, 1))
                Dim lz As String = ""

                Dim q, TotalSize As Object

                TotalSize = 0
                q = 0
                ' A "Count|n" line starts the next bitmap's pieces, which Save Meta wrote as
                ' (bitmap)(piece).raw.
                Dim RawFile(500) As String
                ' pk counts bitmaps and pc counts pieces within the current bitmap. Example:
                ' Count, two pieces, Count, one piece gives "(0)(0)", "(0)(1)" and "(1)(0)". A
                ' piece line before any Count line gets "(-1)(n)".
                Dim pk As Integer = -1, pc As Integer = 0
                Do
                    lz = r8.ReadLine
                    If Mid(lz, 1, 6) = "Count|" Then
                        pk = pk + 1 : pc = 0
                    ElseIf lz <> "" Then
                        RawFile(q) = "(" + Trim(Str(pk)) + ")(" + Trim(Str(pc)) + ")" : pc = pc + 1
                        RawName(q) = Mid(lz, 1, lz.IndexOf("|"))
                        TotalSize = TotalSize + RawName(q)
                        RawOffset(q) = Val(Mid(lz, lz.IndexOf("|") + 2, Len(lz) - lz.IndexOf("|") + 2))
                        Dim locf As Object = Mid(lz, lz.IndexOf("|") + 2, Len(lz) - lz.IndexOf("|") + 2)
                        RawOffset(q) = Val(Mid(locf, 1, locf.IndexOf("|")))
                        RawSize(q) = Val(Mid(locf, locf.IndexOf("|") + 2, Len(locf) - locf.IndexOf("|") + 2))
                        q = q + 1
                    End If
                Loop Until lz = ""
                r8.Close()
                s8.Close()

                Dim model As Boolean = False

                ' Internal bitmap raw is copied only when the selected tag's type is "bitm" and
                ' the first raw block of the replaced bitmap is internal.
                If RawSize(0) = 0 And themodel = 0 And bitm.ExternalMap(0)(0) = 0 And my.TagType(map.SelectedTag) = "bitm" Then
                    Dim yesnan = MsgBox("Do you want to inject the raw data too?", MsgBoxStyle.YesNo)
                    If yesnan <> vbYes Then GoTo finish
                    If bitm.TotalSize < TotalSize Then
                        MsgBox("Not Enough Room For Raw Data")
                        GoTo finish
                    End If
                    Dim k, sizee As Object
                    ' The copy starts at the replaced bitmap's first raw offset. Each piece is
                    ' read from the meta file's full path plus its RawFile suffix and ".raw".
                    k = bitm.RawOffset(0)(0)
                    For sizee = 0 To q - 1

                        If RawSize(sizee) = 0 And themodel = 0 Then

                            Dim s8z As New FileStream(OpenFileDialog2.FileName + RawFile(sizee) + ".raw", FileMode.Open)

                            Dim r8q As New BinaryReader(s8z)

                            Dim bs(RawName(sizee) - 1) As Byte
                            ' Same padding rule as for models: a new total over bitm.TotalSize
                            ' is refused above.
                            Dim m = bitm.TotalSize - TotalSize

                            Dim gc(m - 1) As Byte
                            r8q.BaseStream.Read(bs, 0, RawName(sizee))
                            w.Seek(k, SeekOrigin.Begin)
                            w.Write(bs)

                            w.Write(gc)

                            k = k + RawName(sizee)
                            r8q.Close()
                            s8z.Close()
                        End If
                    Next
                Else
                    ' An external source is referenced once the user agrees. An internal source
                    ' over an external or non-bitmap target stops at finish.
                    If themodel <> 0 Or RawSize(0) <> 0 Then
                        Dim yesnan = MsgBox("Reference bitmap external raw data?", MsgBoxStyle.YesNo)
                        If yesnan <> vbYes Then GoTo finish
                        model = True
                    ElseIf themodel = 0 And RawSize(0) = 0 And (bitm.ExternalMap(0)(0) <> 0 Or my.TagType(map.SelectedTag) <> "bitm") Then
                        MsgBox("The raw data for the bitmap you are injecting was not located externally. You must inject over another internal model for it to work.")
                        GoTo finish
                    End If
                End If


                Dim filesize As Object = 0
                Dim i As Object
                Dim yyu As New BinaryReader(s)
                ' The bitmaps are the 116-byte entries of the reflexive at 72, each with its first
                ' raw offset at +28.
                Dim bref As Integer = 0
                ' When no reflexive was recorded at offset 72, record 0 is used.
                For i = 0 To import.Count - 1
                    If import.Location(i) = 72 And import.IsReflex(i) = True Then
                        bref = i
                        Exit For
                    End If
                Next
                For i = 0 To import.PacketCount(bref) - 1
                    w.Seek(my.Offset(map.SelectedTag) + import.TranslationMinusOffset(bref) + 28 + (i * 116), SeekOrigin.Begin)
                    ' In the internal case, entry i gets bitm.RawOffset(0)(0) plus filesize. In
                    ' the external case it gets RawOffset(0) plus filesize, with the top bits
                    ' chosen as in the model branch from the first piece's flag or themodel.
                    If model = False Then
                        Dim v As Integer
                        v = bitm.RawOffset(0)(0) + filesize
                        w.Write(v)
                    Else
                        Dim value As Integer
                        Dim flagged As Object
                        value = RawOffset(0) + filesize
                        If RawSize(0) = 1 Then
                            flagged = value Or &H40000000
                        ElseIf RawSize(0) = 2 Then
                            flagged = value Or &H80000000
                        ElseIf RawSize(0) = 3 Then
                            flagged = value Or &HC0000000
                        ElseIf themodel = 1 Then
                            flagged = value Or &H40000000
                        ElseIf themodel = 2 Then
                            flagged = value Or &H80000000
                        ElseIf themodel = 3 Then
                            flagged = value Or &HC0000000
                        Else

                        End If
                        w.Write(flagged)
                    End If

                    ' filesize grows by the gap between consecutive source offsets, indexed by
                    ' bitmap number, so each entry keeps its distance from the first offset.
                    ' Example: offsets 1000, 1800 and 3000 give 0, 800 and 2000. The last entry
                    ' adds nothing.
                    If i < import.PacketCount(bref) - 1 Then
                        filesize = filesize + (RawOffset(i + 1) - RawOffset(i))
                    End If

                Next i
                yyu.Close()

            End If


' Every branch meets here. Closing w and s flushes all map writes; r2 was already closed after the
' meta was read.
finish:
            r4m.Close()
            w.Close()
            s4m.Close()
            r2.Close()
            s.Close()
            ' The tag is rescanned over the injected length from metasize when any display option
            ' is on or the tag is a model. Models also rerun ModelData over the slot.
            If prog.ShowDepend = True Or prog.ShowLoneID = True Or prog.ShowReflexive = True Or my.TagType(map.SelectedTag) = "mode" Then
                Scan(my.Offset(map.SelectedTag), Val(metasize.Text))
                map.Scanned = True
                ShowIt(True)
                If my.TagType(map.SelectedTag) = "mode" Then
                    ModelData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))

                End If
            End If

            MsgBox("Done")
        End If
    End Sub
End Class
