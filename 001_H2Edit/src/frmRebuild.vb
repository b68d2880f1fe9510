' Windows form that rebuilds a Halo map. The user picks a source map, which is loaded through
' HaloMap to fill the version list, then a batch-extract folder, optional extra meta files, and a
' destination file. On rebuild, ReadFiles walks the batch folder recursively, filling newTags from
' each .meta file and its .xml sidecar, while FindDuplicates keeps only the first tag for each
' filename and class pair. The chosen target version is kept in FinalV and shown in the caption
' through GetDestVersion. The newMap structure reads header fields from a map file, and AddTo and
' ReadBSP patch or load raw Int32 values in files.
Imports System.IO
Imports System.Xml
Public Class frmRebuild

    Public HaloMap As HaloMap.HaloMapStructure
    Public Title As String
    Structure newMap
        Public newMapFile As String
        Public indexOffset, indexPointer, primaryMagic, tagCount, mapMagic, headerSize, version, decompressSize As Long

        ''' <summary>
        ''' Reads the version at offset 4 and the index pointer at offset 16, then the primary magic
        ''' and tag count from the index itself. newMapFile must be set before calling.
        ''' </summary>
        Function loadNewMap()

            Dim fs As New FileStream(newMapFile, IO.FileMode.Open)
            Dim bR As New BinaryReader(fs)
            bR.BaseStream.Position = 4
            version = bR.ReadInt32()
            bR.BaseStream.Position = 16
            indexPointer = bR.ReadInt32()
            bR.BaseStream.Position = indexPointer
            primaryMagic = bR.ReadInt32()
            bR.BaseStream.Position = indexPointer + 12
            tagCount = bR.ReadInt32()
            Dim i As Integer
            Select Case version
                Case 5
                    i = 36
                Case 7
                    i = 40
                Case 609
                    i = 40
            End Select
            ' i is the index header size for the version, and other versions leave it 0. Since
            ' indexOffset = primaryMagic - mapMagic, it reduces to indexPointer + i, so a pointer
            ' of 1000 on version 7 gives 1040.
            mapMagic = primaryMagic - i - indexPointer
            indexOffset = primaryMagic - mapMagic
            fs.Close()
            fs = Nothing
            bR.Close()
            bR = Nothing

        End Function


    End Structure

    Structure OldTags
        Public TagClass, FilePath As String
    End Structure
    ''' <summary>
    ''' One entry per meta file found. TagClass2 and TagClass3 are filled only when the loaded map's
    ''' version is not 8.
    ''' </summary>
    Structure RebuildTags
        Public Filename, TagClass, TagClass2, TagClass3, FilePath As String
        Public MetaLen As Integer
    End Structure
    ''' <summary>
    ''' ReadFiles treats the last element as the working slot being filled, and the completed
    ''' entries sit before it.
    ''' </summary>
    Public newTags() As RebuildTags
    ''' <summary>
    ''' Target version chosen in the combo box, using the same codes that GetDestVersion returns.
    ''' </summary>
    Public FinalV As Integer

    Private Sub butSelectMapRebuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectMapRebuild.Click
        cmbMapVersion.Items.Clear()
        ofdOpen.Title = "Select a Halo map to rebuild"
        ofdOpen.FileName = ""
        ofdOpen.Filter = "Halo Map File (*.map)|*.map"
        If ofdOpen.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If ofdOpen.FileName = "" Then Exit Sub
        Me.txtMapPath.Text = ofdOpen.FileName
        HaloMap.mapSelection = Me.txtMapPath.Text
        HaloMap.LoadMap()
        ' Version 8 maps get only the Halo 2 option, and every other version gets the three Halo 1
        ' targets.
        If HaloMap.version = 8 Then
            cmbMapVersion.Items.Add("Halo 2(xbox)")
        Else
            cmbMapVersion.Items.Add("Halo 1(xbox)")
            cmbMapVersion.Items.Add("Halo 1(PC/Mac)")
            cmbMapVersion.Items.Add("Halo 1(CE)")
        End If
        cmbMapVersion.Text = HaloMap.realMapVersion

        ' The caption ends with "Rebuild Version: " so that GetDestVersion's code can be appended
        ' here and on each combo change.
        Title = "Rebuild Map - " & HaloMap.mapName & " - Version: " & HaloMap.version & " - Rebuild Version: "
        Me.Text = Title & GetDestVersion()

    End Sub


    Private Sub butAddMeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddMeta.Click
        ofdOpen.Title = "Add Meta"
        ofdOpen.Filter = "Binary Metadata|*.meta|All Files|*.*"
        ofdOpen.FileName = "*.meta"
        If ofdOpen.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        lstAddedMeta.Items.Add(ofdOpen.FileName)
    End Sub

    Private Sub butSelectBatchDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectBatchDir.Click
        ofdFolder.Description = "Batch Extract Dir"
        If ofdFolder.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If ofdFolder.SelectedPath = "" Then Exit Sub
        txtBatchPath.Text = ofdFolder.SelectedPath
    End Sub

    Private Sub butRemoveMeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveMeta.Click
        ' Selections are copied out first because removing list items while enumerating
        ' SelectedItems would change that collection under the loop.
        Dim Selected(lstAddedMeta.SelectedItems.Count) As String
        Dim i As Integer = 0
        For Each a As String In lstAddedMeta.SelectedItems
            Selected(i) = a
            i += 1
        Next
        For i = 0 To Selected.Length - 1
            lstAddedMeta.Items.Remove(Selected(i))
        Next

    End Sub

    Private Sub butRebuildMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRebuildMap.Click

        If txtMapPath.Text = "" Then
            MsgBox("You must select a map to rebuild first", MsgBoxStyle.Information, "Rebuild Map")
            Exit Sub
        End If
        If txtBatchPath.Text = "" Then
            MsgBox("You must select the batch extract directory first", MsgBoxStyle.Information, "Rebuild Map")
            Exit Sub
        End If
        ofdSave.Title = "Select a Halo map to rebuild"
        ofdSave.FileName = ""
        ofdSave.Filter = "Halo Map File (*.map)|*.map"
        If ofdSave.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If ofdSave.FileName = "" Then Exit Sub
        ' Starts newTags with one empty working slot, which ReadFiles writes into before growing
        ' the array.
        ReDim newTags(0)
        lblTheStatus.Text = "Searching Meta Files"
        ReadFiles(txtBatchPath.Text)
        Dim i As Integer
        For i = 0 To lstAddedMeta.Items.Count
        Next
        lblTheStatus.Text = ""
        pbrStatus.Minimum = 0
        pbrStatus.Maximum = 100
        pbrStatus.Value = 0
        MsgBox(newTags.Length)
        MsgBox("Done Rebuilding!!! j/k the code isn't complete yet")

    End Sub

    Public bChunk() As String
    Public nMap As newMap
    ''' <summary>
    ''' Depth-first scan: every file in this folder is handled before recursing into its subfolders.
    ''' Each .meta file fills the last newTags slot, and the array grows by one only when that tag
    ''' is new. A duplicate leaves the slot in place, so the next meta file overwrites it.
    ''' </summary>
    Function ReadFiles(ByVal path As String)
        Dim FileList As String() = System.IO.Directory.GetFiles(path)
        Dim file As String
        Dim dir As String
        Dim subdirectoryEntries As String() = System.IO.Directory.GetDirectories(path)
        For Each file In FileList
            ' DoEvents keeps the form responsive during long folder scans.
            Application.DoEvents()
            If Microsoft.VisualBasic.Right(file, Len(".meta")) = ".meta" Then
                'We found a Meta file!!!

                newTags(newTags.Length - 1).FilePath = file
                newTags(newTags.Length - 1).MetaLen = FileLen(file)
                Dim xDoc As New XmlDocument
                xDoc.XmlResolver = Nothing
                ' Each .meta file needs a sidecar named file.meta.xml whose /Data children carry
                ' the tag fields.
                xDoc.Load(file & ".xml")
                Dim a As XmlNode
                For Each a In xDoc.SelectNodes("/Data/*")
                    ' Version 8 sidecars use a single TagClass element, and other versions use
                    ' TagClass1 to TagClass3.
                    If HaloMap.version = 8 Then
                        Select Case a.Name
                            Case "TagClass"
                                newTags(newTags.Length - 1).TagClass = a.InnerText
                            Case "Filename"
                                newTags(newTags.Length - 1).Filename = a.InnerText
                        End Select
                    Else
                        Select Case a.Name
                            Case "TagClass1"
                                newTags(newTags.Length - 1).TagClass = a.InnerText
                            Case "TagClass2"
                                newTags(newTags.Length - 1).TagClass2 = a.InnerText
                            Case "TagClass3"
                                newTags(newTags.Length - 1).TagClass3 = a.InnerText
                            Case "Filename"
                                newTags(newTags.Length - 1).Filename = a.InnerText
                        End Select
                    End If

                Next a
                xDoc = Nothing
                ' For example, with two finished entries and a third being filled, Length is 3.
                ' FindDuplicates checks indexes 0 and 1, and if neither matches, the array grows
                ' to 4.
                If FindDuplicates(newTags(newTags.Length - 1).Filename, newTags(newTags.Length - 1).TagClass) = False Then
                    ReDim Preserve newTags(newTags.Length)

                End If
            End If
        Next file
        ' Loop through them to see if they have any other subdirectories
        For Each dir In subdirectoryEntries
            Application.DoEvents()
            ReadFiles(dir)
        Next dir
    End Function

    ''' <summary>
    ''' Compares only the completed entries (0 to Length-2) so that the working slot does not match
    ''' itself. Both filename and class must be equal. An array of length 1 has no completed entries
    ''' and returns False.
    ''' </summary>
    Function FindDuplicates(ByVal Filename As String, ByVal TagClass As String) As Boolean
        FindDuplicates = False
        For i As Integer = 0 To newTags.Length - 2

            If newTags(i).Filename = Filename And newTags(i).TagClass = TagClass Then
                FindDuplicates = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Adds Value to the Int32 already stored at Offset and writes the sum back in place, so a
    ''' stored 100 plus Value 24 becomes 124.
    ''' </summary>
    Function AddTo(ByVal Offset As Integer, ByVal Value As Integer, ByVal filename As String)
        Dim fs As New IO.FileStream(filename, IO.FileMode.Open)
        Dim bw As New BinaryWriter(fs)
        Dim br As New BinaryReader(fs)
        br.BaseStream.Seek(Offset, SeekOrigin.Begin)
        Dim a As Int32 = br.ReadInt32
        bw.BaseStream.Seek(Offset, SeekOrigin.Begin)
        bw.Write(Value + a)
        fs.Close()
        fs = Nothing
        bw.Close()
        bw = Nothing
    End Function

    ''' <summary>
    ''' x indexes newTags. The first MetaLen\4 Int32 values of that entry's meta file replace
    ''' whatever bChunk held before.
    ''' </summary>
    Function ReadBSP(ByVal x As Integer)
        Dim fs As New IO.FileStream(newTags(x).FilePath, IO.FileMode.Open)
        Dim br8 As New BinaryReader(fs)
        ' "\" divides as Integer and drops any remainder, so a MetaLen of 40 gives 10
        ' values. The values are stored in bChunk as text.
        Dim ln As Integer = newTags(x).MetaLen \ 4
        ReDim bChunk(ln - 1)
        Dim i As Integer
        For i = 0 To ln - 1
            bChunk(i) = br8.ReadInt32()
        Next
        fs.Close()
        fs = Nothing
        br8.Close()
        br8 = Nothing
    End Function

    ''' <summary>
    ''' Clears the selections so each opening of the form starts from empty inputs.
    ''' </summary>
    Private Sub frmRebuild_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMapPath.Text = ""
        txtBatchPath.Text = ""
        lstAddedMeta.Items.Clear()
    End Sub

    ''' <summary>
    ''' Maps the combo text to a version code. Text that matches no case falls through and returns
    ''' 0, the Integer default.
    ''' </summary>
    Function GetDestVersion() As Integer
        Select Case cmbMapVersion.Text
            Case "Halo 1(xbox)"
                Return 5
            Case "Halo 1(PC/Mac)"
                Return 7
            Case "Halo 1(CE)"
                Return 609
            Case "Halo 2(xbox)"
                Return 8
        End Select
    End Function

    ''' <summary>
    ''' Updates the caption and FinalV together, so FinalV follows the current combo choice.
    ''' </summary>
    Private Sub cmbMapVersion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMapVersion.SelectedIndexChanged
        Me.Text = Title & GetDestVersion()
        FinalV = GetDestVersion()

    End Sub

End Class
