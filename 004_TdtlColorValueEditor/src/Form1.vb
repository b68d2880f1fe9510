Imports System.IO

Public Class Form1
    Public HaloMap As H2Map.Halo2Map
    ' H2Map.LoadDepLoneIDAndReflexIntoListView fills these through the default instance.
    Public ms As Long
    Public ColorOffset As Long
    Public Curveoffset As Long
    Public ResizeOffset As Long
    Public OnlyWhite As Long

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.Filter = "H2 Map Files |*.map"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            HaloMap = New H2Map.Halo2Map
            HaloMap.MapLocation = OpenFileDialog1.FileName
            HaloMap.LoadH2Map()
            ListBox1.Items.Clear()
            HaloMap.LoadIntoListBox(ListBox1, "tdtl")
            Me.Text = "Tdtl Color Value Editor - " & HaloMap.mapName
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim lIndex As Integer = HaloMap.FindTagIndexByPath(ListBox1.Text)
        If lIndex = 0 Then Exit Sub
        ' The loader only sets the offsets it finds, so the previous tag's are cleared first.
        ms = HaloMap.H2Tag(lIndex).MetaOffset
        ColorOffset = 0 : Curveoffset = 0 : ResizeOffset = 0 : OnlyWhite = 0
        CheckBox1.Enabled = True : CheckBox2.Enabled = False : Textbox4.Enabled = True : NumericUpDown4.Enabled = True
        HaloMap.ScanDependancysLoneIDsAndReflexives(lIndex)
        HaloMap.LoadDepLoneIDAndReflexIntoListView(New ListBox, 0)
        Dim BinRead As New BinaryReader(New FileStream(HaloMap.MapLocation, FileMode.Open, FileAccess.Read, FileShare.Read))
        If Curveoffset >= 1000 Then
            BinRead.BaseStream.Position = Curveoffset
            CheckBox1.Checked = BinRead.ReadByte <> 0
        End If
        If ResizeOffset >= 1000 Then
            Textbox4.Text = CStr(ResizeOffset - ms)
            BinRead.BaseStream.Position = ResizeOffset
            NumericUpDown4.Value = BinRead.ReadByte
        End If
        If OnlyWhite >= 1000 Then
            BinRead.BaseStream.Position = OnlyWhite
            CheckBox2.Checked = BinRead.ReadByte <> 0
        End If
        BinRead.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If HaloMap.MapLoaded = False Then
            MsgBox("No Map Currently Open")
            Exit Sub
        End If
        Dim BWrite As New BinaryWriter(New FileStream(HaloMap.MapLocation, FileMode.Open, FileAccess.Write, FileShare.Write))
        If ColorOffset >= 1000 Then
            BWrite.BaseStream.Position = ColorOffset
            BWrite.Write(CByte(NumericUpDown3.Value))
            BWrite.Write(CByte(NumericUpDown2.Value))
            BWrite.Write(CByte(NumericUpDown1.Value))
            BWrite.BaseStream.Position = OnlyWhite
            BWrite.Write(CByte(IIf(CheckBox2.Checked, 1, 0)))
        End If
        If Curveoffset >= 1000 Then
            BWrite.BaseStream.Position = Curveoffset
            BWrite.Write(CByte(IIf(CheckBox1.Checked, 1, 0)))
        End If
        If ResizeOffset >= 1000 Then
            BWrite.BaseStream.Position = ResizeOffset
            BWrite.Write(CByte(NumericUpDown4.Value))
        End If
        BWrite.Close()
        MsgBox("Done.")
    End Sub
End Class
