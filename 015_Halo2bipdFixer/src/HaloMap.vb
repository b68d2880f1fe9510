' Reads a map file's header and tag index into a structure, and wraps zlib's compress2 and
' uncompress for the compressed version-5 format. LoadMap opens the file named in mapSelection,
' checks the reversed "head" signature and the version, then follows one of two index layouts.
' Versions 5, 7 and 609 use 32-byte entries addressed through a magic value; version 8 uses
' 16-byte entries plus a separate path table. Both layouts fill tag from index 1, derive meta
' sizes, build ExistingTags through IsTag, then replace each sbsp tag's offset and size with
' values read from scnr meta. CompressMap and the byte-array helpers report zlib return codes
' through GetErrorDescription.
Imports System.IO

Public Class HaloMap

#Region "Variables"
    ''' <summary>
    ''' zlib return codes. Compress and Uncompress results are compared against Z_OK, and
    ''' GetErrorDescription switches on the same numeric values.
    ''' </summary>
    Public Const Z_OK = 0
    Public Const Z_STREAM_END = 1
    Public Const Z_NEED_DICT = 2
    Public Const Z_ERRNO = -1
    Public Const Z_STREAM_ERROR = -2
    Public Const Z_DATA_ERROR = -3
    Public Const Z_MEM_ERROR = -4
    Public Const Z_BUF_ERROR = -5
    Public Const Z_VERSION_ERROR = -6

#End Region

#Region "H1 Decompressor Stuff"
    ''' <summary>
    ''' Compression levels passed to compress2. ZCompressByteArray accepts 0 to 9 or -1, and
    ''' replaces any other value with 9.
    ''' </summary>
    Enum ZCompressLevels
        Z_NO_COMPRESSION = 0
        Z_BEST_SPEED = 1
        Z_BEST_COMPRESSION = 9
        Z_DEFAULT_COMPRESSION = -1
    End Enum

    ''' <summary>
    ''' Raised by ZDecompressByteArray when the trailing size suffix fails its checks. It lies
    ''' outside zlib's range of codes, so GetErrorDescription can report it separately.
    ''' </summary>
    Public Const Z_PROCESSING_ERROR = 99
#End Region

#Region "H2 Functions"
    ''' <summary>
    ''' Holds all parsed state, and its methods change their own fields. Because it is a value type,
    ''' LoadMap must be called on the variable itself; changes made through a copy are lost.
    ''' </summary>
    Public Structure HaloMapStructure

#Region "Variables"
        ''' <summary>
        ''' Set to True in one place only: the end of LoadMap, after either layout has been parsed.
        ''' </summary>
        Public mapLoaded As Boolean
        ''' <summary>
        ''' Full path of the map file to open. Every rejection branch in LoadMap clears it to an
        ''' empty string.
        ''' </summary>
        Public mapSelection As String
        ''' <summary>
        ''' File length kept as text. LoadMap compares it with 0, relying on VB conversion, to
        ''' reject empty files.
        ''' </summary>
        Public mapLength As String
        Public realMapType As String
        Public realMapName As String
        Public realMapVersion As String
        ''' <summary>
        ''' Subtracted from pointers stored in the file to turn them into file offsets. For versions
        ''' 5, 7 and 609 it is primaryMagic minus MagicOffset minus indexPointer; for version 8 it
        ''' is tag 1's meta pointer minus metaStart.
        ''' </summary>
        Public mapMagic As Long
        Public mapSecondaryMagic As Long
        ''' <summary>
        ''' Sized tagCount + 1 by LoadMap. Entries 1 to tagCount are filled, and index 0 stays
        ''' empty.
        ''' </summary>
        Public tag() As tag
        ''' <summary>
        ''' Each distinct tag class, in first-seen order, followed by one four-byte 255 sentinel.
        ''' </summary>
        Public ExistingTags() As String
        Public head As String
        Public version As Long
        Public decompressSize As Long

        'H1 Stuff
        Public indexOffset As Long
        ''' <summary>
        ''' Offset of the index header in versions 5, 7 and 609, read from file offset 16.
        ''' </summary>
        Public indexPointer As Long
        ''' <summary>
        ''' Version 8 only: the int at offset 20 added to indexOffset. LoadMap uses it as the file
        ''' offset that tag 1's meta pointer is rebased onto.
        ''' </summary>
        Public metaStart As Long
        Public buildString As String
        Public mapType As Long
        Public mapName As String

        'H2 Stuff                                          
        Public scenarioString As String 'H2
        ''' <summary>
        ''' Version 8 start of the tag path table: one NUL-terminated path per tag, stored back to
        ''' back in tag order.
        ''' </summary>
        Public stringOffset As Long 'H2
        Public encryptionSig As Long  'H2
        Public primaryMagic As Long  'H2
        Public tagClassCount As Long  'H2
        Public secondaryMagic As Long  'H2
        Public scenarioIdentifier As Long  'H2
        Public firstIdentifier As Long  'H2
        Public tagCount As Long  'H2
        ''' <summary>
        ''' Holds a numeric offset as text. It is converted with CLng for the bounds check and
        ''' implicitly when assigned to Position.
        ''' </summary>
        Public tagStart As String  'H2
#End Region

        ''' <summary>
        ''' Each byte array is passed ByRef by its first element, so the native code receives the
        ''' start of the array's buffer. DestLen is the buffer capacity on entry and the number of
        ''' bytes written on return.
        ''' </summary>
        Private Declare Function Compress Lib "zH1Compression.dll" Alias "compress2" (ByRef DestinationArray As Byte, ByRef DestLen As Integer, ByRef SourceArray As Byte, ByVal SourceLen As Integer, ByVal CompressionLevel As Integer) As Integer
        Private Declare Function Uncompress Lib "zH1Compression.dll" Alias "uncompress" (ByRef DestinationArray As Byte, ByRef DestLen As Integer, ByRef SourceArray As Byte, ByVal SourceLen As Integer) As Integer



        ''' <summary>
        ''' Every rejection path shows a message, clears mapSelection, closes both streams and exits
        ''' with mapLoaded unchanged. A read error while collecting tag paths in the first layout
        ''' closes the streams and rethrows. A compressed version-5 file is handed to DecompressMap
        ''' instead of being parsed.
        ''' </summary>
        Public Sub LoadMap()
            Dim mapStream As IO.FileStream = New IO.FileStream(mapSelection, IO.FileMode.Open)   'open the fileStream
            Dim mapReader As IO.BinaryReader = New IO.BinaryReader(mapStream)                    'open the binary reader
            'Initializing Variables
            Dim currentChar As Char
            'Check if the length of the map is null or 0
            mapLength = mapReader.BaseStream.Length
            If mapLength = 0 Then
                MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                Me.mapSelection = ""
                mapStream.Close()
                mapStream = Nothing
                mapReader.Close()
                mapReader = Nothing
                Exit Sub
            End If
            'Check if the file opened is a valid Halo map
            head = New String(mapReader.ReadChars(4))
            If StrReverse(head) <> "head" Then
                MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                Me.mapSelection = ""
                mapStream.Close()
                mapStream = Nothing
                mapReader.Close()
                mapReader = Nothing
                Exit Sub
            End If
            'Getting map version
            version = mapReader.ReadInt32()
            ' Only these four version numbers go on. The Select below then gives each one its
            ' display string, so realMapVersion is always set past this point.
            If version <> 8 And version <> 5 And version <> 7 And version <> 609 Then
                MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                Me.mapSelection = ""
                mapStream.Close()
                mapStream = Nothing
                mapReader.Close()
                mapReader = Nothing
                Exit Sub
            End If
            Select Case version
                Case 5
                    Me.realMapVersion = "Halo 1(xbox)"
                Case 7
                    Me.realMapVersion = "Halo 1(PC/Mac)"
                Case 8
                    Me.realMapVersion = "Halo 2(xbox)"
                Case 609
                    Me.realMapVersion = "Halo 1(CE)"
            End Select
            'Get Decompressed size
            Me.decompressSize = mapReader.ReadInt32()
            'Check if the map is compressed
            If version = 5 And mapReader.BaseStream.Length < Me.decompressSize Then
                ' For version 5, the int at offset 8 is the uncompressed size, so a file shorter
                ' than that value is treated as compressed. Both streams are closed before
                ' DecompressMap reopens the same file. Loading stops whatever the answer, so no
                ' tags are read.
                mapStream.Close()
                mapStream = Nothing
                mapReader.Close()
                mapReader = Nothing
                If MsgBox("This Halo 1 xbox map is compressed, would you like to decompress it?  Note: This may take several minutes to complete", MsgBoxStyle.YesNo, "Decompress Map") = MsgBoxResult.Yes Then
                    DecompressMap(Me.mapSelection)
                End If
                Exit Sub
            End If

            'Check if the map is Halo 1
            If version = 5 Or version = 7 Or version = 609 Then
                'Get real map stuff
                mapReader.BaseStream.Position = 16
                ' Pointer to the index header. Both primaryMagic and tagCount are read relative to
                ' it further down.
                Me.indexPointer = mapReader.ReadInt32()
                'Check if the map name has null strings at the end
                mapReader.BaseStream.Position = 32
                ' Reads characters from offset 32 up to the first NUL. The later Trim also removes
                ' surrounding spaces before the name lookup.
                Me.mapName = ""
                currentChar = "1"
                While currentChar <> Chr(0)
                    currentChar = mapReader.ReadChar()
                    If currentChar <> Chr(0) Then
                        Me.mapName = Me.mapName & currentChar
                    End If
                End While
                'Get build string
                mapReader.BaseStream.Position = 64
                ' A fixed 32-character read, so any NUL padding stays in buildString.
                buildString = New String(mapReader.ReadChars(32))

                'Get map type
                mapReader.BaseStream.Position = 96
                mapType = mapReader.ReadInt32()
                Select Case mapType
                    Case 0 'SP
                        realMapType = "Single Player"
                    Case 1 'MP
                        realMapType = "Multiplayer"
                    Case 2 'UI
                        Me.realMapType = "UI"
                    Case Else
                        realMapType = "Unknown"
                End Select
                'Get map name
                Me.mapName = Trim(mapName)
                ' Known internal names get display names. Any other name becomes "Custom: "
                ' followed by the trimmed raw name.
                Select Case mapName
                    Case "a10"
                        Me.realMapName = "Pillar of Autumn"
                    Case "a30"
                        Me.realMapName = "Halo"
                    Case "a50"
                        Me.realMapName = "Truth and Reconciliation"
                    Case "b30"
                        Me.realMapName = "Silent Cartographer"
                    Case "b40"
                        Me.realMapName = "Assault on the Control Room"
                    Case "c10"
                        Me.realMapName = "Guilty Spark"
                    Case "c20"
                        Me.realMapName = "Library"
                    Case "c40"
                        Me.realMapName = "Two Betrayals"
                    Case "d20"
                        Me.realMapName = "Keyes"
                    Case "d40"
                        Me.realMapName = "The Maw"
                    Case "beavercreek"
                        Me.realMapName = "Battle Creek"
                    Case "bloodgulch"
                        Me.realMapName = "Blood Gulch"
                    Case "boardingaction"
                        Me.realMapName = "Boarding Action"
                    Case "carousel"
                        Me.realMapName = "Derelict"
                    Case "chillout"
                        Me.realMapName = "Chill Out"
                    Case "damnation"
                        Me.realMapName = "Damnation"
                    Case "hangemhigh"
                        Me.realMapName = "Hang 'em High"
                    Case "longest"
                        Me.realMapName = "Longest"
                    Case "prisoner"
                        Me.realMapName = "Prisoner"
                    Case "putput"
                        Me.realMapName = "Chiron TL34"
                    Case "ratrace"
                        Me.realMapName = "Rat Race"
                    Case "sidewinder"
                        Me.realMapName = "Sidewinder"
                    Case "wizard"
                        Me.realMapName = "Wizard"
                    Case Else
                        Me.realMapName = "Custom: " & Me.mapName
                End Select

                'Go to begining of bipd meta
                mapReader.BaseStream.Position = indexPointer
                ' The index header holds primaryMagic at its start and tagCount 12 bytes in.
                primaryMagic = mapReader.ReadInt32
                mapReader.BaseStream.Position = indexPointer + 12
                tagCount = mapReader.ReadInt32
                'Get map magic
                Dim MagicOffset As Integer
                ' The version is 5, 7 or 609 here, so exactly one case sets MagicOffset.
                Select Case version
                    Case 5
                        MagicOffset = 36
                    Case 7, 609
                        MagicOffset = 40
                End Select
                ' indexOffset works out to primaryMagic minus mapMagic, which equals MagicOffset
                ' plus indexPointer. For example, version 7 with indexPointer 4096 gives index
                ' entries at 4136, whatever primaryMagic holds.
                mapMagic = primaryMagic - MagicOffset - indexPointer
                'Get index offset
                indexOffset = (primaryMagic - mapMagic)
                'Each index entry takes 32 bytes, so the count cannot exceed what the file holds
                If tagCount < 1 OrElse indexOffset < 0 OrElse tagCount > (mapStream.Length - indexOffset) \ 32 Then
                    ' Example: with a 10,000-byte file and indexOffset 4136, (10000 - 4136) \ 32 =
                    ' 183, so at most 183 tags are accepted. A count of zero or less, or a
                    ' negative offset, is also rejected.
                    MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                    Me.mapSelection = ""
                    mapStream.Close()
                    mapStream = Nothing
                    mapReader.Close()
                    mapReader = Nothing
                    Exit Sub
                End If
                'Setting up taglist
                ReDim tag(tagCount)
                ' tag(0) is never filled. Every loop in this branch runs from 1 to tagCount.
                Dim i, e, j, k, tagScnr, jf As Integer
                For i = 1 To tagCount
                    'Get external flag
                    mapReader.BaseStream.Position = indexOffset + ((i - 1) * 32) + 24
                    ' Entry layout: three 4-byte class codes at 0, 4 and 8, identifier at 12, path
                    ' pointer at 16, meta pointer at 20 and the external flag at 24. The flag is
                    ' read first because the sequential reads from the entry start stop at 20. The
                    ' Long field stores True as -1 and False as 0.
                    Me.tag(i).external = IIf(mapReader.ReadInt32 = 1, True, False)
                    'Get Tag Class
                    mapReader.BaseStream.Position = indexOffset + ((i - 1) * 32)
                    ' The class bytes are reversed to give readable codes such as "sbsp" and
                    ' "scnr", the codes the comparisons below rely on.
                    Me.tag(i).tagClass = StrReverse(Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte))
                    Me.tag(i).tagClass2 = StrReverse(Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte))
                    Me.tag(i).tagClass3 = StrReverse(Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte))
                    Me.tag(i).identifier = mapReader.ReadInt32()
                    ' The stored pointer minus mapMagic gives the absolute file offset where the
                    ' path string starts.
                    Me.tag(i).filePathOffset = mapReader.ReadInt32 - mapMagic
                    ' External tags keep metaOffset at its default of 0. sbsp tags are set to 0
                    ' here, and their offset is replaced later from scnr meta.
                    If Me.tag(i).external = False Then
                        If Me.tag(i).tagClass = "sbsp" Then
                            tag(i).metaOffset = 0
                        Else
                            Me.tag(i).metaOffset = mapReader.ReadInt32 - mapMagic
                        End If
                    End If
                    'Get filepath
                    Try
                        ' The path is read up to the first NUL. If the offset is bad, the read
                        ' throws, both streams are closed, and the exception goes to the caller.
                        mapReader.BaseStream.Position = Me.tag(i).filePathOffset
                        currentChar = "1"
                        While currentChar <> Chr(0)
                            currentChar = mapReader.ReadChar()
                            If currentChar <> Chr(0) Then
                                Me.tag(i).filePath = Me.tag(i).filePath + currentChar
                            End If
                        End While
                    Catch
                        mapStream.Close()
                        mapReader.Close()
                        Throw
                    End Try
                Next
                'get metadata size for each tag
                For j = 1 To tagCount
                    ' Tag j's size is the gap to the first later tag with a larger offset. If none
                    ' is found and the last tag's offset is smaller, the size runs to
                    ' decompressSize. For offsets 100, 0, 300, tag 1 skips tag 2 and gets 300 -
                    ' 100 = 200. The last tag never enters the inner loop, so its size stays 0.
                    For k = (j + 1) To tagCount
                        If Me.tag(k).metaOffset > Me.tag(j).metaOffset Then
                            Me.tag(j).metaSize = Me.tag(k).metaOffset - Me.tag(j).metaOffset
                            Exit For
                        End If
                        If k = tagCount And Me.tag(k).metaOffset < Me.tag(j).metaOffset Then
                            Me.tag(j).metaSize = decompressSize - Me.tag(j).metaOffset
                            Exit For
                        End If
                    Next
                Next

                'Get existing tags
                ' ExistingTags collects each class once and is always one slot longer than the
                ' classes stored. That last slot gets the four-0xFF sentinel, which IsTag never
                ' reports as present. It must be ReDim'd before IsTag runs, since IsTag reads its
                ' Length.
                ReDim Me.ExistingTags(0)
                For tagScnr = 1 To tagCount
                    If Me.IsTag(Me.tag(tagScnr).tagClass) = False Then
                        Me.ExistingTags(Me.ExistingTags.Length - 1) = Me.tag(tagScnr).tagClass
                        ReDim Preserve Me.ExistingTags(Me.ExistingTags.Length)
                    End If
                Next
                ' Example: classes bipd, bipd, scnr leave the array as {"bipd", "scnr", ""}, and
                ' this line fills the empty last slot with the sentinel.
                Me.ExistingTags(Me.ExistingTags.Length - 1) = Chr(255) & Chr(255) & Chr(255) & Chr(255) 'Null tag thing
                'Get existing metadata's
                e = 0
                ' e counts the sbsp tags, then counts down as each sbsp tag takes one 32-byte
                ' record from the end of the scnr meta.
                For tagScnr = 1 To tagCount
                    If Me.tag(tagScnr).tagClass = "sbsp" Then e = e + 1
                Next
                For tagScnr = 1 To tagCount
                    If Me.tag(tagScnr).tagClass = "sbsp" Then
                        For jf = 1 To tagCount
                            If Me.tag(jf).tagClass = "scnr" Then
                                ' With two sbsp tags, the first reads the record at the end of the
                                ' scnr meta minus 64 and the second at the end minus 32. If
                                ' several scnr tags exist, each one consumes a record and
                                ' decrements e.
                                mapReader.BaseStream.Position = Me.tag(jf).metaOffset + Me.tag(jf).metaSize - (e * 32)
                                ' The record's first two ints are stored as the new offset and
                                ' size directly, without subtracting mapMagic.
                                Me.tag(tagScnr).metaOffset = mapReader.ReadInt32()
                                Me.tag(tagScnr).metaSize = mapReader.ReadInt32()
                                e = e - 1
                            End If
                        Next
                    End If
                Next
            End If

            If version = 8 Then 'Halo 2 Support
                'Get real map stuff
                mapReader.BaseStream.Position = 16
                ' The version 8 header holds indexOffset at 16, followed by an int that is
                ' relative to indexOffset.
                Me.indexOffset = mapReader.ReadInt32()
                Me.metaStart = mapReader.ReadInt32() + Me.indexOffset
                mapReader.BaseStream.Position = 288
                ' A fixed 32-character build string at 288. The map type int follows it directly
                ' at offset 320.
                Me.buildString = New String(mapReader.ReadChars(32))
                Me.mapType = mapReader.ReadInt32()
                mapReader.BaseStream.Position = 408
                Me.mapName = ""
                currentChar = "1"
                While currentChar <> Chr(0)
                    currentChar = mapReader.ReadChar()
                    If currentChar <> Chr(0) Then
                        Me.mapName = Me.mapName & currentChar
                    End If
                End While
                mapReader.BaseStream.Position = 444
                ' A fixed 260-character read, so trailing NULs stay in scenarioString.
                scenarioString = New String(mapReader.ReadChars(260))
                mapReader.BaseStream.Position = 708
                stringOffset = mapReader.ReadInt32()
                mapReader.BaseStream.Position = 720
                encryptionSig = mapReader.ReadInt32()
                Select Case mapType
                    Case 0 'SP
                        Me.realMapType = "Single Player"
                    Case 1 'MP
                        Me.realMapType = "Multiplayer"
                    Case 2 'UI
                        Me.realMapType = "Menu"
                    Case 3 'Shared SP
                        Me.realMapType = "Shared SP"
                    Case 4 'Shared MP
                        Me.realMapType = "Shared MP"
                    Case Else 'Unknown Mode
                        Me.realMapType = "Unknown"
                End Select

                'Get map Name
                Me.mapName = Trim(mapName)
                Select Case Me.mapName
                    Case "00a_introduction" 'Heretic
                        Me.realMapName = "The Heretic"
                    Case "01a_tutorial" 'Armory
                        Me.realMapName = "Armory"
                    Case "01b_spacestation" 'Cairo station
                        Me.realMapName = "Cairo Station"
                    Case "03a_oldmombasa" 'outskirts
                        Me.realMapName = "Outskirts"
                    Case "03b_newmombasa" 'Metropolis
                        Me.realMapName = "Metropolis"
                    Case "04a_gasgiant" 'Arbiter
                        Me.realMapName = "The Arbiter"
                    Case "04b_floodlab" 'Oracle
                        Me.realMapName = "Oracle"
                    Case "05a_deltaapproach" 'Delta Halo
                        Me.realMapName = "Delta Halo"
                    Case "05b_deltatowers" 'Regret
                        Me.realMapName = "Regret"
                    Case "06a_sentinelwalls" 'Sacred icon
                        Me.realMapName = "Sacred Icon"
                    Case "06b_floodzone" 'Quarentine
                        Me.realMapName = "Quarantine Zone"
                    Case "07a_highcharity" 'Gravemind
                        Me.realMapName = "Gravemind"
                    Case "07b_forerunnership" 'High charity
                        Me.realMapName = "High Charity"
                    Case "08a_deltacliffs" 'Up Raising
                        Me.realMapName = "Uprising"
                    Case "08b_deltacontrol" ' Tgj
                        Me.realMapName = "The Great Journey"
                    Case "ascension" 'Ascension
                        Me.realMapName = "Ascension"
                    Case "beavercreek" 'Beaver Creek
                        Me.realMapName = "Beaver Creek"
                    Case "burial_mounds" 'Burial Mounds
                        Me.realMapName = "Burial Mounds"
                    Case "coagulation" 'Coagulation
                        Me.realMapName = "Coagulation"
                    Case "colossus" 'Colossus
                        Me.realMapName = "Colossus"
                    Case "cyclotron" 'Cyclotron
                        Me.realMapName = "Ivory Tower"
                    Case "foundation" 'Foundation
                        Me.realMapName = "Foundation"
                    Case "headlong" 'Headlong
                        Me.realMapName = "Headlong"
                    Case "lockout" 'Lockout
                        Me.realMapName = "Lockout"
                    Case "mainmenu" 'Main menu
                        Me.realMapName = "Main Menu"
                    Case "midship" ' Midship
                        Me.realMapName = "Midship"
                    Case "shared" ' Multiplayer shared
                        Me.realMapName = "Multiplayer Shared"
                    Case "single_player_shared" ' Single player shared
                        Me.realMapName = "Single Player Shared"
                    Case "waterworks" ' Waterworks
                        Me.realMapName = "Waterworks"
                    Case "zanzibar" ' Zanzibar
                        Me.realMapName = "Zanzibar"
                    Case Else 'Customs
                        Me.realMapName = "Custom: " & Me.mapName
                End Select

                'Go to begining of bipd meta
                mapReader.BaseStream.Position = indexOffset
                ' Index header: primaryMagic at +0, secondaryMagic at +8 and tagCount at +24,
                ' reached by skipping 4 and then 12 bytes.
                primaryMagic = mapReader.ReadInt32
                mapReader.BaseStream.Position = mapReader.BaseStream.Position + 4
                secondaryMagic = mapReader.ReadInt32
                mapReader.BaseStream.Position = mapReader.BaseStream.Position + 12
                tagCount = mapReader.ReadInt32
                ' Example: indexOffset 2048, with secondaryMagic 256 above primaryMagic, puts the
                ' first tag entry at 2048 + 32 + 256 = 2336.
                tagStart = indexOffset + 32 + (secondaryMagic - primaryMagic)

                'Each tag entry takes 16 bytes, so the count cannot exceed what the file holds
                If tagCount < 1 OrElse CLng(tagStart) < 0 OrElse tagCount > (mapStream.Length - CLng(tagStart)) \ 16 Then
                    MsgBox("This is not a valid Halo map", MsgBoxStyle.Information, "Open Map")
                    Me.mapSelection = ""
                    mapStream.Close()
                    mapStream = Nothing
                    mapReader.Close()
                    mapReader = Nothing
                    Exit Sub
                End If

                'Setting up taglist
                ReDim tag(tagCount)
                ' Entries are read sequentially as class, identifier, meta pointer and size, 16
                ' bytes each, so no repositioning is needed between tags.
                mapReader.BaseStream.Position = tagStart
                Dim i As Integer
                Dim unk As Integer
                Dim j As Integer

                For i = 1 To tagCount
                    Me.tag(i).tagClass = StrReverse(Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte))
                    Me.tag(i).identifier = mapReader.ReadInt32()
                    Me.tag(i).metaOffset = mapReader.ReadInt32()
                    Me.tag(i).metaSize = mapReader.ReadInt32()
                Next

                'Get the filepath offset
                mapMagic = Me.tag(1).metaOffset - metaStart
                mapSecondaryMagic = primaryMagic - indexOffset - 32
                ' Paths are NUL-terminated and packed in tag order. filePathOffset records where
                ' each path begins, so tag i gets the i-th string.
                mapReader.BaseStream.Position = stringOffset
                For i = 1 To tagCount
                    currentChar = "1"
                    Me.tag(i).filePathOffset = mapReader.BaseStream.Position
                    While currentChar <> Chr(0)
                        currentChar = mapReader.ReadChar()
                        If currentChar <> Chr(0) Then
                            Me.tag(i).filePath = Me.tag(i).filePath + currentChar
                        End If
                    End While
                Next
                ReDim Me.ExistingTags(0)
                For i = 1 To tagCount
                    ' Meta pointers are rebased to file offsets in the same pass that builds
                    ' ExistingTags, using the same sentinel scheme as the other layout.
                    Me.tag(i).metaOffset = Me.tag(i).metaOffset - mapMagic
                    If Me.IsTag(Me.tag(i).tagClass) = False Then
                        Me.ExistingTags(Me.ExistingTags.Length - 1) = Me.tag(i).tagClass
                        ReDim Preserve Me.ExistingTags(Me.ExistingTags.Length)
                    End If
                Next
                Me.ExistingTags(Me.ExistingTags.Length - 1) = Chr(255) & Chr(255) & Chr(255) & Chr(255) 'Null tag thing
                ' j counts the sbsp tags seen so far. Each sbsp tag reads the j-th 68-byte record
                ' in the block pointed to by the int at scnr meta + 532.
                j = 1
                For i = 1 To tagCount
                    If (Me.tag(i).tagClass = "sbsp") Then
                        For unk = 1 To tagCount
                            If Me.tag(unk).tagClass = "scnr" Then
                                mapReader.BaseStream.Position = Me.tag(unk).metaOffset + 532
                                ' Example: for the second sbsp tag, j = 2 gives the rebased block
                                ' pointer + 68.
                                mapReader.BaseStream.Position = mapReader.ReadInt32() - Me.mapMagic + ((j - 1) * 68)
                                ' As in the other layout, the record's offset and size are stored
                                ' as read, without subtracting mapMagic.
                                Me.tag(i).metaOffset = mapReader.ReadInt32()
                                Me.tag(i).metaSize = mapReader.ReadInt32()
                                j = j + 1
                            End If
                        Next
                    End If
                Next
            End If
            ' This line runs only after one of the two layouts has been fully parsed; every early
            ' exit skips it.
            Me.mapLoaded = True
            mapStream.Close()
            mapStream = Nothing
            mapReader.Close()
            mapReader = Nothing
        End Sub
        ''' <summary>
        ''' A linear scan over ExistingTags, so ExistingTags must have been ReDim'd first or reading
        ''' Length fails. The sentinel string always gives False, even though it sits in the array
        ''' after loading.
        ''' </summary>
        Public Function IsTag(ByVal StrTag As String) As Boolean
            Dim is2 As Integer
            ' Assigning Nothing to a Boolean result sets it to False, so a class that is not found
            ' returns False.
            IsTag = Nothing
            For is2 = 0 To Me.ExistingTags.Length - 1
                If Me.ExistingTags(is2) = StrTag Then
                    IsTag = True
                End If
            Next
            If StrTag = Chr(255) & Chr(255) & Chr(255) & Chr(255) Then
                IsTag = False
            End If
        End Function

        ''' <summary>
        ''' Reopens the file and accepts only version 5 files whose length is below the size stored
        ''' at offset 8, showing a message otherwise. It then reads everything after the 2048-byte
        ''' header and the size at offset 8 before closing the streams.
        ''' </summary>
        Public Sub DecompressMap(ByVal map As String)
            Dim mapStream As IO.FileStream = New IO.FileStream(map, IO.FileMode.Open)   'open the fileStream
            Dim mapReader As IO.BinaryReader = New IO.BinaryReader(mapStream)                    'open the binary reader
            Dim compressedArray() As Byte
            Dim compressedSize As Long
            Dim decompressedSize As Integer
            Dim strTempFile As String = map + "-temporaryH2EditFile"
            'Check if the map is a halo 1 xbox map
            mapReader.BaseStream.Position = 4
            Dim versionNumber As Long = mapReader.ReadInt32()
            compressedSize = mapReader.ReadInt32()
            If versionNumber = 5 Then
                'Check if the map needs to be decompressed
                If mapReader.BaseStream.Length >= compressedSize Then
                    MsgBox("This map is allready decompressed", MsgBoxStyle.Information, "Decompress Map")
                    mapStream.Close()
                    mapStream = Nothing
                    mapReader.Close()
                    mapReader = Nothing
                    Exit Sub
                End If
            Else
                MsgBox("This is not a Halo 1 xbox map", MsgBoxStyle.Information, "Decompress Map")
                mapStream.Close()
                mapStream = Nothing
                mapReader.Close()
                mapReader = Nothing
                Exit Sub
            End If
            Application.DoEvents()
            ' The first 2048 bytes are header and are left out of the read.
            mapReader.BaseStream.Position = 2048
            ReDim compressedArray(0 To (mapStream.Length - 2048))
            compressedArray = mapReader.ReadBytes(mapStream.Length - 2048)

            mapReader.BaseStream.Position = 8
            decompressedSize = mapReader.ReadInt32()
            mapStream.Close()
            mapStream = Nothing
            mapReader.Close()
            mapReader = Nothing

        End Sub

        ''' <summary>
        ''' Accepts only version 5 files whose length is at least the size at offset 8. It passes
        ''' the bytes after the header to ZCompressByteArray, writes the header plus the result to a
        ''' temporary file, then replaces the original with it.
        ''' </summary>
        Public Sub CompressMap(ByVal map As String)
            Dim mapStream As IO.FileStream = New IO.FileStream(map, IO.FileMode.Open)   'open the fileStream
            Dim mapReader As IO.BinaryReader = New IO.BinaryReader(mapStream)                    'open the binary reader
            Dim compressedArray() As Byte
            Dim decompressedArray() As Byte
            Dim compressedSize As Long
            Dim strTempFile As String = map + "-temporaryH2EditFile"
            Dim fs As System.IO.FileStream
            Dim fileWriter As System.IO.BinaryWriter
            'Check if the map is a halo 1 xbox map
            mapReader.BaseStream.Position = 4
            Dim versionNumber As Long = mapReader.ReadInt32()
            compressedSize = mapReader.ReadInt32()
            If versionNumber = 5 Then
                'Check if the map needs to be decompressed
                If mapReader.BaseStream.Length < compressedSize Then
                    MsgBox("This map is allready compressed", MsgBoxStyle.Information, "Compress Map")
                    mapStream.Close()
                    mapStream = Nothing
                    mapReader.Close()
                    mapReader = Nothing
                    Exit Sub
                End If
            Else
                MsgBox("This is not a Halo 1 xbox map", MsgBoxStyle.Information, "Compress Map")
                mapStream.Close()
                mapStream = Nothing
                mapReader.Close()
                mapReader = Nothing
                Exit Sub
            End If
            Application.DoEvents()
            mapReader.BaseStream.Position = 2048
            ReDim compressedArray(0 To (compressedSize - 2048))
            ' Reads the stored size minus the 2048-byte header. compressedArray is the input here,
            ' and decompressedArray receives ZCompressByteArray's output.
            compressedArray = mapReader.ReadBytes(compressedSize - 2048)
            If ZCompressByteArray(compressedArray, decompressedArray, ZCompressLevels.Z_BEST_COMPRESSION, True) = True Then
                Application.DoEvents()
                mapReader.BaseStream.Position = 0
                fs = New System.IO.FileStream(strTempFile, FileMode.Create)
                fileWriter = New System.IO.BinaryWriter(fs)
                ' The file is read again from position 0, so the original 2048-byte header is
                ' copied unchanged ahead of the new data.
                fileWriter.Write(mapReader.ReadBytes(2048)) 'Copy the header to the new file.
                Application.DoEvents()
                fileWriter.Write(decompressedArray)
                'Truncate the file to the decompressed size round up to nearest 2048
                Dim offset As Integer = CInt(RoundUp(fs.Length / 2048) * 2048)
                fs.SetLength(offset)
                fs.Position = 8
                ' Writes the size read from offset 8 back into offset 8 of the new file, as a
                ' 4-byte int.
                fileWriter.Write(CInt(compressedSize))
                mapStream.Close()
                mapStream = Nothing
                fs.Close()
                fs = Nothing
                mapReader.Close()
                mapReader = Nothing
                fileWriter.Close()
                fileWriter = Nothing
                ' The original is deleted only after every stream and writer has been closed; the
                ' temporary file then takes its name.
                Kill(map)
                Rename(strTempFile, map)
                MsgBox("Done compressing map", MsgBoxStyle.Information, "Compress Map")
            Else
                mapStream.Close()
                mapStream = Nothing
                mapReader.Close()
                mapReader = Nothing
                MsgBox("Error while compressing the map", MsgBoxStyle.Information, "Compress Map")
            End If

        End Sub
        ''' <summary>
        ''' For positive X, returns the next whole number whenever there is a fraction: 3.44 gives
        ''' 4, and 3.0 stays 3. Fix rounds toward zero, so a negative fraction such as -1.5 is
        ''' returned unchanged.
        ''' </summary>
        Public Function RoundUp(ByVal X As Double)
            If X > Fix(X) Then X = Fix(X) + 1
            Return (X)
        End Function

        'Compress/decompress function
        Public Function ZDecompressByteArray(ByRef ArrayToDecompress() As Byte, ByRef Return_Array() As Byte, Optional ByVal OriginalSize As Integer = -1, Optional ByRef Return_ErrorNum As Integer = 0, Optional ByRef Return_ErrorSrc As String = "", Optional ByRef Return_ErrorDesc As String = "") As Boolean

            ' Any error raised below, including the explicit Err.Raise calls, jumps to
            ' ERROR_HANDLER. The handler copies the number, source and description into the ByRef
            ' outputs, and the function returns its default of False.
            On Error GoTo ERROR_HANDLER

            Dim i As Integer
            Dim pOriginalSize As Integer
            Dim CmpStr As String, SizeStr As String
            Dim CurArySize As Integer, OffBy As Integer

            Erase Return_Array
            Return_ErrorNum = 0
            Return_ErrorSrc = ""
            Return_ErrorDesc = ""

            ' An array with no elements (UBound -1) gives 0 and returns False with ErrorNum still
            ' 0. An array that is Nothing makes UBound raise an error, which lands in the handler.
            CurArySize = UBound(ArrayToDecompress) + 1  'Get size of compressed array

            If CurArySize = 0 Then  'Ensure passed array has data
                Exit Function
            End If

            'If original size was not specified then find the original size
            If OriginalSize <> -1 Then
                'If provided then use provided size
                pOriginalSize = OriginalSize
            Else
                'Find original size in the passed array
                For i = CurArySize - 16 To CurArySize - 1
                    ' When no size is given, the last 16 bytes must hold five NULs, then decimal
                    ' digits, then a NUL. For example, five NULs, "12345" and NUL padding give an
                    ' original size of 12345.
                    CmpStr = CmpStr & Chr(ArrayToDecompress(i))
                Next

                If Left(CmpStr, 5) <> New String(Chr(0), 5) Then
                    'If the first 5 bytes of the passed array is not NULL then array is invalid/corrupt/not compressed
                    Err.Raise(Z_PROCESSING_ERROR, "ZDecompressByteArray", "Compressed file appears to be invalid or corrupted")
                    Exit Function
                End If

                SizeStr = Right(CmpStr, Len(CmpStr) - 5)
                ' If there is no NUL after the digits, InStr returns 0 and Left is called with -1.
                ' That raises an error, which goes to the handler.
                SizeStr = Left(SizeStr, InStr(SizeStr, vbNullChar) - 1)
                If Not IsNumeric(SizeStr) Then
                    'If the rest of the bytes making up the original size is not numeric then array is invalid/corrupt/not compressed
                    Err.Raise(Z_PROCESSING_ERROR, "ZDecompressByteArray", "Compressed file appears to be invalid or corrupted")
                    Exit Function
                Else
                    ' The trailing 16 bytes are then cut from the caller's array itself, since the
                    ' parameter is ByRef. The caller sees the shortened array afterwards.
                    pOriginalSize = SizeStr
                End If

                'Resize array by 16 to remove the appended original size characters
                ReDim Preserve ArrayToDecompress(0 To CurArySize - 17)     'if orig ary was X bytes then ubound = X - 1, minus 16 bytes ubound = X - 17
                CurArySize = CurArySize - 16    'Change CurArySize so the UBound is correct when calling the API
            End If

            ' The output buffer is exactly the original size. Uncompress writes the actual length
            ' it produced back into pOriginalSize.
            ReDim Return_Array(0 To pOriginalSize - 1)

            'call the api
            Return_ErrorNum = Uncompress(Return_Array(0), pOriginalSize, ArrayToDecompress(0), CurArySize)

            ' Any code other than Z_OK is raised with its text from GetErrorDescription. The
            ' handler then returns the code through Return_ErrorNum and the function returns
            ' False.
            If Return_ErrorNum <> Z_OK Then
                Err.Raise(Return_ErrorNum, "ZCompressByteArray >> ZLIB.Uncompress()", GetErrorDescription(Return_ErrorNum))
                Exit Function
            End If

            ZDecompressByteArray = True

            Exit Function

ERROR_HANDLER:
            Return_ErrorNum = Err.Number
            Return_ErrorSrc = Err.Source
            Return_ErrorDesc = Err.Description
            Err.Clear()

        End Function


        Public Function ZCompressByteArray(ByRef ArrayToCompress() As Byte, ByRef Return_Array() As Byte, Optional ByVal CompressionLevel As ZCompressLevels = ZCompressLevels.Z_BEST_COMPRESSION, Optional ByVal TagOriginalSize As Boolean = True, Optional ByRef Return_ErrorNum As Integer = 0, Optional ByRef Return_ErrorSrc As String = "", Optional ByRef Return_ErrorDesc As String = "") As Boolean

            ' Uses the same error pattern as ZDecompressByteArray: failures fill the ByRef error
            ' outputs and return False instead of throwing to the caller.
            On Error GoTo ERROR_HANDLER

            Dim NewArraySize As Integer
            Dim OriginalSize As Integer

            Erase Return_Array
            Return_ErrorNum = 0
            Return_ErrorSrc = ""
            Return_ErrorDesc = ""

            'Validate Compression Level
            Select Case CompressionLevel
                ' Levels 0 to 9 and -1 pass through unchanged; anything else becomes 9.
                Case 0 To 9, ZCompressLevels.Z_DEFAULT_COMPRESSION
                    'Do Nothing, these values are fine
                Case Else
                    'Not within range, default to best compression since that is what most people would want.
                    CompressionLevel = ZCompressLevels.Z_BEST_COMPRESSION
            End Select

            OriginalSize = UBound(ArrayToCompress) + 1

            If OriginalSize = 0 Then  'Ensure passed array has data
                Exit Function
            End If

            'Allocate enough memory per zlib.chm NOTE: this is Huffman 16 byte padding + Original file size
            NewArraySize = OriginalSize + (OriginalSize * 0.001) + 15
            ' Example: 1,000 input bytes give 1000 + 1 + 15 = 1016. ReDim with an upper bound of
            ' 1016 allocates 1,017 bytes.
            ReDim Return_Array(0 To NewArraySize)

            'call the api
            Return_ErrorNum = Compress(Return_Array(0), NewArraySize, ArrayToCompress(0), OriginalSize, CompressionLevel)

            ' On success, compress2 has written the compressed length into NewArraySize, so the
            ' ReDim Preserve that follows trims Return_Array to exactly that length.
            If Return_ErrorNum <> Z_OK Then
                Err.Raise(Return_ErrorNum, "ZCompressByteArray >> ZLIB.Compress()", GetErrorDescription(Return_ErrorNum))
                Exit Function
            End If

            'Resize array to reduce it down to the returned compressed array size
            ReDim Preserve Return_Array(0 To NewArraySize - 1)

            ZCompressByteArray = True

            Exit Function

ERROR_HANDLER:
            Return_ErrorNum = Err.Number
            Return_ErrorSrc = Err.Source
            Return_ErrorDesc = Err.Description
            Err.Clear()

        End Function

        ''' <summary>
        ''' The codes match the zlib constants at the top of the class, plus Z_PROCESSING_ERROR. Any
        ''' other number gets a generic message.
        ''' </summary>
        Public Function GetErrorDescription(ByVal lngErrorCode As Long) As String
            Select Case lngErrorCode
                Case 0
                    GetErrorDescription = ""
                Case 1
                    GetErrorDescription = "Data stream reached the end of the stream"
                Case 2
                    GetErrorDescription = "A preset dictionary is needed"
                Case -1
                    GetErrorDescription = "A file system error has occured"
                Case -2
                    GetErrorDescription = "A function parameter is invalid *OR* The stream state was inconsistent"
                Case -3
                    GetErrorDescription = "Input data was corrupted"
                Case -4
                    GetErrorDescription = "Not enough memory"
                Case -5
                    GetErrorDescription = "Not enough room in the output buffer"
                Case -6
                    GetErrorDescription = "The zlib library version is incompatible with the version assumed by the caller"
                Case Z_PROCESSING_ERROR
                    GetErrorDescription = "A processing error occured"
                Case Else
                    GetErrorDescription = "An unknown error occured"
            End Select
        End Function

    End Structure

    ''' <summary>
    ''' One entry of the tag index. tagClass2, tagClass3 and external are filled only for versions
    ''' 5, 7 and 609. filePathOffset is an absolute file offset in both layouts.
    ''' </summary>
    Public Structure tag
        Public tagClass As String
        Public tagClass2 As String
        Public tagClass3 As String
        Public identifier As Long
        ''' <summary>
        ''' A file offset after rebasing by mapMagic, except for sbsp tags, whose offset and size
        ''' come straight from the record read from scnr meta.
        ''' </summary>
        Public metaOffset As Long
        ''' <summary>
        ''' For versions 5, 7 and 609 this is derived from offset gaps between tags; for version 8
        ''' it is read from the index entry.
        ''' </summary>
        Public metaSize As Long
        Public filePath As String
        Public filePathOffset As Long
        Public external As Long
    End Structure

#End Region

End Class
