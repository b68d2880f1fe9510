' Collects a map path, extra meta files and a batch-extract directory through dialogs, then walks
' extracted tag descriptors to list the tags a rebuild needs. The rebuild button reads a
' null-terminated name from the map and calls ReadFiles for the globals tag and then for that
' name. ReadFiles loads a tag's .meta.txt descriptor, fills the last slot of the shared newTags
' array, and recurses into each Dependency line that FindDuplicates has not already seen. Every
' ReadFiles call needs newTags grown by one slot first, because it writes to the final element.
' ReadOrriginalMap separately copies parts of the chosen map into a new file.
Imports System.IO

Public Class frmRebuild
    Public newTags() As RebuildTags
    ''' <summary>
    ''' Opened when the form is constructed, over tmpLog.txt beside the executable; ReadFiles writes
    ''' each visited meta path to it.
    ''' </summary>
    Public tmpWriter As New System.IO.StreamWriter(Application.StartupPath & "\tmpLog.txt")
    Private Sub butSelectMapRebuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectMapRebuild.Click
        ofdOpen.Title = "Select a Halo 2 map to rebuild"
        ofdOpen.FileName = ""
        ofdOpen.Filter = "Halo 2 Map File (*.map)|*.map"
        If (ofdOpen.ShowDialog() = DialogResult.Cancel) Then Exit Sub
        If (ofdOpen.FileName = "") Then Exit Sub
        txtMapPath.Text = ofdOpen.FileName
    End Sub

    Private Sub butAddMeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddMeta.Click
        ofdOpen.Title = "Add Meta"
        ofdOpen.Filter = "Binary Metadata|*.meta|All Files|*.*"
        ofdOpen.FileName = "*.meta"
        If (ofdOpen.ShowDialog() = DialogResult.Cancel) Then Exit Sub
        lstAddedMeta.Items.Add(ofdOpen.FileName)
    End Sub

    Private Sub butSelectBatchDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectBatchDir.Click
        ofdFolder.Description = "Batch Extract Dir"
        If (ofdFolder.ShowDialog() = DialogResult.Cancel) Then Exit Sub
        If (ofdFolder.SelectedPath = "") Then Exit Sub
        txtBatchPath.Text = ofdFolder.SelectedPath
    End Sub

    Private Sub butRemoveMeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveMeta.Click
        Dim removeArray(lstAddedMeta.SelectedItems.Count) As String
        Dim thisItem As String
        Dim loopNum As Integer = 0
        ' Selected items are copied out first so that removing from Items does not change
        ' SelectedItems while it is being enumerated.
        For Each thisItem In lstAddedMeta.SelectedItems
            removeArray(loopNum) = thisItem
            loopNum += 1
        Next
        For loopNum = 0 To removeArray.Length - 1
            lstAddedMeta.Items.Remove(removeArray(loopNum))
        Next
    End Sub

    Private Sub butRebuildMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRebuildMap.Click
        If (txtMapPath.Text = "") Then
            MsgBox("You must select a map to rebuild first", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Rebuild Map")
            Exit Sub
        ElseIf (txtBatchPath.Text = "") Then
            MsgBox("You must select the batch extract directory first", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Rebuild Map")
            Exit Sub
        End If
        Dim mapStream As FileStream = New FileStream(txtMapPath.Text, FileMode.Open)
        Dim mapReader As BinaryReader = New BinaryReader(mapStream)
        ' Characters are appended until a null char is read, and the terminator itself is not
        ' kept.
        mapReader.BaseStream.Position = &H1BC
        Dim tmpByte As Char = "1"c
        Dim scenarioName As String
        Do While tmpByte <> vbNullChar
            tmpByte = mapReader.ReadChar
            If (tmpByte <> vbNullChar) Then scenarioName += tmpByte
        Loop
        mapStream.Close()
        mapStream = Nothing
        mapReader.Close()
        mapReader = Nothing

        ' One empty slot for globals. After globals with two new dependencies the length is 3, so
        ' the ReDim Preserve below makes it 4 and the scenario fills index 3.
        ReDim newTags(0)
        'Read the globals
        ReadFiles("globals\globals", "matg")
        ReDim Preserve newTags(newTags.Length)
        ReadFiles(scenarioName, "scnr")
        ' Shows how many tags were collected.
        MsgBox(newTags.Length)
    End Sub

    Public Function ReadOrriginalMap()
        ofdSave.Title = "Save Rebuild Map"
        ofdSave.FileName = "rebuild.map"
        ofdSave.Filter = "Halo 2 Map File (*.map)|*.map"
        If (ofdSave.ShowDialog() = DialogResult.Cancel) Then Exit Function
        If (ofdSave.FileName = "") Then Exit Function
        Dim mapStream As New FileStream(txtMapPath.Text, FileMode.Open)
        Dim mapReader As New BinaryReader(mapStream)
        Dim map_file_length As Long
        ' The Int32 at offset &H10 is taken as a length, and the count is read four bytes past
        ' that length.
        mapReader.BaseStream.Position = &H10
        map_file_length = mapReader.ReadInt32
        mapReader.BaseStream.Position = map_file_length + 4
        Dim scenardioIndex As Long = mapReader.ReadInt32
        Dim mapWriter As New BinaryWriter(New FileStream(ofdSave.FileName, FileMode.Create))
        Try
        mapReader.BaseStream.Position = 0
        ' Copies four bytes at a time and stops only when the position lands exactly on
        ' map_file_length, so that value must be a multiple of four.
        Do Until mapReader.BaseStream.Position = map_file_length
            mapWriter.Write(mapReader.ReadInt32)
        Loop
        ' Skips 24 bytes and then copies scenardioIndex*3 Int32 values. For example, a count of 5
        ' copies 15 values, which is 60 bytes.
        mapReader.BaseStream.Position += 24
        For X As Integer = 1 To scenardioIndex * 3
            mapWriter.Write(mapReader.ReadInt32)
        Next
        Finally
        mapWriter.Close()
        mapWriter = Nothing
        mapStream.Close()
        mapStream = Nothing
        mapReader.Close()
        mapReader = Nothing
        End Try
    End Function

    Public Function ReadFiles(ByVal path As String, ByVal tagClass As String)
        ' Maps these two class names to the hyphenated forms used in file names, giving paths like
        ' dir\path.class.meta, with ".txt" added for the descriptor.
        If (tagClass = "<fx>") Then tagClass = "-fx-"
        If (tagClass = "sfx+") Then tagClass = "sfx-"
        Dim metaFile As String = txtBatchPath.Text & "\" & path & "." & tagClass & ".meta"


        ' The descriptor's first two lines are pipe-separated, and field 1 of each holds the
        ' filename and the tag class.
        Dim metaFileData() As String = Split(ReadFile(metaFile & ".txt"), vbCrLf)
        Dim fileInfo() As String = Split((metaFileData(0)), "|")
        Dim tagInfo() As String = Split((metaFileData(1)), "|")
        ' Writes into the last slot, which the caller must have just added.
        newTags(newTags.Length - 1).Filename = fileInfo(1)
        newTags(newTags.Length - 1).TagClass = tagInfo(1)
        newTags(newTags.Length - 1).FilePath = metaFile
        tmpWriter.WriteLine(newTags(newTags.Length - 1).FilePath)


        Dim taginfoFile() As String = Split(ReadFile(metaFile & ".txt"), vbCrLf)
        Dim items() As String
        Dim X As Integer
        ' Stops one line short of the end, so the last line of the split, such as the empty one
        ' after a trailing CrLf, is never parsed.
        For X = LBound(taginfoFile) To UBound(taginfoFile) - 1
            ' Keeps the form responsive during the recursion.
            Application.DoEvents()
            items = Split(taginfoFile(X), "|")
            ' Dependency lines give the class in field 2 and the path in field 3.
            If (items(0) = "Dependency") Then
                If (FindDuplicates(items(2), items(3)) = False) Then
                    ' The array is grown before recursing so that the child call fills the new
                    ' last slot.
                    ReDim Preserve newTags(newTags.Length)
                    ReadFiles(items(3), items(2))
                End If
            End If
        Next
    End Function

    Public Function FindDuplicates(ByVal TagClass As String, ByVal Filename As String) As Boolean
        Dim returnValue As Boolean = False
        Dim loopNum As Integer
        For loopNum = 0 To newTags.Length - 1
            ' Linear scan that needs both filename and class to match, so a list of n tags costs n
            ' comparisons per dependency.
            If (newTags(loopNum).Filename = Filename And newTags(loopNum).TagClass = TagClass) Then
                returnValue = True
                Exit For
            End If
        Next
        Return returnValue
    End Function

    Public Function ReadFile(ByVal Filename) As String
        Dim reader As StreamReader
        reader = File.OpenText(Filename)
        ReadFile = reader.ReadToEnd()
        reader.Close()
    End Function

    Private Sub frmRebuild_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMapPath.Text = ""
        txtBatchPath.Text = ""
        lstAddedMeta.Items.Clear()
    End Sub

    ''' <summary>
    ''' One entry per collected tag. Filename and TagClass come from the descriptor, and FilePath is
    ''' the .meta path without ".txt".
    ''' </summary>
    Public Structure RebuildTags
        Dim Filename As String
        Dim TagClass As String
        Dim FilePath As String
        Dim MetaLen As Int32
    End Structure
End Class
