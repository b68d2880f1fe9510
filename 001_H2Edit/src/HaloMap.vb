Imports System.IO

''' <summary>
''' Groups everything for reading and converting map files: HaloMapStructure holds one map's header
''' values and tag table along with the load, compress and decompress routines, and the enum,
''' constants and tag structure below support it.
''' </summary>
Public Class HaloMap
    ''' <summary>
    ''' Instance state for one opened map. Set mapSelection to a file path before calling LoadMap,
    ''' which fills every other header field, the tag array and ExistingTags from that file.
    ''' </summary>
    Structure HaloMapStructure
        Public mapLoaded As Boolean
        Public mapSelection As String
        ''' <summary>
        ''' Kept as a String, so the Long file length is stored as its decimal text and converted
        ''' back whenever it is compared with a number.
        ''' </summary>
        Public mapLength As String
        Public realMapType As String
        Public realMapName As String
        Public realMapVersion As String
        ''' <summary>
        ''' Subtracted from the in-file pointers of tag paths and meta to turn them into plain file
        ''' offsets; how it is derived differs between the version 5/7/609 branch and the version 8
        ''' branch of LoadMap.
        ''' </summary>
        Public mapMagic As Long
        ''' <summary>
        ''' Filled only by the version 8 branch, as primaryMagic minus the index offset minus 32.
        ''' </summary>
        Public mapSecondaryMagic As Long
        ''' <summary>
        ''' Used 1-based: LoadMap ReDims it to tagCount, so elements 1 through tagCount hold tags
        ''' and element 0 stays empty.
        ''' </summary>
        Public tag() As HaloMap.tag
        ''' <summary>
        ''' Holds each distinct tag class in order of first appearance, ending with a four-character
        ''' Chr(255) sentinel in the last slot.
        ''' </summary>
        Public ExistingTags() As String
        Public head As String
        Public version As Long
        Public decompressSize As Long
        Public indexOffset As Long
        Public indexPointer As Long
        Public metaStart As Long
        Public buildString As String
        Public mapType As Long
        Public mapName As String
        Public scenarioString As String
        Public stringOffset As Long
        Public encryptionSig As Long
        Public primaryMagic As Long
        Public tagClassCount As Long
        Public secondaryMagic As Long
        Public scenarioIdentifier As Long
        Public firstIdentifier As Long
        Public tagCount As Long
        ''' <summary>
        ''' Stored as the decimal text of a Long offset, so the version 8 code converts it with CLng
        ''' or implicitly when seeking.
        ''' </summary>
        Public tagStart As String

        ''' <summary>
        ''' Native zlib compress2 entry point. Passing element 0 of each byte array ByRef hands the
        ''' function a pointer to the start of that buffer, and DestLen comes back holding the
        ''' number of bytes actually written.
        ''' </summary>
        Private Declare Function Compress Lib "zH1Compression.dll" Alias "compress2" (ByRef DestinationArray As Byte, ByRef DestLen As Long, ByRef SourceArray As Byte, ByVal SourceLen As Long, ByVal CompressionLevel As Integer) As Integer
        ''' <summary>
        ''' Native zlib uncompress entry point; on input DestLen is the output buffer's capacity,
        ''' and on return it is the decompressed length.
        ''' </summary>
        Private Declare Function Uncompress Lib "zH1Compression.dll" Alias "uncompress" (ByRef DestinationArray As Byte, ByRef DestLen As Long, ByRef SourceArray As Byte, ByVal SourceLen As Long) As Integer


        ''' <summary>
        ''' Reads the header and tag index of the file at mapSelection. On any rejected file it
        ''' shows a message, clears mapSelection, closes the stream and returns without touching
        ''' mapLoaded. A compressed version 5 file is instead handed to DecompressMap.
        ''' </summary>
        Function LoadMap()


            ' The file is opened with FileStream's default sharing and access, and every exit path
            ' below closes both the stream and the reader.
            Dim fs As New FileStream(mapSelection, FileMode.Open)
            Dim reader As New BinaryReader(fs)
            mapLength = reader.BaseStream.Length

            ' A zero-length file fails here, before any read could run past the end.
            If mapLength = 0 Then
                MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                mapSelection = ""
                fs.Close()
                fs = Nothing
                reader.Close()
                reader = Nothing
                Exit Function
            End If

            ' The four-character signature is stored reversed in the file, so it is flipped before
            ' being compared.
            head = New String(reader.ReadChars(4))

            If StrReverse(head) <> "head" Then
                MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                mapSelection = ""
                fs.Close()
                fs = Nothing
                reader.Close()
                reader = Nothing
                Exit Function
            End If

            ' Only versions 5, 7, 8 and 609 are accepted. The number picks the header layout
            ' below: 5, 7 and 609 share one branch and 8 has its own.
            version = reader.ReadInt32
            If version <> 8 And version <> 5 And version <> 7 And version <> 609 Then
                MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                mapSelection = ""
                fs.Close()
                fs = Nothing
                reader.Close()
                reader = Nothing
                Exit Function
            End If

            Select Case version
                Case 5
                    realMapVersion = "Halo 1(xbox)"
                Case 7
                    realMapVersion = "Halo 1(PC/Mac)"
                Case 8
                    realMapVersion = "Halo 2(xbox)"
                Case 609
                    realMapVersion = "Halo 1(CE)"
            End Select

            ' Offset 8 holds the expanded size. For version 5 it is compared with the real file
            ' length to tell whether the body is still compressed.
            decompressSize = reader.ReadInt32
            'We check for decompress size here becasue uninit halo2 maps sometimes have 1 saved.  We dont want H2EK confused with H2Edit here.  Anyway we should not import uninit maps
            If version = 5 And reader.BaseStream.Length < decompressSize Then
                fs.Close()
                fs = Nothing
                reader.Close()
                reader = Nothing
                If MsgBox("This Halo 1 xbox map is compressed, would you like to decompress it?  Note: This may take several minutes to complete", MsgBoxStyle.YesNo, "Decompress Map") = MsgBoxResult.Yes Then
                    DecompressMap(mapSelection)
                End If
                MainSc.stbStatus.Text = "Status:"
                MainSc.SpinnerOff()
                Exit Function
            End If

            ' Version 5, 7 and 609 layout: the index pointer is at 16, the name at 32, the build
            ' string at 64 and the type at 96.
            If version = 5 Or version = 7 Or version = 609 Then

                'get/set information from the specific halo 1 offset
                reader.BaseStream.Position = 16 'Get index offset
                indexPointer = reader.ReadInt32
                reader.BaseStream.Position = 32 'Get map name
                mapName = ""
                ' Seeded with a non-null char so the loop runs at least once. Comparing a Char
                ' with Nothing tests for Chr(0), so reading stops at the first zero character.
                Dim reader1 As Char = "1"
                While reader1 <> Nothing
                    reader1 = reader.ReadChar
                    If reader1 <> Nothing Then mapName = mapName & reader1
                End While

                reader.BaseStream.Position = 64
                ' Always takes exactly 32 characters, including any padding after the text.
                buildString = New String(reader.ReadChars(32)) 'Get buildString (also useful for the version)

                reader.BaseStream.Position = 96 'Get type
                mapType = reader.ReadInt32
                ' Type codes 0 to 2 get a display label, and any other value becomes "Unknown".
                Select Case mapType
                    Case 0
                        realMapType = "Single Player"
                    Case 1
                        realMapType = "Multiplayer"
                    Case 2
                        realMapType = "UI"
                    Case Else
                        realMapType = "Unknown"
                End Select

                mapName = Trim(mapName)
                ' Known internal names get a display name; anything else is shown as "Custom: "
                ' followed by the trimmed internal name.
                Select Case mapName
                    Case "a10"
                        realMapName = "Pillar of Autumn"
                    Case "a30"
                        realMapName = "Halo"
                    Case "a50"
                        realMapName = "Truth and Reconciliation"
                    Case "b30"
                        realMapName = "Silent Cartographer"
                    Case "b40"
                        realMapName = "Assault on the Control Room"
                    Case "c10"
                        realMapName = "Guilty Spark"
                    Case "c20"
                        realMapName = "Library"
                    Case "c40"
                        realMapName = "Two Betrayals"
                    Case "d20"
                        realMapName = "Keyes"
                    Case "d40"
                        realMapName = "The Maw"
                    Case "beavercreek"
                        realMapName = "Battle Creek"
                    Case "bloodgulch"
                        realMapName = "Blood Gulch"
                    Case "boardingaction"
                        realMapName = "Boarding Action"
                    Case "carousel"
                        realMapName = "Derelict"
                    Case "chillout"
                        realMapName = "Chill Out"
                    Case "damnation"
                        realMapName = "Damnation"
                    Case "hangemhigh"
                        realMapName = "Hang 'em High"
                    Case "longest"
                        realMapName = "Longest"
                    Case "prisoner"
                        realMapName = "Prisoner"
                    Case "putput"
                        realMapName = "Chiron TL34"
                    Case "ratrace"
                        realMapName = "Rat Race"
                    Case "sidewinder"
                        realMapName = "Sidewinder"
                    Case "wizard"
                        realMapName = "Wizard"
                    Case Else
                        realMapName = "Custom: " & mapName
                End Select

                ' jump to indexpointer= like in the halocustoms map editor.
                reader.BaseStream.Position = indexPointer
                ' The first Int32 at the index pointer is the value the magic is derived from; the
                ' tag count sits 12 bytes further on.
                primaryMagic = reader.ReadInt32

                reader.BaseStream.Position = indexPointer + 12

                tagCount = reader.ReadInt32

                ' The distance from the index pointer to the first tag entry: 36 bytes for version
                ' 5, 40 for versions 7 and 609.
                Dim mapsize As Integer
                Select Case version
                    Case 5
                        mapsize = 36
                    Case 7
                        mapsize = 40
                    Case 609
                        mapsize = 40
                End Select

                ' Example: index pointer 4096, version 7 and primaryMagic 500000 give mapMagic
                ' 500000 - 40 - 4096 = 495864, so indexOffset = 500000 - 495864 = 4136, which is
                ' the index pointer plus 40.
                mapMagic = primaryMagic - mapsize - indexPointer
                indexOffset = primaryMagic - mapMagic 'end of tag size area

                ' Rejects an empty index, a negative start, or a table of 32-byte entries that
                ' would run past the end of the file.
                If tagCount < 1 Or indexOffset < 0 Or indexOffset + tagCount * 32 > reader.BaseStream.Length Then
                    MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                    mapSelection = ""
                    fs.Close()
                    fs = Nothing
                    reader.Close()
                    reader = Nothing
                    Exit Function
                End If


                ' ReDim gives indices 0 through tagCount, and the loops below use 1 through
                ' tagCount.
                ReDim tag(tagCount)

                Dim loop1 As Integer
                Dim loop2 As Integer

                For loop1 = 1 To tagCount 'this is the loop to store all tag information
                    ' The external flag sits at byte 24 of the 32-byte entry, so it is read first
                    ' and the stream then seeks back to the start of the entry.
                    reader.BaseStream.Position = indexOffset + (loop1 - 1) * 32 + 24
                    ' Assigning the Boolean result to a Long field stores -1 for a flag of 1 and 0
                    ' for anything else.
                    tag(loop1).external = IIf(reader.ReadInt32 = 1, True, False)
                    reader.BaseStream.Position = indexOffset + (loop1 - 1) * 32

                    ' Bytes 0-11 hold three four-character classes, each stored reversed. Bytes
                    ' 12-15 hold the identifier, 16-19 the path pointer and 20-23 the meta
                    ' pointer.
                    tag(loop1).tagClass = StrReverse(Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte))
                    tag(loop1).tagClass2 = StrReverse(Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte))
                    tag(loop1).tagClass3 = StrReverse(Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte))
                    tag(loop1).identifier = reader.ReadInt32
                    tag(loop1).filePathOffset = reader.ReadInt32 - mapMagic
                    If tag(loop1).external = 0 Then
                        ' External tags keep metaOffset 0. sbsp tags also get 0 here and are
                        ' filled in from the scenario tag further down.
                        If tag(loop1).tagClass = "sbsp" Then tag(loop1).metaOffset = 0 Else tag(loop1).metaOffset = reader.ReadInt32 - mapMagic
                    End If
                    ' If a path pointer lands outside the file, the stream and reader are closed
                    ' before the exception is rethrown to the caller.
                    Try
                    reader.BaseStream.Position = tag(loop1).filePathOffset
                    Dim reader2 As Char = "1"
                    While reader2 <> Nothing
                        reader2 = reader.ReadChar
                        If reader2 <> Nothing Then tag(loop1).filePath = tag(loop1).filePath & reader2
                    End While
                    Catch
                        fs.Close()
                        reader.Close()
                        Throw
                    End Try
                Next

                ' A tag's size is the gap to the first later tag with a larger offset. Example:
                ' offsets 100, 50, 300 give sizes 200 and 250. The last tag has no later tags and
                ' keeps 0. A tag is sized to decompressSize only when no larger offset is found
                ' and the last tag's offset is smaller.
                For loop1 = 1 To tagCount
                    For loop2 = loop1 + 1 To tagCount
                        If tag(loop2).metaOffset > tag(loop1).metaOffset Then
                            tag(loop1).metaSize = tag(loop2).metaOffset - tag(loop1).metaOffset
                            Exit For
                        ElseIf loop2 = tagCount And tag(loop2).metaOffset < tag(loop1).metaOffset Then
                            tag(loop1).metaSize = decompressSize - tag(loop1).metaOffset
                            Exit For
                        End If
                    Next
                Next


                ' Starts with one empty slot. Each new class is written into the last slot and the
                ' array grows by one, so a free slot always remains for the sentinel. Example:
                ' classes abcd, abcd, wxyz give {abcd, wxyz, sentinel}.
                ReDim ExistingTags(0)
                For loop1 = 1 To tagCount
                    If Not IsTag(tag(loop1).tagClass) Then
                        ExistingTags(ExistingTags.Length - 1) = tag(loop1).tagClass
                        ReDim Preserve ExistingTags(ExistingTags.Length)
                    End If
                Next
                ' Fills the spare slot with the sentinel, which IsTag never reports as present.
                ExistingTags(ExistingTags.Length - 1) = Chr(255) & Chr(255) & Chr(255) & Chr(255)


                ' The count is used as a countdown from the end of the scenario meta, so the first
                ' sbsp reads the entry furthest from the end.
                Dim totalSbsps As Integer = 0
                For loop1 = 1 To tagCount
                    If tag(loop1).tagClass = "sbsp" Then totalSbsps += 1
                Next
                For loop1 = 1 To tagCount
                    If tag(loop1).tagClass = "sbsp" Then
                        For loop2 = 1 To tagCount
                            If tag(loop2).tagClass = "scnr" Then
                                ' Example: with 2 sbsp tags and a scnr at offset 5000 with size
                                ' 1000, the first sbsp reads at 5000 + 1000 - 64 = 5936 and the
                                ' next at 5968. Every scnr tag found reads a pair and decrements
                                ' the count.
                                reader.BaseStream.Position = tag(loop2).metaOffset + tag(loop2).metaSize - totalSbsps * 32
                                ' The offset and size are taken as stored, with no magic
                                ' subtracted.
                                tag(loop1).metaOffset = reader.ReadInt32
                                tag(loop1).metaSize = reader.ReadInt32
                                totalSbsps -= 1
                            End If
                        Next
                    End If
                Next

            End If

            ' Version 8 layout: the index offset is at 16, the meta-start delta at 20, the build
            ' string at 288, the name at 408, the path at 444, the string table offset at 708 and
            ' the signature at 720.
            If version = 8 Then
                'get/set information from the specific halo 2 offset
                reader.BaseStream.Position = 16 'Get index offset
                indexOffset = reader.ReadInt32
                ' The Int32 right after the index offset is relative to it, so adding the two
                ' gives an absolute file position.
                metaStart = reader.ReadInt32 + indexOffset 'get meta start

                reader.BaseStream.Position = 288 'Get buildString
                buildString = New String(reader.ReadChars(32))

                ' There is no seek here: the read comes from offset 320, directly after the
                ' 32-character build string.
                mapType = reader.ReadInt32 'gets the first debug signature here 

                reader.BaseStream.Position = 408 'Get map name
                mapName = ""
                Dim reader1 As Char = "1"
                While reader1 <> Nothing
                    reader1 = reader.ReadChar
                    If reader1 <> Nothing Then mapName = mapName & reader1
                End While

                'for maps path - need offset for scenario identifier

                reader.BaseStream.Position = 444 'Get map path
                ' Always reads 260 characters, including any trailing padding.
                scenarioString = New String(reader.ReadChars(260))

                reader.BaseStream.Position = 708 'stringOffset 
                stringOffset = reader.ReadInt32

                reader.BaseStream.Position = 720 'encryptionSig 
                encryptionSig = reader.ReadInt32


                ' Type codes 0 to 4 have labels, and anything else becomes "Unknown".
                Select Case mapType
                    Case 0
                        realMapType = "Single Player"
                    Case 1
                        realMapType = "Multiplayer"
                    Case 2
                        realMapType = "Menu"
                    Case 3
                        realMapType = "Shared SP"
                    Case 4
                        realMapType = "Shared MP"
                    Case Else
                        realMapType = "Unknown"
                End Select
                mapName = Trim(mapName)
                Select Case mapName
                    Case "00a_introduction"
                        realMapName = "The Heretic"
                    Case "01a_tutorial"
                        realMapName = "Armory"
                    Case "01b_spacestation"
                        realMapName = "Cairo Station"
                    Case "03a_oldmombasa"
                        realMapName = "Outskirts"
                    Case "03b_newmombasa"
                        realMapName = "Metropolis"
                    Case "04a_gasgiant"
                        realMapName = "The Arbiter"
                    Case "04b_floodlab"
                        realMapName = "Oracle"
                    Case "05a_deltaapproach"
                        realMapName = "Delta Halo"
                    Case "05b_deltatowers"
                        realMapName = "Regret"
                    Case "06a_sentinelwalls"
                        realMapName = "Sacred Icon"
                    Case "06b_floodzone"
                        realMapName = "Quarantine Zone"
                    Case "07a_highcharity"
                        realMapName = "Gravemind"
                    Case "07b_forerunnership"
                        realMapName = "High Charity"
                    Case "08a_deltacliffs"
                        realMapName = "Uprising"
                    Case "08b_deltacontrol"
                        realMapName = "The Great Journey"

                    Case "ascension"
                        realMapName = "Ascension"
                    Case "beavercreek"
                        realMapName = "Beaver Creek"
                    Case "burial_mounds"
                        realMapName = "Burial Mounds"
                    Case "coagulation"
                        realMapName = "Coagulation"
                    Case "colossus"
                        realMapName = "Colossus"
                    Case "cyclotron"
                        realMapName = "Ivory Tower"
                    Case "foundation"
                        realMapName = "Foundation"
                    Case "headlong"
                        realMapName = "Headlong"
                    Case "lockout"
                        realMapName = "Lockout"

                    Case "mainmenu"
                        realMapName = "Main Menu"
                    Case "midship"
                        realMapName = "Midship"
                    Case "shared"
                        realMapName = "Multiplayer Shared"
                    Case "single_player_shared"
                        realMapName = "Single Player Shared"
                    Case "waterworks"
                        realMapName = "Waterworks"
                    Case "zanzibar"
                        realMapName = "Zanzibar"
                    Case Else
                        realMapName = "Custom: " & mapName
                End Select

                ' jump to indexpointer= like in the halocustoms map editor.
                reader.BaseStream.Position = indexOffset
                ' Index header layout: primaryMagic at +0, secondaryMagic at +8, tag count at +24.
                primaryMagic = reader.ReadInt32

                reader.BaseStream.Position = reader.BaseStream.Position + 4

                secondaryMagic = reader.ReadInt32

                reader.BaseStream.Position = reader.BaseStream.Position + 12

                tagCount = reader.ReadInt32
                ' The tag table starts 32 bytes past the index header plus the difference between
                ' the two magics. Example: index 8192 with magics 1000 and 1400 gives 8192 + 32 +
                ' 400 = 8624.
                tagStart = indexOffset + 32 + (secondaryMagic - primaryMagic)

                ' Each version 8 entry is 16 bytes, so the table must fit between tagStart and the
                ' end of the file.
                If tagCount < 1 Or CLng(tagStart) < 0 Or CLng(tagStart) + tagCount * 16 > reader.BaseStream.Length Then
                    MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                    mapSelection = ""
                    fs.Close()
                    fs = Nothing
                    reader.Close()
                    reader = Nothing
                    Exit Function
                End If

                ReDim tag(tagCount)

                'tag length data not set - tag length can be calculated by lowest_offset_mapmagic(subtract zlibheader_real_size=bytes_saved + meta_length
                'zlibheader_size = How many starting bytes are saved in sections (which are different than bytes_saved + meta_length 
                'lowest offset = bytes_saved


                Dim loop1 As Integer
                Dim loop2 As Integer
                reader.BaseStream.Position = tagStart
                ' Each entry is read sequentially as a reversed class, then the identifier, the
                ' raw meta pointer and the size.
                For loop1 = 1 To tagCount
                    tag(loop1).tagClass = StrReverse(Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte) & Chr(reader.ReadByte))
                    tag(loop1).identifier = reader.ReadInt32
                    tag(loop1).metaOffset = reader.ReadInt32
                    tag(loop1).metaSize = reader.ReadInt32
                Next

                ' The first tag's meta is taken to start at metaStart. Example: a pointer of
                ' 1000000 with metaStart 40000 gives mapMagic 960000, so a pointer of 1005000 maps
                ' to file offset 45000.
                mapMagic = tag(1).metaOffset - metaStart
                mapSecondaryMagic = primaryMagic - indexOffset - 32

                'uses the primary magic not secondary
                reader.BaseStream.Position = stringOffset

                'tag length data not set - tag length can be calculated by lowest_offset_mapmagic(subtract zlibheader_real_size=bytes_saved + meta_length
                'zlibheader_size = How many starting bytes are saved in sections (which are different than bytes_saved + meta_length 
                'lowest offset = bytes_saved


                For loop1 = 1 To tagCount
                    ' Paths sit back to back in the string table from stringOffset, each ending in
                    ' a zero character, so path i belongs to tag i and its start is recorded
                    ' before it is read.
                    Dim reader2 As Char = "1"
                    tag(loop1).filePathOffset = reader.BaseStream.Position
                    While reader2 <> Nothing
                        reader2 = reader.ReadChar
                        If reader2 <> Nothing Then tag(loop1).filePath = tag(loop1).filePath & reader2
                    End While
                Next

                ReDim ExistingTags(0)
                For loop1 = 1 To tagCount
                    ' Converts every raw meta pointer to a file offset. This has to happen before
                    ' the sbsp pass below, which seeks using the scnr tag's converted offset.
                    tag(loop1).metaOffset = tag(loop1).metaOffset - mapMagic

                    If Not IsTag(tag(loop1).tagClass) Then
                        ExistingTags(ExistingTags.Length - 1) = tag(loop1).tagClass
                        ReDim Preserve ExistingTags(ExistingTags.Length)

                    End If

                Next
                ExistingTags(ExistingTags.Length - 1) = Chr(255) & Chr(255) & Chr(255) & Chr(255)

                ' A 1-based counter that selects which 68-byte block in the scenario's list the
                ' next sbsp tag reads.
                Dim sbspoffset As Integer = 1
                For loop1 = 1 To tagCount
                    If tag(loop1).tagClass = "sbsp" Then 'sbsp offset data isn't valid till we read the scnr tag
                        For loop2 = 1 To tagCount
                            If tag(loop2).tagClass = "scnr" Then
                                reader.BaseStream.Position = tag(loop2).metaOffset + 532
                                ' The pointer at scnr meta + 532 is converted with mapMagic, then
                                ' advanced by 68 bytes per earlier sbsp. Example: the second sbsp
                                ' reads 68 bytes past the list start.
                                reader.BaseStream.Position = reader.ReadInt32 - mapMagic + ((sbspoffset - 1) * 68)
                                ' The values are stored as read, with no magic subtracted, and
                                ' replace the entries taken from the tag table.
                                tag(loop1).metaOffset = reader.ReadInt32
                                tag(loop1).metaSize = reader.ReadInt32
                                sbspoffset += 1
                            End If
                        Next
                    End If
                Next
            End If


            ' Set only when parsing reaches this point; every rejection path returns before it.
            mapLoaded = True

            fs.Close()
            fs = Nothing
            reader.Close()
            reader = Nothing
        End Function

        ''' <summary>
        ''' Scans the whole ExistingTags array for an exact match. The sentinel string always
        ''' returns False even though it is stored in the array.
        ''' </summary>
        Public Function IsTag(ByVal StrTag As String) As Boolean
            Dim isTagBool As Boolean = False
            For Loop1 As Integer = 0 To ExistingTags.Length - 1
                If ExistingTags(Loop1) = StrTag Then isTagBool = True
            Next
            If StrTag = Chr(255) & Chr(255) & Chr(255) & Chr(255) Then isTagBool = False
            Return isTagBool
        End Function

        ''' <summary>
        ''' Expands a compressed version 5 file in place. The 2048-byte header is copied unchanged,
        ''' the rest is inflated to the size stored at offset 8, and the result replaces the
        ''' original through a temporary file. The map is then reopened unless the request came from
        ''' the compress/decompress command.
        ''' </summary>
        Public Function DecompressMap(ByVal map As String)

            Dim fs As New FileStream(map, FileMode.Open)
            Dim reader As New BinaryReader(fs)
            Dim s2 As String
            Dim decompressSize As Long

            ' The output goes to a sibling file first, so the original is deleted only after the
            ' full result has been written and closed.
            s2 = map & "-temporaryH2EditFile"
            reader.BaseStream.Position = 4
            Dim type As Long = reader.ReadInt32
            decompressSize = reader.ReadInt32
            If type = 5 Then
                ' A file at least as long as its expanded size is treated as already decompressed.
                If reader.BaseStream.Length >= decompressSize Then
                    MsgBox("This map is allready decompressed", MsgBoxStyle.Information, "Decompress Map")
                    fs.Close()
                    fs = Nothing
                    reader.Close()
                    reader = Nothing
                    Exit Function
                End If
            Else
                MsgBox("This is not a Halo 1 xbox map", MsgBoxStyle.Information, "Decompress Map")
                fs.Close()
                fs = Nothing
                reader.Close()
                reader = Nothing
                Exit Function
            End If

            MainSc.stbStatus.Text = "Status: Decompressing Map"
            MainSc.SpinnerOn()
            ' Lets the form repaint the status text and spinner before the long blocking inflate.
            Application.DoEvents()

            ' Everything after the first 2048 bytes is compressed data, and the header itself is
            ' never compressed.
            reader.BaseStream.Position = 2048
            Dim bytes(fs.Length - 2048) As Byte 'size of bytes 2048-end
            Dim bytes2() As Byte 'size of bytes decompressed

            bytes = reader.ReadBytes(fs.Length - 2048)


            reader.BaseStream.Position = 8 'decompresssize offset
            Dim finalsize As Integer = reader.ReadInt32 'This is the decompress size

            ' The expected size is passed in, so ZDecompressByteArray skips its own 16-byte size
            ' trailer logic.
            If ZDecompressByteArray(bytes, bytes2, finalsize) Then

                Application.DoEvents()


                reader.BaseStream.Position = 0
                Dim fs1 As New FileStream(s2, FileMode.Create)
                Dim writer As New BinaryWriter(fs1)
                ' The stream is rewound so the original 2048-byte header is copied ahead of the
                ' inflated body.
                writer.Write(reader.ReadBytes(2048))
                Application.DoEvents()
                writer.Write(bytes2)

                fs.Close()
                fs = Nothing
                fs1.Close()
                fs1 = Nothing
                reader.Close()
                reader = Nothing
                writer.Close()
                writer = Nothing

                Kill(map)
                ' Kill removes the original first, because Rename fails if the target name already
                ' exists.
                Rename(s2, map)

                ' When ClickCompress is set, only a message is shown. Otherwise the form reloads
                ' the now-uncompressed map.
                If MainSc.ClickCompress = True Then
                    MsgBox("Done decompressing map", MsgBoxStyle.Information, "Decompress Map")
                Else
                    MainSc.reloaded = True
                    MainSc.OpenMap()
                End If
            Else
                MsgBox("Error while decompressing the map", MsgBoxStyle.Information, "Decompress Map")
            End If

            ' Resets the status text, stops the spinner and clears ClickCompress on both the
            ' success and failure paths.
            MainSc.stbStatus.Text = "Status:"
            MainSc.SpinnerOff()
            MainSc.ClickCompress = False
        End Function

        ''' <summary>
        ''' Reverse of DecompressMap: it deflates the bytes from 2048 up to the expanded size,
        ''' writes them behind the original header, pads the file to a multiple of 2048 and writes
        ''' the expanded size back at offset 8.
        ''' </summary>
        Public Function CompressMap(ByVal map As String)

            Dim fs As New FileStream(map, FileMode.Open)
            Dim reader As New BinaryReader(fs)
            Dim s2 As String
            Dim decompressSize As Long

            s2 = map & "-temporaryH2EditFile"
            reader.BaseStream.Position = 4
            Dim type As Long = reader.ReadInt32
            decompressSize = reader.ReadInt32
            If type = 5 Then
                ' A file shorter than its recorded expanded size is treated as already compressed.
                If reader.BaseStream.Length < decompressSize Then
                    MsgBox("This map is allready compressed", MsgBoxStyle.Information, "Compress Map")
                    fs.Close()
                    fs = Nothing
                    reader.Close()
                    reader = Nothing
                    Exit Function
                End If
            Else
                MsgBox("This is not a Halo 1 xbox map", MsgBoxStyle.Information, "Compress Map")
                fs.Close()
                fs = Nothing
                reader.Close()
                reader = Nothing
                Exit Function
            End If

            MainSc.stbStatus.Text = "Status: Compressing Map"
            MainSc.SpinnerOn()
            Application.DoEvents()
            reader.BaseStream.Position = 2048
            ' Only bytes up to decompressSize are compressed; anything beyond that length is left
            ' out of the new file.
            Dim bytes(decompressSize - 2048) As Byte 'size of bytes 2048-end
            Dim bytes2() As Byte 'size of bytes compressed

            bytes = reader.ReadBytes(decompressSize - 2048)

            If ZCompressByteArray(bytes, bytes2, 9, True) Then '9 = ZLIB.Z_BEST_COMPRESSION

                Application.DoEvents()
                reader.BaseStream.Position = 0

                Dim fs1 As New FileStream(s2, FileMode.Create)
                Dim writer As New BinaryWriter(fs1)
                writer.Write(reader.ReadBytes(2048))
                Application.DoEvents()
                writer.Write(bytes2)
                Dim newlength As Integer
                ' Example: 2048 header bytes plus 10000 compressed bytes give 12048, and 12048 /
                ' 2048 = 5.88 rounds up to 6, giving 12288.
                newlength = RoundUp(fs1.Length / 2048) * 2048
                fs1.SetLength(newlength) 'rounds up to 2048 so its divisible.

                writer.BaseStream.Position = 8
                ' Rewrites the expanded size at offset 8, which is what LoadMap and DecompressMap
                ' compare against the file length.
                writer.Write(CInt(decompressSize))

                fs.Close()
                fs = Nothing
                fs1.Close()
                fs1 = Nothing
                reader.Close()
                reader = Nothing
                writer.Close()
                writer = Nothing

                ' Runs only after both streams are closed, so the delete and rename are not
                ' blocked by open handles.
                Kill(map)
                Rename(s2, map)
                MsgBox("Done compressing map", MsgBoxStyle.Information, "Compress Map")
            Else
                fs.Close()
                fs = Nothing
                reader.Close()
                reader = Nothing
                MsgBox("Error while compressing the map", MsgBoxStyle.Information, "Compress Map")
            End If

            MainSc.stbStatus.Text = "Status:"
            MainSc.SpinnerOff()

        End Function

        ''' <summary>
        ''' Fix truncates toward zero, so any positive fraction moves up to the next whole number
        ''' and whole values are returned as they are. For a negative fraction X &gt; Fix(X) is
        ''' false, so the value comes back unchanged.
        ''' </summary>
        Public Function RoundUp(ByVal X As Double) ' round up
            If X > Fix(X) Then X = Fix(X) + 1
            Return X
        End Function

        ''' <summary>
        ''' Returns True on success with Return_Array trimmed to the inflated length. Any error,
        ''' from zlib or from parsing, is caught at GotError, reported through the ByRef error
        ''' arguments, and leaves the result False.
        ''' </summary>
        Public Function ZDecompressByteArray(ByRef ArrayToDecompress() As Byte, ByRef Return_Array() As Byte, Optional ByVal OriginalSize As Integer = -1, Optional ByRef Return_ErrorNum As Integer = 0, Optional ByRef Return_ErrorSrc As String = "", Optional ByRef Return_ErrorDesc As String = "") As Boolean
            On Error GoTo GotError

            Dim ArraySize%, CompleteArraySize%, TempStr$, TempNum$, loop1%

            Erase Return_Array
            Return_ErrorNum = 0
            Return_ErrorSrc = ""
            Return_ErrorDesc = ""

            ' An empty input counts as success and leaves Return_Array erased.
            CompleteArraySize = UBound(ArrayToDecompress) + 1
            If CompleteArraySize = 0 Then
                ZDecompressByteArray = True
                Exit Function
            End If


            If OriginalSize <> -1 Then
                ArraySize = OriginalSize
            Else
                ' With no size supplied, the last 16 bytes must begin with five zero bytes
                ' followed by decimal digits ending in a zero byte. Example: five zeros, "4096",
                ' then zeros gives 4096. A trailer without a terminating zero makes Left fail, and
                ' the error handler then returns False.
                For loop1 = (CompleteArraySize - 16) To (CompleteArraySize - 1)
                    TempStr = TempStr & Chr(ArrayToDecompress(loop1))
                Next loop1
                If Left(TempStr, 5) <> New String(Chr(0), 5) Then
                    Err.Raise(Z_PROCESSING_ERROR, "ZDecompressByteArray", "Compressed file appears to be invalid or corrupted")
                Else
                    TempNum = Right(TempStr, Len(TempStr) - 5)
                    TempNum = Left(TempNum, InStr(TempNum, Chr(0)) - 1)
                    If Not (IsNumeric(TempNum)) Then
                        Err.Raise(Z_PROCESSING_ERROR, "ZDecompressByteArray", "Compressed file appears to be invalid or corrupted")
                    Else
                        ArraySize = CInt(TempNum)
                    End If
                    ' Strips the 16-byte trailer so only the compressed stream goes to zlib.
                    ReDim Preserve ArrayToDecompress(CompleteArraySize - 17)
                    CompleteArraySize = CompleteArraySize - 16
                End If
            End If

            ' The buffer is sized to the expected length. Uncompress lowers ArraySize to the byte
            ' count actually produced, and the array is then trimmed to match.
            ReDim Return_Array(ArraySize - 1)
            Return_ErrorNum = Uncompress(Return_Array(0), ArraySize, ArrayToDecompress(0), CompleteArraySize)
            If (Return_ErrorNum <> Z_OK) Then Err.Raise(Return_ErrorNum, "ZCompressByteArray >> ZLIB.Uncompress()", GetErrorDescription(Return_ErrorNum))
            ReDim Preserve Return_Array(ArraySize - 1)

            ' if you are here, everything worked ok

            ZDecompressByteArray = True


            Exit Function
' Reached from any runtime error or Err.Raise above. The function result is never set on this
' path, so it stays False.
GotError:
            Return_ErrorNum = Err.Number
            Return_ErrorSrc = Err.Source
            Return_ErrorDesc = Err.Description
            Err.Clear()
            Exit Function
        End Function


        ''' <summary>
        ''' Deflates ArrayToCompress into Return_Array using the native compress2. It returns True
        ''' on success with the output trimmed to the compressed length, or False with the error
        ''' details in the ByRef arguments.
        ''' </summary>
        Public Function ZCompressByteArray(ByRef ArrayToCompress() As Byte, ByRef Return_Array() As Byte, Optional ByVal CompressionLevel As ZCompressLevels = ZCompressLevels.Z_BEST_COMPRESSION, Optional ByVal TagOriginalSize As Boolean = True, Optional ByRef Return_ErrorNum As Integer = 0, Optional ByRef Return_ErrorSrc As String = "", Optional ByRef Return_ErrorDesc As String = "") As Boolean
            On Error GoTo GotError

            Dim ArraySize%, CompleteArraySize%

            Erase Return_Array
            Return_ErrorNum = 0
            Return_ErrorSrc = ""
            Return_ErrorDesc = ""

            ' Any level outside the four enum values is replaced by 9 before reaching the native
            ' call.
            Select Case CompressionLevel
                Case ZCompressLevels.Z_NO_COMPRESSION, ZCompressLevels.Z_BEST_SPEED, ZCompressLevels.Z_BEST_COMPRESSION, ZCompressLevels.Z_DEFAULT_COMPRESSION
                    'valid zlib values
                Case Else
                    'invalid zlib value- reassign input to default for safety reasons
                    CompressionLevel = ZCompressLevels.Z_BEST_COMPRESSION
            End Select

            ' An empty input returns True with Return_Array erased.
            CompleteArraySize = UBound(ArrayToCompress) + 1
            If CompleteArraySize = 0 Then
                ZCompressByteArray = True
                Exit Function
            End If

            ' The output buffer is the input size plus 0.1% plus 15 bytes of headroom. Example:
            ' 100000 input bytes give 100115.
            ArraySize = CompleteArraySize + (CompleteArraySize * 0.001 + 15)
            ReDim Return_Array(ArraySize)
            ' ArraySize goes in as the buffer capacity and comes back as the compressed length.
            Return_ErrorNum = Compress(Return_Array(0), ArraySize, ArrayToCompress(0), CompleteArraySize, CompressionLevel)
            If (Return_ErrorNum <> Z_OK) Then Err.Raise(Return_ErrorNum, "ZCompressByteArray >> ZLIB.Compress()", GetErrorDescription(Return_ErrorNum))

            ' Trims the buffer to exactly the number of bytes compress2 produced.
            ReDim Preserve Return_Array(ArraySize - 1)
            ZCompressByteArray = True


            Exit Function
GotError:
            Return_ErrorNum = Err.Number
            Return_ErrorSrc = Err.Source
            Return_ErrorDesc = Err.Description
            Err.Clear()
            Exit Function
        End Function


        ''' <summary>
        ''' Turns a zlib return code, or the local code 99, into the message used by Err.Raise in
        ''' the two wrapper functions. Z_OK gives an empty string and unlisted codes give a generic
        ''' message.
        ''' </summary>
        Public Function GetErrorDescription(ByVal lngErrorCode As Long) As String
            Select Case lngErrorCode
                Case Z_OK
                    GetErrorDescription = ""
                Case Z_STREAM_END ' 1 : 
                    GetErrorDescription = "Data stream reached the end of the stream"
                Case Z_NEED_DICT '2 : 
                    GetErrorDescription = "A preset dictionary is needed"
                Case Z_ERRNO ' (-1) : 
                    GetErrorDescription = "A file system error has occured"
                Case Z_STREAM_ERROR ' (-2) : 
                    GetErrorDescription = "A function parameter is invalid *OR* The stream state was inconsistent"
                Case Z_DATA_ERROR ' (-3) : 
                    GetErrorDescription = "Input data was corrupted"
                Case Z_MEM_ERROR ' (-4) : 
                    GetErrorDescription = "Not enough memory"
                Case Z_BUF_ERROR ' (-5) : 
                    GetErrorDescription = "Not enough room in the output buffer"
                Case Z_VERSION_ERROR ' (-6) : 
                    GetErrorDescription = "The zlib library version is incompatible with the version assumed by the caller"
                Case Z_PROCESSING_ERROR ' (99) : 
                    GetErrorDescription = "A processing error occured"
                Case Else
                    GetErrorDescription = "An unknown error occured"

            End Select
        End Function
    End Structure

    ''' <summary>
    ''' The values match zlib's numeric compression levels; ZCompressByteArray accepts only these
    ''' four.
    ''' </summary>
    Enum ZCompressLevels As Integer
        Z_NO_COMPRESSION = 0
        Z_BEST_SPEED = 1
        Z_BEST_COMPRESSION = 9
        Z_DEFAULT_COMPRESSION = -1
    End Enum
    ''' <summary>
    ''' zlib return codes as compared by the compression wrappers, plus 99 for the size-trailer
    ''' parsing failures raised in ZDecompressByteArray.
    ''' </summary>
    Public Const Z_OK As Integer = 0
    Public Const Z_STREAM_END As Integer = 1
    Public Const Z_NEED_DICT As Integer = 2
    Public Const Z_ERRNO As Integer = (-1)
    Public Const Z_STREAM_ERROR As Integer = (-2)
    Public Const Z_DATA_ERROR As Integer = (-3)
    Public Const Z_MEM_ERROR As Integer = (-4)
    Public Const Z_BUF_ERROR As Integer = (-5)
    Public Const Z_VERSION_ERROR As Integer = (-6)
    Public Const Z_PROCESSING_ERROR As Integer = 99

    ''' <summary>
    ''' One tag index entry as LoadMap fills it. The version 8 branch leaves tagClass2, tagClass3
    ''' and external unset.
    ''' </summary>
    Structure tag
        Public tagClass As String
        Public tagClass2 As String
        Public tagClass3 As String
        Public identifier As Long
        ''' <summary>
        ''' A file offset after magic subtraction, except for sbsp tags, whose offset and size are
        ''' copied as stored from the scenario tag.
        ''' </summary>
        Public metaOffset As Long
        Public metaSize As Long
        Public filePath As String
        ''' <summary>
        ''' The file position where the tag's zero-terminated path starts.
        ''' </summary>
        Public filePathOffset As Long
        ''' <summary>
        ''' Holds -1 when the entry's flag is 1 and 0 otherwise, because LoadMap assigns a Boolean
        ''' to it.
        ''' </summary>
        Public external As Long
    End Structure

End Class
