' Opens a map file through HaloMap, lists the tags of one class chosen by the radio buttons, and
' writes fixed 32-bit values at set offsets inside the selected tag's meta directly in the file on
' disk. The radio buttons pick both the tag class shown in ListBox1 and which offsets Save writes,
' and Save finds its tag by the list's selected text. HaloMap.MapLoaded gates Save and resign.
' Resign XORs every 32-bit word from byte 2048 onward and stores the result at byte 720, so it
' covers any edits made before it runs.
Imports System.IO

Public Class Form1
    Public HaloMap As H2Map.Halo2Map
    ''' <summary>
    ''' Val parses the "&amp;H" prefix as hexadecimal, so "1F" gives 31 and "00000000" gives 0.
    ''' </summary>
    Public Function HexToDec(ByVal HexString As String) As Integer

        HexToDec = Val("&H" & HexString)

    End Function
    Private Sub OpenMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMapToolStripMenuItem.Click
        SelviFen.Filter = "H2 Map Files |*.map"
        ' Clears the previous map's state first, so a cancelled dialog leaves no map marked as
        ' loaded.
        If HaloMap.MapLoaded = True Then
            SelviFen.FileName = ""
            HaloMap.MapLocation = ""
            ListBox1.Items.Clear()
            HaloMap.mapName = ""
            HaloMap.MapLoaded = False

        End If
        If SelviFen.ShowDialog = Windows.Forms.DialogResult.OK Then
            HaloMap.MapLocation = SelviFen.FileName
            HaloMap.LoadH2Map()
            HaloMap.MapLoaded = True
            RadioButton1.Checked = True
            ' Lists the "ligh" class to match RadioButton1, the option that was just checked.
            HaloMap.LoadIntoListBox(ListBox1, "ligh")

            ListBox1.Sorted = True
            Me.Text = "RealTime Shadow Tool" & " - " & HaloMap.mapName
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim lIndex As Integer
        ' An index of 0 is treated as "no tag found" here and in Save.
        lIndex = HaloMap.FindTagIndexByPath(ListBox1.Text)
        If lIndex = 0 Then Exit Sub

    End Sub

    Private Sub CloseMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseMapToolStripMenuItem.Click
        If HaloMap.MapLoaded = True Then
            SelviFen.FileName = ""
            HaloMap.MapLocation = ""
            ListBox1.Items.Clear()
            HaloMap.mapName = ""
            Me.Text = "RealTime Shadow Tool"
            HaloMap.MapLoaded = False
        Else
            MsgBox("No Map is Currently Open.")
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Save()
    End Sub
    Private Sub SaveChangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChangesToolStripMenuItem.Click
        Save()
    End Sub
    ''' <summary>
    ''' Each checked option writes its own offsets relative to the tag's MetaOffset, so ListBox1
    ''' must hold tags of the class that option loaded. BinaryWriter writes each Integer as 4
    ''' little-endian bytes.
    ''' </summary>
    Sub Save()
        Dim LightVal As Integer = HexToDec("3910")
        Dim FlashLightVal As Integer = HexToDec("00000000")
        Dim XXXX As Integer = HexToDec("00000000")
        Dim lIndex As Integer


        If HaloMap.MapLoaded = False Then
            MsgBox("No Map Currently Open")
            Exit Sub
        End If

        lIndex = HaloMap.FindTagIndexByPath(ListBox1.Text)
        ' Stops before the file is opened when the selected text matches no tag.
        If lIndex = 0 Then Exit Sub

        ' Opens the file for writing without truncating it, so only the bytes at the positions set
        ' below change.
        Dim BWrite As New BinaryWriter(New FileStream(HaloMap.MapLocation, FileMode.Open, FileAccess.Write, FileShare.Write))

        If RadioButton1.Checked = True Then
            BWrite.BaseStream.Position = HaloMap.H2Tag(lIndex).MetaOffset
            BWrite.Write(LightVal)
        End If
        If RadioButton2.Checked = True Then
            ' Writes the same value at two offsets in the tag's meta, 948 and 972 bytes past its
            ' start.
            BWrite.BaseStream.Position = HaloMap.H2Tag(lIndex).MetaOffset + 948
            BWrite.Write(FlashLightVal)
            BWrite.BaseStream.Position = HaloMap.H2Tag(lIndex).MetaOffset + 972
            BWrite.Write(FlashLightVal)
        End If
        If RadioButton3.Checked = True Then
            BWrite.BaseStream.Position = HaloMap.H2Tag(lIndex).MetaOffset + 1124
            BWrite.Write(XXXX)
            BWrite.BaseStream.Position = HaloMap.H2Tag(lIndex).MetaOffset + 1148
            BWrite.Write(XXXX)
        End If
        BWrite.Close()
        MsgBox("Done.")
    End Sub
    ''' <summary>
    ''' Computes and writes the same checksum as ResignMapToolStripMenuItem1_Click.
    ''' </summary>
    Private Sub ResignMapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If HaloMap.MapLoaded = False Then
            MsgBox("Please Open a Map")
            Exit Sub
        End If
        Dim BReader As New BinaryReader(New FileStream(HaloMap.MapLocation, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
        Dim BWrite As New BinaryWriter(New FileStream(HaloMap.MapLocation, FileMode.Open, FileAccess.Write, FileShare.ReadWrite))
        Dim temp As Integer
        temp = 0
        BReader.BaseStream.Seek(2048, SeekOrigin.Begin)
        Dim i As Integer
        For i = 2048 To (BReader.BaseStream.Length - 4) Step 4
            temp = temp Xor BReader.ReadInt32

        Next
        BWrite.BaseStream.Seek(720, SeekOrigin.Begin)
        BWrite.Write(temp)
        BReader.BaseStream.Close()
        BWrite.BaseStream.Close()
        BReader.Close()
        BWrite.Close()
        MsgBox("Done: " & Hex(temp))

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox1.Image = My.Resources.SelviFen
        RichTextBox1.Enabled = False
        RadioButton1.Checked = True

    End Sub

    ''' <summary>
    ''' Reader and writer use separate streams on the same file, and each allows the other through
    ''' FileShare.ReadWrite.
    ''' </summary>
    Private Sub ResignMapToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResignMapToolStripMenuItem1.Click

        If HaloMap.MapLoaded = False Then
            MsgBox("Please Open a Map")
            Exit Sub
        End If
        Dim BReader As New BinaryReader(New FileStream(HaloMap.MapLocation, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
        Dim BWrite As New BinaryWriter(New FileStream(HaloMap.MapLocation, FileMode.Open, FileAccess.Write, FileShare.ReadWrite))
        Dim temp As Integer
        temp = 0
        BReader.BaseStream.Seek(2048, SeekOrigin.Begin)
        Dim i As Integer
        ' Reads whole 4-byte words from 2048 to the end. For a 2056-byte file, i takes 2048 and
        ' 2052, so two words are XORed. Trailing bytes that do not fill a word are skipped, and a
        ' file shorter than 2052 bytes leaves temp at 0.
        For i = 2048 To (BReader.BaseStream.Length - 4) Step 4
            temp = temp Xor BReader.ReadInt32

        Next
        ' Writes the XOR result as 4 bytes at offset 720. That offset lies before 2048, so the
        ' stored value is not part of its own input.
        BWrite.BaseStream.Seek(720, SeekOrigin.Begin)
        BWrite.Write(temp)
        BReader.BaseStream.Close()
        BWrite.BaseStream.Close()
        BReader.Close()
        BWrite.Close()
        MsgBox("Done: " & Hex(temp))
    End Sub

    ''' <summary>
    ''' Each option reloads ListBox1 with its tag class and relabels Button1, which keeps the list
    ''' in step with the offsets Save will write.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        RadioButton2.Checked = True
        If RadioButton2.Checked = True Then
            Button1.Text = "Enable BIPD flashlight"
            ListBox1.Items.Clear()
            HaloMap.LoadIntoListBox(ListBox1, "bipd")
        End If
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        RadioButton3.Checked = True
        If RadioButton3.Checked = True Then
            Button1.Text = "Enable Vehicle Flashlight(Warthog Only)"
            ListBox1.Items.Clear()
            ' Loads the "vehi" class, matching the offsets 1124 and 1148 that Save writes for
            ' RadioButton3.
            HaloMap.LoadIntoListBox(ListBox1, "vehi")
        End If
    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        RadioButton1.Checked = True
        If RadioButton1.Checked = True Then
            Button1.Text = "Make It have RealTime Shadow Rendering!"

            ListBox1.Items.Clear()
            ' Loads the "ligh" class, whose tags Save patches at MetaOffset itself.
            HaloMap.LoadIntoListBox(ListBox1, "ligh")


        End If
    End Sub
End Class
