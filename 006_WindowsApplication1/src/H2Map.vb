''' <summary>
''' Reads a binary map file's header, tag index and tag path table into a 1-based array of tag
''' records, then shows those tags in Windows Forms controls. LoadH2Map must run first, because it
''' fills mapName, objectCount and the H2Tag array that every other method of Halo2Map reads. Meta
''' offsets stored in the file are turned into file positions by subtracting a magic value derived
''' from the first tag. LoadIntoTreeView groups the tag paths under one node per class through
''' BuildClassNode, LoadIntoListBox lists the paths with an optional class filter, and
''' FindTagIndexByPath maps a path back to its array index.
''' </summary>
Public Class H2Map
    Public Structure H2Tag
        Dim TagID As Long
        Dim TagClass As String
        Dim MetaOffset As Long
        Dim MetaSize As Long
        Dim TagPath As String
    End Structure
    Public Structure Halo2Map
        Dim MapLocation As String
        Dim MapLoaded As Boolean
        Dim H2Tag() As H2Tag
        Dim mapMagic As Long
        Dim mapSecondaryMagic As Long
        Dim mapName As String
        Dim indexOffset As Long
        Dim indexSize As Long
        Dim metaSize As Long
        Dim fileTableOffset As Long
        Dim primaryMagicConstantMagic As Long
        Dim objectIndexOffset As Long
        Dim objectCount As Long
        Public Sub LoadH2Map()
            Using sr As New System.IO.BinaryReader(New System.IO.FileStream(MapLocation, IO.FileMode.Open, System.IO.FileAccess.Read, IO.FileShare.Read))
            Dim primaryMagicConstant As Long
            'Basic Map Info
            sr.BaseStream.Position = 16
            indexOffset = sr.ReadInt32
            indexSize = sr.ReadInt32
            metaSize = sr.ReadInt32

            sr.BaseStream.Position = 708
            fileTableOffset = sr.ReadInt32

            'Map Name
            Me.mapName = ""
            ' The name is read one character at a time until a zero character, and the terminator
            ' is not added to mapName.
            sr.BaseStream.Position = 408
            Dim c As Char = " "
            Do Until c = ChrW(0)
                c = sr.ReadChar
                If Not c = ChrW(0) Then
                    Me.mapName &= c
                End If
            Loop

            'Metadata Info
            sr.BaseStream.Position = indexOffset
            Me.primaryMagicConstantMagic = sr.ReadInt32
            sr.BaseStream.Position += 4
            Me.objectIndexOffset = sr.ReadInt32
            sr.BaseStream.Position += 12
            Me.objectCount = sr.ReadInt32
            ' The entry start is the index position plus 32 plus the gap between the two read
            ' values. For example, indexOffset 1000, objectIndexOffset 5000 and magic 4900 give
            ' 1000 + 32 + 100 = 1132.
            primaryMagicConstant = (indexOffset + 32) + (Me.objectIndexOffset - Me.primaryMagicConstantMagic)
            'Each index entry is 16 bytes, so the count cannot exceed what the file holds
            If Me.objectCount < 0 OrElse primaryMagicConstant < 0 OrElse Me.objectCount > (sr.BaseStream.Length - primaryMagicConstant) \ 16 Then
                sr.Close()
                Throw New System.IO.InvalidDataException("The map's tag index does not fit in the file.")
            End If
            'Now we have enough information to calculate MapMagic
            ReDim H2Tag(Me.objectCount + 1)
            sr.BaseStream.Position = primaryMagicConstant
            Dim i, k As Integer
            For i = 1 To Me.objectCount
                ' The four class characters are reversed after reading, so codes stored back to
                ' front read forward.
                H2Tag(i).TagClass = StrReverse(New String(sr.ReadChars(4)))
                H2Tag(i).TagID = sr.ReadInt32
                H2Tag(i).MetaOffset = sr.ReadInt32
                H2Tag(i).MetaSize = sr.ReadInt32
            Next
            'Meta Offset Adjustment
            Me.mapMagic = H2Tag(1).MetaOffset - (indexOffset + indexSize)
            Me.mapSecondaryMagic = Me.primaryMagicConstantMagic - indexOffset - 32
            For i = 1 To (objectCount)
                H2Tag(i).MetaOffset = H2Tag(i).MetaOffset - Me.mapMagic
            Next
            sr.BaseStream.Position = Me.fileTableOffset
            Dim CurrentChar As Char
            For k = 1 To (objectCount)
                CurrentChar = " "
                ' Paths are read in index order, one after another. Each character, including the
                ' zero terminator, is appended to that tag's TagPath.
                Do Until CurrentChar = ChrW(0)
                    CurrentChar = sr.ReadChar
                    Me.H2Tag(k).TagPath &= CurrentChar
                Loop
            Next
            sr.Close()
            ' MapLoaded becomes True only after every step succeeds, so a thrown exception leaves
            ' it False.
            Me.MapLoaded = True
            End Using
        End Sub
        Public Sub LoadIntoTreeView(ByVal TreeView1 As System.Windows.Forms.TreeView, ByVal ProgressBar1 As System.Windows.Forms.ProgressBar)
            TreeView1.Nodes.Add("Map(" & Me.mapName & ")")
            TreeView1.Sorted = True
            ' The maximum is one more than the number of increments below, so Value never passes
            ' it.
            ProgressBar1.Maximum = Me.objectCount + 1
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0

            ' The hidden ListBox acts as a set of class names already seen, so each class gets
            ' exactly one node.
            Dim listBox1 As New System.Windows.Forms.ListBox
            'list all the tag classes
            For l = 1 To (Me.objectCount)
                ' build the branch tree
                If Not listBox1.Items.Contains(Me.H2Tag(l).TagClass) Then
                    listBox1.Items.Add(Me.H2Tag(l).TagClass)
                    TreeView1.Nodes(0).Nodes.Add(Me.BuildClassNode(Me.H2Tag(l).TagClass))
                    ' DoEvents lets the form repaint and respond while large maps are processed.
                    Application.DoEvents()
                End If
                ProgressBar1.Value += 1
            Next
            listBox1.Dispose()
            TreeView1.Nodes(0).Expand()
            ProgressBar1.Value = 0

        End Sub
        ''' <summary>
        ''' The method scans every tag for each class, so building the tree takes classes × tags
        ''' comparisons.
        ''' </summary>
        Private Function BuildClassNode(ByVal tagClass As String)
            Dim tn As New System.Windows.Forms.TreeNode
            tn.Text = "[" & tagClass & "]"
            For i = 1 To Me.objectCount
                If Me.H2Tag(i).TagClass = tagClass Then
                    tn.Nodes.Add(Me.H2Tag(i).TagPath)
                End If
            Next
            Return tn
        End Function
        Public Sub LoadIntoListBox(ByVal Listbox1 As System.Windows.Forms.ListBox, ByVal ProgressBar1 As System.Windows.Forms.ProgressBar, Optional ByVal TagClass As String = "")
            ProgressBar1.Maximum = Me.objectCount + 1
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' An empty TagClass means no filter, and every tag path is listed.
            If TagClass = "" Then
                'Dump EVERYTHING into the listbox.
                For i = 1 To objectCount
                    Listbox1.Items.Add(Me.H2Tag(i).TagPath)
                    ProgressBar1.Value += 1
                Next
            Else
                For i = 1 To (Me.objectCount)
                    If Me.H2Tag(i).TagClass = TagClass Then
                        Listbox1.Items.Add(Me.H2Tag(i).TagPath)
                    End If
                    ProgressBar1.Value += 1
                Next
            End If
            ProgressBar1.Value = 0
        End Sub
        Public Function FindTagIndexByPath(ByVal TagPath As String) As Integer
            ' The method returns 0 when no path matches, because valid indexes start at 1. With
            ' duplicate paths, the first match wins.
            FindTagIndexByPath = 0
            For i = 1 To Me.objectCount
                If Me.H2Tag(i).TagPath = TagPath Then
                    FindTagIndexByPath = i
                    Exit For
                End If
            Next
        End Function

    End Structure
End Class
