Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the map's header, tag index, tag names and string names ("items") into map, my and
    ''' item, then fills the tree (one root per class holding its tag names) and the class lists.
    ''' While map.Open is True (the reload after Save Changes) the same map is read again without
    ''' the dialog.
    ''' </summary>
    Private Sub Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open.Click
        If map.Open = False Then
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        End If
        Dim fs As New FileStream(OpenFileDialog1.FileName, FileMode.Open)
        Dim br As New BinaryReader(fs)
        Dim i As Integer
        map.FileSize = fs.Length
        br.BaseStream.Seek(4, SeekOrigin.Begin)
        map.Version = br.ReadInt32
        br.BaseStream.Seek(16, SeekOrigin.Begin)
        map.IndexOffset = br.ReadInt32
        map.MetaStart = map.IndexOffset + br.ReadInt32
        ' String names: count, table size, index offset, then the offset of the NUL-terminated names.
        br.BaseStream.Seek(&H170, SeekOrigin.Begin)
        map.ItemCount = br.ReadInt32
        map.SizeofItemStrings = br.ReadInt32
        map.ItemsOffset = br.ReadInt32
        map.ItemsStringsOffset = br.ReadInt32
        br.BaseStream.Seek(&H198, SeekOrigin.Begin)
        map.MapName = ReadString(br)
        br.BaseStream.Seek(&H1BC, SeekOrigin.Begin)
        map.ScenarioName = ReadString(br)
        ' Raw data kept in another map is flagged 1, 2 or 3 in its pointers, as this map's own is here.
        Select Case map.MapName
            Case "mainmenu" : map.ExternalMap = 1
            Case "shared" : map.ExternalMap = 2
            Case "single_player_shared" : map.ExternalMap = 3
            Case Else : map.ExternalMap = 0
        End Select
        br.BaseStream.Seek(&H2C4, SeekOrigin.Begin)
        map.FileTableOffset = br.ReadInt32
        map.FileTableSize = br.ReadInt32
        map.FilesIndex = br.ReadInt32
        map.Signature = br.ReadInt32

        ' Index: the entries start past the class table, whose end the third word gives.
        br.BaseStream.Seek(map.IndexOffset, SeekOrigin.Begin)
        map.PrimaryMagic = br.ReadInt32
        map.TagTypeCount = br.ReadInt32
        map.TagsOffset = map.IndexOffset + 32 + (br.ReadInt32 - map.PrimaryMagic)
        br.BaseStream.Seek(map.IndexOffset + 24, SeekOrigin.Begin)
        map.FileCount = br.ReadInt32
        ReDim my.Name(map.FileCount - 1) : ReDim my.NameOffset(map.FileCount - 1) : ReDim my.TagType(map.FileCount - 1)
        ReDim my.Ident(map.FileCount - 1) : ReDim my.Offset(map.FileCount - 1) : ReDim my.Size(map.FileCount - 1)
        br.BaseStream.Seek(map.TagsOffset, SeekOrigin.Begin)
        For i = 0 To map.FileCount - 1
            my.TagType(i) = StrReverse(Chr(br.ReadByte()) & Chr(br.ReadByte()) & Chr(br.ReadByte()) & Chr(br.ReadByte()))
            my.Ident(i) = br.ReadInt32
            my.Offset(i) = br.ReadInt32
            my.Size(i) = br.ReadInt32
        Next
        ' The secondary magic turns a meta pointer into a file offset: tag 0's meta starts the meta.
        map.SecondaryMagic = my.Offset(0) - map.MetaStart
        For i = 0 To map.FileCount - 1
            my.Offset(i) = my.Offset(i) - map.SecondaryMagic
        Next
        br.BaseStream.Seek(map.FileTableOffset, SeekOrigin.Begin)
        For i = 0 To map.FileCount - 1
            ' Save Changes pads a shortened name with zeros up to its old length: they are passed over.
            Do While br.ReadByte = 0 : Loop
            br.BaseStream.Seek(-1, SeekOrigin.Current)
            my.NameOffset(i) = br.BaseStream.Position
            my.Name(i) = ReadString(br)
        Next
        ReDim item.itemname(map.ItemCount - 1)
        br.BaseStream.Seek(map.ItemsStringsOffset, SeekOrigin.Begin)
        For i = 0 To map.ItemCount - 1
            item.itemname(i) = ReadString(br)
        Next
        br.Close()
        fs.Close()

        map.SelectedTag = -1
        map.Scanned = False
        TreeView1.Nodes.Clear()
        tagtypes.Items.Clear()
        tagtypes2.Items.Clear()
        For i = 0 To map.FileCount - 1
            If TreeView1.Nodes.IndexOfKey(my.TagType(i)) = -1 Then
                TreeView1.Nodes.Add(my.TagType(i), my.TagType(i))
                tagtypes.Items.Add(my.TagType(i))
                tagtypes2.Items.Add(my.TagType(i))
            End If
            TreeView1.Nodes(my.TagType(i)).Nodes.Add(my.Name(i))
        Next
        primarymagic.Text = Hex(CInt(map.PrimaryMagic))
        secondarymagic.Text = Hex(CInt(map.SecondaryMagic))
        signature.Text = Hex(CInt(map.Signature))
        ListView1.Items.Clear()
        modelPanel.Visible = False
        scnrpanel.Visible = False
        pluginpanel.Visible = False
        Button6.Visible = False
        Panel3.Visible = False
    End Sub

    Private Function ReadString(ByVal br As BinaryReader) As String
        Dim s As String = ""
        Dim c As Byte = br.ReadByte
        Do While c <> 0
            s = s & Chr(c)
            c = br.ReadByte
        Loop
        Return s
    End Function

    ''' <summary>
    ''' XORs the Int32 words from 0x800 to the end into the signature at 0x2D0, through 012's map
    ''' class, and shows it.
    ''' </summary>
    Private Sub SignMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignMap.Click
        If OpenFileDialog1.FileName = "" Then Exit Sub
        Dim h2map As New Water_Level_Changer.Halo2Map.HaloMapStructure
        h2map.mapSelection = OpenFileDialog1.FileName
        h2map.ResignMap()
        map.Signature = h2map.encryptionSig
        signature.Text = Hex(h2map.encryptionSig)
    End Sub

    ''' <summary>
    ''' Saves the string names that script references point to, one "index - name" line each.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If SaveFileDialog3.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim sw As New StreamWriter(SaveFileDialog3.FileName)
        Dim i As Integer
        For i = 0 To map.ItemCount - 1
            sw.WriteLine(Hex(i) & " - " & item.itemname(i))
        Next
        sw.Close()
    End Sub
End Class
