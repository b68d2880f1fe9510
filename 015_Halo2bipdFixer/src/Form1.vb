' Patches a map file so that a chosen bipd tag points at a different hlmt tag, rewrites parts of
' that hlmt's meta, and can then re-sign the file. Opening a map loads its tag table through
' HaloMapStructure and lists every bipd tag, keeping their meta offsets and sizes in hidden list
' boxes that run parallel to ListBox1. The fix button copies the map and points TextBox1 at the
' copy, so every reader and writer below opens that copy by its path. getinfo must run first,
' because it fills the shared fields (offsets, tag IDs, ShaderID) that fixbipd and the fixhlmt
' steps write out. Several of those steps reset their fields afterwards. resign recomputes an XOR
' signature over the file body.
Imports System.IO
Public Class Form1
    ''' <summary>
    ''' The loaded map, whose tag array every lookup below reads 1-based up to tagCount.
    ''' </summary>
    Public Halo2Map As New HaloMap.HaloMapStructure
    ''' <summary>
    ''' List boxes that are never shown. Item n holds the meta offset (or size) of the bipd at
    ''' ListBox1 item n, and they stay aligned because all three are filled in the same loop.
    ''' </summary>
    Dim bipdoffsets As New ListBox
    Dim bipdsizes As New ListBox
    ''' <summary>
    ''' Stays empty until ComboBox1 index 0 is chosen, and lookups of an empty path find no tag and
    ''' return 0.
    ''' </summary>
    Dim chosenhlmt As String = ""
    ''' <summary>
    ''' Nothing on an Integer is 0, so these fields start at 0 until getinfo sets them.
    ''' </summary>
    Dim hlmtdepoffset As Integer = Nothing
    Dim hlmtoffset As Integer = Nothing
    Dim hlmtsize As Integer = Nothing
    Dim hlmtid As Integer = Nothing
    Dim bipdoffset As Integer = Nothing
    Dim nulloffset As Integer = Nothing
    Dim sndid As Integer = Nothing
    ''' <summary>
    ''' Seven tag IDs (indices 0 to 6), index-aligned with findstrings and with the seven offsets in
    ''' FixShadersAndEffects.
    ''' </summary>
    Dim ShaderID(6) As Integer
    Dim findstrings(6) As String

    Private Sub OpenMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMapToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then 'Creates a  windows browser to look for a map.
            TextBox1.Text = OpenFileDialog1.FileName
            Halo2Map.mapSelection = OpenFileDialog1.FileName
            Halo2Map.LoadMap()

            ListBox1.Items.Clear()
            bipdoffsets.Items.Clear()
            bipdsizes.Items.Clear()
            For i As Integer = 1 To Halo2Map.tagCount   'Allows you to select which [bipd] you want to change.
                If Halo2Map.tag(i).tagClass = "bipd" Then
                    ListBox1.Items.Add(Halo2Map.tag(i).filePath)
                    bipdoffsets.Items.Add(Halo2Map.tag(i).metaOffset)
                    bipdsizes.Items.Add(Halo2Map.tag(i).metaSize)
                End If
            Next

            TextBox1.Select(TextBox1.Text.Length, 1)  'slight fix - when selecting a long name, the end of the text was cut off.
            ToolStripStatusLabel1.Text = "Map Loaded."

            If ListBox1.Items.Count = 0 Then  'Once a map has been loaded, if no bipds where found, then the map is properly not compattible with the fixer.
                MsgBox("Error reading map. [bipd] tags could not be loaded.")
                TextBox1.Text = ""
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        TextBox1.Text = ""
    End Sub

    Private Sub ResignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResignToolStripMenuItem.Click
        resign()
    End Sub

    Private Sub AboutThisProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutThisProgramToolStripMenuItem.Click
        Form2.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub TutorialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TutorialToolStripMenuItem.Click
        Dim browser As New WebBrowser
        Dim tutorialform As New Form
        With browser
            .Dock = DockStyle.Fill
            .Visible = True
            .Navigate("http://www.tutorials.example/h2bftut.htm")
        End With
        tutorialform.Controls.Add(browser)
        tutorialform.Show()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Keeps the hidden lists on the same index, so SelectedItem in getinfo yields the offset
        ' and size of the highlighted bipd.
        bipdoffsets.SelectedIndex = ListBox1.SelectedIndex
        bipdsizes.SelectedIndex = ListBox1.SelectedIndex
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Appends ".map", so "a.map" becomes "a.map.map", overwriting any earlier copy. Offsets
        ' taken from LoadMap still apply because the copy is byte for byte the same, and the
        ' original file is left untouched.
        File.Copy(TextBox1.Text, TextBox1.Text & ".map", True)
        TextBox1.Text = TextBox1.Text & ".map"
        ' Order matters: getinfo fills the fields, then fixbipd clears hlmtid, FixPermutations
        ' clears sndid and FixShadersAndEffects clears ShaderID, so a second run needs getinfo
        ' again.
        getinfo()
        fixbipd()
        fixhlmt()
        If CheckBox1.Checked = True Then
            resign()
        End If
        MsgBox("Done! If you chose not to resign, remember to before you play!")
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim ChangeTo As Integer = ComboBox1.SelectedIndex
        ' Only index 0 is handled, so any other index leaves chosenhlmt as it was.
        Select Case ChangeTo
            Case 0 'ODST
                chosenhlmt = "objects\characters\marine\marine"
        End Select
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStripStatusLabel1.Text = "Idle"
    End Sub

    ''' <summary>
    ''' Slides a 4-byte window one byte at a time from tagoffset, comparing the Hex text of each
    ''' little-endian Int32 with hexstring. It returns the offset, relative to tagoffset, of the
    ''' four bytes just after the first match, so a match at i = 8 gives 12. It returns 0 when
    ''' nothing matches. Hex drops leading zeros, so hexstring must be written the same way.
    ''' </summary>
    Private Function findtagdependancy(ByVal tagoffset As String, ByVal hexstring As String, ByVal tagsize As Integer) As Object
        Dim br As New BinaryReader(New FileStream(TextBox1.Text, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        ' i runs from 0 to tagsize inclusive.
        For i = 0 To tagsize
            br.BaseStream.Position = tagoffset + i
            Dim current As String = Hex(br.ReadInt32)
            If current = hexstring Then
                br.Close()
                Return i + 4
            End If
        Next
        findtagdependancy = 0
        br.Close()
        br = Nothing
    End Function

    ''' <summary>
    ''' Scans every tag, and the last one matching both class and path wins. If none matches, the
    ''' result stays at the Integer default of 0. findtagoffset and FindTagSize follow the same
    ''' rule.
    ''' </summary>
    Private Function findtagid(ByVal tagtoID As String, ByVal TagClass As String) As Integer
        For i As Integer = 1 To Halo2Map.tagCount
            If Halo2Map.tag(i).tagClass = TagClass Then
                If tagtoID = Halo2Map.tag(i).filePath Then
                    findtagid = Halo2Map.tag(i).identifier
                End If
            End If
        Next
    End Function

    Public Function findtagoffset(ByVal TagToFind As String, ByVal TagClass As String) As Integer
        For i As Integer = 1 To Halo2Map.tagCount
            If Halo2Map.tag(i).tagClass = TagClass Then
                If TagToFind = Halo2Map.tag(i).filePath Then
                    findtagoffset = Halo2Map.tag(i).metaOffset
                End If
            End If
        Next
    End Function

    Public Function FindTagSize(ByVal TagToFind As String, ByVal TagClass As String) As Integer
        For i As Integer = 1 To Halo2Map.tagCount
            If Halo2Map.tag(i).tagClass = TagClass Then
                If TagToFind = Halo2Map.tag(i).filePath Then
                    FindTagSize = Halo2Map.tag(i).metaSize
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Writes a class code and sndid pair at hlmtoffset + 140 and at every 56 bytes from 300
    ''' through 1028. That range holds (1028 - 300) / 56 = 13 steps, so 14 pairs, or 15 pairs in
    ''' all.
    ''' </summary>
    Private Sub FixPermutations()
        Dim bw As New BinaryWriter(New FileStream(TextBox1.Text, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        Dim fill As Integer = &H75646C67 'udlg - 140 is the individual values and 56 is the loop to go though it all
        bw.BaseStream.Position = hlmtoffset + 140
        bw.Write(fill)
        bw.BaseStream.Position = (hlmtoffset + 140) + 4
        bw.Write(sndid)
        For d_i As Integer = 300 To 1028 Step 56
            bw.BaseStream.Position = hlmtoffset + d_i
            bw.Write(fill)
            bw.BaseStream.Position = (hlmtoffset + d_i) + 4
            bw.Write(sndid)
        Next
        bw.Flush()
        bw.Close()
        bw = Nothing
        fill = 0
        ' Clearing sndid means a later call writes 0 unless getinfo runs again.
        sndid = 0
    End Sub

    ''' <summary>
    ''' Slot i gets values(i) at offsets(i) and then ShaderID(i) four bytes later, so index i must
    ''' name the same tag in offsets, values, findstrings and ShaderID. Slot 6 is decimal 148, while
    ''' the other offsets are hex.
    ''' </summary>
    Private Sub FixShadersAndEffects()
        Dim bw As New BinaryWriter(New FileStream(TextBox1.Text, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        Dim offsets(6) As Integer
        Dim values(6) As Integer
        offsets(0) = hlmtoffset + &H144C
        offsets(1) = hlmtoffset + &H1454
        offsets(2) = hlmtoffset + &H147C
        offsets(3) = hlmtoffset + &H1484
        offsets(4) = hlmtoffset + &H14B8
        offsets(5) = hlmtoffset + &H14C0
        offsets(6) = hlmtoffset + 148
        values(0) = &H73686164 'shad  Shader Info
        values(1) = &H73686164 'shad  Shader Info
        values(2) = &H65666665 'effe  Effect Info
        values(3) = &H65666665 'effe  Effect Info
        values(4) = &H73686164 'shad  Shader Info
        values(5) = &H73686164 'shad  Shader Info
        values(6) = &H73686164 'shad  Shader Info
        ToolStripStatusLabel1.Text = "Fixing Shaders and Effects..."
        System.Windows.Forms.Application.DoEvents()
        For i = 0 To 6
            bw.BaseStream.Position = offsets(i)
            bw.Write(values(i))
            bw.BaseStream.Position = offsets(i) + 4
            bw.Write(ShaderID(i))
        Next
        bw.Flush()
        bw.Close()
        bw = Nothing
        offsets = Nothing
        values = Nothing
        ' ReDim without Preserve refills ShaderID with zeros.
        ReDim ShaderID(6)
    End Sub

    ''' <summary>
    ''' Two Int16 values are written back to back, so four little-endian bytes 01 00 06 00 land at
    ''' hlmtoffset + 0x214.
    ''' </summary>
    Private Sub FixStringIDs()
        Dim bw As New BinaryWriter(New FileStream(TextBox1.Text, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        Dim value1 As Int16 = &H1
        Dim value2 As Int16 = &H6
        bw.BaseStream.Position = hlmtoffset + &H214
        bw.Write(value1)
        bw.Write(value2)
        bw.Flush()
        bw.Close()
        bw = Nothing
    End Sub

    ''' <summary>
    ''' The values are Integer literals, so each Write emits exactly four little-endian bytes at a
    ''' fixed offset inside the hlmt meta.
    ''' </summary>
    Private Sub FixFloatValues()
        Dim bw As New BinaryWriter(New FileStream(TextBox1.Text, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))

        bw.BaseStream.Position = hlmtoffset + 56
        bw.Write(&H40A00000)
        bw.BaseStream.Position = hlmtoffset + 60
        bw.Write(&H40333333)
        bw.BaseStream.Position = hlmtoffset + 64
        bw.Write(&H3FE66666)
        bw.BaseStream.Position = hlmtoffset + &H13F8
        bw.Write(&H42340000)
        bw.BaseStream.Position = hlmtoffset + &H1400
        bw.Write(&H41200000)
        bw.BaseStream.Position = hlmtoffset + &H1404
        bw.Write(&H40A00000)
        bw.BaseStream.Position = hlmtoffset + &H1408
        bw.Write(&H3F800000)
        bw.BaseStream.Position = hlmtoffset + &H145C
        bw.Write(&H428C0000)

        bw.BaseStream.Position = hlmtoffset + &H1468
        bw.Write(&H40A00000)
        bw.BaseStream.Position = hlmtoffset + &H146C
        bw.Write(&H40000000)
        bw.BaseStream.Position = hlmtoffset + &H14A4
        bw.Write(&H3E4CCCCD)
        bw.Flush()
        bw.Close()
        bw = Nothing
    End Sub

    ''' <summary>
    ''' DoEvents lets the status label repaint before the synchronous work that follows. hlmtsize
    ''' always comes from the fixed marine path, whatever chosenhlmt is.
    ''' </summary>
    Private Sub getinfo()
        ToolStripStatusLabel1.Text = "Grabbing Information..."
        System.Windows.Forms.Application.DoEvents()
        hlmtsize = FindTagSize("objects\characters\marine\marine", "hlmt") 'Gets the size of the ODST replacment tag
        ' SelectedItem is an Object holding the Integer metaOffset, and it is converted
        ' implicitly.
        bipdoffset = bipdoffsets.SelectedItem
        hlmtoffset = findtagoffset(chosenhlmt, "hlmt")
        ' Yields the offset, relative to the bipd's meta start, of the field that follows the
        ' matched value. fixbipd writes hlmtid there.
        hlmtdepoffset = findtagdependancy(bipdoffset, "686C6D74", bipdsizes.SelectedItem)
        hlmtid = findtagid(chosenhlmt, "hlmt")
        nulloffset = findtagdependancy(hlmtdepoffset, "FFFFFFFF", hlmtsize)
        ' FixPermutations writes this ID next to each of its class codes.
        sndid = findtagid("sound\dialog\combat\masterchief", "udlg")
        findstrings(0) = "objects\characters\masterchief\shaders\masterchief_plasma_shield_change_color_fp"
        findstrings(1) = "objects\characters\masterchief\shaders\masterchief_plasma_shield_change_color"
        findstrings(2) = "effects\objects\characters\masterchief\masterchief_shield_depletion"
        findstrings(3) = "effects\objects\characters\masterchief\shield_recharge"
        findstrings(4) = "objects\characters\masterchief\shaders\materchief_overshield_fp"
        findstrings(5) = "objects\characters\masterchief\shaders\materchief_overshield"
        findstrings(6) = "objects\characters\masterchief\shaders\active_camo"
        ' The class argument must match each path: entries 2 and 3 are effe, the others shad.
        ShaderID(0) = findtagid(findstrings(0), "shad")
        ShaderID(1) = findtagid(findstrings(1), "shad")
        ShaderID(2) = findtagid(findstrings(2), "effe")
        ShaderID(3) = findtagid(findstrings(3), "effe")
        ShaderID(4) = findtagid(findstrings(4), "shad")
        ShaderID(5) = findtagid(findstrings(5), "shad")
        ShaderID(6) = findtagid(findstrings(6), "shad")
    End Sub

    ''' <summary>
    ''' Writes hlmtid at bipdoffset + hlmtdepoffset, which is four bytes past the match. The write
    ''' is skipped when the search returned 0.
    ''' </summary>
    Private Sub fixbipd()
        Dim bw As New BinaryWriter(New FileStream(TextBox1.Text, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        ToolStripStatusLabel1.Text = "Fixing bipd reference..."
        System.Windows.Forms.Application.DoEvents()
        If hlmtdepoffset <> 0 Then
            bw.BaseStream.Position = bipdoffset + hlmtdepoffset
            bw.Write(hlmtid)
        End If
        bw.Flush()
        bw.Close()
        bw = Nothing
        hlmtid = Nothing
    End Sub

    ''' <summary>
    ''' Every write range in the four steps is disjoint (for example, permutations cover 140 to 147
    ''' and shaders start at 148), so their order does not change the bytes on disk. Each step opens
    ''' and closes its own writer.
    ''' </summary>
    Private Sub fixhlmt()
        Dim FixTo As Integer = ComboBox1.SelectedIndex
        Select Case FixTo
            Case 0
                ToolStripStatusLabel1.Text = "Fixing Permutations..."
                System.Windows.Forms.Application.DoEvents()
                FixPermutations()
                ToolStripStatusLabel1.Text = "Fixing Shaders and Effects..."
                System.Windows.Forms.Application.DoEvents()
                FixShadersAndEffects()
                ToolStripStatusLabel1.Text = "Fixing String IDs..."
                System.Windows.Forms.Application.DoEvents()
                FixStringIDs()
                ToolStripStatusLabel1.Text = "Fixing Float Values..."
                System.Windows.Forms.Application.DoEvents()
                FixFloatValues()
        End Select
    End Sub

    ''' <summary>
    ''' XORs every 4-byte little-endian word from 0x800 to the last full word and stores the result
    ''' at 0x2D0. For a file of length 0x810, it reads the words at 0x800, 0x804, 0x808 and 0x80C.
    ''' The reader and writer are separate streams on one file, which FileShare.ReadWrite allows.
    ''' </summary>
    Private Sub resign()
        Dim reader As New BinaryReader(New FileStream(TextBox1.Text, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        ToolStripStatusLabel1.Text = "Proccessing..."
        Dim writer As New BinaryWriter(New FileStream(TextBox1.Text, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        ToolStripStatusLabel1.Text = "Proccessing..."
        Dim newsig As Integer = &H0
        reader.BaseStream.Seek(&H800, System.IO.SeekOrigin.Begin)
        ' The upper bound Length - 4 keeps each ReadInt32 inside the file, and a trailing partial
        ' word is skipped.
        For i As Integer = &H800 To reader.BaseStream.Length - &H4 Step &H4
            newsig = newsig Xor reader.ReadInt32
        Next
        ToolStripStatusLabel1.Text = "Proccessing..."
        writer.BaseStream.Seek(&H2D0, System.IO.SeekOrigin.Begin)
        writer.Write(newsig)
        ' The writer is closed before the message box, so the new signature is flushed to disk
        ' first.
        reader.BaseStream.Close()
        writer.BaseStream.Close()
        reader.Close()
        writer.Close()
        MsgBox("Done, The maps sig is now: 0x" & Hex(newsig))
    End Sub
End Class
