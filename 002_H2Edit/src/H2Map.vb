''' <summary>
''' Loads a map file into an in-memory description: LoadMap opens the file named by mapSelection,
''' checks the header signature and version, reads header fields at fixed offsets, and reads the
''' index block to build the tag array, the tag paths and the list of distinct tag classes. Offsets
''' read from the index are converted to file offsets by subtracting mapMagic. After that, each sbsp
''' tag's offset and size are replaced with values read through the scnr tag's data. On any failed
''' check the user gets a message box, mapSelection is cleared and the streams are closed. IsTag
''' answers membership against ExistingTags, so ExistingTags must be built before IsTag is used.
''' </summary>
Public Class H2Map
    Public Structure H2MapStructure
        Dim mapLoaded As Boolean
        Dim mapSelection As String
        Dim mapLength As String
        Dim realMapType As String
        Dim realMapName As String
        ''' <summary>
        ''' Difference between the first tag's stored offset and metaStart; subtracting it turns
        ''' stored offsets into file offsets.
        ''' </summary>
        Dim mapMagic As Long
        ''' <summary>
        ''' Filled from index 1 to tagCount; slot 0 stays unused.
        ''' </summary>
        Dim tag() As tag
        ''' <summary>
        ''' Distinct tag classes in first-seen order, ending with the four-character 255 marker.
        ''' </summary>
        Dim ExistingTags() As String

#Region "Map Header"
        Dim head As String
        Dim version As Long
        Dim decompressSize As Long
        Dim indexOffset As Long
        Dim metaStart As Long
        Dim buildString As String
        Dim mapType As Long
        Dim mapName As String
        Dim scenarioString As String
        Dim stringOffset As Long
        Dim encryptionSig As Long
#End Region

#Region "Map Meta"
        Dim primaryMagic As Long
        Dim tagClassCount As Long
        Dim secondaryMagic As Long
        Dim scenarioIdentifier As Long
        Dim firstIdentifier As Long
        Dim tagCount As Long
        ''' <summary>
        ''' Holds the tag table's file offset as text; it is converted back to a number when
        ''' assigned to the stream position.
        ''' </summary>
        Dim tagStart As String
#End Region
        '*****************************************************************************************************************************
        'Map editing
        '*****************************************************************************************************************************
        Public Function LoadMap() As Object
            Dim br As System.IO.BinaryReader
            Dim file As New System.IO.FileStream(mapSelection, IO.FileMode.Open)
            br = New System.IO.BinaryReader(file)
            Try

            ' An empty file has no header to check, so it is rejected before any read.
            mapLength = br.BaseStream.Length
            If mapLength = 0 Then
                MsgBox("This is not a valid Halo 2 map", MsgBoxStyle.Information, "Open Map")
                mapSelection = ""
                file.Close()
                file = Nothing
                br.Close()
                br = Nothing
                ' br and file are set to Nothing before leaving, so the Finally block does not
                ' close them a second time; every rejection path below follows the same pattern.
                Exit Function
            End If

            'Reads in the first file head which is always "head"
            head = New String(br.ReadChars(4))
            'Throw an error to the user if the map is not a Halo 2 Map
            If StrReverse(head) <> "head" Then
                ' The signature is stored reversed on disk, so the four characters read must
                ' reverse to "head".
                MsgBox("This is not a valid Halo 2 map", MsgBoxStyle.Information, "Open Map")
                mapSelection = ""
                file.Close()
                file = Nothing
                br.Close()
                br = Nothing
                Exit Function
            End If

            version = br.ReadInt32
            ' Only version 8 is accepted; any other value is rejected before more header fields
            ' are read.
            If version <> 8 Then
                MsgBox("This does not appear to be a valid Halo 2 map file", MsgBoxStyle.Information, "Open Map")
                mapSelection = ""
                file.Close()
                file = Nothing
                br.Close()
                br = Nothing
                Exit Function
            End If
            decompressSize = br.ReadInt32
            br.BaseStream.Position = &H10
            indexOffset = br.ReadInt32
            ' The value at 0x14 is relative to the index, so indexOffset is added to get an
            ' absolute metaStart.
            metaStart = br.ReadInt32 + indexOffset
            br.BaseStream.Position = &H120
            buildString = New String(br.ReadChars(32))
            mapType = br.ReadInt32
            br.BaseStream.Position = &H198
            ' The name field is a fixed 36 characters, padded after the name, which is why the
            ' name checks below compare prefixes only.
            mapName = New String(br.ReadChars(36))
            scenarioString = New String(br.ReadChars(260))
            br.BaseStream.Position = &H2C4
            stringOffset = br.ReadInt32
            'Reads the MP encryption signiture
            br.BaseStream.Position = &H2D0
            encryptionSig = br.ReadInt32

            ' Values 0 to 4 get a label; any other value shows as "Unknown".
            Select Case mapType
                Case 0 : realMapType = "Single Player"
                Case 1 : realMapType = "Multiplayer"
                Case 2 : realMapType = "Menu"
                Case 3 : realMapType = "Shared SP"
                Case 4 : realMapType = "Shared MP"
                Case Else : realMapType = "Unknown"
            End Select
            'Sets unique map names
            If Mid(mapName, 1, Len("00a_introduction")) = "00a_introduction" Then
                ' Each branch matches only the start of the padded name, and the first matching
                ' prefix wins.
                realMapName = "Introduction"
            ElseIf Mid(mapName, 1, Len("01a_tutorial")) = "01a_tutorial" Then
                realMapName = "Tutorial"
            ElseIf Mid(mapName, 1, Len("01b_spacestation")) = "01b_spacestation" Then
                realMapName = "Space Station"
            ElseIf Mid(mapName, 1, Len("03a_oldmombasa")) = "03a_oldmombasa" Then
                realMapName = "Old Mombasa"
            ElseIf Mid(mapName, 1, Len("03b_newmombasa")) = "03b_newmombasa" Then
                realMapName = "New Mombasa"
            ElseIf Mid(mapName, 1, Len("04a_gasgiant")) = "04a_gasgiant" Then
                realMapName = "Gas Giant"
            ElseIf Mid(mapName, 1, Len("04b_floodlab")) = "04b_floodlab" Then
                realMapName = "Flood Lab"
            ElseIf Mid(mapName, 1, Len("05a_deltaapproach")) = "05a_deltaapproach" Then
                realMapName = "Delta Approach"
            ElseIf Mid(mapName, 1, Len("05b_deltatowers")) = "05b_deltatowers" Then
                realMapName = "Delta Towers"
            ElseIf Mid(mapName, 1, Len("06a_sentinelwalls")) = "06a_sentinelwalls" Then
                realMapName = "Sentinel Walls"
            ElseIf Mid(mapName, 1, Len("06b_floodzone")) = "06b_floodzone" Then
                realMapName = "Flood Zone"
            ElseIf Mid(mapName, 1, Len("07a_highcharity")) = "07a_highcharity" Then
                realMapName = "High Charity"
            ElseIf Mid(mapName, 1, Len("07b_forerunnership")) = "07b_forerunnership" Then
                realMapName = "Forerunner Ship"
            ElseIf Mid(mapName, 1, Len("08a_deltacliffs")) = "08a_deltacliffs" Then
                realMapName = "Delta Cliffs"
            ElseIf Mid(mapName, 1, Len("08b_deltacontrol")) = "08b_deltacontrol" Then
                realMapName = "Delta Control"
            ElseIf Mid(mapName, 1, Len("ascension")) = "ascension" Then
                realMapName = "Ascension"
            ElseIf Mid(mapName, 1, Len("beavercreek")) = "beavercreek" Then
                realMapName = "Battle Creek"
            ElseIf Mid(mapName, 1, Len("burial_mounds")) = "burial_mounds" Then
                realMapName = "Burial Mounds"
            ElseIf Mid(mapName, 1, Len("coagulation")) = "coagulation" Then
                realMapName = "Coagulation"
            ElseIf Mid(mapName, 1, Len("colossus")) = "colossus" Then
                realMapName = "Colossus"
            ElseIf Mid(mapName, 1, Len("cyclotron")) = "cyclotron" Then
                realMapName = "Cyclotron"
            ElseIf Mid(mapName, 1, Len("foundation")) = "foundation" Then
                realMapName = "Foundation"
            ElseIf Mid(mapName, 1, Len("headlong")) = "headlong" Then
                realMapName = "Headlong"
            ElseIf Mid(mapName, 1, Len("lockout")) = "lockout" Then
                realMapName = "Lockout"
            ElseIf Mid(mapName, 1, Len("mainmenu")) = "mainmenu" Then
                realMapName = "Main Menu"
            ElseIf Mid(mapName, 1, Len("midship")) = "midship" Then
                realMapName = "Mid Ship"
            ElseIf Mid(mapName, 1, Len("shared")) = "shared" Then
                realMapName = "Multiplayer Shared"
            ElseIf Mid(mapName, 1, Len("single_player_shared")) = "single_player_shared" Then
                realMapName = "Single Player Shared"
            ElseIf Mid(mapName, 1, Len("waterworks")) = "waterworks" Then
                realMapName = "Waterworks"
            ElseIf Mid(mapName, 1, Len("zanzibar")) = "zanzibar" Then
                realMapName = "Zanzibar"
            Else
                ' No known prefix matched, so the raw 36-character field, including its padding,
                ' is shown after the label.
                realMapName = "Custom: " & mapName
            End If

            '*****************************************************************************************************************************
            'Reads the map meta information (index information)
            '*****************************************************************************************************************************
            If indexOffset < 0 OrElse indexOffset + &H20 > br.BaseStream.Length OrElse stringOffset < 0 OrElse stringOffset > br.BaseStream.Length Then
                ' The 0x20-byte index header must lie inside the file, and stringOffset must not
                ' point past its end.
                MsgBox("This is not a valid Halo 2 map", MsgBoxStyle.Information, "Open Map")
                mapSelection = ""
                file.Close()
                file = Nothing
                br.Close()
                br = Nothing
                Exit Function
            End If
            br.BaseStream.Position = indexOffset
            primaryMagic = br.ReadInt32
            tagClassCount = br.ReadInt32
            secondaryMagic = br.ReadInt32
            scenarioIdentifier = br.ReadInt32
            firstIdentifier = br.ReadInt32
            ' Skips 4 bytes between firstIdentifier and tagCount.
            br.BaseStream.Position = br.BaseStream.Position + 4
            tagCount = br.ReadInt32

            ' The tag table follows the 0x20-byte index header, shifted by the difference of the
            ' two magics; for example, an indexOffset of 1000 with magics 500 and 800 gives 1000 +
            ' 32 + 300 = 1332.
            Dim tagTableStart As Long = indexOffset + &H20 + (secondaryMagic - primaryMagic)
            ' Each tag entry is 16 bytes, so the whole table of tagCount entries must end inside
            ' the file; zero or negative counts are rejected.
            If tagCount < 1 OrElse tagTableStart < 0 OrElse tagTableStart + tagCount * 16 > br.BaseStream.Length Then
                MsgBox("This is not a valid Halo 2 map", MsgBoxStyle.Information, "Open Map")
                mapSelection = ""
                file.Close()
                file = Nothing
                br.Close()
                br = Nothing
                Exit Function
            End If

            tagStart = CStr(tagTableStart)

            ' ReDim gives tagCount + 1 slots, and the loops below use slots 1 to tagCount.
            ReDim tag(tagCount)  'Redim the tag structure to hold n across tags of type tag
            br.BaseStream.Position = tagStart

            Dim a As Integer
            For a = 1 To tagCount
                ' The class code is stored byte-reversed, like the header signature.
                tag(a).tagClass = StrReverse(Chr(br.ReadByte) & Chr(br.ReadByte) & Chr(br.ReadByte) & Chr(br.ReadByte))
                tag(a).identifier = br.ReadInt32
                tag(a).metaOffset = br.ReadInt32
                tag(a).metaSize = br.ReadInt32
            Next

            ' For example, if tag 1's stored offset is 5000 and metaStart is 3000, mapMagic is
            ' 2000, and a tag stored at 7000 maps to file offset 5000.
            mapMagic = tag(1).metaOffset - metaStart

            ' Paths are stored as consecutive null-terminated strings, one per tag in table order,
            ' so each read continues where the previous one ended.
            br.BaseStream.Position = stringOffset
            Dim char_ As Char
            For a = 1 To tagCount
                char_ = "1"
                ' Records where this tag's path begins, before its characters are read.
                tag(a).filePathOffset = br.BaseStream.Position
                Do While char_ <> Chr(0)
                    char_ = br.ReadChar
                    If char_ <> Chr(0) Then tag(a).filePath &= char_
                Loop
            Next

            ReDim ExistingTags(0)

            For a = 1 To tagCount
                ' Converts every stored offset to a file offset; the sbsp and scnr steps below
                ' depend on this being done first.
                tag(a).metaOffset -= mapMagic
                ' IsTag only checks ExistingTags, so each class is added once, at its first
                ' appearance; the array always keeps one empty slot at the end.
                If IsTag(tag(a).tagClass) = False Then
                    ExistingTags(UBound(ExistingTags)) = tag(a).tagClass
                    ReDim Preserve ExistingTags(UBound(ExistingTags) + 1)
                End If
            Next

            'Add a value of FFFFFFFF to the tag list so that solid cache files will be displayed
            ExistingTags(UBound(ExistingTags)) = Chr(255) & Chr(255) & Chr(255) & Chr(255)

            'Matches the name of the tag list
            Dim sbspcount As Integer
            For a = 1 To tagCount
                If tag(a).tagClass = "sbsp" Then sbspcount += 1
            Next

            ' i counts the 68-byte entries used so far across all sbsp tags, so the k-th sbsp tag
            ' reads the k-th entry when there is one scnr tag.
            Dim i As Integer = 1
            Dim m As Integer
            For a = 1 To tagCount
                If tag(a).tagClass = "sbsp" Then
                    ' Each scnr tag found advances i, so with several scnr tags one sbsp tag
                    ' consumes several entries and keeps the last one read.
                    For m = 1 To tagCount
                        If tag(m).tagClass = "scnr" Then
                            ' The int at 532 into the scnr data is a stored address, and mapMagic
                            ' is subtracted from it to reach the entry array.
                            br.BaseStream.Position = tag(m).metaOffset + 532
                            br.BaseStream.Position = br.ReadInt32 - mapMagic + ((i - 1) * 68) '68=BSP Structure Size
                            ' The sbsp offset and size are stored exactly as read, without
                            ' subtracting mapMagic.
                            tag(a).metaOffset = br.ReadInt32
                            tag(a).metaSize = br.ReadInt32
                            i += 1
                        End If
                    Next
                End If
            Next
            ' Set only after every step has succeeded, so an early exit leaves mapLoaded
            ' unchanged.
            mapLoaded = True
            file.Close()
            file = Nothing
            br.Close()
            br = Nothing
            Finally
                If br IsNot Nothing Then br.Close()
                If file IsNot Nothing Then file.Close()
            End Try
        End Function

        'Used this function instead of being loaded from tag
        Public Function IsTag(ByVal StrTag As String) As Boolean
            ' Scans every slot without stopping early; the result is True if any slot matches.
            IsTag = False
            Dim a As Integer
            For a = 0 To UBound(ExistingTags)
                If ExistingTags(a) = StrTag Then
                    IsTag = True
                End If
            Next

            ' The 255 marker is always reported as not present, even though it sits in
            ' ExistingTags.
            If StrTag = Chr(255) & Chr(255) & Chr(255) & Chr(255) Then
                IsTag = False
            End If
        End Function
    End Structure

    Public Structure tag
        Dim tagClass As String
        Dim identifier As Long
        Dim metaOffset As Long
        Dim metaSize As Long
        Dim filePath As String
        Dim filePathOffset As Long
    End Structure
End Class
