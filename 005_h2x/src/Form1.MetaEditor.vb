' Builds an editing form for the selected tag from a text layout file. Most lines of the file at
' path give a nesting layer, a field type, an offset and a width, and Plugin turns them into tab
' pages of labels, text boxes, combo boxes and check boxes, filled with values read from the file
' chosen in OpenFileDialog1. A first pass parses every line into the shared arrays Layer,
' PluginData.Type, PluginData.Location, ChunkSize, OtherStuff, OtherOtherStuff and OtherCrap, all
' indexed by line. A second pass walks those lines with GoTo labels: each Reflexive line is
' resolved layer by layer to the address of its selected entry, and plain fields are read relative
' to the reflexive resolved last. Each control added gets a record in PluginData.Controls and a
' count in Tabs.ControlCount for its tab, while ReflexiveFits checks a count and base offset
' against the file length before entries are read.
Imports System.IO
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Plugin(ByVal path)

        ' OpenOrCreate means a missing layout file is created empty, and the length check below
        ' then exits without building anything.
        Dim MainStream As New FileStream(CStr(path), FileMode.OpenOrCreate)
        Dim SecondaryStream As FileStream = Nothing
        Try
        SecondaryStream = New FileStream(OpenFileDialog1.FileName, FileMode.Open)

        ' Exit Sub inside the Try still runs Finally, so both streams are closed and the panel and
        ' tree are re-enabled.
        If MainStream.Length < 1 Then
            Exit Sub
        End If

        pluginpanel.Controls.Clear()
        ' Pumps pending window messages so the cleared panel repaints before the long build
        ' starts.
        Application.DoEvents()
        ' The tree and panel stay disabled while building, because the DoEvents calls throughout
        ' would otherwise let clicks reach them halfway through.
        TreeView1.Enabled = False
        pluginpanel.Enabled = False

        ' These are declared without a type, so they are Object and all arithmetic and comparisons
        ' on them are late bound; text taken from the layout is converted to a number when added
        ' to one.
        Dim i, xx, v, c, count, oldi, oldc, p, y, newy, z
        Dim m, cur, x, q, a, zz, zzz, size, oldcount
        Dim sdfsdfsdfsadsfs, garbagegarbage, garbage, xc, shutup, blarp, bag, izzy
        Dim number, in_byte_offset, in_byte_bit, value, hex_byte, hex_nibble, bin_nibble, bassi
        Dim chopper, TagIDValue, indexvalue, blarpp, boogabooga, l
        Dim noosdf As StreamReader
        Dim blaaa As String
        Dim b As System.IO.BinaryReader

        ' xx counts the tab pages created so far, and every control goes into TabXXX(xx - 1), the
        ' newest page, starting with "Main" at index 0.
        xx = 0

        TabXXX(xx) = New TabPage()
        TabXXX(xx).Text = "Main"
        TabXXX(xx).BackColor = Color.White
        TabXXX(xx).AutoScroll = True
        TabXXX(xx).BorderStyle = BorderStyle.FixedSingle
        pluginpanel.TabPages.Add(TabXXX(xx))
        xx = xx + 1

        Application.DoEvents()

        noosdf = New StreamReader(MainStream)
        b = New System.IO.BinaryReader(SecondaryStream)

        ' ReDim without Preserve zeroes the per-tab control counts for this build.
        ReDim Tabs.ControlCount(100000)
        count = 0
        zzz = 0
        newy = 0

        ' Stops at the first blank line or at the end of the file, so any lines after a blank line
        ' are ignored.
        Do

            blaaa = Trim(noosdf.ReadLine())

            If blaaa = "" Then Exit Do

            ' Splits "layer.Type-Location-ChunkSize[-OtherStuff[-OtherOtherStuff[-OtherCrap]]]".
            ' For "1.Int32-8-60", dot is 2, Layer is 1, frak is "Int32-8-60", Type is "Int32",
            ' then "8-60" splits into Location "8" and ChunkSize "60", and with no further dash
            ' the optional fields are left unset.
            Dim dot As Integer = blaaa.IndexOf(".") + 1
            Layer(count) = Val(Mid(blaaa, 1, dot - 1))
            Dim frak As String = Mid(blaaa, dot + 1, Len(blaaa) - dot)
            Dim dash As Integer = frak.IndexOf("-") + 1
            PluginData.Type(count) = Mid(frak, 1, dash - 1)
            PluginData.Location(count) = Mid(frak, dash + 1, Len(frak) - dash)
            dash = PluginData.Location(count).IndexOf("-") + 1
            ' The text after Location's dash first lands in ChunkSize and is peeled again below,
            ' one optional field per extra dash.
            ChunkSize(count) = Mid(PluginData.Location(count), dash + 1, Len(PluginData.Location(count)) - dash)
            PluginData.Location(count) = Mid(PluginData.Location(count), 1, dash - 1)
            dash = ChunkSize(count).IndexOf("-") + 1
            If dash > 0 Then
                OtherStuff(count) = Mid(ChunkSize(count), dash + 1, Len(ChunkSize(count)) - dash)
                ChunkSize(count) = Mid(ChunkSize(count), 1, dash - 1)
                dash = OtherStuff(count).IndexOf("-") + 1
                If dash > 0 Then
                    OtherOtherStuff(count) = Mid(OtherStuff(count), dash + 1, Len(OtherStuff(count)) - dash)
                    OtherStuff(count) = Mid(OtherStuff(count), 1, dash - 1)
                    dash = OtherOtherStuff(count).IndexOf("-") + 1
                    If dash > 0 Then
                        OtherCrap(count) = Mid(OtherOtherStuff(count), dash + 1, Len(OtherOtherStuff(count)) - dash)
                        OtherOtherStuff(count) = Mid(OtherOtherStuff(count), 1, dash - 1)
                    End If
                End If

            End If

            count = count + 1

        Loop

        c = 0
        i = 1 ' layer to be reflexived
        v = 0 ' location queue
        y = 0
        oldi = 0
        oldc = 0

        zz = count - 1

        PluginData.Controls.Count = 0
        PluginData.Controls.ReflexCount = 0

        ' Entry 0 holds the tag's own base, so fields that come before any reflexive (v = 0) are
        ' read relative to the tag.
        Reflexives.ReflexiveOffset(0) = my.Offset(map.SelectedTag)

        ' p is the x position of the next control in the current row, and zzz is the row number,
        ' turned into y = 10 + zzz * 22.
        p = 10
        z = 100

again:
        ' Resolves a Reflexive line: starting from the tag base m, it finds the ancestor reflexive
        ' for each layer from 1 up to Layer(y) and follows its selected entry down to the target.
        If PluginData.Type(y) = "Reflexive" Then

            m = my.Offset(map.SelectedTag)
            cur = 1

            x = 0

foobars:
            ' Scans backward from y for the nearest Reflexive at layer cur; x = 0 tests y itself,
            ' which is how the target is found once cur reaches Layer(y).
            If y >= 0 And x <= y Then
                If Layer(y - x) = cur And PluginData.Type(y - x) = "Reflexive" Then
                    i = Layer(y - x)
                    Reflexives.RefLoc(i) = y - x
                    ' An unset selection is treated as entry 0.
                    If Reflexives.ReflexPosition(y - x) = Nothing Then Reflexives.ReflexPosition(y - x) = 0
                    v = y - x
                    ' At m + Location sit an Int32 entry count followed by an Int32 pointer.
                    SecondaryStream.Seek(m + PluginData.Location(y - x), SeekOrigin.Begin)
                    Reflexives.ReflexiveCount(y - x) = b.ReadInt32()
                    If Reflexives.ReflexiveCount(y - x) <> 0 Then
                        ' The pointer is read only to validate it, then the stream steps back 4
                        ' bytes so the same pointer is read again below.
                        Dim reflexBase As Long = CLng(b.ReadInt32()) - CLng(map.SecondaryMagic)
                        SecondaryStream.Seek(-4, SeekOrigin.Current)
                        ' A count or pointer that would place the entries outside the file is
                        ' treated as an empty reflexive.
                        If Not ReflexiveFits(Reflexives.ReflexiveCount(y - x), reflexBase, CLng(Val(ChunkSize(y - x))), SecondaryStream.Length) Then
                            Reflexives.ReflexiveCount(y - x) = 0
                        End If
                    End If

                    ' With no entries, nothing inside this reflexive can be shown. The code marks
                    ' it with a label and moves on to the next Reflexive whose layer is the same
                    ' or shallower, which skips all of its children.
                    If Reflexives.ReflexiveCount(y - x) = 0 Then

                        q = 1
boogerbump:
                        If PluginData.Type(y - x + q) = "Reflexive" And Layer(y - x + q) <= Layer(y - x) Then
                            Dim NulledOutLabelAH As New Label
                            NulledOutLabelAH.Text = "Nulled Out Reflexive"
                            NulledOutLabelAH.BorderStyle = BorderStyle.FixedSingle
                            NulledOutLabelAH.BackColor = Color.Salmon
                            NulledOutLabelAH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                            NulledOutLabelAH.Size = New Size(120, 20)
                            NulledOutLabelAH.Location = New Point(p, 10 + (zzz * 22))
                            TabXXX(xx - 1).Controls.Add(NulledOutLabelAH)
                            p = p + 122
                            PluginData.Controls.Type(PluginData.Controls.Count) = "Label"
                            PluginData.Controls.Count = PluginData.Controls.Count + 1
                            Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1

                            ' Jumps to the chosen reflexive, then backs up over the non-reflexive
                            ' lines just before it that share its layer or are Spacer, Tab or "*"
                            ' lines, so they are still drawn.
                            y = y - x + q
                            a = 1
cjdskfs:
                            If PluginData.Type(y - a) <> "Reflexive" And (Layer(y - a) = Layer(y) Or PluginData.Type(y - a) = "Spacer" Or PluginData.Type(y - a) = "Tab" Or PluginData.Type(y - a) = "*") Then
                                a = a + 1
                                If (y - a) >= 0 Then
                                    GoTo cjdskfs
                                End If
                            End If

                            y = y - a + 1

                            GoTo again

                        ElseIf y - x + q = count Then

                            Dim NulledOutLabelAH As New Label
                            NulledOutLabelAH.Text = "Nulled Out Reflexive"
                            NulledOutLabelAH.BorderStyle = BorderStyle.FixedSingle
                            NulledOutLabelAH.BackColor = Color.Salmon
                            NulledOutLabelAH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                            NulledOutLabelAH.Size = New Size(120, 20)
                            NulledOutLabelAH.Location = New Point(p, 10 + (zzz * 22))
                            TabXXX(xx - 1).Controls.Add(NulledOutLabelAH)
                            p = p + 122
                            PluginData.Controls.Type(PluginData.Controls.Count) = "Label"
                            PluginData.Controls.Count = PluginData.Controls.Count + 1
                            Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1
                            GoTo cleanup

                        End If

                        q = q + 1
                        GoTo boogerbump

                    End If
                    ' Address of the selected entry is pointer - SecondaryMagic + ChunkSize *
                    ' ReflexPosition; with 5000 after subtracting the magic, ChunkSize 60 and
                    ' position 2, it is 5120.
                    Reflexives.ReflexiveOffset(y - x) = b.ReadInt32 - map.SecondaryMagic
                    Reflexives.ReflexiveOffset(y - x) = Reflexives.ReflexiveOffset(y - x) + (ChunkSize(y - x) * Reflexives.ReflexPosition(y - x))
                    ' MainReflexiveOffset keeps the address computed while entry 0 was selected.
                    ' The entry names below add ChunkSize per entry to it.
                    If Reflexives.ReflexPosition(y - x) = 0 Then Reflexives.MainReflexiveOffset(y - x) = Reflexives.ReflexiveOffset(y - x)
                    ' When cur reaches the target's layer, the target is resolved and y moves to
                    ' its first child line.
                    If cur = Layer(y) Then
                        y = y + 1
                        GoTo jfdksf
                    End If


                    ' Descends one layer: the next ancestor is looked up inside this entry, and x
                    ' = -1 restarts the backward scan at y after the increment below.
                    m = Reflexives.ReflexiveOffset(y - x)
                    x = -1
                    cur = cur + 1

                End If

                x = x + 1
                GoTo foobars

            End If


jfdksf:


            Dim ComboBox1 As New ComboBox()

            ' The selector's width comes from OtherStuff of the reflexive line, and 60 is used
            ' when it is empty (Nothing and "" compare equal here).
            size = 60

            If OtherStuff(v) <> Nothing Then
                size = OtherStuff(v)
            Else
                size = 60
            End If
            ComboBox1.Size = New System.Drawing.Size(size, 20)
            ComboBox1.Location = New Point(p, 10 + (zzz * 22))
            p = p + size + 2

            Dim newbasevalue As Integer = y
            oldcount = 0
            ' The count is at least 1 here, because a zero count never reaches this point.
            Dim ComboBoxEntries(Reflexives.ReflexiveCount(v) - 1)

nameEntry:
            ' Skips row-break and Label lines to find the first data field inside the reflexive.
            ' Only a Script or String in that position gives the entries readable names.
            If PluginData.Type(newbasevalue) = "*" Or PluginData.Type(newbasevalue) = "Label" Then
                newbasevalue = newbasevalue + 1
                GoTo nameEntry
            End If
            ComboBoxEntries(oldcount) = ""
            If PluginData.Type(newbasevalue) = "Script" Or PluginData.Type(newbasevalue) = "String" Then
                If PluginData.Type(newbasevalue) = "Script" Then
                    ' Reads the Int16 of entry oldcount at MainReflexiveOffset + Location +
                    ' ChunkSize * oldcount and uses its absolute value as an index into
                    ' item.itemname.
                    sdfsdfsdfsadsfs = Reflexives.MainReflexiveOffset(v) + PluginData.Location(newbasevalue) + (ChunkSize(v) * oldcount)
                    SecondaryStream.Seek(sdfsdfsdfsadsfs, SeekOrigin.Begin)
                    garbagegarbage = b.ReadInt16
                    If garbagegarbage < 0 Then
                        garbagegarbage = garbagegarbage * -1
                    End If

                    ' Out-of-range indices leave the entry unnamed instead of indexing past
                    ' item.itemname.
                    If garbagegarbage < item.itemname.Length Then

                        ComboBoxEntries(oldcount) = " - " & item.itemname(garbagegarbage)

                    End If

                    ' Resetting to y makes each entry re-skip the same leading lines before its
                    ' name field is read.
                    newbasevalue = y
                    oldcount = oldcount + 1
                    If oldcount <> Reflexives.ReflexiveCount(v) Then
                        GoTo nameEntry
                    End If
                Else
                    SecondaryStream.Seek(Reflexives.MainReflexiveOffset(v) + PluginData.Location(newbasevalue) + (ChunkSize(v) * oldcount), SeekOrigin.Begin)
                    ' OtherStuff of the String line gives the number of characters to read.
                    garbage = b.ReadChars(OtherStuff(newbasevalue))
                    ComboBoxEntries(oldcount) = " - " & garbage

                    newbasevalue = y
                    oldcount = oldcount + 1
                    If oldcount <> Reflexives.ReflexiveCount(v) Then
                        GoTo nameEntry
                    End If
                End If
            End If

            For ss As Integer = 0 To Reflexives.ReflexiveCount(v) - 1
                ' Str puts a leading space before non-negative numbers, so Trim is needed to
                ' produce items such as "2 - name".
                ComboBox1.Items.Add(Trim(Str(ss)) + ComboBoxEntries(ss))
            Next
            ' A stored selection beyond the last entry falls back to entry 0.
            If Reflexives.ReflexPosition(v) > (Reflexives.ReflexiveCount(v) - 1) Then
                Reflexives.ReflexPosition(v) = 0
            End If
            ' The selection is set before the handler is attached, so this first assignment does
            ' not raise ReflexiveEntryChanged.
            ComboBox1.SelectedIndex = Reflexives.ReflexPosition(v)
            ComboBox1.BackColor = Color.Cornsilk
            AddHandler ComboBox1.SelectedIndexChanged, AddressOf ReflexiveEntryChanged
            TabXXX(xx - 1).Controls.Add(ComboBox1)
            ' Tabs.ControlCount for this tab counts the controls already added to it, so the value
            ' recorded is this combo's index in that tab's Controls.
            PluginData.Controls.ReflexiveControlNumber(PluginData.Controls.ReflexCount) = CInt(Tabs.ControlCount(xx - 1))
            PluginData.Controls.ReflexiveControlLoc2(PluginData.Controls.ReflexCount) = v
            PluginData.Controls.ReflexiveTab(PluginData.Controls.ReflexCount) = xx - 1
            PluginData.Controls.ReflexCount = PluginData.Controls.ReflexCount + 1
            PluginData.Controls.Type(PluginData.Controls.Count) = "Reflexive"
            PluginData.Controls.Count = PluginData.Controls.Count + 1
            Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1
            Application.DoEvents()

        End If

        ' Walks the remaining lines, drawing plain fields against the address of reflexive v,
        ' until a Reflexive line or the end of the layout is reached.
        Do

            If PluginData.Type(y) = "" Then
                Exit Do
            ElseIf PluginData.Type(y) = "Reflexive" Then
                GoTo again
            ElseIf PluginData.Type(y) = "Tab" Then
                zzz = 0
                TabXXX(xx) = New TabPage()
                ' For a Tab line the page title is the third field of the line.
                TabXXX(xx).Text = ChunkSize(y)
                TabXXX(xx).BackColor = Color.White
                TabXXX(xx).AutoScroll = True
                TabXXX(xx).BorderStyle = BorderStyle.FixedSingle
                pluginpanel.TabPages.Add(TabXXX(xx))
                xx = xx + 1
            End If

            ' A "*" line starts a new row: ChunkSize rows down, with x back at 10.
            If PluginData.Type(y) = "*" Then
                zzz = zzz + ChunkSize(y)
                p = 10
                oldi = 0
            End If

            If PluginData.Type(y) = "Spacer" Then
                ' A Spacer advances x by ChunkSize pixels without adding a control.
                p = p + ChunkSize(y)
            End If

            If PluginData.Type(y) = "Label" Then

                xc = 0
                Dim label As New Label

                ' For a Label line, the second field is the text, ChunkSize the width and
                ' OtherStuff the alignment. Any text other than Left, Center or Right is centred.
                label.Text = PluginData.Location(y)
                label.BorderStyle = BorderStyle.FixedSingle
                label.BackColor = Color.CornflowerBlue
                If OtherStuff(y) = Nothing Or OtherStuff(y) = "" Then
                    label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                ElseIf OtherStuff(y) = "Left" Then
                    label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                ElseIf OtherStuff(y) = "Center" Then
                    label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                ElseIf OtherStuff(y) = "Right" Then
                    label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                Else
                    label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                End If

                label.Size = New Size(ChunkSize(y), 20)
                label.Location = New Point(p, 10 + (zzz * 22))

                TabXXX(xx - 1).Controls.Add(label)
                p = p + ChunkSize(y) + 2

                PluginData.Controls.Type(PluginData.Controls.Count) = "Label"
                PluginData.Controls.Count = PluginData.Controls.Count + 1
                Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1
            End If

            If PluginData.Type(y) = "Float" Then
                shutup = Reflexives.ReflexPosition(v)
                xc = 0
                ' Each field sits at the current entry address (or the tag base when v is 0) plus
                ' its Location.
                SecondaryStream.Seek(Reflexives.ReflexiveOffset(v) + PluginData.Location(y), SeekOrigin.Begin)
                blarp = b.ReadSingle
                Dim textbox As New TextBox
                textbox.Text = blarp
                textbox.BorderStyle = BorderStyle.FixedSingle
                textbox.Size = New Size(ChunkSize(y), 20)
                textbox.Location = New Point(p, 10 + (zzz * 22))
                TabXXX(xx - 1).Controls.Add(textbox)
                If oldi < Reflexives.ReflexiveCount(v) Then
                    oldi = Reflexives.ReflexiveCount(v) - 1
                End If
                p = p + ChunkSize(y) + 2

                PluginData.Controls.Type(PluginData.Controls.Count) = "Float"
                ' Records the absolute address beside the control type, in the same order the
                ' controls are added, so record n pairs with the nth control.
                PluginData.Controls.ReflexiveOffset(PluginData.Controls.Count) = Reflexives.ReflexiveOffset(v) + PluginData.Location(y)
                PluginData.Controls.Count = PluginData.Controls.Count + 1
                Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1
            End If

            If PluginData.Type(y) = "Int16" Then
                shutup = Reflexives.ReflexPosition(v)
                xc = 0
                SecondaryStream.Seek(Reflexives.ReflexiveOffset(v) + PluginData.Location(y), SeekOrigin.Begin)
                blarp = b.ReadInt16
                Dim textbox As New TextBox
                textbox.Text = blarp
                textbox.BorderStyle = BorderStyle.FixedSingle
                textbox.Size = New System.Drawing.Size(ChunkSize(y), 20)
                textbox.Location = New Point(p, 10 + (zzz * 22))
                TabXXX(xx - 1).Controls.Add(textbox)
                If oldi < Reflexives.ReflexiveCount(v) Then
                    oldi = Reflexives.ReflexiveCount(v) - 1
                End If
                p = p + ChunkSize(y) + 2

                PluginData.Controls.Type(PluginData.Controls.Count) = "Int16"
                PluginData.Controls.ReflexiveOffset(PluginData.Controls.Count) = Reflexives.ReflexiveOffset(v) + PluginData.Location(y)
                PluginData.Controls.Count = PluginData.Controls.Count + 1
                Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1

            End If

            If PluginData.Type(y) = "Int32" Then
                shutup = Reflexives.ReflexPosition(v)
                SecondaryStream.Seek(Reflexives.ReflexiveOffset(v) + PluginData.Location(y), SeekOrigin.Begin)
                blarp = b.ReadInt32
                Dim textbox As New TextBox
                textbox.Text = blarp
                textbox.BorderStyle = BorderStyle.FixedSingle
                textbox.Size = New Size(ChunkSize(y), 20)
                textbox.Location = New Point(p, 10 + (zzz * 22))
                TabXXX(xx - 1).Controls.Add(textbox)
                p = p + ChunkSize(y) + 2

                PluginData.Controls.Type(PluginData.Controls.Count) = "Int32"
                PluginData.Controls.ReflexiveOffset(PluginData.Controls.Count) = Reflexives.ReflexiveOffset(v) + PluginData.Location(y)
                PluginData.Controls.Count = PluginData.Controls.Count + 1
                Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1
            End If

            If PluginData.Type(y) = "Script" Then
                bag = Reflexives.ReflexPosition(v)
                izzy = Reflexives.ReflexiveOffset(v) + PluginData.Location(y)
                SecondaryStream.Seek(izzy, SeekOrigin.Begin)
                blarp = b.ReadInt16
                ' Negative stored values are shown as their absolute value.
                If blarp < 0 Then
                    blarp = blarp * -1
                End If

                ' An "Invisible" Script is read but gets no control and no record, so the record
                ' numbering skips it.
                If OtherStuff(y) <> "Invisible" Then
                    Dim combobox As New ComboBox()
                    combobox.Size = New System.Drawing.Size(ChunkSize(y), 20)
                    combobox.Location = New Point(p, 10 + (zzz * 22))

                    For itemIndex As Integer = 0 To item.itemname.Length - 1
                        combobox.Items.Add(item.itemname(itemIndex))
                    Next

                    ' Leaves the combo without a selection when the value is past the end of
                    ' item.itemname.
                    If Not blarp = -1 And blarp < item.itemname.Length Then combobox.SelectedIndex = blarp
                    TabXXX(xx - 1).Controls.Add(combobox)
                    p = p + ChunkSize(y) + 2

                    PluginData.Controls.Type(PluginData.Controls.Count) = "Script"
                    PluginData.Controls.ReflexiveOffset(PluginData.Controls.Count) = izzy
                    PluginData.Controls.Count = PluginData.Controls.Count + 1
                    Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1
                End If
            End If

            If PluginData.Type(y) = "String" Then
                bag = Reflexives.ReflexPosition(v)
                SecondaryStream.Seek(Reflexives.ReflexiveOffset(v) + PluginData.Location(y), SeekOrigin.Begin)
                ' OtherStuff gives the character count, which also caps the text box length, and
                ' OtherOtherStuff can hide the field.
                blarp = b.ReadChars(OtherStuff(y))
                If OtherOtherStuff(y) <> "Invisible" Then
                    Dim textbox As New TextBox
                    textbox.MaxLength = OtherStuff(y)
                    textbox.Text = blarp
                    textbox.BorderStyle = BorderStyle.FixedSingle
                    textbox.Size = New Size(ChunkSize(y), 20)
                    textbox.Location = New Point(p, 10 + (zzz * 22))
                    TabXXX(xx - 1).Controls.Add(textbox)
                    p = p + ChunkSize(y) + 2

                    PluginData.Controls.Type(PluginData.Controls.Count) = "String"
                    PluginData.Controls.ReflexiveOffset(PluginData.Controls.Count) = Reflexives.ReflexiveOffset(v) + PluginData.Location(y)
                    PluginData.Controls.ReflexiveControlLoc(PluginData.Controls.Count) = y
                    PluginData.Controls.Count = PluginData.Controls.Count + 1
                    Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1
                End If

            End If

            If PluginData.Type(y) = "Flag" Then

                number = OtherStuff(y)
                ' OtherStuff holds the bit number. For bit 13, in_byte_offset is 1 and in_byte_bit
                ' is 5, so the byte at Location + 1 is read.
                in_byte_offset = Math.Floor(number / 8)
                in_byte_bit = number - (in_byte_offset * 8)
                value = Reflexives.ReflexiveOffset(v) + PluginData.Location(y) + in_byte_offset
                SecondaryStream.Seek(value, SeekOrigin.Begin)
                ' Hex drops leading zeros, so a byte such as 5 is padded to "05" to let Mid pick
                ' each hex digit by position.
                hex_byte = Hex(b.ReadByte)
                If Len(hex_byte) = 1 Then
                    hex_byte = "0" & hex_byte
                End If
                hex_nibble = 0
                ' Bits 0 to 3 take the first hex digit and bits 4 to 7 the second; for bit 5 that
                ' is the second digit, character 2 of HEX_2_BIN's result.
                If in_byte_bit < 4 Then
                    hex_nibble = Mid(hex_byte, 1, 1)
                Else
                    hex_nibble = Mid(hex_byte, 2, 1)
                End If
                bin_nibble = HEX_2_BIN(hex_nibble)
                bassi = 0
                If in_byte_bit < 4 Then
                    bassi = Mid(bin_nibble, in_byte_bit + 1, 1)
                Else
                    bassi = Mid(bin_nibble, in_byte_bit - 3, 1)
                End If
                Dim CheckFlag As New CheckBox
                CheckFlag.Checked = bassi
                CheckFlag.Size = New Size(ChunkSize(y), 20)
                CheckFlag.Location = New Point(p, 10 + (zzz * 22))
                TabXXX(xx - 1).Controls.Add(CheckFlag)
                p = p + ChunkSize(y) + 2

                PluginData.Controls.Type(PluginData.Controls.Count) = "Flag"
                ' The record keeps the field's base address, without the byte offset, together
                ' with line y, whose OtherStuff holds the bit number.
                PluginData.Controls.ReflexiveOffset(PluginData.Controls.Count) = Reflexives.ReflexiveOffset(v) + PluginData.Location(y)
                PluginData.Controls.ReflexiveControlLoc(PluginData.Controls.Count) = y
                PluginData.Controls.Count = PluginData.Controls.Count + 1
                Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1
            End If

            If PluginData.Type(y) = "Ident" Then
                chopper = Reflexives.ReflexiveOffset(v) + PluginData.Location(y)
                SecondaryStream.Seek(chopper, SeekOrigin.Begin)
                blarp = b.ReadInt32
                ' FindByID gives the tag index for the stored Int32 id, or -1 when there is none.
                TagIDValue = FindByID(blarp)
                Dim TagTypeCombo As New ComboBox
                Dim g As Integer
                For g = 0 To tagtypes.Items.Count - 1
                    TagTypeCombo.Items.Add(tagtypes.Items(g))
                Next
                ' Selects the tag's type. When the id has no match, the first type in the list is
                ' selected.
                If Not TagIDValue = -1 Then
                    TagTypeCombo.SelectedIndex = TagTypeCombo.FindString(my.TagType(TagIDValue), 0)
                Else
                    TagTypeCombo.SelectedIndex = 0
                End If
                ' As with the reflexive selector, the handler is attached after the initial
                ' selection so setting it raises no event.
                AddHandler TagTypeCombo.SelectedIndexChanged, AddressOf PluginIdentTagTypeChange
                TagTypeCombo.Size = New Size(60, 20)
                TagTypeCombo.Location = New Point(p, 10 + (zzz * 22))
                TabXXX(xx - 1).Controls.Add(TagTypeCombo)
                p = p + 62

                ' An Ident adds two controls and two consecutive records, "TagType" then "Ident",
                ' which share the same address; each stores its own record number.
                PluginData.Controls.Type(PluginData.Controls.Count) = "TagType"
                PluginData.Controls.ReflexiveOffset(PluginData.Controls.Count) = Reflexives.ReflexiveOffset(v) + PluginData.Location(y)
                PluginData.Controls.ReflexiveControlLoc(PluginData.Controls.Count) = y
                PluginData.Controls.ReflexiveControlNumber(PluginData.Controls.Count) = PluginData.Controls.Count
                PluginData.Controls.Count = PluginData.Controls.Count + 1
                Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1

                Dim combobox1 As New ComboBox
                combobox1.Items.Clear()

                If Not TagIDValue = -1 Then
                    Dim tagNumber As Integer

                    For tagNumber = 0 To map.FileCount - 1
                        If my.TagType(TagIDValue) = my.TagType(tagNumber) Then
                            combobox1.Items.Add(my.Name(tagNumber))
                        End If
                    Next

                Else
                    Dim tagNumber As Integer
                    For tagNumber = 0 To map.FileCount - 1
                        ' With no matching tag, the name list is filled with tags of the first
                        ' type, matching the type combo's selection.
                        If TagTypeCombo.Items(0) = my.TagType(tagNumber) Then
                            combobox1.Items.Add(my.Name(tagNumber))
                        End If
                    Next

                End If

                ' Turning Sorted on and then off sorts the names once, so "Nulled Out" added next
                ' stays at the end.
                combobox1.Sorted = True
                combobox1.Sorted = False

                combobox1.Items.Add("Nulled Out")

                If Not TagIDValue = -1 Then
                    ' FindString with -1 searches from the first item and matches by prefix,
                    ' returning the first name that starts with the text.
                    combobox1.SelectedIndex = combobox1.FindString(my.Name(TagIDValue), -1)
                Else
                    combobox1.SelectedIndex = combobox1.FindString("Nulled Out", -1)
                End If


                combobox1.Size = New Size(ChunkSize(y), 20)
                combobox1.Location = New Point(p, 10 + (zzz * 22))
                TabXXX(xx - 1).Controls.Add(combobox1)
                p = p + ChunkSize(y) + 2

                PluginData.Controls.Type(PluginData.Controls.Count) = "Ident"
                PluginData.Controls.Ident(PluginData.Controls.Count) = TagIDValue
                PluginData.Controls.ReflexiveOffset(PluginData.Controls.Count) = Reflexives.ReflexiveOffset(v) + PluginData.Location(y)
                PluginData.Controls.ReflexiveControlLoc(PluginData.Controls.Count) = y
                PluginData.Controls.ReflexiveControlNumber(PluginData.Controls.Count) = PluginData.Controls.Count
                PluginData.Controls.Count = PluginData.Controls.Count + 1
                Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1
            End If

            If PluginData.Type(y) = "Index16" Then

                ' For Index16, OtherOtherStuff is the offset of the Int16 index inside the current
                ' entry. Location is the offset, from the tag base, of the count and pointer of
                ' the list it indexes.
                chopper = Reflexives.ReflexiveOffset(v) + OtherOtherStuff(y)
                SecondaryStream.Seek(chopper, SeekOrigin.Begin)
                indexvalue = b.ReadInt16

                chopper = my.Offset(map.SelectedTag) + PluginData.Location(y)
                SecondaryStream.Seek(chopper, SeekOrigin.Begin)
                blarp = b.ReadInt32
                blarpp = b.ReadInt32 - map.SecondaryMagic
                ' An invalid list is treated as empty, leaving only "None".
                If Not ReflexiveFits(blarp, CLng(blarpp), CLng(Val(ChunkSize(y))), SecondaryStream.Length) Then
                    blarp = 0
                End If

                Dim arrblag(blarp - 1)

                Dim combobox1 As New ComboBox
                For l = 0 To blarp - 1
                    ' The name of entry l is the tag whose Int32 id sits at list base + l *
                    ' ChunkSize + OtherStuff.
                    SecondaryStream.Seek(blarpp + (l * ChunkSize(y)) + OtherStuff(y), SeekOrigin.Begin)
                    boogabooga = b.ReadInt32
                    If boogabooga = -1 Then
                        arrblag(l) = "Nulled Out"
                    Else
                        Dim tagIndex As Integer = FindByID(boogabooga)
                        If tagIndex = -1 Then arrblag(l) = "Nulled Out" Else arrblag(l) = my.Name(tagIndex)
                    End If
                    combobox1.Items.Add(arrblag(l))
                Next
                ' "None" sits at index blarp, one past the last entry. With 3 entries, a stored -1
                ' selects index 3, and stored values from 0 to 3 are selected directly; anything
                ' else leaves no selection.
                combobox1.Items.Add("None")

                If indexvalue = -1 Then
                    combobox1.SelectedIndex = blarp
                ElseIf indexvalue >= 0 And indexvalue <= blarp Then
                    combobox1.SelectedIndex = indexvalue
                End If

                ' OtherCrap gives this combo's width.
                combobox1.Size = New Size(OtherCrap(y), 20)
                combobox1.Location = New Point(p, 10 + (zzz * 22))
                TabXXX(xx - 1).Controls.Add(combobox1)
                p = p + OtherCrap(y) + 2
                PluginData.Controls.Type(PluginData.Controls.Count) = "Index16"
                PluginData.Controls.ReflexiveOffset(PluginData.Controls.Count) = Reflexives.ReflexiveOffset(v) + OtherOtherStuff(y)
                PluginData.Controls.ReflexiveControlLoc(PluginData.Controls.Count) = y
                PluginData.Controls.ReflexiveControlNumber(PluginData.Controls.Count) = PluginData.Controls.Count
                PluginData.Controls.Count = PluginData.Controls.Count + 1
                Tabs.ControlCount(xx - 1) = Tabs.ControlCount(xx - 1) + 1

            End If


            y = y + 1

            ' A following Reflexive at a layer other than i, the layer resolved last, goes
            ' straight to resolving; one at the same layer reaches again through the check at the
            ' top of the loop.
            If Layer(y) <> i And PluginData.Type(y) = "Reflexive" Then
                GoTo again
            End If

            Application.DoEvents()

        Loop While y <= count - 1
' Every path reaches this cleanup, including an empty block at the end of the layout. It closes
' both readers; Finally closes both files and re-enables the panel and tree.
cleanup:


        ' On an early Exit Sub or an exception these reader closes are skipped, and the Finally
        ' block alone closes the files.
        noosdf.Close()
        b.Close()
        Finally
            MainStream.Close()
            If SecondaryStream IsNot Nothing Then SecondaryStream.Close()
            pluginpanel.Enabled = True
            TreeView1.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Rejects negative counts or offsets and bases past the end. Otherwise the entries must fit in
    ''' the rest of the stream: count 3, chunk 60, base 1000 and length 1200 give 180 &lt;= 200,
    ''' which is true, while count 4 gives 240 and fails. A chunk of 0 counts as 1, and the product
    ''' is computed in Long so large counts do not overflow Integer.
    ''' </summary>
    Private Function ReflexiveFits(ByVal entryCount As Integer, ByVal baseOffset As Long, ByVal chunk As Long, ByVal streamLength As Long) As Boolean
        If entryCount < 0 Or baseOffset < 0 Or baseOffset > streamLength Then Return False
        Return CLng(entryCount) * Math.Max(chunk, 1L) <= streamLength - baseOffset
    End Function

End Class
