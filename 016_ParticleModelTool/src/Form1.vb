Imports System.IO
Imports System.Runtime.InteropServices
Imports H2Map.Halo2Map

Public Class Form1
    Public Halomap As H2Map.Halo2Map
    Public FacesReflexOffset As Integer = 144
    Public VertsReflexOffset As Integer = 136
    Public MapPath As String
    Public MetaOffset As Integer
    Public MetaSize As Integer
    Public VertCount As Integer
    Public FaceCountt As Integer
    Public LastOffset As Integer
    Public OBJVertCount As Integer
    Public OBJFaceCount As Integer
    Public def As String = "Particle Model Tool"

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://files.halomods.com/search.php")
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Halo 2 Maps (.map)|*.map"

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The lists are cleared first so tags from a previously opened map do not mix with the
            ' new ones.
            Call CloseMap()

            Halomap.MapLocation = ofd.FileName
            Halomap.LoadH2Map()
            Halomap.LoadIntoListBox(ListBox1, ProgressBar1, "PRTM")
            ListBox1.Sorted = True
            MapPath = ofd.FileName
            Halomap.LoadIntoCombobox(ComboBox1, ProgressBar1, "shad")
            ComboBox1.Enabled = False

            Text = Me.def & " - " & Halomap.mapName
        Else
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim readindex As Integer
        readindex = Halomap.FindTagIndexByPath(ListBox1.Text)
        Me.MetaOffset = CInt(Halomap.H2Tag(readindex).MetaOffset)
        Me.MetaSize = CInt(Halomap.H2Tag(readindex).MetaSize)

        Dim br As New BinaryReader(New FileStream(MapPath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        ' Meta + 28 holds the tag ID of the model's shad tag. It is resolved here so the ComboBox
        ' shows the current shader.
        br.BaseStream.Position = Me.MetaOffset + 28
        Dim index As Integer = Halomap.FindTagIndexByID(br.ReadInt32, "shad")
        ComboBox1.Text = Halomap.H2Tag(index).TagPath
        br.Close()
        Call CountParticles()
        ComboBox1.Enabled = True
    End Sub
    ''' <summary>
    ''' Caches the vertex and face counts from the selected tag. Empty models are rejected based on
    ''' these counts before extraction.
    ''' </summary>
    Public Sub CountParticles()
        Dim br As New BinaryReader(New FileStream(MapPath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        br.BaseStream.Position = Me.MetaOffset + 136
        Me.VertCount = br.ReadInt32

        br.BaseStream.Position = Me.MetaOffset + 144
        Me.FaceCountt = br.ReadInt32

        br.Close()
    End Sub
    Public Sub ExtractParticles()
        If VertCount < 1 Then
            MsgBox("This Model Has No Verts.")
        ElseIf FaceCountt < 1 Then
            MsgBox("This Model Has No Faces.")
        Else
            ' Each vertex and each face index read adds one step.
            Me.ProgressBar1.Maximum = Me.VertCount + Me.FaceCountt

            Dim sfd As New SaveFileDialog
            sfd.Filter = "Wavefront OBJ Models (.obj)|*.obj"
            ' This keeps the text from the last backslash onward, and the loop below drops the
            ' backslash. For example, "a\b\spark" gives "spark".
            Dim StrnG As String = Me.ListBox1.Text.Substring(Me.ListBox1.Text.LastIndexOfAny("\"))
            Dim REStrnG As String = ""
            For x As Integer = 0 To StrnG.Length - 2
                REStrnG = REStrnG & StrnG(x + 1)
            Next
            sfd.FileName = REStrnG.TrimEnd(Chr(0))

            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim savefile As String = sfd.FileName
                ' FileMode.OpenOrCreate does not truncate. Without this delete, a longer old file
                ' would keep trailing bytes past the new content.
                If File.Exists(savefile) Then File.Delete(savefile)
                ' The form stays disabled while DoEvents runs, so no second action can start in
                ' the middle of a write.
                Me.Enabled = False
                Me.ProgressBar1.Value = 0

                '// beginning of obj creation

                Dim bw As New BinaryWriter(New FileStream(savefile, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite))
                bw.BaseStream.Position = 0

                Dim comment As String = "#Function Made By Mirolor"
                Dim bcomment(comment.Length - 1) As Byte
                For i As Integer = 0 To comment.Length - 1
                    bcomment(i) = Convert.ToByte(comment(i))
                Next : bw.Write(bcomment)


                ' These are the ASCII codes for CR, LF, space and "v".
                Dim rtrn As Byte = CByte(13)
                Dim lnbr As Byte = CByte(10)
                Dim space As Byte = CByte(32)
                Dim vow_ As Byte = CByte(118)
                bw.Write(rtrn)
                bw.Write(lnbr)


                '======================================================================================================================================\\

                Dim br As New BinaryReader(New FileStream(MapPath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
                ' At MetaOffset + 136 the meta holds the vertex count, then the vertex pointer. At
                ' + 144 it holds the face count, then the face pointer.
                br.BaseStream.Position = Me.MetaOffset + 136
                Dim tagVertCount As Integer = br.ReadInt32
                ' The stored value is a pointer. Subtracting mapMagic turns it into a position in
                ' the map file.
                Dim vertoffset As Integer = br.ReadInt32 - Halomap.mapMagic

                '======================================================================================================================================\\

                If tagVertCount < 1 Then
                    MsgBox("This Phmo Has No Verts.")
                    Exit Sub
                End If
                For x As Integer = 0 To tagVertCount - 1

                    ProgressBar1.Value += 1

                    Dim ctr1 As Integer
                    ' Vertices are 56 bytes apart. Only the first 12 bytes, three Singles for X, Y
                    ' and Z, are exported.
                    br.BaseStream.Position = vertoffset + (x * 56)
                    ctr1 = br.BaseStream.Position

                    Dim axX As String = br.ReadSingle
                    Dim axY As String = br.ReadSingle
                    Dim axz As String = br.ReadSingle

                    bw.Write(vow_) : bw.Write(space)

                    Dim FilePath As String = Application.StartupPath & "tmp.tmp"

                    ' BinaryWriter.Write(String) puts a length prefix before the text. For numbers
                    ' this short the prefix is one byte, so reading back from position 1 leaves
                    ' only the digits. This roundtrip turns the number into plain bytes for the
                    ' OBJ line.
                    Dim bw1 As New BinaryWriter(New FileStream(FilePath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite))
                    bw1.BaseStream.Position = 0
                    bw1.Write(axX)
                    bw1.Close()
                    Dim br1 As New BinaryReader(New FileStream(FilePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
                    br1.BaseStream.Position = 1
                    ' The file length minus one is the text without its one-byte prefix.
                    bw.Write(br1.ReadBytes(FileLen(FilePath) - CInt(1))) : bw.Write(space)
                    br1.Close() : File.Delete(FilePath)

                    Dim bw2 As New BinaryWriter(New FileStream(FilePath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite))
                    bw2.BaseStream.Position = 0
                    bw2.Write(axY)
                    bw2.Close()
                    Dim br2 As New BinaryReader(New FileStream(FilePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
                    br2.BaseStream.Position = 1
                    bw.Write(br2.ReadBytes(FileLen(FilePath) - CInt(1))) : bw.Write(space)
                    br2.Close() : File.Delete(FilePath)

                    Dim bw3 As New BinaryWriter(New FileStream(FilePath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite))
                    bw3.BaseStream.Position = 0
                    bw3.Write(axz)
                    bw3.Close()
                    Dim br3 As New BinaryReader(New FileStream(FilePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
                    br3.BaseStream.Position = 1
                    bw.Write(br3.ReadBytes(FileLen(FilePath) - 1))
                    br3.Close() : File.Delete(FilePath)

                    bw.Write(rtrn) : bw.Write(lnbr)

                    Application.DoEvents()
                Next

                Dim comments As String = "# Now To Extract Faces."
                Dim bcomments(comments.Length - 1) As Byte
                For i As Integer = 0 To comments.Length - 1
                    bcomments(i) = Convert.ToByte(comments(i))
                Next : bw.Write(bcomments)

                bw.Write(rtrn) : bw.Write(lnbr)

                '======================================================================================================================================\\

                br.BaseStream.Position = Me.MetaOffset + 144
                Dim facecount As Integer = br.ReadInt32
                Dim faceoffset As Integer = br.ReadInt32 - Halomap.mapMagic
                Dim faceb As Byte = CByte(102)

                For x As Integer = 0 To facecount - 1
                    bw.Write(faceb)
                    For y As Integer = 0 To 2
                        ProgressBar1.Value += 1
                        ' The face count is treated as a count of 16-bit indices, three per face.
                        ' With x stepping by 3, facecount 6 gives x = 0 and then x = 3, which read
                        ' indices 0,1,2 and 3,4,5.
                        br.BaseStream.Position = faceoffset + ((x + y) * 2)
                        ' OBJ indices start at 1 and the tag's start at 0. Each index is written
                        ' as "i/i/i", so the texture and normal slots reuse the vertex number.
                        Dim face_ As String = CStr(br.ReadInt16 + 1)
                        bw.Write(space)

                        Dim face__(face_.Length - 1) As Byte
                        For i As Integer = 0 To face_.Length - 1
                            face__(i) = Convert.ToByte(face_(i))
                        Next : bw.Write(face__)


                        Dim backslash As Byte = CByte(47)
                        bw.Write(backslash)
                        bw.Write(face__)
                        bw.Write(backslash)
                        bw.Write(face__)

                        Application.DoEvents()
                    Next

                    bw.Write(rtrn) : bw.Write(lnbr)
                    ' This plus the loop's own step moves x forward by 3 for each face.
                    x += 2
                    Application.DoEvents()
                Next

                ProgressBar1.Value = 0
                bw.Close()
                br.Close()
                Me.Enabled = True
                MsgBox("Particle Model Extracted.")

                '// end of obj creation
            End If
        End If
    End Sub
    ''' <summary>
    ''' Overwrites only X, Y and Z, the first 12 bytes of each 56-byte vertex, with values taken
    ''' from the OBJ in file order. Faces and the rest of each vertex are left as they are.
    ''' </summary>
    Public Sub InjectParticles(ByVal objpath As String)
        ProgressBar1.Maximum = OBJVertCount

        Me.Enabled = False
        Me.ProgressBar1.Value = 0

        Dim pp As String = objpath
        Dim br As New BinaryReader(New FileStream(MapPath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        br.BaseStream.Position = Me.MetaOffset + 136
        Dim tagVertCount As Integer = br.ReadInt32
        ' The count is read again from the map, so any lower count written by Button2_Click limits
        ' this loop.
        Dim vertoffset As Integer = br.ReadInt32 - Halomap.mapMagic
        br.BaseStream.Position = Me.MetaOffset + 144
        Dim facecount As Integer = br.ReadInt32
        Dim faceoffset As Integer = br.ReadInt32 - Halomap.mapMagic
        '======================================================\\
        Dim vertreader As New BinaryReader(New FileStream(objpath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        vertreader.BaseStream.Position = 0

        For x As Integer = 0 To 99999999
            ' The end of file is checked before each ReadChar, so the scan stops cleanly instead
            ' of reading past the end.
            If vertreader.BaseStream.Position = vertreader.BaseStream.Length Then Exit For
            If vertreader.ReadChar = "v" Then
                If vertreader.BaseStream.Position = vertreader.BaseStream.Length Then Exit For
                If vertreader.ReadChar = " " Then
                    ' LastOffset now points at the first character of the first X value.
                    Me.LastOffset = vertreader.BaseStream.Position
                    Exit For
                Else
                    vertreader.BaseStream.Position -= 1
                End If
            End If
        Next

        vertreader.Close()


        '=======================================================\\
        Dim br1 As New BinaryReader(New FileStream(objpath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))

        Dim bw As New BinaryWriter(New FileStream(MapPath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite))
        For x As Integer = 0 To tagVertCount - 1

            ProgressBar1.Value += 1
            bw.BaseStream.Position = vertoffset + (x * 56)

            ' Each RS call reads one number starting at LastOffset and moves LastOffset past it
            ' and one delimiter byte.
            Dim FILEBYTES As Single = RS(pp, Me.LastOffset)
            Dim FILEBYTES1 As Single = RS(pp, Me.LastOffset)
            Dim FILEBYTES2 As Single = RS(pp, Me.LastOffset)

            bw.Write(FILEBYTES)
            bw.Write(FILEBYTES1)
            bw.Write(FILEBYTES2)
            ' RS leaves LastOffset just past the CR that ends the Z value. Adding 3 skips the LF,
            ' the "v" and the space, which reach the next X. This only works for lines laid out as
            ' ExtractParticles writes them: "v X Y Z" with single spaces and CRLF endings.
            Me.LastOffset += 3

            Application.DoEvents()
        Next

        ProgressBar1.Value = 0
        bw.Close()
        br1.Close()
        br.Close()
        Me.Enabled = True
        MsgBox("Particle Model Injected.")
    End Sub

    Public Sub CountOBJParticles(ByVal objpath As String)
        Dim br As New BinaryReader(New FileStream(objpath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        br.BaseStream.Position = 0

        Me.OBJVertCount = 0
        Me.OBJFaceCount = 0

        For x As Integer = 0 To 99999999
            If br.BaseStream.Position = br.BaseStream.Length Then Exit For
            If br.ReadChar = "v" Then
                If br.ReadChar = " " Then
                    Me.OBJVertCount += 1
                Else
                    ' Backing up one byte lets the character after "v" be tested again. Lines such
                    ' as "vn" or "vt" are not counted.
                    br.BaseStream.Position -= 1
                End If
            End If
        Next

        '======================================================================================
        br.BaseStream.Position = 0
        'find face count
        For face As Integer = 0 To 99999999
            ' The face line count is multiplied by 3, which makes it a count of indices. For
            ' example, 4 "f" lines give 12.
            If br.BaseStream.Position = br.BaseStream.Length Then br.Close() : Me.OBJFaceCount = Me.OBJFaceCount * 3 : Exit For
            If br.ReadChar = "f" Then
                If br.ReadChar = " " Then
                    Me.OBJFaceCount += 1
                Else
                    br.BaseStream.Position -= 1
                End If
            End If
        Next
        '======================================================================================
    End Sub

    ''' <summary>
    ''' Collects letters, digits, "." and punctuation, which includes "-", and stops at the first
    ''' other byte, such as a space or CR. The stopping byte is consumed. The FileLen bound is only
    ''' an upper limit.
    ''' </summary>
    Public Function RS(ByVal pp As String, ByVal Offsett As Integer)
        Dim StringerData As String = ""
        Dim br As New BinaryReader(New FileStream(pp, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
        br.BaseStream.Position = Offsett
        For i As Integer = 0 To FileLen(pp)
            Dim byt As Char = br.ReadChar
            br.BaseStream.Position -= 1
            Dim bell As Byte = br.ReadByte

            If Char.IsLetterOrDigit(byt) Then
                StringerData += byt
            ElseIf bell = 46 Then
                StringerData += byt
            ElseIf Char.IsPunctuation(byt) Then
                StringerData += byt
            Else
                Exit For
            End If
        Next
        Me.LastOffset = br.BaseStream.Position
        br.Close()
        Return StringerData
    End Function

    Private Sub CountVertAmountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountVertAmountToolStripMenuItem.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        MsgBox(VertCount)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Call CountParticles()
        Call ExtractParticles()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Wavefront OBJ Models (.obj)|*.obj"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            CountOBJParticles(ofd.FileName)
            If VertCount > OBJVertCount Then
                If MsgBox("This OBJ's Vert Count has less than the PRTM Tag's Vert Count. Would you like to disable some chunks in order to even the number?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    Dim bw As New BinaryWriter(New FileStream(MapPath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite))
                    ' Lowers the tag's stored vertex count to the OBJ's, so the injection covers
                    ' only as many vertices as the OBJ provides.
                    bw.BaseStream.Position = MetaOffset + 136
                    Dim dating As Integer = OBJVertCount
                    bw.Write(dating)
                    bw.Close()
                End If
            End If
            If VertCount < OBJVertCount Then
                MsgBox("This Obj Has More Verts than the PRTM tag's Vert Count. Cannot Continue.")
                Exit Sub
            End If
            Call InjectParticles(ofd.FileName)
        End If

    End Sub
    Public Sub CloseMap()
        ListBox1.Items.Clear()
        ComboBox1.Items.Clear()
        Me.Text = def
        Halomap.MapLocation = ""
        MapPath = ""
        ComboBox1.Text = ""
        Halomap.mapName = ""
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ComboBox1.Text = "" Then Exit Sub

        Dim LB As New ListBox
        Dim index As Integer
        Call LB.Items.Clear()
        Call Halomap.LoadIntoListBox(LB, Me.ProgressBar1, "shad")
        ' This matches the ComboBox position to a tag path. It relies on LoadIntoListBox listing
        ' the shad tags in the same order LoadIntoCombobox did.
        LB.SelectedIndex = ComboBox1.SelectedIndex
        index = Halomap.FindTagIndexByPath2(LB.Text)
        ' An index of 0 is taken as lookup failure, and nothing is written.
        If index = 0 Then MsgBox("Could not Index dependency(failed).") : Exit Sub

        Dim Tagid As Integer = Halomap.H2Tag(index).TagID
        Dim bw As New BinaryWriter(New FileStream(MapPath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite))
        ' This is the same meta + 28 shader reference that ListBox1_SelectedIndexChanged reads.
        bw.BaseStream.Position = Me.MetaOffset + 28
        bw.Write(Tagid)
        bw.Close()
        MsgBox("Shader Swapped.")
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Halomap.MapLoaded = False Then Exit Sub

        Me.Enabled = False

        ' Separate read and write streams share the file, which FileShare.ReadWrite permits.
        Dim br As New BinaryReader(New FileStream(Halomap.MapLocation, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)), bw As New BinaryWriter(New FileStream(Halomap.MapLocation, FileMode.Open, FileAccess.Write, FileShare.ReadWrite))
        ' XOR of every 32-bit word from offset 2048 to the end of the file, stored at offset 720.
        ' Offset 720 lies inside the skipped first 2048 bytes, so writing the result does not
        ' change it. Run this after every other edit, because any changed byte past 2048 changes
        ' the result.
        Dim checksum As Integer = 0
        br.BaseStream.Seek(2048, SeekOrigin.Begin)

        For i As Integer = 2048 To br.BaseStream.Length - 4 Step 4
            checksum = (checksum Xor br.ReadInt32)
        Next

        bw.BaseStream.Seek(720, SeekOrigin.Begin)
        bw.Write(checksum)
        br.Close()
        bw.Close()

        Me.Enabled = True

        MsgBox("Done Resigning: " & Hex(checksum))
    End Sub

    Private Sub ResignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResignToolStripMenuItem.Click
        If Halomap.MapLoaded = False Then Exit Sub

        Me.Enabled = False

        Dim br As New BinaryReader(New FileStream(Halomap.MapLocation, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)), bw As New BinaryWriter(New FileStream(Halomap.MapLocation, FileMode.Open, FileAccess.Write, FileShare.ReadWrite))
        Dim checksum As Integer = 0
        br.BaseStream.Seek(2048, SeekOrigin.Begin)

        For i As Integer = 2048 To br.BaseStream.Length - 4 Step 4
            checksum = (checksum Xor br.ReadInt32)
        Next

        bw.BaseStream.Seek(720, SeekOrigin.Begin)
        bw.Write(checksum)
        br.Close()
        bw.Close()

        Me.Enabled = True

        MsgBox("Done Resigning: " & Hex(checksum))
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Form2.Show()
    End Sub
End Class
