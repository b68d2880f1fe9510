' Reads a map file's header, tag index and tag path table into an array of tag entries, then fills
' WinForms controls from that array and scans one tag's meta for embedded tag references and
' pointer blocks. LoadH2Map must run first, because it sets the map magic and the file offset of
' each tag that every later method relies on. Tag entries occupy indices 1 to objectCount, which
' is why index lookups use 0 for "not found". The scan fills three result arrays, which the list
' view loader then displays, storing each array index in the row's Tag.
Imports System.IO
Public Class H2Map
    Public Structure Halo2Map

        'Params
        Dim MapLocation As String
        ''' <summary>
        ''' Set only after LoadH2Map reads the whole file; if opening or reading throws, it stays
        ''' False.
        ''' </summary>
        Dim MapLoaded As Boolean
        'Tags
        Dim H2Tag() As H2Tag

        'Metadata
        Dim mapMagic As Long
        ''' <summary>
        ''' Header bytes minus the index offset minus the 32-byte index header.
        ''' </summary>
        Dim mapSecondaryMagic As Long
        Dim mapName As String

        'Map offsets and sizes
        Dim indexOffset As Long
        Dim indexSize As Long
        Dim metaSize As Long

        'Map primary table offsets
        Dim fileTableOffset As Long

        'Map tag listing meta
        Dim primaryMagicConstantMagic As Long
        Dim objectIndexOffset As Long
        Dim objectCount As Long

        'Dependancys(For shaders)
        Dim H2Dependancy() As H2Dependancy
        Dim H2DependancyCount As Integer

        'LoneIDs(Frames, UnicodeStrings)
        Dim H2LoneID() As H2LoneID
        Dim H2LoneIDCount As Integer

        'Reflexives(Parameters, barrels, IndexArrays)
        Dim H2Reflexive() As H2Reflexive
        Dim H2ReflexiveCount As Integer

        ''' <summary>
        ''' Each read below jumps to a fixed header position, so the order of reads does not matter
        ''' except within the tag table and the path table, which are read sequentially.
        ''' </summary>
        Sub LoadH2Map()
            Using inFile As New BinaryReader(New FileStream(MapLocation, FileMode.Open, FileAccess.Read, FileShare.Read))

            'Get Map offsets
            inFile.BaseStream.Position = &H10
            ' Three consecutive Int32 values at 0x10 give the index offset, the index size and the
            ' meta size.
            indexOffset = inFile.ReadInt32
            indexSize = inFile.ReadInt32
            metaSize = inFile.ReadInt32

            'Read File table offset
            inFile.BaseStream.Position = &H2C4
            fileTableOffset = inFile.ReadInt32

            'Get Map name
            inFile.BaseStream.Position = &H198
            ' The name is read one character at a time, using the reader's default UTF-8 decoding,
            ' until a null; the null itself is not appended.
            Dim tmpName As Char = " "
            While tmpName <> Chr(0)
                tmpName = inFile.ReadChar
                If tmpName <> Chr(0) Then mapName = mapName & tmpName
            End While
            mapName = StrConv(mapName, VbStrConv.ProperCase)

            'Get tag listing meta
            inFile.BaseStream.Position = indexOffset
            ' Index header layout: magic constant at +0, object index offset at +8, object count
            ' at +24.
            primaryMagicConstantMagic = inFile.ReadInt32
            inFile.BaseStream.Position += 4
            objectIndexOffset = inFile.ReadInt32
            inFile.BaseStream.Position += 12
            objectCount = inFile.ReadInt32

            'Get Tag offsets and sizes
            Dim tmpTagListOffset As Long = indexOffset + 32 + (objectIndexOffset - primaryMagicConstantMagic)
            ' Slot 0 and the last slot stay empty; the loops fill entries 1 to objectCount, each
            ' 16 bytes: class chars stored reversed, ID, raw meta offset, size.
            ReDim H2Tag(objectCount + 1)
            inFile.BaseStream.Position = tmpTagListOffset
            For x = 1 To objectCount
                H2Tag(x).TagClass = StrReverse(inFile.ReadChars(4))
                H2Tag(x).TagID = inFile.ReadInt32
                H2Tag(x).MetaOffset = inFile.ReadInt32
                H2Tag(x).MetaSize = inFile.ReadInt32
            Next
            ' The first tag's meta is taken to start right after the index, so the magic is what
            ' must be subtracted from a raw pointer to get a file offset; e.g. raw 0x5000 with
            ' index ending at 0x3000 gives magic 0x2000.
            mapMagic = (H2Tag(1).MetaOffset) - (indexOffset + indexSize)
            mapSecondaryMagic = primaryMagicConstantMagic - indexOffset - 32

            'Calculate MetaOffsets
            For x = 1 To objectCount
                ' After this, MetaOffset is an absolute file position that the scan can seek to
                ' directly.
                H2Tag(x).MetaOffset = H2Tag(x).MetaOffset - mapMagic
            Next

            'Get tag path
            inFile.BaseStream.Position = fileTableOffset
            ' Paths are stored back to back in tag order, so the nth null-terminated string
            ' belongs to tag n.
            For x = 1 To objectCount
                Dim tmpChar As Char = " "
                While tmpChar <> Chr(0)
                    tmpChar = inFile.ReadChar
                    ' Unlike the map name, the terminating null is appended too, so stored paths
                    ' end with Chr(0) and the path lookups compare against that form.
                    H2Tag(x).TagPath = H2Tag(x).TagPath & tmpChar
                End While
            Next

            inFile.Close()
            End Using
            MapLoaded = True
        End Sub
        ''' <summary>
        ''' Adds one bracketed child per distinct class under a single root node; an invisible
        ''' ListBox serves as the set of classes already added. Each new class rescans every tag in
        ''' BuildClassNode.
        ''' </summary>
        Sub LoadIntoTreeView(ByVal TreeView1 As TreeView, ByVal ProgressBar1 As ProgressBar)
            TreeView1.Nodes.Add("Map(" & mapName & ")")
            TreeView1.Sorted = True
            ' The maximum is one above objectCount so the one-per-tag increments never exceed it.
            ProgressBar1.Maximum = objectCount + 1
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            Dim objadded As New ListBox
            For x = 1 To objectCount
                If Not objadded.Items.Contains(H2Tag(x).TagClass) Then
                    objadded.Items.Add(H2Tag(x).TagClass)
                    TreeView1.Nodes(0).Nodes.Add(BuildClassNode(H2Tag(x).TagClass))
                    ' Pumps the message loop so the form repaints between class nodes.
                    Application.DoEvents()
                End If
                ProgressBar1.Value += 1
            Next
            objadded.Dispose()
            TreeView1.Nodes(0).Expand()
            ProgressBar1.Value = 0

        End Sub
        ''' <summary>
        ''' Collects the path of every tag whose class matches exactly, in tag order.
        ''' </summary>
        Private Function BuildClassNode(ByVal tagClass As String)
            Dim tmpNodeClass As TreeNode = New TreeNode
            tmpNodeClass.Text = "[" & tagClass & "]"
            For x = 1 To objectCount
                If H2Tag(x).TagClass = tagClass Then
                    tmpNodeClass.Nodes.Add(H2Tag(x).TagPath)
                End If
            Next


            Return tmpNodeClass
        End Function
        ''' <summary>
        ''' An empty TagClass adds every path; otherwise only paths of that exact class are added.
        ''' Items are appended without clearing the control first.
        ''' </summary>
        Sub LoadIntoListBox(ByVal Listbox1 As ListBox, ByVal ProgressBar1 As ProgressBar, Optional ByVal TagClass As String = "")
            ProgressBar1.Maximum = objectCount + 1
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            If TagClass = "" Then
                For x = 1 To objectCount
                    Listbox1.Items.Add(H2Tag(x).TagPath)
                    ProgressBar1.Value += 1
                Next
            Else
                For x = 1 To objectCount
                    If H2Tag(x).TagClass = TagClass Then Listbox1.Items.Add(H2Tag(x).TagPath)
                    ProgressBar1.Value += 1
                Next
            End If
            ProgressBar1.Value = 0
        End Sub
        Sub LoadIntoCombobox(ByVal Listbox1 As ComboBox, ByVal ProgressBar1 As ProgressBar, Optional ByVal TagClass As String = "")
            ProgressBar1.Maximum = objectCount + 1
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            If TagClass = "" Then
                For x = 1 To objectCount
                    Listbox1.Items.Add(H2Tag(x).TagPath)
                    ProgressBar1.Value += 1
                Next
            Else
                For x = 1 To objectCount
                    If H2Tag(x).TagClass = TagClass Then Listbox1.Items.Add(H2Tag(x).TagPath)
                    ProgressBar1.Value += 1
                Next
            End If
            ProgressBar1.Value = 0
        End Sub
        ''' <summary>
        ''' Returns the first index whose path matches and whose class is PRTM, or 0 when none does.
        ''' </summary>
        Function FindTagIndexByPath(ByVal TagPath As String) As Integer
            Dim toReturn As Integer = 0
            For x = 1 To objectCount
                If H2Tag(x).TagPath = TagPath Then
                    If H2Tag(x).TagClass = "PRTM" Then
                        toReturn = x
                        Exit For
                    End If
                End If
            Next
            Return toReturn
        End Function
        ''' <summary>
        ''' Same as FindTagIndexByPath but only matches the shad class.
        ''' </summary>
        Function FindTagIndexByPath2(ByVal TagPath As String) As Integer
            Dim toReturn As Integer = 0
            For x = 1 To objectCount
                If H2Tag(x).TagPath = TagPath Then
                    If H2Tag(x).TagClass = "shad" Then
                        toReturn = x
                        Exit For
                    End If
                End If
            Next
            Return toReturn
        End Function
        ''' <summary>
        ''' Both the ID and the class must match; 0 means no such tag.
        ''' </summary>
        Function FindTagIndexByID(ByVal TagID As Long, ByVal TagClass As String) As Integer
            Dim toReturn As Integer = 0
            For x = 1 To objectCount
                If H2Tag(x).TagID = TagID Then
                    If H2Tag(x).TagClass = TagClass Then
                        toReturn = x
                        Exit For
                    End If
                End If
            Next
            Return toReturn
        End Function
        ''' <summary>
        ''' The first pass reads every 4-byte-aligned 8-byte window of the tag's meta as a
        ''' class-plus-ID pair. The second pass reads every aligned Int32 as a possible pointer into
        ''' the same meta. Results replace whatever an earlier scan left.
        ''' </summary>
        Sub ScanDependancysLoneIDsAndReflexives(ByVal TagIndex As Integer, ByVal ProgressBar1 As ProgressBar)
            Dim metaLocation As Long = H2Tag(TagIndex).MetaOffset
            Dim metaSize As Long = H2Tag(TagIndex).MetaSize
            ' Both passes add 4 per step, about metaSize/4 steps each, so the total stays under
            ' this; e.g. metaSize 16 gives 3 + 4 steps, 28 against a maximum of 40.
            ProgressBar1.Maximum = (metaSize + 4) * 2
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' Fixed large capacity, trimmed at the end; counters start at 1 because slot 0 is left
            ' empty.
            ReDim H2Dependancy(1000000)
            ReDim H2LoneID(1000000)
            ReDim H2Reflexive(1000000)
            H2DependancyCount = 1
            H2LoneIDCount = 1
            H2ReflexiveCount = 1
            Using inFile As New BinaryReader(New FileStream(MapLocation, FileMode.Open, FileAccess.Read, FileShare.Read))
            inFile.BaseStream.Position = metaLocation
            For x = 0 To metaSize - 8 Step 4
                inFile.BaseStream.Position = metaLocation + x
                Dim tagclass As String = New String(inFile.ReadChars(4))
                tagclass = StrReverse(tagclass)
                Dim tagid As Integer = inFile.ReadInt32()
                ' Loop starts at 0, so the empty slot 0 also takes part; the first case that
                ' matches wins, because of Exit For.
                For y = 0 To objectCount
                    If tagid = H2Tag(y).TagID And tagclass = H2Tag(y).TagClass Then
                        ' The position is now 8 bytes past the window start, so subtracting 8
                        ' records the file offset of the class field.
                        H2Dependancy(H2DependancyCount).OffsetFound = inFile.BaseStream.Position - 8
                        H2Dependancy(H2DependancyCount).TagClass = tagclass
                        H2Dependancy(H2DependancyCount).TagID = tagid
                        H2Dependancy(H2DependancyCount).TagPath = H2Tag(y).TagPath
                        H2DependancyCount += 1
                        Exit For
                    ElseIf tagid = -1 And tagclass = H2Tag(y).TagClass Then
                        H2Dependancy(H2DependancyCount).OffsetFound = inFile.BaseStream.Position - 8
                        H2Dependancy(H2DependancyCount).TagClass = tagclass
                        H2Dependancy(H2DependancyCount).TagID = -1
                        H2Dependancy(H2DependancyCount).TagPath = "Null"
                        H2DependancyCount += 1
                        Exit For
                    ElseIf tagid = H2Tag(y).TagID And tagclass <> H2Tag(y).TagClass Then
                        ' The empty slot 0 has no path, so an ID of 0 matching it is dropped here.
                        If H2Tag(y).TagPath = "" Then
                            Exit For
                        End If
                        H2LoneID(H2LoneIDCount).OffsetFound = inFile.BaseStream.Position - 8
                        H2LoneID(H2LoneIDCount).TagID = tagid
                        H2LoneID(H2LoneIDCount).TagClass = H2Tag(y).TagClass
                        H2LoneID(H2LoneIDCount).TagPath = H2Tag(y).TagPath
                        H2LoneIDCount += 1
                        Exit For
                    End If
                Next
                ProgressBar1.Value += 4
            Next
            'Scan for reflexives
            inFile.BaseStream.Position = metaLocation
            For x = 0 To metaSize - 4 Step 4
                inFile.BaseStream.Position = metaLocation + x
                ' Converts the value to a file offset as if it were a raw pointer.
                Dim tmpOffset As Long = inFile.ReadInt32 - mapMagic

                ' A value landing inside this tag's own meta, end inclusive, is taken as a block
                ' pointer; e.g. meta at 0x4000 of size 0x100 with magic 0x2000 accepts raw 0x6040.
                If tmpOffset >= metaLocation And tmpOffset <= metaLocation + metaSize Then
                    'Valid Reflexive
                    inFile.BaseStream.Position = metaLocation + x - 4
                    Dim tmpCount As Integer = inFile.ReadInt32
                    H2Reflexive(H2ReflexiveCount).Location = metaLocation + x - 4
                    H2Reflexive(H2ReflexiveCount).ChunkCount = tmpCount
                    H2Reflexive(H2ReflexiveCount).Translation = tmpOffset
                    H2ReflexiveCount += 1
                End If
                ProgressBar1.Value += 4
            Next
            ' Counters were one past the last entry; after this they equal the number of entries,
            ' and the arrays shrink to hold exactly slots 0 to count.
            H2DependancyCount -= 1
            H2LoneIDCount -= 1
            H2ReflexiveCount -= 1
            ReDim Preserve H2Dependancy(H2DependancyCount)
            ReDim Preserve H2LoneID(H2LoneIDCount)
            ReDim Preserve H2Reflexive(H2ReflexiveCount)
            inFile.Close()
            End Using
            ProgressBar1.Value = 0
        End Sub

        ''' <summary>
        ''' ListType 1 lists dependencies, 2 lone IDs and 3 reflexives; any other value leaves the
        ''' view empty. Clear also removes the view's columns.
        ''' </summary>
        Sub LoadDepLoneIDAndReflexIntoListView(ByVal ListView1 As ListView, ByVal ProgressBar1 As ProgressBar, ByVal ListType As Integer)
            ListView1.Clear()
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0

            If ListType = 1 Then
                'Dependancys
                ProgressBar1.Maximum = H2DependancyCount + 1
                For x = 1 To H2DependancyCount
                    Dim tmpLI As New ListViewItem
                    tmpLI.Text = H2Dependancy(x).TagClass & "  -  " & H2Dependancy(x).TagPath
                    ' Stores the array index so a selected row can be mapped back to its entry.
                    tmpLI.Tag = x
                    ListView1.Items.Add(tmpLI)
                    ProgressBar1.Value += 1
                Next
            End If
            If ListType = 2 Then
                'LoneIDs
                ProgressBar1.Maximum = H2LoneIDCount + 1
                For x = 1 To H2LoneIDCount
                    Dim tmpLI As New ListViewItem
                    tmpLI.Text = H2LoneID(x).TagClass & "  -  " & H2LoneID(x).TagPath
                    tmpLI.Tag = x
                    ListView1.Items.Add(tmpLI)
                    ProgressBar1.Value += 1
                Next
            End If
            If ListType = 3 Then
                'Reflexives
                ProgressBar1.Maximum = H2ReflexiveCount + 1
                For x = 1 To H2ReflexiveCount
                    Dim tmpLI As New ListViewItem
                    ' Offsets are shown in hexadecimal; the count is shown in decimal.
                    tmpLI.Text = "Location: " & "0x" & Hex(H2Reflexive(x).Location) & " Count: " & H2Reflexive(x).ChunkCount & " Translation: " & "0x" & Hex(H2Reflexive(x).Translation)
                    tmpLI.Tag = x
                    ListView1.Items.Add(tmpLI)
                    ProgressBar1.Value += 1
                Next
            End If
            ProgressBar1.Value = 0
        End Sub
    End Structure

    Structure H2Dependancy
        ''' <summary>
        ''' Absolute file offset of the 4 class bytes that precede the ID.
        ''' </summary>
        Dim OffsetFound As Long
        Dim TagID As Long
        Dim TagClass As String
        'Variables with optional values
        Dim TagPath As String
    End Structure
    Structure H2LoneID
        ''' <summary>
        ''' Absolute file offset of the 4 bytes before the matched ID.
        ''' </summary>
        Dim OffsetFound As Long
        Dim TagID As Long
        ''' <summary>
        ''' The class of the matching tag in the map, not the bytes found in the meta.
        ''' </summary>
        Dim TagClass As String
        'Variables with optional values
        Dim TagPath As String
    End Structure
    Structure H2Reflexive
        ''' <summary>
        ''' File offset of the element count; the pointer follows 4 bytes later.
        ''' </summary>
        Dim Location As Long
        Dim ChunkCount As Integer
        ''' <summary>
        ''' The pointer after subtracting the map magic, i.e. a file offset inside the scanned tag's
        ''' meta.
        ''' </summary>
        Dim Translation As Long
    End Structure
    Structure H2Tag
        Dim TagID As Long
        Dim TagClass As String
        ''' <summary>
        ''' Raw value from the tag table until LoadH2Map subtracts the map magic; afterwards, a file
        ''' offset.
        ''' </summary>
        Dim MetaOffset As Long
        Dim MetaSize As Long

        'Variables with optional values
        Dim TagPath As String
    End Structure
End Class
