' Reads the AI squad block of the map file chosen in OpenFileDialog1, starting at the given
' offset, into the AIData arrays, then rebuilds scnrpanel as an editable grid of those values. It
' first builds a weapon-name table, then reads each squad's name, character index, weapon index
' and list of locations, following file pointers made by subtracting map.SecondaryMagic. Only
' after the file is closed are the controls created: a header row per squad, then one row per
' location with X, Y, Z, R text boxes and a Save button wired to SaveAI. ClearScnrPanel disposes
' the previous grid before each rebuild.
Imports System.IO
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
    Private Sub ScenarioAIData(ByVal offset, ByVal xsize)
        Dim newbinary As BinaryReader
        Dim stream As New FileStream(OpenFileDialog1.FileName, FileMode.Open)
        newbinary = New BinaryReader(stream)
        Try
        ' The count at offset+&H98 is followed by two skipped bytes and then a pointer; the same
        ' count, skip, pointer layout is read again at offset+&H160 for the squads.
        newbinary.BaseStream.Seek(offset + &H98, SeekOrigin.Begin)
        Dim i, row As Object
        ' A count of 0 makes the ReDim below give an empty array, and the loop is skipped.
        Dim namecount As Object = newbinary.ReadInt16
        newbinary.ReadInt16()
        ' Subtracting SecondaryMagic turns the stored pointer into a position in this file.
        AIData.WeapReflex = newbinary.ReadInt32 - map.SecondaryMagic
        ReDim AIData.weapnames(namecount - 1)
        For i = 0 To namecount - 1
            ' Weapon entries are 40 bytes apart with the ID at +4, so entry 2 is read at
            ' WeapReflex+84.
            newbinary.BaseStream.Seek(AIData.WeapReflex + (i * 40) + 4, SeekOrigin.Begin)
            Dim type1 As Object = FindByID(newbinary.ReadInt32)
            ' FindByID returning -1 means no tag matches the ID, so the entry gets a placeholder
            ' name.
            If type1 <> -1 Then
                ' Keeps only the text after the last backslash: for "a\b\gun" LastIndexOf gives 3,
                ' so Mid starts at 5 for 7-3-1=3 characters, giving "gun"; with no backslash the
                ' whole name is kept.
                AIData.weapnames(i) = Mid(my.Name(type1), my.Name(type1).LastIndexOf("\") + 2, Len(my.Name(type1)) - my.Name(type1).LastIndexOf("\") - 1)
            Else
                AIData.weapnames(i) = "Nulled Out"
            End If
        Next
        Dim LocChunk As Object
        newbinary.BaseStream.Seek(offset + &H160, SeekOrigin.Begin)
        LocChunk = newbinary.ReadInt16
        newbinary.ReadInt16()
        ' With no squads the panel is cleared, so no earlier rows stay visible.
        If LocChunk = 0 Then
            ClearScnrPanel()
            Exit Sub
        End If
        ' Only read once the count is known to be non-zero.
        AIData.AIIndexOffset = newbinary.ReadInt32 - map.SecondaryMagic
        Dim j As Object
        ' The old grid must be removed before new controls are added at the same positions.
        ClearScnrPanel()
        ReDim AIData.AILoc(LocChunk - 1)
        ReDim AIData.AIRef(LocChunk - 1)
        ReDim AIData.scriptlabel(LocChunk - 1)
        ReDim AIData.Xlabel(LocChunk - 1)
        ReDim AIData.Ylabel(LocChunk - 1)
        ReDim AIData.Zlabel(LocChunk - 1)
        ReDim AIData.Rlabel(LocChunk - 1)
        ReDim AIData.Savebutton(LocChunk - 1)
        ReDim AIData.Clonebutton(LocChunk - 1)
        ReDim AIData.namelabel(LocChunk - 1)
        ReDim AIData.charlabel(LocChunk - 1)
        ReDim AIData.weaplabel(LocChunk - 1)


        ReDim AIData.AIChar(LocChunk - 1)
        ReDim AIData.AIWeap(LocChunk - 1)
        ReDim AIData.AIRef(LocChunk - 1)
        ReDim AIData.AILoc(LocChunk - 1)
        ReDim AIData.LocCount(LocChunk - 1)
        ReDim AIData.LocReflex(LocChunk - 1)
        ReDim AIData.Names(LocChunk - 1)
        ReDim AIData.Script(LocChunk - 1)
        row = 0
        For i = 0 To LocChunk - 1

            ' Squad records are 116 bytes apart, so squad 3 starts at AIIndexOffset+348; the name
            ' is the first 32 characters.
            newbinary.BaseStream.Seek(AIData.AIIndexOffset + (i * 116), SeekOrigin.Begin)
            AIData.Names(i) = newbinary.ReadChars(32)

            newbinary.BaseStream.Seek(AIData.AIIndexOffset + (i * 116) + 54, SeekOrigin.Begin)
            AIData.AIChar(i) = newbinary.ReadInt16

            newbinary.BaseStream.Seek(AIData.AIIndexOffset + (i * 116) + 60, SeekOrigin.Begin)
            AIData.AIWeap(i) = newbinary.ReadInt16

            newbinary.BaseStream.Seek(AIData.AIIndexOffset + (i * 116) + 72, SeekOrigin.Begin)
            ' The location count at +72 is followed by two skipped bytes and the location pointer
            ' at +76, read next.
            AIData.LocCount(i) = newbinary.ReadInt16

            newbinary.ReadInt16()

            AIData.LocReflex(i) = (newbinary.ReadInt32 - map.SecondaryMagic)
            ' Each squad gets its own jagged arrays sized to its location count, so squads may
            ' differ in length.
            Dim x1((AIData.LocCount(i) - 1))() As Single
            AIData.AILoc(i) = x1
            Dim s((AIData.LocCount(i) - 1)) As String
            AIData.AIRef(i) = s
            For j = 0 To AIData.LocCount(i) - 1
                Dim x((3)) As Single
                AIData.AILoc(i)(j) = x
                ' Location records are 100 bytes apart: a 16-bit reference, two skipped bytes, X,
                ' Y, Z, one skipped Single, then the value shown in the R column.
                newbinary.BaseStream.Seek(AIData.LocReflex(i) + (j * 100), SeekOrigin.Begin)
                Dim dood As Object = newbinary.ReadInt16

                ' The sign is dropped before the lookup, so a stored -5 reads item.itemname(5).
                If dood < 0 Then dood = dood * -1
                AIData.AIRef(i)(j) = item.itemname(dood)
                newbinary.ReadInt16()
                AIData.AILoc(i)(j)(0) = newbinary.ReadSingle
                AIData.AILoc(i)(j)(1) = newbinary.ReadSingle
                AIData.AILoc(i)(j)(2) = newbinary.ReadSingle
                newbinary.ReadSingle()
                AIData.AILoc(i)(j)(3) = newbinary.ReadSingle

            Next
        Next
        ' The file is closed once all data is in memory; the Finally block closes it again on
        ' every exit path, including the empty-squad exit.
        newbinary.Close()
        stream.Close()

        ' Rows are 22 pixels apart from y=10. A squad's header controls share a row with its first
        ' location, and row advances once per location. For example, a squad with two locations
        ' uses rows 0 and 1, so the next header sits at y=54.
        For i = 0 To LocChunk - 1
            Dim z((AIData.LocCount(i) - 1)) As Label
            AIData.scriptlabel(i) = z
            Dim z2((AIData.LocCount(i) - 1)) As TextBox
            AIData.Xlabel(i) = z2
            Dim zy((AIData.LocCount(i) - 1)) As TextBox
            AIData.Ylabel(i) = zy
            Dim zz((AIData.LocCount(i) - 1)) As TextBox
            AIData.Zlabel(i) = zz
            Dim zr((AIData.LocCount(i) - 1)) As TextBox
            AIData.Rlabel(i) = zr
            Dim z3((AIData.LocCount(i) - 1)) As Button
            AIData.Savebutton(i) = z3

            AIData.namelabel(i) = New Label
            AIData.namelabel(i).Text = Trim(AIData.Names(i))
            AIData.namelabel(i).Size = New Size(120, 20) ' Use your own size
            AIData.namelabel(i).Location = New Point(10, 10 + (row * 22))
            scnrpanel.Controls.Add(AIData.namelabel(i))

            AIData.charlabel(i) = New TextBox
            ' Str puts a leading space before non-negative numbers, and Trim removes it.
            AIData.charlabel(i).Text = Trim(Str(AIData.AIChar(i)))
            AIData.charlabel(i).Size = New Size(20, 20) ' Use your own size
            AIData.charlabel(i).Location = New Point(142, 10 + (row * 22))
            AIData.charlabel(i).BorderStyle = BorderStyle.FixedSingle
            scnrpanel.Controls.Add(AIData.charlabel(i))

            AIData.weaplabel(i) = New ComboBox
            AIData.weaplabel(i).Size = New Size(120, 20) ' Use your own size
            AIData.weaplabel(i).Location = New Point(164, 10 + (row * 22))
            Dim k
            ' Every combo box gets the full weapon list in file order, so SelectedIndex AIWeap(i)
            ' picks the matching weapnames entry.
            For k = 0 To UBound(AIData.weapnames)
                AIData.weaplabel(i).Items.Add(AIData.weapnames(k))
            Next
            AIData.weaplabel(i).SelectedIndex = AIData.AIWeap(i)

            scnrpanel.Controls.Add(AIData.weaplabel(i))

            AIData.Clonebutton(i) = New Button
            AIData.Clonebutton(i).Text = "Clone"
            AIData.Clonebutton(i).Size = New Size(60, 22) ' Use your own size
            AIData.Clonebutton(i).Location = New Point(286, 10 + (row * 22))
            AIData.Clonebutton(i).FlatStyle = FlatStyle.Flat
            scnrpanel.Controls.Add(AIData.Clonebutton(i))

            For j = 0 To AIData.LocCount(i) - 1
                AIData.scriptlabel(i)(j) = New Label
                AIData.scriptlabel(i)(j).TextAlign = ContentAlignment.MiddleCenter
                AIData.scriptlabel(i)(j).Text = AIData.AIRef(i)(j)
                AIData.scriptlabel(i)(j).Size = New Size(120, 20) ' Use your own size
                AIData.scriptlabel(i)(j).Location = New Point(348, 10 + (row * 22))
                scnrpanel.Controls.Add(AIData.scriptlabel(i)(j))

                AIData.Xlabel(i)(j) = New TextBox
                ' The Single is converted to text implicitly, so the box shows its default string
                ' form.
                AIData.Xlabel(i)(j).Text = AIData.AILoc(i)(j)(0)
                AIData.Xlabel(i)(j).Size = New Size(90, 20) ' Use your own size
                AIData.Xlabel(i)(j).Location = New Point(470, 10 + (row * 22))
                AIData.Xlabel(i)(j).BorderStyle = BorderStyle.FixedSingle

                scnrpanel.Controls.Add(AIData.Xlabel(i)(j))

                AIData.Ylabel(i)(j) = New TextBox
                AIData.Ylabel(i)(j).Text = AIData.AILoc(i)(j)(1)
                AIData.Ylabel(i)(j).Size = New Size(90, 20) ' Use your own size
                AIData.Ylabel(i)(j).Location = New Point(562, 10 + (row * 22))
                AIData.Ylabel(i)(j).BorderStyle = BorderStyle.FixedSingle
                scnrpanel.Controls.Add(AIData.Ylabel(i)(j))

                AIData.Zlabel(i)(j) = New TextBox
                AIData.Zlabel(i)(j).Text = AIData.AILoc(i)(j)(2)
                AIData.Zlabel(i)(j).Size = New Size(90, 20) ' Use your own size
                AIData.Zlabel(i)(j).Location = New Point(654, 10 + (row * 22))
                AIData.Zlabel(i)(j).BorderStyle = BorderStyle.FixedSingle
                scnrpanel.Controls.Add(AIData.Zlabel(i)(j))

                AIData.Rlabel(i)(j) = New TextBox
                AIData.Rlabel(i)(j).Text = AIData.AILoc(i)(j)(3)
                AIData.Rlabel(i)(j).Size = New Size(90, 20) ' Use your own size
                AIData.Rlabel(i)(j).Location = New Point(746, 10 + (row * 22))
                AIData.Rlabel(i)(j).BorderStyle = BorderStyle.FixedSingle
                scnrpanel.Controls.Add(AIData.Rlabel(i)(j))

                AIData.Savebutton(i)(j) = New Button
                AIData.Savebutton(i)(j).Text = "Save"
                AIData.Savebutton(i)(j).Size = New Size(90, 20) ' Use your own size
                AIData.Savebutton(i)(j).Location = New Point(838, 10 + (row * 22))
                AIData.Savebutton(i)(j).FlatStyle = FlatStyle.Flat
                scnrpanel.Controls.Add(AIData.Savebutton(i)(j))

                ' All Save buttons share the one SaveAI handler.
                AddHandler AIData.Savebutton(i)(j).Click, AddressOf SaveAI
                row = row + 1
            Next
            ' Lets the form repaint and respond between squads while a large grid is built.
            Application.DoEvents()
        Next

        Finally
            newbinary.Close()
            stream.Close()
        End Try
    End Sub

    Private Sub ClearScnrPanel()
        ' Disposing a control removes it from scnrpanel.Controls, so the loop walks backwards to
        ' keep the remaining indices valid.
        For idx As Integer = scnrpanel.Controls.Count - 1 To 0 Step -1
            scnrpanel.Controls(idx).Dispose()
        Next
        ' Empties the collection of anything not removed by the disposals.
        scnrpanel.Controls.Clear()
    End Sub
End Class
