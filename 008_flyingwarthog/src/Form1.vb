Public Class Form1

    Dim TagID() As Double
    Dim TagOffset() As Double
    Dim TagMetaSize() As Double
    Dim TagTag() As String
    REM starting byte of the tag index
    Dim RealTagOff As Long
    REM ending byte of the tag index
    Dim endtagoFf As Long
    REM tag count
    Dim tagcount As Long
    REM real tag count
    Dim realtagcount As Long
    REM mac
    Dim mac As String
    REM macmp
    Dim macmp As String
    REM elite
    Dim elite As String
    REM elitemp
    Dim elitemp As String
    REM xtemp
    Dim xtemp As String
    REM ttext xD
    Dim ttext As String
    REM tempstring
    Dim tempstring As String
    REM tagname
    Dim tagname As String
    REM mah bob
    Dim bob As String
    REM find width
    Dim find As Long
    REM temp string
    Dim temp1 As String
    REM static string 2 (stop)
    Dim stringsta As String
    REM temp string 2
    Dim temp2 As String
    REM wezy
    Dim wezy As String
    REM k
    Dim k As Long
    REM temp
    Dim temp As Long

    Private Function HexToDec(ByVal HexStr$) As Double
        HexToDec = Val("&H" & HexStr)
    End Function
    REM changes it form big to little endian
    Private Function Endian(ByVal hexttext As String) As String
        xtemp = Strings.Right("0000000" & hexttext, 8)
        ttext = ""
        For count As Long = 1 To 4
            ttext = ttext & StrReverse(Strings.Right(Strings.Left(xtemp, CInt(count * 2)), 2))
        Next

        Endian = StrReverse(ttext)
    End Function
    REM ill need those for hex to string
    Private Function sHexEncode(ByRef sData As String) As String
        Dim i As Short
        Dim sTemp As String
        Dim asd As String

        For i = 1 To Len(sData)
            sTemp = Hex(Asc(Mid(sData, i, 1)))

            If Len(sTemp) = 1 Then sTemp = "0" & sTemp
            asd = asd & sTemp
        Next i

        sHexEncode = asd

    End Function

    Private Function sHexDecode(ByRef sData As String) As String
        Dim i As Short
        Dim sTemp As String
        Dim var As String

        For i = 1 To Len(sData) Step 2
            sTemp = Chr("&H" & Mid(sData, i, 2))
            var = var & sTemp
        Next i

        sHexDecode = var

    End Function
    REM opens the map
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        REM define find widths and 0 them plz
        Dim find As Double = 0
        Ofd1.Filter = "Map files (*.map)|*.map"
        Ofd1.FilterIndex = 1
        REM opens the map
        If Ofd1.ShowDialog = Windows.Forms.DialogResult.OK Then
            List1.Items.Clear()
            List2.Items.Clear()
            ToolStripMenuItem2.Text = Strings.Right(Ofd1.FileName, Len(Ofd1.FileName) - InStrRev(Ofd1.FileName, "\"))
            REM Finds the tag count and the real tag offset to scan for vehicles later on   
            Dim reader As New System.IO.BinaryReader(New System.IO.FileStream(Ofd1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, IO.FileShare.ReadWrite))
            REM find the garbage collection data offset (get his TagIDs)
            reader.BaseStream.Seek(708, System.IO.SeekOrigin.Begin)
            Dim gcd As Object = reader.ReadInt32
            REM finds the tag offset
            Dim tagtemp As Object
            reader.BaseStream.Seek(16, System.IO.SeekOrigin.Begin)
            tagtemp = reader.ReadInt32()
            REM finds the offset of the memory address to the index + 32 
            reader.BaseStream.Seek(16, System.IO.SeekOrigin.Begin)
            Dim expos As Object = reader.ReadInt32() + 32
            REM finds the offset of the index
            reader.BaseStream.Seek(tagtemp, System.IO.SeekOrigin.Begin)
            Dim idxoff As Object = reader.ReadInt32 - expos
            REM add scenario TagID offset
            reader.BaseStream.Seek(20, System.IO.SeekOrigin.Begin)
            Dim scemem As Object = reader.ReadInt32 + tagtemp
            REM find scenario tag info start
            reader.BaseStream.Seek(tagtemp + 8, System.IO.SeekOrigin.Begin)
            Dim schinfo As Object = reader.ReadInt32 - idxoff
            REM find tag start offset of the scenario TagID
            reader.BaseStream.Seek(schinfo + 8, System.IO.SeekOrigin.Begin)
            Dim schst As Object = reader.ReadInt32 - scemem
            REM find the meta data address for the scenario
            reader.BaseStream.Seek(tagtemp + 4, System.IO.SeekOrigin.Begin)
            REM find the TagID offset of the scenario
            tagcount = reader.ReadInt32






            REM find tagstart
            RealTagOff = tagtemp + 32 + tagcount * 12
            REM find tag count, I need that for loops and stuff, yeah.
            reader.BaseStream.Seek(tagtemp + 24, System.IO.SeekOrigin.Begin)
            realtagcount = reader.ReadInt32
            REM real loop count
            REM real ending tag offset
            endtagoFf = RealTagOff + (realtagcount * 16)
            ReDim TagTag(realtagcount + 1)
            REM change tagname array
            ReDim TagID(realtagcount + 1)
            REM change tagID array
            ReDim TagOffset(realtagcount + 1)
            REM change tag offset
            ReDim TagMetaSize(realtagcount + 1)
            REM change tag metasize
            REM tag variable (I never knew what to call it)
            tempstring = ""
            REM static string offset xD
            find = 0
            stringsta = sHexDecode("00")
            Dim temp As Long
            temp = 0
            k = 0
            For x As Long = RealTagOff To endtagoFf - 1 Step 16
                tempstring = ""
                temp1 = "this is so it doesnt skip the do until"

                reader.BaseStream.Seek(x + 0, System.IO.SeekOrigin.Begin)
                Dim TagT As Object = reader.ReadInt32
                TagT = Hex(TagT)
                TagT = sHexDecode(TagT)

                REM read the type
                If TagT = "vehi" Then
                    reader.BaseStream.Seek(x + 8, System.IO.SeekOrigin.Begin)
                    Dim TagOff As Object = reader.ReadInt32 - schst
                    reader.BaseStream.Seek(x + 12, System.IO.SeekOrigin.Begin)
                    Dim TagID As Object = reader.ReadInt32

                    REM tag name is held in temp2
                    While wezy <> "yes"
                        reader.BaseStream.Seek(gcd + find, System.IO.SeekOrigin.Begin)
                        temp1 = reader.ReadChar

                        temp2 = temp2 & temp1
                        If temp1 = stringsta Then
                            If temp = k Then
                                If InStr(temp2, "objects\vehicles\warthog\warthog") <> 0 Then
                                    List2.Items.Add(temp2)

                                    List1.Items.Add(TagT)
                                    List1.Items.Add(TagOff)
                                    List1.Items.Add(TagID)
                                End If
                                wezy = "yes"
                            End If
                            temp2 = ""
                            k = k + 1
                        End If
                        find += 1

                    End While

                End If

                temp += 1
                wezy = "no"

            Next

            REM get the side seat byte
            REM flying = 21008
            REM not flying = 21414
            REM side seat = cos what else xD
            Dim warthog1DataTAG As Long = List1.Items(1) + 494
            reader.BaseStream.Seek(warthog1DataTAG, System.IO.SeekOrigin.Begin)
            Dim warthogtempvalue1 As Object = reader.ReadInt32
            If warthogtempvalue1 = 65554 Then
                REM yes, it's flying
                RadioButton1.Checked = True
            ElseIf warthogtempvalue1 = 327688 Then
                REM no, it's not flying
                RadioButton2.Checked = True
            End If

            REM 1436
            REM 0 = driver
            REM 38400 = side seat
            REM 38401 = more too?
            REM 1460 = function
            Dim warthog1DataTAG2 As Long = List1.Items(1) + 1436
            reader.BaseStream.Seek(warthog1DataTAG2, System.IO.SeekOrigin.Begin)
            Dim warthogtempvalue2 As Object = reader.ReadInt32

            Dim warthog1DataTAG3 As Long = List1.Items(1) + 1612
            reader.BaseStream.Seek(warthog1DataTAG3, System.IO.SeekOrigin.Begin)
            Dim warthogtempvalue3 As Object = reader.ReadInt32
            If warthogtempvalue3 = 294932 Then
                RadioButton3.Checked = True
            ElseIf warthogtempvalue3 = 4208 Then
                RadioButton4.Checked = True
            End If


            reader.BaseStream.Close()
            reader.Close()

            MsgBox("Map opened :)", MsgBoxStyle.OkOnly, "Opened :)")

        End If

    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim tes As New System.IO.BinaryWriter(New System.IO.FileStream(Ofd1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Write, IO.FileShare.ReadWrite))


        REM save flying/nonflying
        REM save normal/side seat

        REM flying = 21008
        REM not flying = 21414
        REM side seat = cos what else xD
        Dim warthog1DataTAG As Long = List1.Items(1) + 494
        Dim warthog1DataTAG2 As Long = List1.Items(1) + 1436
        Dim warthog1DataTAG3 As Long = List1.Items(1) + 1612

        If RadioButton1.Checked Then
            REM yes, it's flying
            Dim pus As Integer = 65554
            tes.BaseStream.Seek(warthog1DataTAG, System.IO.SeekOrigin.Begin)
            tes.Write(pus)
        End If

        If RadioButton2.Checked Then
            REM no, it's not flying
            Dim pus As Integer = 327688
            tes.BaseStream.Seek(warthog1DataTAG, System.IO.SeekOrigin.Begin)
            tes.Write(pus)
        End If

        REM side seat
        If RadioButton3.Checked Then

            Dim pus As Integer = 294928
            tes.BaseStream.Seek(warthog1DataTAG2, System.IO.SeekOrigin.Begin)
            tes.Write(pus)
            Dim pus2 As Integer = 294932
            tes.BaseStream.Seek(warthog1DataTAG3, System.IO.SeekOrigin.Begin)
            tes.Write(pus2)



        End If

        REM not the side seat
        If RadioButton4.Checked Then
            Dim pus As Integer = 294932
            tes.BaseStream.Seek(warthog1DataTAG2, System.IO.SeekOrigin.Begin)
            tes.Write(pus)
            Dim pus2 As Integer = 4208
            tes.BaseStream.Seek(warthog1DataTAG3, System.IO.SeekOrigin.Begin)
            tes.Write(pus2)
        End If

        tes.BaseStream.Close()
        tes.Close()

        If MsgBox("Map saved. Resign now?", MsgBoxStyle.YesNo, "Map saved") = MsgBoxResult.Yes Then
            resignmap(Ofd1.FileName)

        End If

    End Sub

    Private Sub resignmap(ByVal path As String)
        REM This is for a reader to read the map instance
        Dim reader As New System.IO.BinaryReader(New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read, IO.FileShare.ReadWrite))
        REM Defining the CheckSum variable
        Dim CheckSum As Integer
        Dim writer As New System.IO.BinaryWriter(New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Write, IO.FileShare.ReadWrite))
        CheckSum = 0


        REM Makes the steam reader point to the first data chunk of the map.
        reader.BaseStream.Seek(2048, System.IO.SeekOrigin.Begin)
        Dim bufferProp As Int32
        For x As Integer = 2048 To CInt(reader.BaseStream.Length - 4) Step 4
            bufferProp = reader.ReadInt32
            CheckSum = CheckSum Xor bufferProp
        Next

        REM Seeks the beginning of the Checksum data (0x000002D0)
        writer.BaseStream.Seek(720, System.IO.SeekOrigin.Begin)
        writer.Write(CheckSum)
        reader.BaseStream.Close()
        writer.BaseStream.Close()
        REM closing the file writer and reader
        reader.Close()
        writer.Close()

        REM Show that the map is resigned.
        MessageBox.Show("Done. New signature is " + Hex(CheckSum))

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
