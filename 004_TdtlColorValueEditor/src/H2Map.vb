' Reads a binary map file's header, tag index and tag path table into an array of H2Tag records,
' then scans one tag's meta data for tag references and internal pointers, and passes the results
' to Windows Forms controls and to Form1. LoadH2Map must run first, because it fills H2Tag,
' objectCount and mapMagic, which every other method reads. ScanDependancysLoneIDsAndReflexives
' then fills the dependency, lone ID and reflexive arrays for one tag index.
' LoadDepLoneIDAndReflexIntoListView reads those reflexives to find the color, curve and resize
' fields it writes into Form1. Each file-reading method opens its own read-only stream on
' MapLocation.
Imports System.IO.Path
Imports System.IO
Public Class H2Map
    Public Structure Halo2Map

        Public MapLocation As String ' <----- This express that we want to store this string
        Public MapLoaded As Boolean ' <----- We want to store this boolean

        Public H2Tag() As H2Tag  '<---- This is the structure we defined at H2Tag, we can have many of those so this is an array
        ''' <summary>
        ''' Difference between a tag's stored meta offset and its real file offset, set by LoadH2Map
        ''' and subtracted from every stored pointer afterwards.
        ''' </summary>
        Public mapMagic As Long
        ''' <summary>
        ''' Derived from the index header as primaryMagicConstantMagic minus indexOffset minus 32.
        ''' </summary>
        Public mapSecondaryMagic As Long
        Public mapName As String
        Public indexOffset As Long
        Public indexSize As Long
        Public metaSize As Long
        Public fileTableOffset As Long
        ''' <summary>
        ''' First Int32 of the tag index; subtracting it from objectIndexOffset turns that stored
        ''' pointer into a distance from the index.
        ''' </summary>
        Public primaryMagicConstantMagic As Long
        Public objectIndexOffset As Long
        Public objectCount As Long

        Public H2Dependancy() As H2Dependancy '<---- this is the structure we defined at H2Dependancy
        ''' <summary>
        ''' After a scan each count equals the number of entries found; slot 0 of each array stays
        ''' empty, so entries run from 1 to the count.
        ''' </summary>
        Public H2DependancyCount As Integer
        Public H2LoneID() As H2LoneID
        Public H2LoneIDCount As Integer
        Public H2Reflexive() As H2Reflexive
        Public H2ReflexiveCount As Integer

        ''' <summary>
        ''' Fills H2Tag from slot 1 to objectCount; MapLoaded becomes True only when no exception
        ''' escapes the Try block.
        ''' </summary>
        Public Sub LoadH2Map()

            Dim BinRead As New IO.BinaryReader(New System.IO.FileStream(MapLocation, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read))
            Try
            Dim i As Integer
            Dim H2TagValuesOffset As Long
            Dim achar As Char

            BinRead.BaseStream.Position = 16
            indexOffset = BinRead.ReadInt32
            indexSize = BinRead.ReadInt32
            metaSize = BinRead.ReadInt32

            BinRead.BaseStream.Position = 708
            fileTableOffset = BinRead.ReadInt32

            ' The map name is a zero-terminated string at 408, appended to whatever mapName
            ' already holds; the terminating zero is not kept.
            BinRead.BaseStream.Position = 408
            achar = " "
            Do While achar <> ChrW(0)
                achar = BinRead.ReadChar
                If achar <> ChrW(0) Then
                    mapName = mapName & achar
                End If
            Loop

            BinRead.BaseStream.Position = indexOffset
            primaryMagicConstantMagic = BinRead.ReadInt32
            BinRead.BaseStream.Position += 4
            objectIndexOffset = BinRead.ReadInt32
            BinRead.BaseStream.Position += 12
            objectCount = BinRead.ReadInt32

            ' Tag entries start 32 bytes past the index header, shifted by the stored pointer
            ' minus its constant; e.g. indexOffset 2000 with objectIndexOffset equal to the
            ' constant gives 2032.
            H2TagValuesOffset = indexOffset + 32 + (objectIndexOffset - primaryMagicConstantMagic)

            ' Each entry is 16 bytes, so the whole table must end within the stream before any
            ' slot is allocated or read.
            If objectCount < 0 OrElse H2TagValuesOffset < 0 OrElse H2TagValuesOffset + objectCount * 16 > BinRead.BaseStream.Length Then
                BinRead.Close()
                Throw New InvalidDataException("The map's tag index does not fit inside the file.")
            End If

            ' Slots 0 and objectCount+1 are never filled; slot 0 keeps a TagID of 0 and empty
            ' strings, which the dependency scan relies on.
            ReDim Me.H2Tag(objectCount + 1)
            BinRead.BaseStream.Position = H2TagValuesOffset
            For i = 1 To objectCount
                ' The class code is stored byte-reversed, so reversing the four characters gives
                ' the readable order used in every class comparison.
                H2Tag(i).TagClass = StrReverse((BinRead.ReadChars(4)))
                H2Tag(i).TagID = BinRead.ReadInt32
                H2Tag(i).MetaOffset = BinRead.ReadInt32
                H2Tag(i).MetaSize = BinRead.ReadInt32

            Next
            ' The first tag's meta is taken to begin right after the index, e.g. index at 2000 of
            ' size 500 and a stored offset of 12500 give a magic of 10000, so a stored 13000
            ' becomes file offset 3000.
            mapMagic = H2Tag(1).MetaOffset - (indexOffset + indexSize)
            mapSecondaryMagic = primaryMagicConstantMagic - indexOffset - 32
            For i = 1 To objectCount
                H2Tag(i).MetaOffset = H2Tag(i).MetaOffset - mapMagic
            Next
            BinRead.BaseStream.Position = fileTableOffset
            For i = 1 To objectCount
                achar = " "
                ' Paths are read back to back in table order; the terminating ChrW(0) is appended
                ' to each TagPath, so any string compared with a path must end with it too.
                Do While achar <> ChrW(0)
                    achar = BinRead.ReadChar
                    H2Tag(i).TagPath = H2Tag(i).TagPath & achar
                Loop
            Next
            Finally
                BinRead.Close()
            End Try
            MapLoaded = True
        End Sub
        ''' <summary>
        ''' Expects an empty TreeView so that Nodes(0) is the root added here; the progress bar
        ''' moves once per tag and is reset to 0 at the end.
        ''' </summary>
        Public Sub LoadIntoTreeView(ByVal TreeView1 As TreeView, ByVal ProgressBar1 As ProgressBar)
            TreeView1.Nodes.Add("Map(" & mapName & ")")
            TreeView1.Sorted = True
            ProgressBar1.Maximum = objectCount + 1
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            Dim ii As Integer
            ' The hidden ListBox only serves as a set of classes already given a node, so each
            ' class gets exactly one child under the root.
            Dim ListBox1 As New ListBox
            For ii = 1 To objectCount
                If Not (ListBox1.Items.Contains(H2Tag(ii).TagClass)) Then
                    ListBox1.Items.Add(H2Tag(ii).TagClass)
                    TreeView1.Nodes(0).Nodes.Add(BuildClassNode(H2Tag(ii).TagClass))
                    Application.DoEvents()
                End If
                ProgressBar1.Value += 1
            Next
            ListBox1.Dispose()
            TreeView1.Nodes(0).Expand()
            ProgressBar1.Value = 0
        End Sub
        ''' <summary>
        ''' Collects every tag path of the given class under one bracketed node by scanning the
        ''' whole tag array.
        ''' </summary>
        Private Function BuildClassNode(ByVal tagClass As String)
            Dim ii As Integer
            Dim myNode As New TreeNode
            myNode.Text = "[" & tagClass & "]"
            For ii = 1 To objectCount
                If H2Tag(ii).TagClass = tagClass Then
                    myNode.Nodes.Add(H2Tag(ii).TagPath)
                End If
            Next
            Return myNode
        End Function
        Public Sub LoadIntoListBox(ByVal Listbox1 As ListBox, Optional ByVal TagClass As String = "")
            Dim i As Integer
            ' An empty class filter lists every tag path in index order.
            If TagClass = "" Then
                For i = 1 To objectCount
                    Listbox1.Items.Add(H2Tag(i).TagPath)
                Next
            Else
                For i = 1 To objectCount
                    If H2Tag(i).TagClass = TagClass Then
                        Listbox1.Items.Add(H2Tag(i).TagPath)
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Returns the first tag whose path matches exactly, or 0 when none does, since real tags
        ''' start at slot 1.
        ''' </summary>
        Public Function FindTagIndexByPath(ByVal TagPath As String) As Integer
            Dim ii As Integer
            FindTagIndexByPath = 0
            For ii = 1 To objectCount
                If H2Tag(ii).TagPath = TagPath Then
                    FindTagIndexByPath = ii
                    Exit For
                End If
            Next
        End Function
        ''' <summary>
        ''' Rebuilds the three result arrays from scratch for the tag at TagIndex, discarding any
        ''' previous scan.
        ''' </summary>
        Public Sub ScanDependancysLoneIDsAndReflexives(ByVal TagIndex As Integer)
            Dim metaAddress As Long = H2Tag(TagIndex).MetaOffset
            ' This local hides the structure's metaSize field for the rest of the method.
            Dim metaSize As Long = H2Tag(TagIndex).MetaSize
            Dim i As Integer
            Dim achar As String
            Dim at4bytes As Integer
            Dim ii As Integer

            ReDim H2Dependancy(1000000)
            ReDim H2LoneID(1000000)
            ReDim H2Reflexive(1000000)

            ' Counters start at 1 so slot 0 stays empty; they are cut back by one after both
            ' passes.
            H2DependancyCount = 1
            H2LoneIDCount = 1
            H2ReflexiveCount = 1

            Dim BinRead As New IO.BinaryReader(New System.IO.FileStream(MapLocation, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read))
            Try
            If metaAddress < 0 OrElse metaSize < 0 OrElse metaAddress + metaSize > BinRead.BaseStream.Length Then
                BinRead.Close()
                Throw New InvalidDataException("The tag's meta data does not fit inside the file.")
            End If
            BinRead.BaseStream.Position = metaAddress
            ' Every 4-byte step reads an 8-byte pair, a reversed class code and an Int32 ID, so
            ' the last step stops 8 bytes before the end.
            For i = 0 To metaSize - 8 Step 4
                BinRead.BaseStream.Position = metaAddress + i
                achar = System.Text.Encoding.ASCII.GetString(BinRead.ReadBytes(4))
                achar = StrReverse(achar)
                at4bytes = BinRead.ReadInt32
                ' The search starts at slot 0, whose TagID is 0 and TagPath empty, so a zero ID
                ' with any class ends the search there without recording anything.
                For ii = 0 To objectCount
                    If (at4bytes = H2Tag(ii).TagID) And (achar = H2Tag(ii).TagClass) Then
                        ' Position minus 8 is metaAddress plus i, the start of the class code.
                        H2Dependancy(H2DependancyCount).OffsetFound = BinRead.BaseStream.Position - 8
                        H2Dependancy(H2DependancyCount).TagClass = achar
                        H2Dependancy(H2DependancyCount).TagID = at4bytes
                        H2Dependancy(H2DependancyCount).TagPath = H2Tag(ii).TagPath
                        H2DependancyCount += 1
                        Exit For
                    ElseIf (at4bytes = -1) And (achar = H2Tag(ii).TagClass) Then
                        H2Dependancy(H2DependancyCount).OffsetFound = BinRead.BaseStream.Position - 8
                        H2Dependancy(H2DependancyCount).TagClass = achar
                        H2Dependancy(H2DependancyCount).TagID = -1
                        H2Dependancy(H2DependancyCount).TagPath = "Null"
                        H2DependancyCount += 1
                        Exit For
                    ElseIf (at4bytes = H2Tag(ii).TagID) And (achar <> H2Tag(ii).TagClass) Then
                        If H2Tag(ii).TagPath = "" Then
                            Exit For
                        Else
                            H2LoneID(H2LoneIDCount).OffsetFound = BinRead.BaseStream.Position - 8
                            H2LoneID(H2LoneIDCount).TagID = at4bytes
                            H2LoneID(H2LoneIDCount).TagClass = H2Tag(ii).TagClass
                            H2LoneID(H2LoneIDCount).TagPath = H2Tag(ii).TagPath
                            H2LoneIDCount += 1
                            Exit For
                        End If
                    End If
                Next
            Next
            BinRead.BaseStream.Position = metaAddress
            ' Second pass: any Int32 that, after removing mapMagic, points inside this tag's meta
            ' is taken as a reflexive pointer, with the Int32 just before it as its chunk count.
            For i = 0 To metaSize - 4 Step 4
                BinRead.BaseStream.Position = metaAddress + i
                Dim fourBytes As Long = (BinRead.ReadInt32 - mapMagic)
                If (fourBytes >= metaAddress) And (fourBytes <= metaAddress + metaSize) Then
                    BinRead.BaseStream.Position = metaAddress + i - 4
                    Dim chunkcount As Integer = BinRead.ReadInt32
                    ' E.g. metaAddress 3000, size 600, magic 10000 and a stored 13100 at i=40 give
                    ' Translation 3100 and Location 3036.
                    H2Reflexive(H2ReflexiveCount).Location = metaAddress + i - 4
                    H2Reflexive(H2ReflexiveCount).ChunkCount = chunkcount
                    H2Reflexive(H2ReflexiveCount).Translation = fourBytes
                    H2ReflexiveCount += 1
                End If
            Next
            H2DependancyCount -= 1
            H2LoneIDCount -= 1
            H2ReflexiveCount -= 1
            ' ReDim Preserve keeps slots 0 to the count, so each array ends at its last found
            ' entry.
            ReDim Preserve H2Dependancy(H2DependancyCount)
            ReDim Preserve H2LoneID(H2LoneIDCount)
            ReDim Preserve H2Reflexive(H2ReflexiveCount)
            Finally
                BinRead.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Needs a prior scan; reflexives are chosen by their Location minus Form1.ms, and a later
        ''' match at the same value overwrites an earlier one.
        ''' </summary>
        Public Sub LoadDepLoneIDAndReflexIntoListView(ByVal ListView1 As ListBox, ByVal ListType As Integer)
            Dim i As Integer
            Dim loc As Integer
            Dim trans As Integer
            Dim BinRead As BinaryReader
            ListView1.Items.Clear()
            For i = 1 To H2ReflexiveCount
                loc = CInt(H2Reflexive(i).Location - Form1.ms)
                trans = CInt(H2Reflexive(i).Translation)
                ' At 440 the three bytes at Translation plus 4 are read into NumericUpDown3, 2 and
                ' 1 in that order, and their offsets minus Form1.ms are shown in the text boxes.
                If loc = 440 Then
                    Form1.ColorOffset = trans + 4
                    Form1.TextBox5.Text = CStr(Form1.ColorOffset - Form1.ms)
                    Form1.TextBox3.Text = CStr(Form1.ColorOffset - Form1.ms)
                    Form1.TextBox2.Text = CStr(Form1.ColorOffset - Form1.ms + 1)
                    Form1.TextBox1.Text = CStr(Form1.ColorOffset - Form1.ms + 2)
                    BinRead = New IO.BinaryReader(New System.IO.FileStream(MapLocation, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read))
                    BinRead.BaseStream.Position = Form1.ColorOffset
                    Form1.NumericUpDown3.Value = CInt(BinRead.ReadByte())
                    BinRead.BaseStream.Position = Form1.ColorOffset + 1
                    Form1.NumericUpDown2.Value = CInt(BinRead.ReadByte())
                    BinRead.BaseStream.Position = Form1.ColorOffset + 2
                    Form1.NumericUpDown1.Value = CInt(BinRead.ReadByte())
                    BinRead.Close()
                End If
                If loc = 464 Then
                    Form1.Curveoffset = trans + 8
                End If
                If loc = 432 Then
                    Form1.ResizeOffset = trans + 7
                End If
                If loc = 440 Then
                    ' The same 440 reflexive also gives the OnlyWhite offset, 47 bytes past its
                    ' Translation, and enables CheckBox2.
                    Form1.OnlyWhite = trans + 47
                    Form1.CheckBox2.Enabled = True
                End If
            Next
            ' An offset below 1000 is treated as not found, so the controls that edit it are
            ' disabled.
            If Form1.Curveoffset < 1000 Then
                Form1.CheckBox1.Enabled = False
            End If
            If Form1.ResizeOffset < 1000 Then
                Form1.Textbox4.Enabled = False
                Form1.NumericUpDown4.Enabled = False
            End If
        End Sub
    End Structure
    ''' <summary>
    ''' One tag index entry: MetaOffset holds a file offset only after LoadH2Map subtracts mapMagic.
    ''' </summary>
    Public Structure H2Tag
        Public TagID As Long
        Public TagClass As String
        Public MetaOffset As Long
        Public MetaSize As Long
        Public TagPath As String
    End Structure
    ''' <summary>
    ''' OffsetFound is the file offset of the class code; the ID follows 4 bytes later.
    ''' </summary>
    Public Structure H2Dependancy
        Public OffsetFound As Long
        Public TagID As Long
        Public TagClass As String
        Public TagPath As String
    End Structure
    ''' <summary>
    ''' OffsetFound is the file offset of the 4 bytes before the matching ID, the ID itself being 4
    ''' bytes later.
    ''' </summary>
    Public Structure H2LoneID
        Public OffsetFound As Long
        Public TagID As Long
        Public TagClass As String
        Public TagPath As String
    End Structure
    ''' <summary>
    ''' Location is the file offset of the chunk count, and Translation the file offset the
    ''' following pointer leads to.
    ''' </summary>
    Public Structure H2Reflexive
        Public Location As Long
        Public ChunkCount As Integer
        Public Translation As Long
    End Structure
End Class
