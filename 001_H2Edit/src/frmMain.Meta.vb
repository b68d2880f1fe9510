Imports System.IO
Imports System.Xml

Partial Public Class frmMain

    ''' <summary>
    ''' Writes the selected tag's meta to the chosen .meta file with its .meta.xml. With Recursive
    ''' Extract ticked, every tag it references (and theirs in turn) goes beside it, named and
    ''' foldered by path as in a batch extract.
    ''' </summary>
    Public Sub StartExtractMeta()
        If Map.mapLoaded = False Or curPosition < 1 Then Exit Sub
        Dim dlgSave As New SaveFileDialog
        dlgSave.Title = "Extract Meta"
        dlgSave.Filter = "Binary Metadata|*.meta|All Files|*.*"
        dlgSave.FileName = Path.GetFileName(MetaFileName(curPosition))
        If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
        MetaIndexIDs()
        Dim toExtract As List(Of Integer) = MetaWriteFiles(curPosition, dlgSave.FileName)
        If TagsSc.cbxRecursive.Checked Then
            Dim done As New List(Of Integer)
            done.Add(curPosition)
            While toExtract.Count > 0
                Dim x As Integer = toExtract(0)
                toExtract.RemoveAt(0)
                If Not done.Contains(x) Then
                    done.Add(x)
                    toExtract.AddRange(MetaWriteFiles(x, Path.Combine(Path.GetDirectoryName(dlgSave.FileName), MetaFileName(x))))
                End If
            End While
        End If
        MsgBox("Done extracting meta", MsgBoxStyle.Information, "Extract Meta")
    End Sub

    ''' <summary>
    ''' Writes a chosen .meta file over the selected tag's meta; one longer than the tag's meta
    ''' would run into the next tag, so it is refused.
    ''' </summary>
    Public Sub StartInjectMeta()
        If Map.mapLoaded = False Or curPosition < 1 Then Exit Sub
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Title = "Inject Meta"
        dlgOpen.Filter = "Binary Metadata|*.meta|All Files|*.*"
        If dlgOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim meta As Byte() = File.ReadAllBytes(dlgOpen.FileName)
        If meta.Length > Map.tag(curPosition).metaSize Then
            MsgBox("The meta is larger than the tag's meta (" & Map.tag(curPosition).metaSize & " bytes)", MsgBoxStyle.Information, "Inject Meta")
            Exit Sub
        End If
        Dim fs As New FileStream(Map.mapSelection, FileMode.Open)
        Dim writer As New BinaryWriter(fs)
        writer.BaseStream.Position = Map.tag(curPosition).metaOffset
        writer.Write(meta)
        writer.Close()
        LoadHexView()
        MsgBox("Done injecting meta", MsgBoxStyle.Information, "Inject Meta")
    End Sub

    ''' <summary>
    ''' Writes the tag class, identifier and meta offset (hex, a file offset) shown on TagsSc
    ''' into the selected tag's index entry: 16 bytes on Halo 2 (class, id, pointer, size), 32 on
    ''' Halo 1 (three classes, id, path pointer, meta pointer).
    ''' </summary>
    Public Sub SaveMetaChanges()
        If Map.mapLoaded = False Or curPosition < 1 Then Exit Sub
        Dim fs As New FileStream(Map.mapSelection, FileMode.Open)
        Dim writer As New BinaryWriter(fs)
        With Map.tag(curPosition)
            .tagClass = TagsSc.cmbTagClass.Text
            .identifier = Val("&H" & TagsSc.txtIdentifier.Text)
            .metaOffset = Val("&H" & TagsSc.txtTagOffset.Text)
            If Map.version = 8 Then
                writer.BaseStream.Position = CLng(Map.tagStart) + (curPosition - 1) * 16
                writer.Write(MetaClassBytes(.tagClass))
            Else
                .tagClass2 = TagsSc.cmbTagClass2.Text
                .tagClass3 = TagsSc.cmbTagClass3.Text
                writer.BaseStream.Position = Map.indexOffset + (curPosition - 1) * 32
                writer.Write(MetaClassBytes(.tagClass))
                writer.Write(MetaClassBytes(.tagClass2))
                writer.Write(MetaClassBytes(.tagClass3))
            End If
            writer.Write(CInt(.identifier))
            If Map.version <> 8 Then writer.BaseStream.Position += 4
            writer.Write(CInt(.metaOffset + t3hMagic))
        End With
        writer.Close()
        MsgBox("Done saving changes", MsgBoxStyle.Information, "Save Changes")
    End Sub

    ''' <summary>
    ''' Extracts every tag into the chosen folder as path.class.meta plus .meta.xml, the tree
    ''' frmRebuild reads back.
    ''' </summary>
    Public Sub StartBatchExtract()
        If Map.mapLoaded = False Then Exit Sub
        Dim dlgFolder As New FolderBrowserDialog
        dlgFolder.Description = "Batch Extract Dir"
        If dlgFolder.ShowDialog() = DialogResult.Cancel Or dlgFolder.SelectedPath = "" Then Exit Sub
        stbStatus.Text = "Status: Extracting Meta"
        SpinnerOn()
        MetaIndexIDs()
        For x As Integer = 1 To Map.tagCount
            MetaWriteFiles(x, Path.Combine(dlgFolder.SelectedPath, MetaFileName(x)))
        Next
        stbStatus.Text = "Status:"
        SpinnerOff()
        MsgBox("Done batch extracting meta", MsgBoxStyle.Information, "Batch Extract")
    End Sub

    ''' <summary>
    ''' Fills the Hex tab with the selected tag's meta, 16 bytes a line ("XX " per byte, so byte n
    ''' is at 3n in rtbHex; 17 characters a line in rtbUnicode). DisplayTagInfo calls it.
    ''' </summary>
    Public Sub LoadHexView()
        If Map.mapLoaded = False Or curPosition < 1 Then Exit Sub
        Dim meta As Byte() = MetaRead(curPosition)
        Dim hexText As New System.Text.StringBuilder
        Dim unicodeText As New System.Text.StringBuilder
        For x As Integer = 0 To meta.Length - 1
            hexText.Append(Hex(meta(x)).PadLeft(2, "0"c)).Append(IIf(x Mod 16 = 15, vbLf, " "))
            unicodeText.Append(IIf(meta(x) >= 32 And meta(x) < 127, Chr(meta(x)), "."))
            If x Mod 16 = 15 Then unicodeText.Append(vbLf)
        Next
        With MetaEditorsSc
            .rtbHex.Text = hexText.ToString
            .rtbUnicode.Text = unicodeText.ToString
            ' The panes have no scroll bars of their own: they are made tall enough for every line
            ' and HexScrollBar moves them inside Panel1.
            Dim height As Integer = Math.Max((meta.Length \ 16 + 1) * .rtbHex.Font.Height + 8, .Panel1.Height)
            .rtbHex.Bounds = New Rectangle(.rtbHex.Left, 0, .rtbHex.Width, height)
            .rtbUnicode.Bounds = New Rectangle(.rtbUnicode.Left, 0, .rtbUnicode.Width, height)
            .HexScrollBar.Value = 0
            .HexScrollBar.LargeChange = .Panel1.Height
            .HexScrollBar.Maximum = height - 1
        End With
    End Sub

    ''' <summary>
    ''' Selects one byte of the meta: "Offset" takes hex, "Byte" a decimal byte number, both
    ''' counted from the start of the meta. Its line is scrolled to the top.
    ''' </summary>
    Public Sub GotoOffset(ByVal Mode As String, ByVal Value As String)
        If Map.mapLoaded = False Or curPosition < 1 Then Exit Sub
        Dim first As Long
        If Mode = "Offset" Then first = Val("&H" & Value) Else first = Val(Value)
        If first < 0 Or first >= Map.tag(curPosition).metaSize Then
            MsgBox("The offset is outside the meta", MsgBoxStyle.Information, "Goto Offset")
            Exit Sub
        End If
        MetaShowSelection(first, first)
        With MetaEditorsSc
            .HexScrollBar.Value = Math.Max(Math.Min((first \ 16) * .rtbHex.Font.Height, .HexScrollBar.Maximum - .HexScrollBar.LargeChange + 1), 0)
            .rtbHex.Top = -.HexScrollBar.Value
            .rtbUnicode.Top = -.HexScrollBar.Value
        End With
    End Sub

    Public Sub HexMouseUp()
        If Map.mapLoaded = False Or curPosition < 1 Then Exit Sub
        With MetaEditorsSc.rtbHex
            MetaShowSelection(.SelectionStart \ 3, (.SelectionStart + Math.Max(.SelectedText.Length, 1) - 1) \ 3)
        End With
    End Sub

    Public Sub UnicodeMouseUp()
        If Map.mapLoaded = False Or curPosition < 1 Then Exit Sub
        With MetaEditorsSc.rtbUnicode
            Dim last As Integer = .SelectionStart + Math.Max(.SelectedText.Length, 1) - 1
            MetaShowSelection((.SelectionStart \ 17) * 16 + Math.Min(.SelectionStart Mod 17, 15), (last \ 17) * 16 + Math.Min(last Mod 17, 15))
        End With
    End Sub

    ''' <summary>
    ''' Shows bytes First..Last of the meta selected in both panes, with their offsets.
    ''' </summary>
    Private Sub MetaShowSelection(ByVal First As Long, ByVal Last As Long)
        Last = Math.Min(Last, Map.tag(curPosition).metaSize - 1)
        First = Math.Min(First, Last)
        If First < 0 Then Exit Sub
        With MetaEditorsSc
            .lblOffsetInMeta.Text = "0x" & Hex(First)
            .lblOffsetInMap.Text = "0x" & Hex(Map.tag(curPosition).metaOffset + First)
            .rtbHex.Select(First * 3, (Last - First) * 3 + 2)
            .rtbUnicode.Select((First \ 16) * 17 + First Mod 16, (Last \ 16) * 17 + Last Mod 16 - ((First \ 16) * 17 + First Mod 16) + 1)
        End With
    End Sub

    Private Function MetaRead(ByVal Index As Integer) As Byte()
        Return ReadRaw(Map.mapSelection, Map.tag(Index).metaOffset, Map.tag(Index).metaSize)
    End Function

    ''' <summary>
    ''' The tag's path, foldered, with its class: objects\weapons\gun + weap gives
    ''' objects/weapons/gun.weap.meta ("&lt;fx&gt;" is written "-fx-", file names can't hold &lt; &gt;).
    ''' </summary>
    Private Function MetaFileName(ByVal Index As Integer) As String
        Return Map.tag(Index).filePath.Replace("\"c, Path.DirectorySeparatorChar) & "." & Map.tag(Index).tagClass.Replace("<", "-").Replace(">", "-") & ".meta"
    End Function

    Private Function MetaClassBytes(ByVal TagClass As String) As Byte()
        Return System.Text.Encoding.ASCII.GetBytes(StrReverse(TagClass.PadRight(4).Substring(0, 4)))
    End Function

    ' Tag index by identifier (identifiers are unique in a map), made before extracting.
    Private metaIDs As Dictionary(Of Long, Integer)

    Private Sub MetaIndexIDs()
        metaIDs = New Dictionary(Of Long, Integer)
        For x As Integer = 1 To Map.tagCount
            If Not metaIDs.ContainsKey(Map.tag(x).identifier) Then metaIDs.Add(Map.tag(x).identifier, x)
        Next
    End Sub

    ''' <summary>
    ''' Writes the tag's meta to FileName and FileName.xml: /Data/TagClass (TagClass1-3 for Halo
    ''' 1) and Filename as frmRebuild reads them, then at every 4-byte step the offsets found, in
    ''' "0x" hex from the meta's start as frmBlankSpaceInject shifts them: Reflexive (count
    ''' offset, block offset) where a word minus the magic points into this meta, Dependency where
    ''' a word reads as a class of the map (the ID after it is not scanned again), LoneID where a
    ''' word is a tag's identifier. Returns the tags the dependencies refer to.
    ''' </summary>
    Private Function MetaWriteFiles(ByVal Index As Integer, ByVal FileName As String) As List(Of Integer)
        Dim meta As Byte() = MetaRead(Index)
        Dim referenced As New List(Of Integer)
        Dim skipID As Boolean
        Directory.CreateDirectory(Path.GetDirectoryName(FileName))
        File.WriteAllBytes(FileName, meta)
        Dim xmlWriter As New XmlTextWriter(FileName & ".xml", System.Text.Encoding.UTF8)
        xmlWriter.Formatting = Formatting.Indented
        xmlWriter.WriteStartElement("Data")
        If Map.version = 8 Then
            xmlWriter.WriteElementString("TagClass", Map.tag(Index).tagClass)
        Else
            xmlWriter.WriteElementString("TagClass1", Map.tag(Index).tagClass)
            xmlWriter.WriteElementString("TagClass2", Map.tag(Index).tagClass2)
            xmlWriter.WriteElementString("TagClass3", Map.tag(Index).tagClass3)
        End If
        xmlWriter.WriteElementString("Filename", Map.tag(Index).filePath)
        For x As Integer = 0 To meta.Length - 4 Step 4
            Dim value As Integer = BitConverter.ToInt32(meta, x)
            Dim target As Long = value - t3hMagic - Map.tag(Index).metaOffset
            If x >= 4 And target >= 0 And target <= meta.Length Then
                xmlWriter.WriteStartElement("Reflexive")
                xmlWriter.WriteElementString("Offset", "0x" & Hex(x - 4))
                xmlWriter.WriteElementString("Translation", "0x" & Hex(target))
                xmlWriter.WriteEndElement()
            End If
            Dim tagClass As String = StrReverse(System.Text.Encoding.ASCII.GetString(meta, x, 4))
            If skipID Then
                skipID = False
            ElseIf x + 8 <= meta.Length AndAlso Map.IsTag(tagClass) Then
                xmlWriter.WriteStartElement("Dependency")
                xmlWriter.WriteElementString("Offset", "0x" & Hex(x))
                xmlWriter.WriteEndElement()
                Dim y As Integer
                If metaIDs.TryGetValue(BitConverter.ToInt32(meta, x + 4), y) AndAlso Map.tag(y).tagClass = tagClass Then referenced.Add(y)
                skipID = True
            ElseIf metaIDs.ContainsKey(value) Then
                xmlWriter.WriteStartElement("LoneID")
                xmlWriter.WriteElementString("Offset", "0x" & Hex(x))
                xmlWriter.WriteEndElement()
            End If
        Next
        xmlWriter.WriteEndElement()
        xmlWriter.Close()
        Return referenced
    End Function

End Class
