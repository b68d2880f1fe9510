Imports Microsoft.DirectX.Direct3D
Imports System.IO.BinaryReader
Imports System.Runtime.InteropServices.Marshal

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the selected model tag's meta from the open map and decodes each raw packet into
    ''' h2x.ModelData: bounds, LOD names, raw locations, then triangle lists, positions, UVs and
    ''' normals. The counts and section offsets come from ref, which rawdata_Click has Scan fill
    ''' before calling this on a first view.
    ''' </summary>
    Function ModelData(ByVal offset, ByVal xsize)
        ' The file is opened for reading with FileShare.ReadWrite, so other streams on the same
        ' map can stay open while this one reads.
        Dim fs As New IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
        Dim reader As New IO.BinaryReader(fs)


        ' Each per-packet array gets one slot per entry of ref.PacketCount(2). A count of 0 gives
        ' empty arrays and the packet loops below do not run.
        ReDim h2x.ModelData.ExternalMap(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.RawOffset(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.RawSize(ref.PacketCount(2) - 1)

        ReDim h2x.ModelData.Indices(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.IndiceCount(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.IndiceCount2(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.FixedIndices(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.IndiceStart(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.VerticeCount(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.UnkCount1(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.UnkCount2(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.UnkCount3(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.InfoBlockCount(ref.PacketCount(2) - 1)

        ReDim h2x.ModelData.xyz.X(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.xyz.Y(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.xyz.Z(ref.PacketCount(2) - 1)

        ReDim h2x.ModelData.xyz.U(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.xyz.V(ref.PacketCount(2) - 1)

        ReDim h2x.ModelData.xyz.nX(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.xyz.nY(ref.PacketCount(2) - 1)
        ReDim h2x.ModelData.xyz.nZ(ref.PacketCount(2) - 1)

        'Meta Packet
        reader.BaseStream.Seek(offset + ref.TranslationMinusOffset(0), 0)

        ' Ten singles are read in sequence: min and max for X, Y and Z, then for U and V. These
        ' become the ranges handed to Signed16ToFloat when positions and texture coordinates are
        ' decoded.
        h2x.ModelData.MinX = reader.ReadSingle
        h2x.ModelData.MaxX = reader.ReadSingle
        h2x.ModelData.MinY = reader.ReadSingle
        h2x.ModelData.MaxY = reader.ReadSingle
        h2x.ModelData.MinZ = reader.ReadSingle
        h2x.ModelData.MaxZ = reader.ReadSingle

        h2x.ModelData.MinU = reader.ReadSingle
        h2x.ModelData.MaxU = reader.ReadSingle
        h2x.ModelData.MinV = reader.ReadSingle
        h2x.ModelData.MaxV = reader.ReadSingle


        'is this a LOD m9?
        ReDim h2x.ModelData.LOD(ref.PacketCount(1) - 1)
        ' One LOD entry per record counted by ref.PacketCount(1).
        ReDim h2x.ModelData.LODCount(ref.PacketCount(1) - 1)
        ReDim h2x.ModelData.LODName(ref.PacketCount(1) - 1)
        ReDim h2x.ModelData.LODName2(ref.PacketCount(1) - 1)

        ' Clearing first means the list shows only the LOD rows of the tag being loaded.
        ListView3.Clear()

        Dim x, y
        y = 0

        'Must be a zero using fscking retard
        Dim iid
        ' ModelOrder gets the LOD indices in list order, so slot y matches the y-th row added to
        ' ListView3.
        ReDim h2x.ModelData.ModelOrder(0 To 500)

        For x = 0 To ref.PacketCount(1) - 1
            ' Records are 16 bytes apart. Each holds an Int16 name index, an Int16 that is
            ' skipped, two Int32s that are skipped, and then a pointer.
            reader.BaseStream.Seek(offset + ref.TranslationMinusOffset(1) + (x * 16), 0)
            iid = reader.ReadInt16
            h2x.ModelData.LODName(x) = item.itemname(iid)

            reader.ReadInt16()
            reader.ReadInt32()
            reader.ReadInt32()
            ' Subtracting map.SecondaryMagic turns the pointer into a file offset; e.g. pointer
            ' &H1500 with magic &H1000 gives &H500.
            Dim nextpartoffset = reader.ReadInt32 - map.SecondaryMagic

            reader.BaseStream.Seek(nextpartoffset, 0)
            ' At that offset come an Int16 name index, an Int16 that is skipped, and five Int16
            ' LOD indices.
            Dim iid2 = reader.ReadInt16
            ReDim h2x.ModelData.LODName2(x)(0)
            h2x.ModelData.LODName2(x)(0) = item.itemname(iid2)
            reader.ReadInt16()

            Dim lodindex(4)
            Dim lodindex2

            For lodindex2 = 0 To 4
                lodindex(lodindex2) = reader.ReadInt16
            Next

            ' When all five indices are equal only three entries are kept, otherwise all five. For
            ' example 2,2,2,2,2 gives three entries of 2, and 0,1,2,3,4 gives five.
            If (lodindex(0) = lodindex(1) And lodindex(0) = lodindex(2) And lodindex(0) = lodindex(3) And lodindex(0) = lodindex(4)) Then
                'UPDATE: We are losing 2 ref packets (S)
                ' and they value = 1
                ' and they (4 byte size).. everywhere.
                h2x.ModelData.LODCount(x) = 3
            Else
                h2x.ModelData.LODCount(x) = 5
            End If

            ReDim h2x.ModelData.LOD(x)(0 To h2x.ModelData.LODCount(x) - 1)
            For lodindex2 = 0 To h2x.ModelData.LODCount(x) - 1
                h2x.ModelData.LOD(x)(lodindex2) = (lodindex(lodindex2))
                ' Str puts a space before positive numbers and Trim removes it; e.g. names "body"
                ' and "base" at entry 1 give "body.base(1)".
                ListView3.Items.Add(h2x.ModelData.LODName(x) & "." & h2x.ModelData.LODName2(x)(0) & "(" & Trim(Str(lodindex2)) & ")")
                h2x.ModelData.ModelOrder(y) = (lodindex(lodindex2))
                y = y + 1
            Next

        Next


        Dim total
        Dim pos
        'Start Processing the rest of them
        total = 0
        ' Packet records are 92 bytes apart. The vertex count is the Int16 at +4, the raw word is
        ' at +56 and the raw size is at +60.
        For pos = 0 To ref.PacketCount(2) - 1



            ' The Int16 vertex count sizes the position, UV and normal arrays for this packet.
            reader.BaseStream.Seek(offset + ref.TranslationMinusOffset(2) + 4 + (92 * (pos)), 0)

            h2x.ModelData.VerticeCount(pos) = reader.ReadInt16

            ReDim h2x.ModelData.xyz.X(pos)(0 To h2x.ModelData.VerticeCount(pos) - 1)
            ReDim h2x.ModelData.xyz.Y(pos)(0 To h2x.ModelData.VerticeCount(pos) - 1)
            ReDim h2x.ModelData.xyz.Z(pos)(0 To h2x.ModelData.VerticeCount(pos) - 1)

            ReDim h2x.ModelData.xyz.U(pos)(0 To h2x.ModelData.VerticeCount(pos) - 1)
            ReDim h2x.ModelData.xyz.V(pos)(0 To h2x.ModelData.VerticeCount(pos) - 1)

            ReDim h2x.ModelData.xyz.nX(pos)(0 To h2x.ModelData.VerticeCount(pos) - 1)
            ReDim h2x.ModelData.xyz.nY(pos)(0 To h2x.ModelData.VerticeCount(pos) - 1)
            ReDim h2x.ModelData.xyz.nZ(pos)(0 To h2x.ModelData.VerticeCount(pos) - 1)


            reader.BaseStream.Seek(offset + ref.TranslationMinusOffset(2) + (92 * (pos)) + 56, 0)
            ' The Int32 is widened to Int64 with its sign kept, so a word with its top bit set
            ' gives a 16-digit hex string with F digits in front.
            Dim meta As Int64 = reader.ReadInt32
            Dim minimeta = Hex(meta)


            ' The digit taken is the top hex digit of the 32-bit word: digit 1 of an 8-digit
            ' string, or digit 9 of the widened negative form. E.g. &HC0000010 reads as negative,
            ' becomes "FFFFFFFFC0000010", and the 9th character is "C".
            If Len(minimeta) <> 8 Then

                minimeta = Mid(minimeta, 9, 1)

            Else

                minimeta = Mid(minimeta, 1, 1)

            End If

            'Try intellegent processing
            Dim smap
            ' The first two binary digits of that top digit are the word's two highest bits and
            ' pick the map holding the raw data; e.g. "C" gives "1100", so smap is "11".
            smap = Mid(HEX_2_BIN(minimeta), 1, 2)



            ' Val reads "01", "10" and "11" as non-zero numbers, so any set bit marks the packet
            ' as external. "00" keeps it in the open map.
            If Val(smap) <> 0 Then
                h2x.ModelData.External = True
                If smap = "01" Then
                    h2x.ModelData.ExternalMap(pos) = 1
                End If
                If smap = "10" Then
                    h2x.ModelData.ExternalMap(pos) = 2
                End If
                If smap = "11" Then
                    h2x.ModelData.ExternalMap(pos) = 3
                End If
            Else
                h2x.ModelData.ExternalMap(pos) = 0
            End If


            ' The mask clears the two selector bits and anything above them, leaving the raw
            ' offset; e.g. &HC0000010 becomes &H10.
            meta = meta And &H3FFFFFFF
            h2x.ModelData.RawSize(pos) = reader.ReadInt32
            h2x.ModelData.RawOffset(pos) = meta


            ' The total adds the gap between each pair of consecutive raw offsets, plus the size
            ' of the last block. E.g. offsets 100, 300 and 700 with a last size of 50 give 200 +
            ' 400 + 50 = 650.
            If pos > 0 Then total = total + (h2x.ModelData.RawOffset(pos) - h2x.ModelData.RawOffset(pos - 1))
            If pos = ref.PacketCount(2) - 1 Then total = total + h2x.ModelData.RawSize(pos)
        Next pos


        ' The meta stream is closed before raw reading, because each packet reopens whichever map
        ' holds its block.
        reader.Close()
        fs.Close()

        h2x.ModelData.modnum = 0


        ReDim h2x.ModelData.RawData(ref.PacketCount(2) - 1)

        For pos = 0 To ref.PacketCount(2) - 1
            Dim filename = ""
            ' External packets keep the open map's folder, up to and including the last separator,
            ' and swap in a shared map name; e.g. C:\maps\x.map with selector 2 becomes
            ' C:\maps\shared.map.
            If h2x.ModelData.ExternalMap(pos) = 0 Then filename = OpenFileDialog1.FileName
            If h2x.ModelData.ExternalMap(pos) = 1 Then filename = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "mainmenu.map"
            If h2x.ModelData.ExternalMap(pos) = 2 Then filename = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "shared.map"
            If h2x.ModelData.ExternalMap(pos) = 3 Then filename = Mid(OpenFileDialog1.FileName, 1, OpenFileDialog1.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "single_player_shared.map"


            fs = New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            reader = New IO.BinaryReader(fs)
            ' The block must lie inside the chosen file. The check adds offset and size as Long so
            ' a large sum cannot overflow Int32, and both streams are closed before the exception
            ' names the file.
            If h2x.ModelData.RawSize(pos) < 0 OrElse CLng(h2x.ModelData.RawOffset(pos)) < 0 OrElse CLng(h2x.ModelData.RawOffset(pos)) + CLng(h2x.ModelData.RawSize(pos)) > fs.Length Then
                reader.Close()
                fs.Close()
                Throw New IO.InvalidDataException("Raw data block lies outside of " & filename)
            End If
            ReDim h2x.ModelData.RawData(pos)(0 To h2x.ModelData.RawSize(pos) - 1)
            Dim secpacketsize = 0
            reader.BaseStream.Seek(h2x.ModelData.RawOffset(pos), 0)       'Base Data Ofset


            ' ReadBytes copies the whole block into RawData. The header reads below seek back to
            ' absolute offsets within it.
            h2x.ModelData.RawData(pos) = reader.ReadBytes(h2x.ModelData.RawSize(pos))

            ' Header counts sit at fixed offsets in the raw block: +8, +16, +24, +64 and +40. Each
            ' of the first three that is non-zero adds 4 to secpacketsize, which later moves the
            ' index and vertex starts.
            reader.BaseStream.Seek(h2x.ModelData.RawOffset(pos) + 8, 0)
            h2x.ModelData.InfoBlockCount(pos) = reader.ReadInt16
            If h2x.ModelData.InfoBlockCount(pos) > 0 Then secpacketsize = secpacketsize + 4
            ReDim h2x.ModelData.IndiceCount2(pos)(0 To h2x.ModelData.InfoBlockCount(pos) - 1)
            ReDim h2x.ModelData.IndiceStart(pos)(0 To h2x.ModelData.InfoBlockCount(pos) - 1)

            reader.BaseStream.Seek(h2x.ModelData.RawOffset(pos) + 16, 0)
            h2x.ModelData.UnkCount1(pos) = reader.ReadInt16  ' I think this has to do with another group of indices
            If h2x.ModelData.UnkCount1(pos) > 0 Then secpacketsize = secpacketsize + 4

            reader.BaseStream.Seek(h2x.ModelData.RawOffset(pos) + 24, 0)
            h2x.ModelData.UnkCount2(pos) = reader.ReadInt16  ' Unknown 20 in length for each XX
            If h2x.ModelData.UnkCount2(pos) > 0 Then secpacketsize = secpacketsize + 4

            reader.BaseStream.Seek(h2x.ModelData.RawOffset(pos) + 64, 0)
            h2x.ModelData.UnkCount3(pos) = reader.ReadInt16   'x 32


            reader.BaseStream.Seek(h2x.ModelData.RawOffset(pos) + 40, 0)
            h2x.ModelData.IndiceCount(pos) = reader.ReadInt16
            Dim unknownc3 = reader.ReadInt16

            ' After the reads at +40 and +42 the reader is at +44, and each step consumes four
            ' bytes. Step cpos therefore reads the bytes at (cpos + 11) * 4, and that relative
            ' offset is stored on a "crsr" match.
            Dim totalcrsrdata(20) As Integer
            Dim totalcrsrdatacount As Integer
            totalcrsrdatacount = 0

            Dim cpos
            ' With RawSize 1000 the loop runs cpos 0 to 238, and its last read covers bytes 996 to
            ' 999, the end of the block. Only four-byte-aligned matches are found, and the marker
            ' table doubles in length when it fills.
            For cpos = 0 To h2x.ModelData.RawSize(pos) / 4 - 12
                Dim fourcc
                fourcc = Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte)

                If (fourcc = "crsr") Then
                    If totalcrsrdatacount > UBound(totalcrsrdata) Then ReDim Preserve totalcrsrdata(totalcrsrdata.Length * 2)
                    totalcrsrdata(totalcrsrdatacount) = (cpos + 11) * 4
                    totalcrsrdatacount += 1
                End If

            Next cpos


            ' i think the group info has to do with the indices
            For cpos = 0 To h2x.ModelData.InfoBlockCount(pos) - 1

                ' Info blocks are 72 bytes each and begin 4 bytes after the first marker. From
                ' each, an Int16 at +6 gives the strip start and one at +8 gives its count. With
                ' no marker found, totalcrsrdata(0) is 0 and offsets count from the block start.
                reader.BaseStream.Seek(h2x.ModelData.RawOffset(pos) + totalcrsrdata(0) + 4 + (72 * cpos) + 6, 0)
                h2x.ModelData.IndiceStart(pos)(cpos) = reader.ReadInt16
                h2x.ModelData.IndiceCount2(pos)(cpos) = reader.ReadInt16  'multiple places, um.?


                ' Alright this is now a legit part of infoblock, float x3 = BB min
                ' So multiple blocks its max/min of all parts possibly for culling.

                reader.BaseStream.Seek(h2x.ModelData.RawOffset(pos) + totalcrsrdata(0) + 4 + (72 * cpos) + 48, 0)
                ' These three fields are overwritten for each info block, so they end with the
                ' values of the last block read.
                h2x.ModelData.MinnX = reader.ReadSingle()
                h2x.ModelData.MinnY = reader.ReadSingle()
                h2x.ModelData.MinnZ = reader.ReadSingle()

            Next


            ReDim h2x.ModelData.Indices(pos)(0 To h2x.ModelData.IndiceCount(pos) - 1)
            Dim idxat

            'all these extra parts below need a debug print routine to come and go sontaining the size for slick retarded coders like myself

            idxat = h2x.ModelData.RawOffset(pos) + totalcrsrdata(0) + h2x.ModelData.InfoBlockCount(pos) * 72 + h2x.ModelData.UnkCount1(pos) * 8 + h2x.ModelData.UnkCount2(pos) * 20 + 4 + secpacketsize

            ' This 4 is added only after idxat is computed, so it shifts the vertex start but not
            ' the indices.
            secpacketsize += 4


            ' got the right address here.
            reader.BaseStream.Seek(idxat, 0)
            Dim id
            ' IndiceCount Int16 values are read back to back from idxat.
            For id = 0 To h2x.ModelData.IndiceCount(pos) - 1
                h2x.ModelData.Indices(pos)(id) = reader.ReadInt16
            Next id


            ReDim h2x.ModelData.FixedIndices(pos)(0 To h2x.ModelData.InfoBlockCount(pos) - 1)
            ' now lets make indices actually usable.. since no one can read
            Dim fidx
            ' Each info block's strip is turned into a triangle list in a scratch array of
            ' 1,000,001 shorts. Only the first tctr entries are kept.
            For fidx = 0 To h2x.ModelData.InfoBlockCount(pos) - 1
                Dim temparray(1000000) As Short 'Long:1000000 * Short(2) = 2 Megs)
                Dim itemm
                itemm = h2x.ModelData.IndiceStart(pos)(fidx)
                Dim tctr = 0
                Dim jumg = False

                ' The body runs at least once. It stops after the triple starting at start + count
                ' - 3, the last one whose three indices all lie inside the strip.
                Do
                    'this shouldent need to to this
                    reader.BaseStream.Seek(idxat + (itemm * 2), 0)
                    Dim indc1 = reader.ReadInt16
                    Dim indc2 = reader.ReadInt16
                    Dim indc3 = reader.ReadInt16

                    ' A triple with any two equal indices emits nothing but flips the parity. On
                    ' odd parity the last two indices are swapped. E.g. strip 0,1,2,3 gives 0,1,2
                    ' then 1,3,2.
                    If indc1 <> indc2 And indc1 <> indc3 And indc2 <> indc3 Then
                        ' Alright is this right or wrong?

                        'Adding visibility flag?
                        If jumg = False Then
                            temparray(tctr) = indc1
                            temparray(tctr + 1) = indc2
                            temparray(tctr + 2) = indc3
                            tctr += 3
                            jumg = True
                        Else
                            temparray(tctr) = indc1
                            temparray(tctr + 1) = indc3
                            temparray(tctr + 2) = indc2
                            tctr += 3
                            jumg = False
                        End If


                    Else
                        If jumg = True Then
                            jumg = False
                        Else
                            jumg = True
                        End If
                    End If

                    itemm += 1
                Loop Until itemm >= (h2x.ModelData.IndiceStart(pos)(fidx) + h2x.ModelData.IndiceCount2(pos)(fidx) - 2)


                ' YOU MUST NOT SIZE TO + 1, OR YOU'LL READ AN ADDITIONAL FUCKING ARRAY ELEMENT.

                h2x.ModelData.FixedIndices(pos)(fidx) = temparray
                ' The preserve cuts the scratch array to its used length; e.g. 6 indices give
                ' bound 5, and 0 indices give an empty array.
                ReDim Preserve h2x.ModelData.FixedIndices(pos)(fidx)(tctr - 1)

            Next fidx

            ' ok i give up on this crazyness.. time for a brain break
            Dim chk

            ' From where the last strip read left the reader, each zero Int16 adds 2 to
            ' secpacketsize. The first non-zero value ends the loop, because the loop test
            ' converts it to True.
            Do
                chk = reader.ReadInt16
                If chk = 0 Then
                    secpacketsize += 2
                End If
            Loop Until chk

            Dim vrticestart
            ' The vertex start adds the indices (2 bytes each), UnkCount3 entries of 32 bytes, two
            ' 4-byte words and the accumulated secpacketsize.
            vrticestart = h2x.ModelData.RawOffset(pos) + totalcrsrdata(0) + h2x.ModelData.InfoBlockCount(pos) * 72 + h2x.ModelData.UnkCount1(pos) * 8 + h2x.ModelData.UnkCount2(pos) * 20 + h2x.ModelData.IndiceCount(pos) * 2 + 4 + h2x.ModelData.UnkCount3(pos) * 32 + 4 + secpacketsize


            Dim vbufsize
            Dim pc

            ' The first marker past the vertex start closes the vertex block. The gap from the
            ' previous marker, minus 4, split over the vertices gives the stride; e.g. markers at
            ' 400 and 1604 with 100 vertices give (1604 - 400 - 4) / 100 = 12 bytes.
            For vbufsize = 0 To totalcrsrdatacount - 1

                If totalcrsrdata(vbufsize) > vrticestart - h2x.ModelData.RawOffset(pos) Then
                    Dim vsize
                    vsize = totalcrsrdata(vbufsize) - totalcrsrdata(vbufsize - 1) - 4

                    pc = vsize / h2x.ModelData.VerticeCount(pos)
                    pc = Math.Floor(pc)

                    Exit For

                End If


            Next


            Dim i
            ' Each vertex starts pc bytes after the previous one. Its first three Int16 values are
            ' X, Y and Z, each converted with that axis's min and max from the meta packet.
            For i = 0 To h2x.ModelData.VerticeCount(pos) - 1
                Dim vrticestart2 As Long
                vrticestart2 = CLng(vrticestart + ((i) * pc))


                reader.BaseStream.Seek(vrticestart2, 0)

                Dim xx, yy, zz

                xx = reader.ReadInt16

                h2x.ModelData.xyz.X(pos)(i) = Signed16ToFloat(xx, h2x.ModelData.MinX, h2x.ModelData.MaxX)

                yy = reader.ReadInt16
                h2x.ModelData.xyz.Y(pos)(i) = Signed16ToFloat(yy, h2x.ModelData.MinY, h2x.ModelData.MaxY)


                zz = reader.ReadInt16
                h2x.ModelData.xyz.Z(pos)(i) = Signed16ToFloat(zz, h2x.ModelData.MinZ, h2x.ModelData.MaxZ)

            Next

            Dim commalas
            Dim uva

            uva = vrticestart + (h2x.ModelData.VerticeCount(pos) * pc) + 4 ' Next 4, We should actually, Rather than += 4 like a retard, obtain the start addresses for all parts and work exactly from those.. rather than assuming crap like this.

            ' UVs start 4 bytes past the vertex block. Each takes 4 bytes: U, then V as Int16.
            For i = 0 To h2x.ModelData.VerticeCount(pos) - 1
                'This will have to be quantized axis unscaled. Can apply your own transforms.   But the put in quants are all short ints, throw into -1 to 1 quantized thing.  Then VB sorts it out and puts into the % scale of bb height or away you go.. my own trig will be a little fucked
                reader.BaseStream.Seek(uva + (i * 4), 0)
                Dim uu, vv

                uu = reader.ReadInt16  ' U
                commalas = Signed16ToFloat(uu, h2x.ModelData.MinU, h2x.ModelData.MaxU)

                h2x.ModelData.xyz.U(pos)(i) = commalas

                vv = reader.ReadInt16
                commalas = Signed16ToFloat(vv, h2x.ModelData.MinV, h2x.ModelData.MaxV)
                ' V is stored as 1 minus its value, which flips the vertical texture axis; e.g.
                ' 0.25 becomes 0.75.
                h2x.ModelData.xyz.V(pos)(i) = (1 - commalas)
            Next


            Dim vnormals

            ' Normals start 4 bytes past the UV block at 12 bytes per vertex. Only the first three
            ' Int16 values are read, each converted over the range -1 to 1.
            vnormals = uva + (h2x.ModelData.VerticeCount(pos) * 4) + 4 'Unknown 12bytes/per poly just sitting there not beign used.

            For i = 0 To h2x.ModelData.VerticeCount(pos) - 1
                reader.BaseStream.Seek(vnormals + (i * 12), 0)



                Dim xn, yn, zn
                Dim fxn, fyn, fzn

                xn = reader.ReadInt16
                fxn = Signed16ToFloat(xn, -1, 1)

                h2x.ModelData.xyz.nX(pos)(i) = fxn
                yn = reader.ReadInt16
                fyn = Signed16ToFloat(yn, -1, 1)
                h2x.ModelData.xyz.nY(pos)(i) = fyn

                zn = reader.ReadInt16
                fzn = Signed16ToFloat(zn, -1, 1)
                ' NEED TO MAKE SURE THESE SIGNED 16 WORK! TERRAIN LOD FIRING TOO EARLY..
                h2x.ModelData.xyz.nZ(pos)(i) = fzn

            Next

            ' The raw stream is closed every pass, since the next packet may live in a different
            ' map file.
            reader.Close()
            fs.Close()

        Next pos

        ' The total from the meta loop sizes the raw span shown in the label.
        h2x.ModelData.TotalSize = total
        modelrawsize.Text = total

        ' The label reflects packet 0's selector only; e.g. selector 3 shows "Shared SP" even when
        ' later packets sit elsewhere.
        If h2x.ModelData.ExternalMap(0) = 0 Then modelexternal.Text = "False"
        If h2x.ModelData.ExternalMap(0) = 1 Then modelexternal.Text = "Main Menu"
        If h2x.ModelData.ExternalMap(0) = 2 Then modelexternal.Text = "Shared MP"
        If h2x.ModelData.ExternalMap(0) = 3 Then modelexternal.Text = "Shared SP"

    End Function

End Class
