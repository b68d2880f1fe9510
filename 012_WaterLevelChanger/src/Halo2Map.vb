' Reads a binary map file into memory and scans the meta block of one tag at a time for references
' to other tags. LoadHalo2Map must run first. It checks the header, fills the tag array with each
' tag's class, identifier, meta position and path, builds the list of unique classes and sets
' mapLoaded, which the loader and scan subs check before they open the file. The scan subs share
' tag, mapMagic and the caller's ProgressBar1, and leave their results in shared arrays and
' counters. PopulateTreeTags turns ExistingTags and tag into a tree of classes and paths, and
' ResignMap recomputes the XOR signature after edits.
Option Explicit On

''' <summary>
''' The class has no logic of its own. All state and methods live in the nested structure, reached
''' through field a, so calls made through a change that single stored value.
''' </summary>
Public Class Halo2Map
    Public a As HaloMapStructure
    Public Structure HaloMapStructure
        Public mapLoaded As Boolean
        Public mapSelection As String
        Public mapLength As String 'not needed
        Public realMapType As String
        Public realMapName As String
        Public realMapVersion As String
        ''' <summary>
        ''' Difference between the pointers stored in the file and real file positions. Subtracting
        ''' it turns a stored meta pointer into a stream position.
        ''' </summary>
        Public mapMagic As Long 'Magic
        Public mapSecondaryMagic As Long
        ''' <summary>
        ''' Sized 0 to tagCount by LoadHalo2Map and filled from index 1, so slot 0 stays empty.
        ''' </summary>
        Public tag() As tag
        ''' <summary>
        ''' Unique tag classes in the order first seen, closed by a final entry of four Chr(255)
        ''' characters that IsTag never reports as a class.
        ''' </summary>
        Public ExistingTags() As String 'holds all the tag class for list in use
        ''' <summary>
        ''' Results of the last ScanForDependancys call. Entries 0 to DependancyCount - 1 hold data.
        ''' </summary>
        Public ScannedDependancys() As ScannedDepandancys
        Public DependancyCount As Integer
        ''' <summary>
        ''' Results of the last ScanForLoneIDs call. Entries 0 to LoneIDCount - 1 hold data.
        ''' </summary>
        Public ScannedLoneIDs() As ScannedLoneIDs
        Public LoneIDCount As Integer
        ''' <summary>
        ''' After ScanForReflexives, ReflexiveCount holds the number of entries found minus one,
        ''' which is the last valid index.
        ''' </summary>
        Public ScannedReflexives() As ScannedReflexives
        Public ReflexiveCount As Integer
        ''' <summary>
        ''' Both controls come from the caller and must be set before PopulateTreeTags or any scan.
        ''' The code here only updates them and never creates them.
        ''' </summary>
        Public TreeView1 As TreeView
        Public ProgressBar1 As ProgressBar
        Public ScannedUnicodeStrings() As ScannedUnicodeStrings
        ''' <summary>
        ''' Read by LoadUnicodeString from the global tag's meta and used as a file position as it
        ''' is, with no magic subtracted.
        ''' </summary>
        Public UnicodeStringStartOffset As Long
        Public UnicodeStringCount As Integer
        'header structure
        Public head As String 'string to store just in case it isnt lh2!
        Public version As Long
        Public decompressSize As Long
        Public indexOffset As Long
        Public indexPointer As Long
        ''' <summary>
        ''' Absolute start of the meta data: the word stored at 0x14 plus indexOffset.
        ''' </summary>
        Public metaStart As Long
        Public buildString As String
        Public mapType As Long
        Public mapName As String
        Public scenarioString As String
        Public stringOffset As Long
        ''' <summary>
        ''' Read from 0x2D0. ResignMap writes the new checksum to that same position and stores it
        ''' here as well.
        ''' </summary>
        Public encryptionSig As Integer
        Public primaryMagic As Long
        Public tagClassCount As Long
        Public secondaryMagic As Long
        'index structure
        Public scenarioIdentifier As Long
        Public firstIdentifier As Long
        Public tagCount As Long
        ''' <summary>
        ''' Holds a file offset as decimal text, turned back into a number with CLng before seeking.
        ''' </summary>
        Public tagStart As String
        ''' <summary>
        ''' Stream position where tagCount is read, 24 bytes past indexOffset (4 for primaryMagic, 4
        ''' skipped, 4 for secondaryMagic, 12 skipped).
        ''' </summary>
        Public TagCountOffset As Long


        'load map within a sub
        Public Sub LoadHalo2Map()
            'load functions

            Dim mapReader As New IO.BinaryReader(New IO.FileStream(mapSelection, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite))
            ' On each header failure the sub clears mapSelection, closes the reader and exits
            ' early. The Finally block still runs, and mapLoaded stays False, so the later subs do
            ' nothing.
            Try
            mapLength = mapReader.BaseStream.Length
            ' An empty file is rejected before any read. mapLength holds the length as text, so
            ' CDbl turns it back into a number for the test.
            If CDbl(mapLength) <> 0 Then
                'check file size, if not zero continue
            Else
                MsgBox("This is not a valid Halo 2 map", vbInformation, "Open Map")
                mapSelection = "" 'load neutral
                mapReader.Close() : Exit Sub
            End If
            head = mapReader.ReadChars(4)
            ' The four signature characters are stored reversed, so the file must begin with d, a,
            ' e, h for the reversed text to equal head.
            If StrReverse(head) <> "head" Then
                MsgBox("This is not a valid Halo 2 map", vbInformation, "Open Map")
                mapSelection = "" 'load neutral
                mapReader.Close() : Exit Sub
            End If
            version = mapReader.ReadInt32
            ' Only header version 8 is accepted. Any other value is handled like a bad signature.
            If version <> 8 Then
                MsgBox("This is not a valid Halo 2 map", vbInformation, "Open Map")
                mapSelection = "" 'load neutral
                mapReader.Close() : Exit Sub
            Else
                realMapVersion = "Halo 2(xbox)"
            End If

            decompressSize = mapReader.ReadInt32
            mapReader.BaseStream.Position = &H10
            indexOffset = mapReader.ReadInt32
            ' The word at 0x14 is counted from the index, so adding indexOffset gives an absolute
            ' position. For example, indexOffset 0x1000 and a stored 0x500 give metaStart 0x1500.
            metaStart = mapReader.ReadInt32 + indexOffset
            mapReader.BaseStream.Position = &H120
            buildString = mapReader.ReadChars(32)
            mapType = mapReader.ReadInt32

            ' Values not listed here become Unknown; the map is not rejected.
            Select Case mapType
                Case 0 : realMapType = "Single Player"
                Case 1 : realMapType = "Multiplayer"
                Case 2 : realMapType = "Menu"
                Case 3 : realMapType = "Shared SP"
                Case 4 : realMapType = "Shared MP"
                Case Else : realMapType = "Unknown"
            End Select

            'get map name
            mapReader.BaseStream.Position = &H198
            ' Seeded with a non-null character so the loop runs at least once. Reading stops at
            ' the first null, which is not appended.
            Dim hexData As Char = "1"
            mapName = ""
            While hexData <> ChrW(0)
                hexData = mapReader.ReadChar
                If hexData <> ChrW(0) Then mapName = mapName & hexData
            End While
            mapName = Trim(mapName)
            ' Known internal names get a display name. Any other name is kept with a prefix, so
            ' abc becomes Custom: abc.
            Select Case mapName
                Case "00a_introduction" : realMapName = "The Heretic"
                Case "01a_tutorial" : realMapName = "Armory"
                Case "01b_spacestation" : realMapName = "Cairo Station"
                Case "03a_oldmombasa" : realMapName = "Outskirts"
                Case "03b_newmombasa" : realMapName = "Metropolis"
                Case "04a_gasgiant" : realMapName = "The Arbiter"
                Case "04b_floodlab" : realMapName = "Oracle"
                Case "05a_deltaapproach" : realMapName = "Delta Halo"
                Case "05b_deltatowers" : realMapName = "Regret"
                Case "06a_sentinelwalls" : realMapName = "Sacred Icon"
                Case "06b_floodzone" : realMapName = "Quarantine Zone"
                Case "07a_highcharity" : realMapName = "Gravemind"
                Case "07b_forerunnership" : realMapName = "High Charity"
                Case "08a_deltacliffs" : realMapName = "Uprising"
                Case "08b_deltacontrol" : realMapName = "The Great Journey"
                'multiplayer maps
                Case "ascension" : realMapName = "Ascension"
                Case "beavercreek" : realMapName = "Beaver Creek"
                Case "burial_mounds" : realMapName = "Burial Mounds"
                Case "coagulation" : realMapName = "Coagulation"
                Case "colossus" : realMapName = "Colossus"
                Case "cyclotron" : realMapName = "Ivory Tower"
                Case "foundation" : realMapName = "Foundation"
                Case "headlong" : realMapName = "Headlong"
                Case "lockout" : realMapName = "Lockout"
                Case "mainmenu" : realMapName = "Main Menu"
                Case "midship" : realMapName = "Midship"
                Case "shared" : realMapName = "Multiplayer Shared"
                Case "single_player_shared" : realMapName = "Single Player Shared"
                Case "waterworks" : realMapName = "Waterworks"
                Case "zanzibar" : realMapName = "Zanzibar"

                'DLC (custom edition)
                Case "containment" : realMapName = "Containment"
                Case "warlock" : realMapName = "Warlock"
                Case "deltatap" : realMapName = "Sanctuary"
                Case "turf" : realMapName = "Turf"

                'DLC (MCC)
                Case "backwash" : realMapName = "Backwash"
                Case "gemini" : realMapName = "Gemini"
                Case "elongation" : realMapName = "Elongation"
                Case "dune" : realMapName = "Relic"
                Case "triplicate" : realMapName = "Terminal"

                Case Else : realMapName = "Custom: " & mapName


            End Select

            'get scenario path
            mapReader.BaseStream.Position = &H1BC
            scenarioString = New String(mapReader.ReadChars(260)) 'not needed
            mapReader.BaseStream.Position = &H2C4
            ' File position of the table of null-terminated tag paths, read later in index order.
            stringOffset = mapReader.ReadInt32

            mapReader.BaseStream.Position = &H2D0
            encryptionSig = mapReader.ReadInt32

            mapReader.BaseStream.Position = indexOffset
            ' The index begins with primaryMagic, then a word that is skipped, then
            ' secondaryMagic. The 12-byte skip after that lands on the tag count.
            primaryMagic = mapReader.ReadInt32

            mapReader.BaseStream.Position = mapReader.BaseStream.Position + 4
            secondaryMagic = mapReader.ReadInt32

            'not needed
            mapReader.BaseStream.Position = mapReader.BaseStream.Position + 12 ' jump ahead past unknowns
            TagCountOffset = mapReader.BaseStream.Position
            tagCount = mapReader.ReadInt32
            ' The gap between the two magics shifts the entry table past the 0x20-byte index
            ' header. For example, indexOffset 100, primaryMagic 500 and secondaryMagic 540 give
            ' 100 + 32 + 40 = 172.
            tagStart = CStr(indexOffset + &H20 + (secondaryMagic - primaryMagic))
            ReDim tag(CInt(tagCount))
            'read 12 bytes per tag
            mapReader.BaseStream.Position = CLng(tagStart)
            ' Each entry is 16 bytes: a reversed four-character class, the identifier, the stored
            ' meta pointer and the size. TagInfoOffset records where the entry itself starts.
            For loadTags As Integer = 1 To tagCount
                tag(loadTags).TagInfoOffset = CLng(mapReader.BaseStream.Position.ToString)
                ' The bytes are read one at a time and reversed, so the stored bytes p, a, e, w
                ' become the class weap.
                tag(loadTags).tagClass = StrReverse(Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte) & Chr(mapReader.ReadByte))
                tag(loadTags).identifier = mapReader.ReadInt32
                tag(loadTags).metaOffset = mapReader.ReadInt32
                tag(loadTags).metaSize = mapReader.ReadInt32
            Next

            'calculate map magic
            mapMagic = tag(1).metaOffset - metaStart
            mapSecondaryMagic = primaryMagic - indexOffset - &H20

            'read the tag data strings
            'if letters
            mapReader.BaseStream.Position = stringOffset
            Dim hexChar As Char = "1"
            For loadString As Integer = 1 To tagCount
                hexChar = "1"
                ' Records where each path starts, before its characters are appended.
                tag(loadString).filePathOffset = mapReader.BaseStream.Position
                While hexChar <> ChrW(0)
                    hexChar = mapReader.ReadChar
                    If hexChar <> ChrW(0) Then
                        'get character appended on
                        tag(loadString).filePath = tag(loadString).filePath & hexChar
                    End If
                End While
            Next

            'load scripted map information
            ''import scenario stuff too, or sbsp offsets in tag offstes
            Dim ScenarioCount As Integer
            ReDim ExistingTags(0)
            For gatherExisting As Integer = 1 To tagCount
                ' Turns each stored pointer into a file position in place. After this loop every
                ' metaOffset works as a stream position, which the scan subs and LoadUnicodeString
                ' rely on.
                tag(gatherExisting).metaOffset = tag(gatherExisting).metaOffset - mapMagic
                'lists tags for future sub reference, regions, classes for reflexives etc..
                If Not IsTag(tag(gatherExisting).tagClass) Then
                    ExistingTags(ExistingTags.Length - 1) = tag(gatherExisting).tagClass
                    ReDim Preserve ExistingTags(ExistingTags.Length)
                End If
            Next
            ExistingTags(ExistingTags.Length - 1) = Chr(255) & Chr(255) & Chr(255) & Chr(255)

            ' For each sbsp tag, every scnr tag is visited. The sub reads the pointer at scnr meta
            ' + 532, removes the magic, and steps 68 bytes per entry. ScenarioCount rises with
            ' each match, so with one scnr tag the third sbsp tag reads entry 2, 136 bytes past
            ' the converted pointer.
            ScenarioCount = 1
            For gatherExisting As Integer = 1 To tagCount
                If tag(gatherExisting).tagClass = "sbsp" Then
                    For d As Integer = 1 To tagCount
                        If tag(d).tagClass = "scnr" Then
                            mapReader.BaseStream.Position = tag(d).metaOffset + 532
                            mapReader.BaseStream.Position = mapReader.ReadInt32 - mapMagic + ((ScenarioCount - 1) * 68)
                            ' The sbsp tag's offset and size are replaced by the two words of that
                            ' entry, used as file values with no magic subtracted.
                            tag(gatherExisting).metaOffset = mapReader.ReadInt32
                            tag(gatherExisting).metaSize = mapReader.ReadInt32
                            ScenarioCount = ScenarioCount + 1
                        End If
                    Next

                End If
            Next
            'program proper, not loading run

            mapLoaded = True
            Finally
                ' Runs both when loading completes and when a read throws, so the file handle is
                ' released either way.
                mapReader.Close()
            End Try
        End Sub


        ''' <summary>
        ''' Linear search of ExistingTags. The sentinel value always returns False, so it never
        ''' counts as a real class.
        ''' </summary>
        Public Function IsTag(ByVal StrTag As String) As Boolean
            IsTag = False
            For TagEx As Integer = 0 To ExistingTags.Length - 1
                If ExistingTags(TagEx) = StrTag Then IsTag = True
            Next TagEx
            If StrTag = Chr(255) & Chr(255) & Chr(255) & Chr(255) Then IsTag = False
        End Function

        ''' <summary>
        ''' Scans every slot from 0 to tagCount and stops at the first match. The scan subs use it
        ''' to decide whether four bytes read as text name a class present in this map.
        ''' </summary>
        Public Function IsClass(ByVal StrClass As String) As Boolean
            IsClass = False
            For ClassEx As Integer = 0 To tagCount
                If tag(ClassEx).tagClass = StrClass Then
                    IsClass = True
                    Exit For
                End If
            Next ClassEx
        End Function

        ''' <summary>
        ''' Returns the text Null when no tag has the identifier, so callers always get a string.
        ''' </summary>
        Public Function FindTagFilePathByID(ByVal TagID As Integer) As String 'Returns the entire line we are looking for, based on ID given by another tags reference
            FindTagFilePathByID = "Null"
            For index As Integer = 0 To tagCount
                If TagID = tag(index).identifier Then
                    FindTagFilePathByID = tag(index).filePath
                    Exit For
                End If
            Next index
        End Function
        'A regions unicode string list
        Public Sub LoadUnicodeString()
            ' Runs only after a successful load. It finds the first matg tag; if there is none,
            ' metaAddress stays 0 and the reads start at the beginning of the file.
            If mapLoaded = False Then Exit Sub
            Dim mapReader As New IO.BinaryReader(New IO.FileStream(mapSelection, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite))
            'tag position dynamic
            Dim metaAddress As Long
            For I As Integer = 0 To tagCount
                If tag(I).tagClass = "matg" Then
                    metaAddress = tag(I).metaOffset + &H19C
                    Exit For
                End If
            Next I
            mapReader.BaseStream.Position = metaAddress 'offset to unicode string reflexive & chunk count
            ' Used directly as a stream position below, unlike the sbsp pointers, which have the
            ' magic subtracted.
            UnicodeStringStartOffset = mapReader.ReadInt32
            mapReader.BaseStream.Position = metaAddress + 16
            UnicodeStringCount = mapReader.ReadInt32
            'start reading strings
            mapReader.BaseStream.Position = UnicodeStringStartOffset
            ' Indices 1 to UnicodeStringCount are filled. Each string ends at a null, and its
            ' length counts only the characters appended, not the null.
            ReDim ScannedUnicodeStrings(UnicodeStringCount)
            Dim Data As Char = "1"
            For ListStringChar As Integer = 1 To UnicodeStringCount
                Data = "1"
                ' The position is narrowed with CInt, so it must fit in a 32-bit Integer.
                ScannedUnicodeStrings(ListStringChar).UnicodeStringOffset = CInt(mapReader.BaseStream.Position)
                While Data <> ChrW(0)
                    Data = mapReader.ReadChar
                    If Data <> ChrW(0) Then
                        ScannedUnicodeStrings(ListStringChar).UnicodeStringText = ScannedUnicodeStrings(ListStringChar).UnicodeStringText & Data
                        ScannedUnicodeStrings(ListStringChar).UnicodeStringLength = ScannedUnicodeStrings(ListStringChar).UnicodeStringLength + 1
                    End If
                End While
            Next ListStringChar
            mapReader.Close()
        End Sub


        'scan for dependencies only
        'passing the tag index as listed in the tags
        'array
        Public Sub ScanForDependancys(ByVal TagIndex As Integer)
            ' Walks the tag's meta in 4-byte steps. Wherever the four bytes, reversed, name a
            ' class present in the map, the next word is taken as the referenced tag's identifier
            ' and its path is looked up. A tag at 0x1500 of size 0x100 checks 0x1500 through
            ' 0x15FC.
            If mapLoaded = False Then Exit Sub
            Dim ScanMapReader As IO.BinaryReader
            Dim BeginMetaOffset As Integer = CInt(tag(TagIndex).metaOffset)
            Dim LengthOfMeta As Long = tag(TagIndex).metaSize
            ' The loop takes metaSize / 4 steps of 4. Example: size 8 gives steps at 0 and 4,
            ' which end at 8, under the maximum.
            ProgressBar1.Maximum = CInt(LengthOfMeta) + 4
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            Dim TagClassToTestIfHalo2 As String = ""
            Dim referencedTagId As Long = 0
            Dim ArrayPosition = 0
            DependancyCount = 0
            ' Room for 100001 results is allocated on every scan, then trimmed at the end to
            ' DependancyCount + 1 slots, leaving one empty slot after the last result.
            ReDim ScannedDependancys(100000)
            ScanMapReader = New IO.BinaryReader(New IO.FileStream(mapSelection, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite))

            For i = 0 To CInt(LengthOfMeta) - 4 Step 4
                ScanMapReader.BaseStream.Position = BeginMetaOffset + i
                TagClassToTestIfHalo2 = StrReverse(Chr(ScanMapReader.ReadByte) & Chr(ScanMapReader.ReadByte) & Chr(ScanMapReader.ReadByte) & Chr(ScanMapReader.ReadByte))
                If IsClass(TagClassToTestIfHalo2) Then
                    ScanMapReader.BaseStream.Position = BeginMetaOffset + i + 4
                    referencedTagId = ScanMapReader.ReadInt32
                    ' DepOffset is the position of the class word, so the identifier lies at
                    ' DepOffset + 4.
                    ScannedDependancys(ArrayPosition).DepOffset = BeginMetaOffset + i
                    ScannedDependancys(ArrayPosition).DepTagClass = TagClassToTestIfHalo2
                    ScannedDependancys(ArrayPosition).DepTagID = CStr(referencedTagId)
                    ' An identifier that matches no tag still produces an entry, with the path
                    ' text Null.
                    ScannedDependancys(ArrayPosition).DepTagFilePath = FindTagFilePathByID(CInt(referencedTagId))
                    DependancyCount = DependancyCount + 1
                    ArrayPosition = ArrayPosition + 1
                End If
                ProgressBar1.Value = ProgressBar1.Value + 4
            Next i
            ScanMapReader.Close()
            ReDim Preserve ScannedDependancys(DependancyCount)
            ProgressBar1.Value = 0
        End Sub

        'scan for reflexives
        Public Sub ScanForReflexives(ByVal TagIndex As Integer)
            ' Treats every aligned word in the meta as a possible pointer. After the magic is
            ' removed, a value that lands inside this tag's own meta range counts as a reflexive,
            ' and the word before it is read as its chunk count.
            If mapLoaded = False Then Exit Sub
            Dim ScanMapReader As IO.BinaryReader
            Dim BeginMetaOffset As Integer = CInt(tag(TagIndex).metaOffset)
            Dim LengthOfMeta As Long = tag(TagIndex).metaSize
            Dim stringList As String = ""
            ReflexiveCount = 0

            ProgressBar1.Maximum = CInt(LengthOfMeta) + 4
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0

            ReDim ScannedReflexives(100000)
            Dim ReflexiveAddressScan As Integer
            Dim ScannedReflexiveOffset As Long
            Dim ScannedReflexiveOffsetOriginatingLocation As Long
            Dim ArrayPosition = 0
            ScanMapReader = New IO.BinaryReader(New IO.FileStream(mapSelection, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite))

            For i = 0 To CInt(LengthOfMeta) - 4 Step 4
                ScanMapReader.BaseStream.Position = BeginMetaOffset + i
                ReflexiveAddressScan = ScanMapReader.ReadInt32
                ScannedReflexiveOffset = ReflexiveAddressScan - mapMagic
                ' Both ends of the range are inclusive. For example, with magic 0x2000 and meta at
                ' 0x1500 of size 0x100, a word of 0x3540 becomes 0x1540 and is accepted, while
                ' 0x3700 becomes 0x1700 and is not.
                If ScannedReflexiveOffset >= BeginMetaOffset AndAlso ScannedReflexiveOffset <= BeginMetaOffset + LengthOfMeta Then
                    'reflexive entry found
                    ScannedReflexives(ArrayPosition).ReflexiveOffset = ScannedReflexiveOffset
                    ' ReflexiveLocationFound records the position of this count word, four bytes
                    ' before the pointer, not the pointer's own position.
                    ScanMapReader.BaseStream.Position = BeginMetaOffset + i - 4
                    ScannedReflexives(ArrayPosition).ReflixiveChunkCount = ScanMapReader.ReadInt32
                    ScannedReflexiveOffsetOriginatingLocation = BeginMetaOffset + i - 4
                    ScannedReflexives(ArrayPosition).ReflexiveLocationFound = ScannedReflexiveOffsetOriginatingLocation
                    ReflexiveCount = ReflexiveCount + 1
                    ArrayPosition = ArrayPosition + 1
                End If
                ProgressBar1.Value = ProgressBar1.Value + 4
            Next i
            ScanMapReader.Close()
            ' The array is trimmed to exactly the entries found. With none found the count becomes
            ' -1 and ReDim leaves an empty array.
            ReflexiveCount = ReflexiveCount - 1
            ReDim Preserve ScannedReflexives(ReflexiveCount)
            ProgressBar1.Value = 0
        End Sub

        'scan for lone IDs
        Public Sub ScanForLoneIDs(ByVal TagIndex As Integer)
            ' Looks for bare tag identifiers, meaning words that are not a class name but match a
            ' tag in the index, and records each one's position, path and class.
            If mapLoaded = False Then Exit Sub
            Dim ScanMapReader As IO.BinaryReader
            Dim BeginMetaOffset As Integer = CInt(tag(TagIndex).metaOffset)
            Dim LengthOfMeta As Long = tag(TagIndex).metaSize
            Dim SkipFlag As Boolean
            Dim LoneTagClass As String = ""
            LoneIDCount = 0

            ProgressBar1.Maximum = CInt(LengthOfMeta) + 4
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0

            ReDim ScannedLoneIDs(100000)
            Dim LoneIdScan As Integer
            Dim LocatedLoneTagID As Integer
            Dim ArrayPosition = 0


            ScanMapReader = New IO.BinaryReader(New IO.FileStream(mapSelection, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite))

            ScanMapReader.BaseStream.Position = BeginMetaOffset
            For i As Integer = 0 To CInt(LengthOfMeta) - 4 Step 4
                ProgressBar1.Value = ProgressBar1.Value + 4
                ' After a word that names a class, the next word is skipped, because
                ' ScanForDependancys already reports it as that reference's identifier.
                If SkipFlag = True Then
                    SkipFlag = False
                Else
                    ScanMapReader.BaseStream.Position = BeginMetaOffset + i
                    ' The same four bytes are read twice: once as an Int32 identifier and once as
                    ' reversed text for the class test.
                    LoneIdScan = ScanMapReader.ReadInt32
                    ScanMapReader.BaseStream.Position = BeginMetaOffset + i
                    LoneTagClass = StrReverse(Chr(ScanMapReader.ReadByte) & Chr(ScanMapReader.ReadByte) & Chr(ScanMapReader.ReadByte) & Chr(ScanMapReader.ReadByte))
                    If Not IsClass(LoneTagClass) Then
                        If IsIDPresent(LoneIdScan) Then
                            ' Only reached after IsIDPresent has found the identifier in slots 1
                            ' to tagCount, so LocateID returns a real index here and never -1.
                            LocatedLoneTagID = CInt(LocateID(LoneIdScan))
                            'load scanned info
                            ScannedLoneIDs(ArrayPosition).loneOffset = BeginMetaOffset + i
                            ScannedLoneIDs(ArrayPosition).loneTagID = CStr(LoneIdScan)
                            ScannedLoneIDs(ArrayPosition).loneTagFilePath = tag(LocatedLoneTagID).filePath
                            ScannedLoneIDs(ArrayPosition).loneTagClass = tag(LocatedLoneTagID).tagClass
                            LoneIDCount = LoneIDCount + 1
                            ArrayPosition = ArrayPosition + 1
                        End If
                    Else
                        SkipFlag = True
                    End If
                End If
            Next i
            ScanMapReader.Close()
            ' Trimmed to LoneIDCount + 1 slots, so one empty slot follows the last result.
            ReDim Preserve ScannedLoneIDs(LoneIDCount)
            ProgressBar1.Value = 0
        End Sub

        'resign
        Public Sub ResignMap()
            ' The reader and writer open separate streams on the same file. FileShare.ReadWrite on
            ' both lets the second open succeed while the first is still open.
            Dim mapReader As New IO.BinaryReader(New IO.FileStream(mapSelection, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
            Dim checksum As Integer
            Dim mapWriter As New IO.BinaryWriter(New IO.FileStream(mapSelection, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite))
            checksum = 0

            ' xor checksum of the map from 0x800 onwards
            mapReader.BaseStream.Seek(&H800, IO.SeekOrigin.Begin)
            ' XORs every whole 4-byte word from 0x800 up to the last one that fits, and ignores
            ' any trailing bytes. For example, the words 1, 2 and 3 give 1 Xor 2 = 3, then 3 Xor 3
            ' = 0. The signature at 0x2D0 lies before 0x800, so it never feeds into its own
            ' checksum.
            For loopFornext As Integer = &H800 To mapReader.BaseStream.Length - 4 Step 4
                checksum = checksum Xor mapReader.ReadInt32()
            Next loopFornext

            ' Write the checksum as the map signature
            mapWriter.BaseStream.Seek(&H2D0, IO.SeekOrigin.Begin)
            mapWriter.Write(checksum)

            mapReader.BaseStream.Close()
            mapWriter.BaseStream.Close()
            mapReader.Close()
            mapWriter.Close()

            ' Keeps the value in memory matched to what was just written to the file.
            encryptionSig = checksum
        End Sub

        Public Function IsIDPresent(ByVal ID As Integer) As Boolean
            ' Zero, positive values and -65535 are rejected at once. Masking with &H7FFFFFFF
            ' clears the sign bit before the threshold test; -1, for example, masks to 2147483647
            ' and goes on to the search.
            If ID > 0 Or ID = -65535 Then Return False
            If (ID And &H7FFFFFFF) < 1634992128 Then Return False
            For Index As Integer = 1 To tagCount
                If tag(Index).identifier = ID Then
                    Return True
                End If
            Next Index
            Return False
        End Function

        ''' <summary>
        ''' Returns the first matching index from 1 up, boxed as Object, or -1 when there is none.
        ''' Callers convert it with CInt.
        ''' </summary>
        Public Function LocateID(ByVal ID As Integer) As Object
            For index As Integer = 1 To tagCount
                If tag(index).identifier = ID Then
                    Return index
                End If
            Next index
            Return -1
        End Function

        ''' <summary>
        ''' Val reads text prefixed with &amp;H as hexadecimal, so 1F gives 31, and text that is not
        ''' hex gives 0.
        ''' </summary>
        Public Function HexToDec(ByVal HexStr As String) As Double
            Dim result As Double
            result = Val("&H" & HexStr)
            Return result
        End Function

        'array and tag class list based populating of the tree
        'list top level branch item as map name and as separate class types
        Public Sub PopulateTreeTags()
            ' Sorted is set before any node is added, so class and path nodes appear in
            ' alphabetical order. FillTree1 attaches every class to the single root at index 0.
            TreeView1.Sorted = True
            TreeView1.Nodes.Clear()
            Dim MapNode As New TreeNode
            MapNode.Tag = "Map"
            MapNode.Text = "Map(" & mapName & ")"
            TreeView1.Nodes.Add(MapNode)
            FillTree1()
            TreeView1.Nodes.Item(0).Expand()
        End Sub

        'classnode
        'pathnode tag type binding
        Public Sub FillTree1()
            ' The bar gets one step per ExistingTags entry, sentinel included, so it reaches its
            ' maximum exactly when the loop ends.
            Dim RConnect As New TreeNode
            ProgressBar1.Maximum = CInt(ExistingTags.Length)
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0

            For ExistingTagDefinition As Integer = 0 To ExistingTags.Length - 1
                If ExistingTags(ExistingTagDefinition) <> "ÿÿÿÿ" Then
                    'add a general header to all lines in tree
                    'less cluttered than multi addressing
                    ''yield data/counting of existing classes in tag indexing should return the number of items under
                    'the node based on the tag class ET value
                    RConnect = TreeView1.Nodes.Item(0)
                    ' Each class node is built with all of its path children before it is attached
                    ' to the root.
                    RConnect.Nodes.Add(NewTagClassNode(ExistingTags(ExistingTagDefinition)))

                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
            Next ExistingTagDefinition
            ProgressBar1.Value = 0
        End Sub


        'create the class branches by procedure
        Public Function NewTagClassNode(ByVal tagClass As String)
            ' A class node's Tag is -1, while each path child's Tag is its index in the tag array,
            ' so a node's Tag tells a class branch from a path leaf. Each call scans the whole tag
            ' array, so building the tree costs classes times tags comparisons.
            Dim BranchToNode As New TreeNode
            'populate tags in list based upon existing tag classes
            'tags being those populated in the ExistingTags array (unique array)

            'grab tag description for data provider
            BranchToNode.Tag = -1
            BranchToNode.Text = "[" & tagClass & "] " & GetTagDescription(tagClass)
            For ExistingTag As Integer = 1 To tagCount
                If tag(ExistingTag).tagClass = tagClass Then
                    BranchToNode.Nodes.Add(NewPathClassNode(tag(ExistingTag).filePath, ExistingTag))
                End If
            Next ExistingTag
            Return BranchToNode
        End Function


        'class bound pathclass and array data holder (tag class indexing binding)
        Public Function NewPathClassNode(ByVal filePath As String, ByVal tag As Integer)
            'treeview
            Dim BranchToNode As New TreeNode
            ' Inside this function the parameter tag hides the structure's tag array, so tag here
            ' is only the integer index stored on the node.
            BranchToNode.Tag = tag
            'use tagclass as array index for populating reflexive existant nodes
            BranchToNode.Text = filePath
            Return BranchToNode
        End Function

        Public Function GetTagDescription(ByVal tag As Object) As String
            ' The Object argument is compared against string cases. Codes must match all four
            ' characters, including trailing spaces as in fog and sky, and anything not listed
            ' returns Unknown Tag Type.
            Select Case tag

                Case "<fx>" : Return "DSP Effect" 'new in halo 2
                Case "adlg" : Return "AI Dialogue"
                Case "ant!" : Return "Antennae"
                Case "bipd" : Return "Biped"
                Case "bitm" : Return "Bitmap"
                Case "bloc" : Return "Obstacle" 'new in halo 2
                Case "bsdt" : Return "Breakable Surface"
                Case "char" : Return "Character"
                Case "clwd" : Return "Cloth Wind" 'new in halo 2
                Case "coll" : Return "Collision Model"
                Case "colo" : Return "Color Table"
                Case "cont" : Return "Contrail"
                Case "crea" : Return "Creature"
                Case "ctrl" : Return "Control"
                Case "deca" : Return "Decal"
                Case "DECR" : Return "Decoration" 'new in halo 2
                Case "effe" : Return "Effect"
                Case "egor" : Return "Screen Effect"
                Case "eqip" : Return "Equipment"
                Case "fog " : Return "Cluster Fog" 'new in halo 2
                Case "foot" : Return "Material Effect"
                Case "fpch" : Return "Fog Patch" 'new in halo 2
                Case "garb" : Return "Garbage"
                Case "gldf" : Return "Global Lighting"
                Case "hlmt" : Return "Object Property"
                Case "hudg" : Return "HUD Global"
                Case "itmc" : Return "Item Collection"
                Case "jmad" : Return "JMS Animation Graph"
                Case "jpt!" : Return "Damage Effect"
                Case "lens" : Return "Lensflare"
                Case "ligh" : Return "Light"
                Case "lsnd" : Return "Looping Sound"
                Case "ltmp" : Return "Lightmap"
                Case "mach" : Return "Machine"
                Case "matg" : Return "Global"
                Case "mdlg" : Return "Level Specific Dialogue"
                Case "MGS2" : Return "Light Volume" 'new in halo 2
                Case "mode" : Return "Model"
                Case "mulg" : Return "Multiplayer Global"
                Case "nhdt" : Return "Unknown HUD"
                Case "phmo" : Return "Physics Model"
                Case "pmov" : Return "Particle Physics"
                Case "pphy" : Return "Point Physics" 'new in halo 2
                Case "phys" : Return "Physics"
                Case "proj" : Return "Projectile"
                Case "prt3" : Return "Particle"
                Case "PRTM" : Return "Particle Model"
                Case "sbsp" : Return "Structure BSP"
                Case "scen" : Return "Scenery"
                Case "scnr" : Return "Scenario"
                Case "sfx+" : Return "Global Sound Effect"
                Case "shad" : Return "Shader"
                Case "skin" : Return "UI Skin" 'new in halo 2
                Case "sky " : Return "Sky" 'new in halo 2
                Case "sncl" : Return "Sound Class Definition" 'new in halo 2
                Case "snd!" : Return "Sound"
                Case "snde" : Return "Sound Environment"
                Case "snmx" : Return "Sound Mixture"
                Case "spas" : Return "Shader Pass" 'new in halo 2
                Case "spk!" : Return "Dialogue Constant"
                Case "ssce" : Return "Scenery Sound"
                Case "stem" : Return "Shader Template"
                Case "styl" : Return "Situation Specific AI Style"
                Case "tdtl" : Return "Beam Trail"
                Case "trak" : Return "Camera Track" '(eg cinematic data types)
                Case "udlg" : Return "Unit Dialogue"
                Case "ugh!" : Return "Easter Egg"
                Case "unic" : Return "Unicode String"
                Case "vehc" : Return "Vehicle Collection"
                Case "vehi" : Return "Vehicle"
                Case "vrtx" : Return "Vertex Shader" 'new in halo 2
                Case "weap" : Return "Weapon"
                Case "weat" : Return "Weather" 'new in halo 2
                Case "wgit" : Return "Widget" 'new in halo 2
                Case "wgtz" : Return "Widget Collection" 'new in halo 2
                Case "wigl" : Return "Widget Global" 'new in halo 2
                Case "ÿÿÿÿ" : Return "None"

                Case Else : Return "Unknown Tag Type"

            End Select
        End Function
    End Structure

    ''' <summary>
    ''' One index entry. metaOffset holds the stored pointer until LoadHalo2Map subtracts mapMagic,
    ''' and a file position after that, except for sbsp tags, whose offset and size come from the
    ''' scenario entries.
    ''' </summary>
    Public Structure tag
        Dim tagClass As String
        Dim identifier As Long
        Dim metaOffset As Long
        Dim metaSize As Long
        Dim filePath As String
        Dim filePathOffset As Long
        Dim external As Long
        Dim TagInfoOffset As Long
    End Structure
    ''' <summary>
    ''' DepOffset is the file position of the class word. DepTagID is the identifier written as
    ''' decimal text.
    ''' </summary>
    Public Structure ScannedDepandancys
        Dim DepTagID As String
        Dim DepTagFilePath As String
        Dim DepTagClass As String
        Dim DepOffset As Long
    End Structure
    ''' <summary>
    ''' loneOffset is the file position of the identifier word. loneTagID is that identifier as
    ''' decimal text.
    ''' </summary>
    Public Structure ScannedLoneIDs
        Dim loneTagID As String
        Dim loneTagFilePath As String
        Dim loneTagClass As String
        Dim loneOffset As Long
    End Structure
    ''' <summary>
    ''' ReflexiveOffset is the pointer turned into a file position. ReflexiveLocationFound is the
    ''' position of the count word, four bytes before the pointer.
    ''' </summary>
    Public Structure ScannedReflexives
        Dim ReflixiveChunkCount As Integer
        Dim ReflexiveOffset As Long
        Dim ReflexiveLocationFound As Long
    End Structure
    ''' <summary>
    ''' UnicodeStringOffset is where the string starts in the file. UnicodeStringLength counts
    ''' characters without the closing null.
    ''' </summary>
    Public Structure ScannedUnicodeStrings
        Dim UnicodeStringOffset As Integer
        Dim UnicodeStringLength As Long
        Dim UnicodeStringText As String
    End Structure
End Class
