Imports System.IO

Partial Public Class frmMain

    Public bitmPosition As Integer
    Public SoundChunk As Integer
    Public LastPluginWidth As Integer
    Public LastPluginHeight As Integer
    Public PluginLoaded As Boolean

    ' File offset of the selected bitm tag's 116-byte bitmap entries and of the mode tag's 92-byte
    ' model entries; the raw chunk of the bitmap shown (its map file, offset and size).
    Private bitmStart As Long
    Private modeStart As Long
    Private rawFile As String
    Private rawOffset As Long
    Private rawSize As Integer
    ' The selected snd! tag: format (1 = Xbox ADPCM), channels, sample rate and its chunks.
    Private soundFormat As Integer
    Private soundChannels As Integer
    Private soundRate As Integer
    Private soundFile() As String = {}
    Private soundOffset() As Long
    Private soundSize() As Integer
    ' The entry chosen in each Reflexive of the plugin (key = plugin line), reset with the tag.
    Private pluginPosition As New Hashtable
    ' Bitmap formats by number; only A8R8G8B8 and X8R8G8B8 preview, the rest need a decoder.
    Private bitmFormats() As String = {"A8", "Y8", "AY8", "A8Y8", "Unused", "Unused", "R5G6B5", "Unused", "A1R5G5B5", "A4R4G4B4", "X8R8G8B8", "A8R8G8B8", "Unused", "Unused", "DXT1", "DXT2AND3", "DXT4AND5", "P8 Bump", "P8"}

    ''' <summary>
    ''' Fills the Bitmaps, Models and Sounds tabs and the Tag Editor for the selected tag
    ''' (curPosition); DisplayTagInfo calls it once a tag is selected.
    ''' </summary>
    Public Sub LoadRawData()
        ' Unselected first: removing a selected node selects the next one, whose AfterSelect
        ' would read the old tag's entries from the new tag.
        For Each tre As TreeView In New TreeView() {MetaEditorsSc.treBitmaps, MetaEditorsSc.treModels, MetaEditorsSc.treSoundChunks}
            tre.SelectedNode = Nothing
            tre.Nodes.Clear()
        Next
        MetaEditorsSc.pbxBitmPreview.Image = Nothing
        rawFile = ""
        soundFile = New String() {}
        SoundChunk = -1
        MetaEditorsSc.lblSoundOffset.Text = ""
        MetaEditorsSc.lblSoundSize.Text = ""
        MetaEditorsSc.lblSoundMap.Text = ""
        pluginPosition.Clear()
        Dim fs As New FileStream(Map.mapSelection, FileMode.Open, FileAccess.Read)
        Dim reader As New BinaryReader(fs)
        Dim count As Integer
        ' The raw layouts read here are Halo 2's (map version 8).
        Dim rawClass As String = ""
        If Map.version = 8 Then rawClass = Map.tag(curPosition).tagClass
        If rawClass = "bitm" Then
            ' The bitmaps reflexive: count at meta +68, pointer at +72.
            reader.BaseStream.Position = Map.tag(curPosition).metaOffset + 68
            count = reader.ReadInt32
            bitmStart = reader.ReadInt32 - t3hMagic
            For x As Integer = 0 To count - 1
                MetaEditorsSc.treBitmaps.Nodes.Add("Bitmap " & x).Tag = x
            Next
            MetaEditorsSc.lblImageCount.Text = count
        ElseIf rawClass = "mode" Then
            ' The models are the entries of the third reflexive in the meta.
            modeStart = FindReflexive(reader, 3, count)
            For x As Integer = 0 To count - 1
                MetaEditorsSc.treModels.Nodes.Add("Model " & x).Tag = x
            Next
            MetaEditorsSc.lblModelCount.Text = count
        End If
        reader.Close()
        fs.Close()
        If rawClass = "snd!" Then UpdateSoundGUI(True)
        LoadPluginUI()
    End Sub

    ''' <summary>
    ''' The n-th reflexive of the selected tag's meta, found as the meta scan finds them: an Int16
    ''' count above 0 and an Int16 0, then a pointer into the metas. Returns the file offset of its
    ''' entries and sets count (0 when the meta holds fewer).
    ''' </summary>
    Private Function FindReflexive(ByVal reader As BinaryReader, ByVal n As Integer, ByRef count As Integer) As Long
        count = 0
        For at As Long = Map.tag(curPosition).metaOffset To Map.tag(curPosition).metaOffset + Map.tag(curPosition).metaSize - 8 Step 4
            reader.BaseStream.Position = at
            Dim entries As Short = reader.ReadInt16
            Dim zero As Short = reader.ReadInt16
            Dim target As Long = reader.ReadInt32 - t3hMagic
            If entries > 0 And zero = 0 And target >= Map.metaStart And target < reader.BaseStream.Length Then
                n -= 1
                If n = 0 Then
                    count = entries
                    Return target
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' The top two bits of a raw offset name the map holding the data: 0 this map, 1 mainmenu.map,
    ''' 2 shared.map, 3 single_player_shared.map (next to this map); the low 30 bits are the offset.
    ''' </summary>
    Private Function RawMap(ByVal offset As Integer) As String
        Select Case (offset >> 30) And 3
            Case 1 : Return Path.Combine(Path.GetDirectoryName(Map.mapSelection), "mainmenu.map")
            Case 2 : Return Path.Combine(Path.GetDirectoryName(Map.mapSelection), "shared.map")
            Case 3 : Return Path.Combine(Path.GetDirectoryName(Map.mapSelection), "single_player_shared.map")
        End Select
        Return Map.mapSelection
    End Function

    Private Function RawMapName(ByVal file As String) As String
        If file = Map.mapSelection Then Return "Internal"
        Return Path.GetFileName(file)
    End Function

    Private Function RawFound(ByVal file As String) As Boolean
        If file <> "" AndAlso IO.File.Exists(file) Then Return True
        MsgBox("The map holding this raw data was not found: " & file, MsgBoxStyle.Information, "Raw Data")
        Return False
    End Function

    Private Function ReadRaw(ByVal file As String, ByVal offset As Long, ByVal size As Integer) As Byte()
        Dim fs As New FileStream(file, FileMode.Open, FileAccess.Read)
        fs.Position = offset
        Dim data(size - 1) As Byte
        ReDim Preserve data(fs.Read(data, 0, size) - 1)
        fs.Close()
        Return data
    End Function

    ''' <summary>
    ''' Shows bitmap Tag: entry fields are Int16 width, height, depth, type, format from +4; the first
    ''' raw offset at +28 and its size at +52 (the full-size image, the one extracted and injected).
    ''' </summary>
    Public Sub DisplayBitm(ByVal Tag As Object)
        Dim fs As New FileStream(Map.mapSelection, FileMode.Open, FileAccess.Read)
        Dim reader As New BinaryReader(fs)
        reader.BaseStream.Position = bitmStart + 116 * Tag + 4
        Dim width As Integer = reader.ReadInt16
        Dim height As Integer = reader.ReadInt16
        reader.BaseStream.Position += 4
        Dim format As Integer = reader.ReadInt16
        reader.BaseStream.Position = bitmStart + 116 * Tag + 28
        Dim offset As Integer = reader.ReadInt32
        reader.BaseStream.Position = bitmStart + 116 * Tag + 52
        rawSize = reader.ReadInt32
        reader.Close()
        fs.Close()
        rawFile = RawMap(offset)
        rawOffset = offset And &H3FFFFFFF
        With MetaEditorsSc
            If format >= 0 And format < bitmFormats.Length Then .lblBitmFormat.Text = bitmFormats(format) Else .lblBitmFormat.Text = format
            .lblBitmFormat.Text &= " (" & width & "x" & height & ")"
            .lblBitmLocation.Text = RawMapName(rawFile)
            .lblBitmOffset.Text = "0x" & Hex(rawOffset)
            .lblbitmSize.Text = rawSize
            .pbxBitmPreview.Image = Nothing
            ' 32-bit pixels are copied as stored, row after row.
            If (format = 10 Or format = 11) And width > 0 And height > 0 And rawSize >= width * height * 4 And IO.File.Exists(rawFile) Then
                Dim data() As Byte = ReadRaw(rawFile, rawOffset, width * height * 4)
                If data.Length < width * height * 4 Then Exit Sub
                Dim bmp As New Bitmap(width, height, If(format = 11, Imaging.PixelFormat.Format32bppArgb, Imaging.PixelFormat.Format32bppRgb))
                Dim bits As Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, width, height), Imaging.ImageLockMode.WriteOnly, bmp.PixelFormat)
                Runtime.InteropServices.Marshal.Copy(data, 0, bits.Scan0, data.Length)
                bmp.UnlockBits(bits)
                .pbxBitmPreview.Image = bmp
            End If
        End With
    End Sub

    Public Sub ExtractBitm()
        If Not RawFound(rawFile) Then Exit Sub
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "Raw Files (*.raw)|*.raw|All Files (*.*)|*.*"
        If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
        IO.File.WriteAllBytes(dlgSave.FileName, ReadRaw(rawFile, rawOffset, rawSize))
    End Sub

    ''' <summary>
    ''' Writes a file over the shown bitmap's raw data; a file bigger than that data is refused.
    ''' </summary>
    Public Sub InjectBitm()
        If Not RawFound(rawFile) Then Exit Sub
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Raw Files (*.raw)|*.raw|All Files (*.*)|*.*"
        If dlgOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim data() As Byte = IO.File.ReadAllBytes(dlgOpen.FileName)
        If data.Length > rawSize Then
            MsgBox("The file is bigger than the bitmap's raw data (" & rawSize & " bytes)", MsgBoxStyle.Information, "Inject Bitmap")
            Exit Sub
        End If
        Dim fs As New FileStream(rawFile, FileMode.Open, FileAccess.Write)
        fs.Position = rawOffset
        fs.Write(data, 0, data.Length)
        fs.Close()
        DisplayBitm(bitmPosition)
    End Sub

    ''' <summary>
    ''' Shows model Tag: a 92-byte entry with its raw offset at +56 and raw size at +60.
    ''' </summary>
    Public Sub DisplayModeInfo(ByVal Tag As Object)
        Dim fs As New FileStream(Map.mapSelection, FileMode.Open, FileAccess.Read)
        Dim reader As New BinaryReader(fs)
        reader.BaseStream.Position = modeStart + 92 * Tag + 56
        Dim offset As Integer = reader.ReadInt32
        MetaEditorsSc.lblMODESize.Text = reader.ReadInt32
        reader.Close()
        fs.Close()
        MetaEditorsSc.lblMODEOffset.Text = "0x" & Hex(offset And &H3FFFFFFF) & " (" & RawMapName(RawMap(offset)) & ")"
    End Sub

    Public Sub SaveSoundChunk()
        If SoundChunk < 0 OrElse SoundChunk >= soundFile.Length OrElse Not RawFound(soundFile(SoundChunk)) Then Exit Sub
        SaveSoundData(ReadRaw(soundFile(SoundChunk), soundOffset(SoundChunk), soundSize(SoundChunk)))
    End Sub

    ''' <summary>
    ''' Saves all chunks one after another, as one sound.
    ''' </summary>
    Public Sub SaveSound()
        Dim all As New MemoryStream
        For x As Integer = 0 To soundFile.Length - 1
            If Not RawFound(soundFile(x)) Then Exit Sub
            Dim data() As Byte = ReadRaw(soundFile(x), soundOffset(x), soundSize(x))
            all.Write(data, 0, data.Length)
        Next
        If soundFile.Length > 0 Then SaveSoundData(all.ToArray)
    End Sub

    ''' <summary>
    ''' Writes the data to a chosen file. With chkAttachHeader checked an Xbox ADPCM sound gets a
    ''' 48-byte wave header first (format 0x69, 36-byte blocks of 64 samples a channel, 4 bits).
    ''' </summary>
    Private Sub SaveSoundData(ByVal data() As Byte)
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "Wave Files (*.wav)|*.wav|Raw Files (*.raw)|*.raw|All Files (*.*)|*.*"
        If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim writer As New BinaryWriter(New FileStream(dlgSave.FileName, FileMode.Create))
        If MetaEditorsSc.chkAttachHeader.Checked And soundFormat = 1 Then
            writer.Write("RIFF".ToCharArray) : writer.Write(40 + data.Length) : writer.Write("WAVEfmt ".ToCharArray) : writer.Write(20)
            writer.Write(CShort(&H69)) : writer.Write(CShort(soundChannels)) : writer.Write(soundRate) : writer.Write(soundRate * 36 * soundChannels \ 64)
            writer.Write(CShort(36 * soundChannels)) : writer.Write(CShort(4)) : writer.Write(CShort(2)) : writer.Write(CShort(64))
            writer.Write("data".ToCharArray) : writer.Write(data.Length)
        End If
        writer.Write(data)
        writer.Close()
    End Sub

    ''' <summary>
    ''' Update = True reads the selected snd! tag and lists its chunks; False shows chunk SoundChunk.
    ''' The snd! meta is read as Int16 format (1 = Xbox ADPCM, else PCM), Int16 channels, Int32
    ''' sample rate, then the chunks reflexive (count, pointer) of 8-byte entries: Int32 raw offset
    ''' (top two bits = map, as for bitmaps and models) and Int32 size.
    ''' </summary>
    Public Sub UpdateSoundGUI(ByVal Update As Boolean)
        With MetaEditorsSc
            If Update Then
                Dim fs As New FileStream(Map.mapSelection, FileMode.Open, FileAccess.Read)
                Dim reader As New BinaryReader(fs)
                reader.BaseStream.Position = Map.tag(curPosition).metaOffset
                soundFormat = reader.ReadInt16
                soundChannels = reader.ReadInt16
                soundRate = reader.ReadInt32
                Dim count As Integer = reader.ReadInt32
                Dim start As Long = reader.ReadInt32 - t3hMagic
                Dim total As Long = 0
                ReDim soundFile(count - 1), soundOffset(count - 1), soundSize(count - 1)
                For x As Integer = 0 To count - 1
                    reader.BaseStream.Position = start + 8 * x
                    Dim offset As Integer = reader.ReadInt32
                    soundFile(x) = RawMap(offset)
                    soundOffset(x) = offset And &H3FFFFFFF
                    soundSize(x) = reader.ReadInt32
                    total += soundSize(x)
                    .treSoundChunks.Nodes.Add("Chunk " & x).Tag = x
                Next
                reader.Close()
                fs.Close()
                .lblSoundChannels.Text = soundChannels
                .lblSoundFormat.Text = IIf(soundFormat = 1, "Xbox ADPCM", "PCM") & ", " & soundRate & " Hz"
                .lblCombinedSize.Text = total
                Exit Sub
            End If
            .lblSoundOffset.Text = "0x" & Hex(soundOffset(SoundChunk))
            .lblSoundSize.Text = soundSize(SoundChunk)
            .lblSoundMap.Text = RawMapName(soundFile(SoundChunk))
        End With
    End Sub

    ''' <summary>
    ''' Builds the selected tag's fields in the Tag Editor from plugins\&lt;class&gt;.txt next to the
    ''' program: one line a field, "layer.Type-Location-ChunkSize[-OtherStuff[-OtherOtherStuff[-OtherCrap]]]",
    ''' up to the first blank line. A Reflexive of layer n reads its count and pointer at Location in
    ''' the entry chosen in the last Reflexive of layer n - 1 (the tag itself for n = 1) and lists its
    ''' entries (ChunkSize bytes each); the fields after it are read in its chosen entry. Controls go
    ''' left to right, 22 px a row, wrapping at LastPluginWidth (the panel's width until it is set).
    ''' </summary>
    Public Sub LoadPluginUI()
        Dim pnl As Panel = MetaEditorsSc.pnlTagEditor
        pnl.Controls.Clear()
        Dim pluginFile As String = Path.Combine(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins"), Map.tag(curPosition).tagClass & ".txt")
        PluginLoaded = IO.File.Exists(pluginFile)
        If Not PluginLoaded Then
            pnl.Controls.Add(New Label With {.Text = "There is no plugin available for this tag", .AutoSize = True})
            Exit Sub
        End If
        Dim fs As New FileStream(Map.mapSelection, FileMode.Open, FileAccess.Read)
        Dim reader As New BinaryReader(fs)
        Dim base(100) As Long
        base(0) = Map.tag(curPosition).metaOffset
        Dim current As Long = base(0)
        Dim maxWidth As Integer = IIf(LastPluginWidth > 0, LastPluginWidth, pnl.Width)
        Dim x As Integer = 10
        Dim row As Integer = 0
        Dim lines() As String = IO.File.ReadAllLines(pluginFile)
        For y As Integer = 0 To lines.Length - 1
            Dim line As String = Trim(lines(y))
            If line = "" Then Exit For
            Dim layer As Integer = Val(line)
            Dim f() As String = line.Substring(line.IndexOf(".") + 1).Split("-"c)
            ReDim Preserve f(5)
            Dim width As Integer = Val(f(2))
            Dim ctl As Control = Nothing
            Select Case f(0)
                Case "Reflexive"
                    Dim cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Tag = y, .BackColor = Color.Cornsilk}
                    width = IIf(Val(f(3)) > 0, Val(f(3)), 60)
                    Dim count As Integer = 0
                    If base(layer - 1) >= 0 Then
                        reader.BaseStream.Position = base(layer - 1) + Val(f(1))
                        count = reader.ReadInt32
                        base(layer) = reader.ReadInt32 - t3hMagic
                        If base(layer) < 0 Or base(layer) + count * Val(f(2)) > fs.Length Then count = 0
                    End If
                    For i As Integer = 0 To count - 1
                        cmb.Items.Add(i)
                    Next
                    If count > 0 Then
                        cmb.SelectedIndex = Math.Min(Val(pluginPosition(y)), count - 1)
                        base(layer) += Val(f(2)) * cmb.SelectedIndex
                    Else
                        cmb.Items.Add("Nulled Out")
                        cmb.SelectedIndex = 0
                        base(layer) = -1
                    End If
                    current = base(layer)
                    AddHandler cmb.SelectedIndexChanged, AddressOf PluginReflexiveChanged
                    ctl = cmb
                Case "Tab"
                    If x > 10 Then row += 1
                    ctl = New Label With {.Text = f(2), .Font = New Font(pnl.Font, FontStyle.Bold)}
                    width = maxWidth - 30
                Case "*"
                    row += Val(f(2))
                    x = 10
                Case "Spacer"
                    x += width
                Case "Label"
                    Dim lbl As New Label With {.Text = f(1), .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.CornflowerBlue, .TextAlign = ContentAlignment.MiddleCenter}
                    If f(3) = "Left" Then lbl.TextAlign = ContentAlignment.MiddleLeft
                    If f(3) = "Right" Then lbl.TextAlign = ContentAlignment.MiddleRight
                    ctl = lbl
                Case Else
                    If current < 0 Or (f(0) = "Script" And f(3) = "Invisible") Or (f(0) = "String" And f(4) = "Invisible") Then Continue For
                    reader.BaseStream.Position = current + Val(f(1))
                    Dim value As String = ""
                    Select Case f(0)
                        Case "Float" : value = reader.ReadSingle
                        Case "Int16", "Script" : value = reader.ReadInt16
                        Case "Int32" : value = reader.ReadInt32
                        Case "String" : value = New String(reader.ReadChars(Val(f(3)))).TrimEnd(Chr(0))
                        Case "Index16"
                            ' The Int16 sits at OtherOtherStuff in the entry; OtherCrap is the width.
                            reader.BaseStream.Position = current + Val(f(4))
                            value = reader.ReadInt16
                            width = Val(f(5))
                        Case "Flag"
                            ' Bit numbers count from the high bit of each byte.
                            reader.BaseStream.Position += Val(f(3)) \ 8
                            ctl = New CheckBox With {.Checked = (reader.ReadByte >> (7 - CInt(Val(f(3))) Mod 8)) And 1}
                        Case "Ident"
                            Dim id As Integer = reader.ReadInt32
                            value = "Nulled Out"
                            For i As Integer = 1 To Map.tagCount
                                If Map.tag(i).identifier = id Then value = Map.tag(i).tagClass & " - " & Map.tag(i).filePath
                            Next
                        Case Else
                            Continue For
                    End Select
                    If ctl Is Nothing Then ctl = New TextBox With {.Text = value, .BorderStyle = BorderStyle.FixedSingle}
            End Select
            If ctl Is Nothing Then Continue For
            If x + width > maxWidth And x > 10 Then
                row += 1
                x = 10
            End If
            ctl.Location = New Point(x, 10 + row * 22)
            ctl.Size = New Size(width, 20)
            pnl.Controls.Add(ctl)
            x += width + 2
            If f(0) = "Tab" Then
                row += 1
                x = 10
            End If
        Next
        reader.Close()
        fs.Close()
    End Sub

    Private Sub PluginReflexiveChanged(ByVal sender As Object, ByVal e As EventArgs)
        pluginPosition(sender.Tag) = sender.SelectedIndex
        LoadPluginUI()
    End Sub

End Class
