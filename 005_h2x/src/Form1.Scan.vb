' Scans a block of the map file picked in OpenFileDialog1 and sorts its 32-bit words into three
' shared lists: block pointers (ref), typed tag references (dep) and bare tag IDs (lone). Scan
' reads the words from xoff to xoff+xsize and checks them against the tag table in my (Offset,
' Ident, Name, TagType). It uses map.SecondaryMagic to turn pointers into file offsets. The
' dependency and lone-ID buttons switch the view mode in prog and fill the names list with tags of
' the type chosen in tagtypes2. They then run Scan on map.SelectedTag, at most once while
' map.Scanned stays True, before calling ShowIt.
Imports System
Imports System.IO
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every call rebuilds the lists from scratch, so each list holds indices 0 to 10000. Each
    ''' recorded Location is a byte offset from xoff, not from the start of the file. The form stays
    ''' disabled during the loop, and DoEvents keeps the progress bar painting.
    ''' </summary>
    Public Sub Scan(ByVal xoff, ByVal xsize)
        dep.Location = New Object(10000) {} : dep.ID = New Object(10000) {} : dep.TagType = New Object(10000) {} : dep.Name = New Object(10000) {}
        [ref].Location = New Object(10000) {} : [ref].Translation = New Object(10000) {} : [ref].PacketCount = New Object(10000) {}
        [ref].TranslationMinusOffset = New Object(10000) {} : [ref].InTag = New Object(10000) {}
        lone.Location = New Object(10000) {} : lone.ID = New Object(10000) {} : lone.TagType = New Object(10000) {} : lone.Name = New Object(10000) {}
        dep.Count = 0 : [ref].Count = 0 : lone.Count = 0

        Dim testthing As Object = Convert.ToInt32("81000000", 16)
        Dim br As BinaryReader
        Dim idd As Integer
        Dim tas, pc, checker1, checker2, checker3, typename, l As Object
        Me.Enabled = False
        Dim fs As System.IO.FileStream = Nothing
        Try
        fs = New System.IO.FileStream(OpenFileDialog1.FileName, FileMode.Open)
        br = New BinaryReader(fs)
        br.BaseStream.Seek(xoff, SeekOrigin.Begin)
        For t = 0 To (xsize / 4) - 1
            ' Scales t to a percentage. For xsize = 400 there are 100 words, so the divisor is
            ' 99/100 = 0.99 and the last word, t = 99, gives exactly 100.
            ProgressBar1.Value = t / (((xsize / 4) - 1) / 100)
            Application.DoEvents()
            idd = br.ReadInt32()
            ' Subtracting the secondary magic turns a memory pointer into a file offset. Only a
            ' result above the first tag's offset and below the file size is treated as a pointer.
            tas = idd - map.SecondaryMagic

            'look for tag data references
            If tas > my.Offset(0) And tas < map.FileSize Then
                ' Steps back one word, so the 8 bytes read next are the previous word plus the
                ' pointer itself. Afterwards the stream sits just past the current word, and the
                ' loop goes on without another seek.
                l = xoff + ((t - 1) * 4)
                br.BaseStream.Seek(l, SeekOrigin.Begin)
                pc = br.ReadInt16() 'packet count, in some *unknown* purpose
                checker1 = br.ReadInt16() 'possible index value into some other array/block, not sure what...
                checker2 = br.ReadInt32() 'this byte is always 00 00 01 00? although it may only be 10 00 ...
                ' Only a positive first Int16 with a zero second Int16 counts as a block
                ' reference. FindByOff gives the index of the tag that holds the target, and -1
                ' drops the entry.
                If pc > 0 And checker1 = 0 Then
                    [ref].InTag([ref].Count) = FindByOff(tas)

                    If [ref].InTag([ref].Count) <> -1 Then

                        [ref].Location([ref].Count) = t * 4
                        [ref].Translation([ref].Count) = tas
                        [ref].PacketCount([ref].Count) = pc
                        ' A pointer into another tag is stored relative to that tag's start, and a
                        ' pointer back into the scanned tag relative to xoff. E.g. tas = &H1200
                        ' with xoff = &H1000 in the selected tag stores &H200.
                        If [ref].InTag([ref].Count) <> map.SelectedTag Then
                            [ref].TranslationMinusOffset([ref].Count) = tas - my.Offset([ref].InTag([ref].Count)) 'the math is easy
                        Else
                            [ref].TranslationMinusOffset([ref].Count) = tas - xoff 'the math is easy
                        End If

                        [ref].Count = [ref].Count + 1
                    End If

                End If

            Else

                'this does dependices
                Dim zzz As Object = Array.IndexOf(my.Ident, idd)
                ' Array.IndexOf searches all of my.Ident, and FindByID then checks that the match
                ' lies within the first map.FileCount entries. The value -1, a nulled reference,
                ' also passes on to the next test.
                If zzz <> -1 Then
                    zzz = FindByID(idd)
                End If

                If zzz <> -1 Or idd = -1 Then
                    l = xoff + ((t - 1) * 4)
                    br.BaseStream.Seek(l, SeekOrigin.Begin)
                    ' Reads the previous word byte by byte and reverses it, giving the
                    ' four-character tag type stored before the ID.
                    typename = StrReverse(Chr(br.ReadByte()) & Chr(br.ReadByte()) & Chr(br.ReadByte()) & Chr(br.ReadByte()))
                    ' Rereads the ID word so the stream lines up with the next loop step again.
                    checker2 = br.ReadInt32()
                    'thins shows if it is a dependency is the tag list, or a lone ID...
                    If tagtypes.FindString(typename) <> -1 Then
                        'dependencies
                        dep.ID(dep.Count) = idd
                        dep.TagType(dep.Count) = typename
                        ' A nulled ID keeps its type but is labelled Nulled Out, since FindByID
                        ' has no entry for -1.
                        If idd <> -1 Then
                            dep.Name(dep.Count) = my.Name(FindByID(dep.ID(dep.Count)))
                        Else
                            dep.Name(dep.Count) = "Nulled Out"
                        End If
                        dep.Location(dep.Count) = t * 4
                        dep.Count = dep.Count + 1

                    Else
                        'lone ids
                        If idd <> -1 Then
                            ' With no known type before it, the word is a lone ID. Here -1 is
                            ' skipped, and both type and name come from the tag table.
                            lone.ID(lone.Count) = idd
                            lone.TagType(lone.Count) = my.TagType(FindByID(lone.ID(lone.Count)))
                            lone.Name(lone.Count) = my.Name(FindByID(lone.ID(lone.Count)))
                            lone.Location(lone.Count) = t * 4
                            lone.Count = lone.Count + 1
                        End If
                    End If
                End If
            End If
        Next t
        Finally
        ' Runs even if reading throws, so the form is re-enabled and the reader and stream are
        ' closed. The counts keep whatever was recorded before the failure.
        ProgressBar1.Value = 0
        Me.Enabled = True
        If br IsNot Nothing Then br.Close()
        If fs IsNot Nothing Then fs.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Linear search over the first map.FileCount IDs. Returns the index of the first match, or -1,
    ''' typed as Object.
    ''' </summary>
    Function FindByID(ByVal xid As Integer)
        Dim x As Object = -1
        For i = 0 To map.FileCount - 1
            If my.Ident(i) = xid Then
                x = i
                Exit For
            End If
        Next i
        Return x
    End Function
    ''' <summary>
    ''' Toggles the dependency view. Turning it on clears the lone-ID, reflexive and item modes, so
    ''' only one mode is active at a time.
    ''' </summary>
    Private Sub dependency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dependency.Click

        Dim i, j, l As Object

        If prog.ShowDepend = True Then
            prog.ShowDepend = False
            dependency.BackColor = Color.White
            ShowIt(True)
        Else
            prog.ShowDepend = True
            dependency.BackColor = Color.CornflowerBlue
            prog.ShowLoneID = False
            loneid.BackColor = Color.White
            prog.ShowReflexive = False
            reflex.BackColor = Color.White
            it.BackColor = Color.White
            tagtypes2.Visible = True
            names.Visible = True
            swap.Visible = True
            names.Sorted = False
            prog.ShowItems = False
            names.Left = 542
            names.Width = Width - names.Location.X - 10
            names.Items.Clear()
            If tagtypes2.SelectedIndex <> -1 Then
                names.Sorted = False
                For i = 0 To map.FileCount - 1
                    If my.TagType(i) = tagtypes2.Items(tagtypes2.SelectedIndex) Then
                        names.Items.Add(my.Name(i))
                    End If
                Next
                ' Setting Sorted to True sorts the names already added. Setting it back to False
                ' lets Nulled Out be appended last rather than sorted in.
                names.Sorted = True
                names.Sorted = False
                names.Items.Add("Nulled Out")
            End If

            ' The remaining steps need a selected tree node whose text is a tag name and whose
            ' parent's text begins with the four-character tag type.
            If TreeView1.SelectedNode Is Nothing Then : Exit Sub : End If
            For i = 0 To map.FileCount - 1
                If Trim(my.Name(i)) = Trim(TreeView1.SelectedNode.Text) Then
                    If my.TagType(i) = Mid(TreeView1.SelectedNode.Parent.Text, 1, 4) Then
                        ' The scan always covers map.SelectedTag, not the matched index i. It runs
                        ' only while map.Scanned is False, so later clicks reuse the existing
                        ' lists.
                        If map.Scanned = False Then
                            Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                            map.Scanned = True
                        End If
                        ShowIt(True)
                    End If
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Same flow as dependency_Click, but the names list gets no Nulled Out entry, because lone IDs
    ''' never record -1.
    ''' </summary>
    Private Sub loneid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loneid.Click
        Dim i As Object
        Dim j As Object
        Dim l As Object
        If prog.ShowLoneID = True Then
            prog.ShowLoneID = False
            loneid.BackColor = Color.White
            ShowIt(True)
        Else
            prog.ShowLoneID = True
            loneid.BackColor = Color.CornflowerBlue
            prog.ShowDepend = False
            dependency.BackColor = Color.White
            prog.ShowReflexive = False
            prog.ShowItems = False
            reflex.BackColor = Color.White
            it.BackColor = Color.White
            tagtypes2.Visible = True
            names.Visible = True
            swap.Visible = True
            names.Left = 542
            names.Width = Width - names.Location.X - 10
            names.Items.Clear()
            If tagtypes2.SelectedIndex <> -1 Then
                names.Sorted = False
                For i = 0 To map.FileCount - 1
                    If my.TagType(i) = tagtypes2.Items(tagtypes2.SelectedIndex) Then
                        names.Items.Add(my.Name(i))
                    End If
                Next
                names.Sorted = True
                names.Sorted = False
            End If
            If TreeView1.SelectedNode Is Nothing Then : Exit Sub : End If
            For i = 0 To map.FileCount - 1
                If Trim(my.Name(i)) = Trim(TreeView1.SelectedNode.Text) Then
                    If my.TagType(i) = Mid(TreeView1.SelectedNode.Parent.Text, 1, 4) Then
                        If map.Scanned = False Then
                            Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                            map.Scanned = True
                        End If
                        ShowIt(True)
                    End If
                End If
            Next i
        End If

    End Sub
    ''' <summary>
    ''' Refills names for the newly chosen type with the same sort-then-unsort step. Nulled Out is
    ''' offered only in dependency mode.
    ''' </summary>
    Private Sub tagtypes2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tagtypes2.SelectedIndexChanged
        names.Items.Clear()
        Dim i As Object
        For i = 0 To map.FileCount - 1
            If my.TagType(i) = tagtypes2.Items(tagtypes2.SelectedIndex) Then
                names.Items.Add(my.Name(i))
            End If
        Next
        names.Sorted = True
        names.Sorted = False
        If prog.ShowDepend = True Then : names.Items.Add("Nulled Out") : End If
    End Sub

    Private Sub reflexives_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
