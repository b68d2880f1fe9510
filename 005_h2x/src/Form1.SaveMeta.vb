' Exports the selected tag to disk. Button1_Click reads the tag's bytes into the meta buffer and
' writes them to the chosen file. It then writes a pipe-delimited ".data" file listing reflexives,
' tag references and optional list entries. For "mode", "jmad" and "bitm" tags it also writes
' numbered ".raw" chunk files and a ".rawd" index of sizes, offsets and external flags. ShowIt
' fills ListView1 from the same dep, lone and ref collections, and the export reads those list
' rows back as script references.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A value of -1 means nothing is selected, so there is nothing to export.
        If map.SelectedTag = -1 Then Exit Sub
        Dim bin As BinaryReader
        Dim write As BinaryWriter
        Dim dialog
        Dim out As FileStream
        Dim i, temp
        Dim stream As StreamWriter
        Dim tagName As String
        Dim tj, j, p

        tagName = my.Name(map.SelectedTag)
        ' LastIndexOf is zero-based and Mid is one-based, so adding 2 starts just after the last
        ' backslash. For "a\b\name", LastIndexOf gives 3, so Mid starts at 5 and returns "name".
        ' The length it asks for runs past the end, and Mid then returns the rest of the string.
        ' With no backslash, the start is 1 and the whole name is kept.
        tagName = Mid(tagName, tagName.LastIndexOf("\") + 2, Len(tagName) - tagName.LastIndexOf("\") + 2)
        temp = tagName + "[" + my.TagType(map.SelectedTag) + "].meta"
        SaveFileDialog1.FileName = temp
        dialog = SaveFileDialog1.ShowDialog
        If dialog <> DialogResult.OK Then Exit Sub
        ' The tag bytes are read from the file last chosen in OpenFileDialog1, starting at the
        ' selected tag's offset. The save dialog only names the output.
        out = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
        bin = New BinaryReader(out)
        bin.BaseStream.Seek(my.Offset(map.SelectedTag), SeekOrigin.Begin)
        ReDim meta(my.Size(map.SelectedTag) - 1)
        meta = bin.ReadBytes(my.Size(map.SelectedTag))
        bin.Close()
        out.Close()

        ' Scan runs only while Scanned is False; the model or animation data is gathered for
        ' every export, so it is the selected tag's.
        If map.Scanned = False Then
            Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
            map.Scanned = True
        End If
        ' ModelData or AnimationData must run before the raw-export blocks below, because those
        ' blocks read the arrays these calls fill.
        If my.TagType(map.SelectedTag) = "mode" Then ModelData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
        If my.TagType(map.SelectedTag) = "jmad" Then AnimationData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))

        out = New FileStream(SaveFileDialog1.FileName, FileMode.Create)
        write = New BinaryWriter(out)
        write.BaseStream.Seek(0, SeekOrigin.Begin)
        ' The first output file holds only the tag's bytes, unchanged.
        write.Write(meta)
        write.Close()
        out.Close()

        out = New FileStream(SaveFileDialog1.FileName + ".data", FileMode.Create)
        stream = New StreamWriter(out)
        stream.BaseStream.Seek(0, SeekOrigin.Begin)

        ' Str puts a leading space before non-negative numbers, so every numeric field in the
        ' ".data" and ".rawd" lines is wrapped in Trim.
        stream.WriteLine("Filename|" + my.Name(map.SelectedTag))
        stream.WriteLine("TagType|" + my.TagType(map.SelectedTag))

        For i = 0 To (ref.Count - 1)
            ' Each reflexive is written as location, translation minus offset, packet count,
            ' "type-name" of the tag that contains it, and that tag's size.
            stream.WriteLine("Reflexive|" + Trim(Str(ref.Location(i))) + "|" + Trim(Str(ref.TranslationMinusOffset(i))) + "|" + Trim(Str(ref.PacketCount(i))) + "|" + my.TagType(ref.InTag(i)) + "-" + my.Name(ref.InTag(i)) + "|" + Trim(Str(my.Size(ref.InTag(i)))))
        Next
        For i = 0 To (dep.Count - 1)
            ' References named "Nulled Out" are skipped, so only real references reach the file.
            If dep.Name(i) <> "Nulled Out" Then
                stream.WriteLine("TagReference|" + Trim(Str(dep.Location(i))) + "|" + Trim(dep.Name(i)) + "|" + Trim(dep.TagType(i)))
            End If
        Next

        For i = 0 To (lone.Count - 1)
            If lone.Name(i) <> "Nulled Out" Then
                stream.WriteLine("TagReference|" + Trim(Str(lone.Location(i))) + "|" + Trim(lone.Name(i)) + "|" + Trim(lone.TagType(i)))
            End If
        Next

        If prog.ShowItems Then
            For i = 0 To ListView1.Items.Count - 1
                ' The row text is turned into pipe form and everything up to the first pipe is
                ' dropped. For "mode - foo", the text becomes "mode|foo", j is 4, Mid starts at 6,
                ' and "foo" is written.
                tj = ListView1.Items(i).Text.Replace(" - ", "|")
                j = tj.IndexOf("|")
                tj = Mid(tj, j + 2, Len(tj) - (j - 2))
                stream.WriteLine("ScriptReference|" + tj)
            Next
        End If

        stream.Close()
        out.Close()


        If my.TagType(map.SelectedTag) = "mode" Then
            ' The number of raw chunks for a model is taken from packet count entry 2 of the
            ' reflexive list.
            For p = 0 To (ref.PacketCount(2) - 1)
                out = New FileStream(SaveFileDialog1.FileName + "(" + Trim(Str(p)) + ").raw", FileMode.Create)
                write = New BinaryWriter(out)
                ' Only the first RawSize(p) bytes of each chunk buffer are written.
                write.BaseStream.Write(h2x.ModelData.RawData(p), 0, h2x.ModelData.RawSize(p))
                write.Close()
                out.Close()
            Next
            out = New FileStream(SaveFileDialog1.FileName + ".rawd", FileMode.Create)
            stream = New StreamWriter(out)

            ' The ".rawd" index starts with a total size and the map-level external flag. It then
            ' has one "size|offset|external" line per raw chunk, in the same order as the numbered
            ' ".raw" files.
            stream.WriteLine("RawSize|" + Trim(Str(h2x.ModelData.TotalSize)))
            stream.WriteLine("External|" + Trim(Str(map.ExternalMap)))
            For i = 0 To h2x.ModelData.RawOffset.Length - 1
                stream.WriteLine(Trim(Str(h2x.ModelData.RawSize(i))) + "|" + Trim(Str(h2x.ModelData.RawOffset(i))) + "|" + Trim(Str(h2x.ModelData.ExternalMap(i))))
            Next

            stream.Close()
            out.Close()
        End If

        If my.TagType(map.SelectedTag) = "jmad" Then
            ' For animations, anim.PackCount is used as an index into the reflexive packet counts,
            ' not as the count itself.
            For p = 0 To (ref.PacketCount(anim.PackCount) - 1)
                out = New FileStream(SaveFileDialog1.FileName + "(" + Trim(Str(p)) + ").raw", FileMode.Create)
                write = New BinaryWriter(out)
                write.BaseStream.Write(anim.RawData(p), 0, anim.RawSize(p))
                write.Close()
                out.Close()
            Next
            out = New FileStream(SaveFileDialog1.FileName + ".rawd", FileMode.Create)
            stream = New StreamWriter(out)

            stream.WriteLine("InternalRawSize|" + Trim(Str(anim.RealSize)))
            stream.WriteLine("External|" + Trim(Str(map.ExternalMap)))
            For i = 0 To anim.RawOffset.Length - 1
                stream.WriteLine(Trim(Str(anim.RawSize(i))) + "|" + Trim(Str(anim.RawOffset(i))) + "|" + Trim(Str(anim.ExternalMap(i))))
            Next

            stream.Close()
            out.Close()
        End If

        If my.TagType(map.SelectedTag) = "bitm" Then
            For p = 0 To (ref.PacketCount(bitm.PackCount) - 1)
                For i = 0 To (bitm.SubMapCount(p) - 1)
                    ' Bitmap chunks are two-level, so their files are named
                    ' "(packet)(submap).raw".
                    out = New FileStream(SaveFileDialog1.FileName + "(" + Trim(Str(p)) + ")(" + Trim(Str(i)) + ")" + ".raw", FileMode.Create)
                    write = New BinaryWriter(out)
                    write.BaseStream.Write(bitm.RawData(p)(i), 0, bitm.RawSize(p)(i))
                    write.Close()
                    out.Close()
                Next
            Next
            out = New FileStream(SaveFileDialog1.FileName + ".rawd", FileMode.Create)
            stream = New StreamWriter(out)

            stream.WriteLine("InternalRawSize|" + Trim(Str(bitm.TotalSize)))
            stream.WriteLine("External|" + Trim(Str(map.ExternalMap)))
            For i = 0 To bitm.RawOffset.Length - 1
                ' Each packet's group of lines is prefixed with a "Count|" line, so a reader knows
                ' how many "size|offset|external" lines follow.
                stream.WriteLine("Count|" + Trim(Str(bitm.SubMapCount(i))))
                For p = 0 To bitm.SubMapCount(i) - 1
                    stream.WriteLine(Trim(Str(bitm.RawSize(i)(p))) + "|" + Trim(Str(bitm.RawOffset(i)(p))) + "|" + Trim(Str(bitm.ExternalMap(i)(p))))
                Next
            Next

            stream.Close()
            out.Close()
        End If

        MsgBox("Done")
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from the dep, lone and ref collections, showing only the kinds that the
    ''' prog flags enable. With clear False, new rows are added after the existing ones.
    ''' </summary>
    Sub ShowIt(ByVal clear As Boolean)
        If clear = True Then ListView1.Items.Clear()
        Dim i
        If prog.ShowDepend = True Then
            For i = 0 To (dep.Count - 1)
                ' Rows use the "type - name" form that Button1_Click splits when it writes
                ' ScriptReference lines.
                ListView1.Items.Add(dep.TagType(i) + " - " + dep.Name(i))
            Next
        End If
        If prog.ShowLoneID = True Then
            For i = 0 To (lone.Count - 1)
                ListView1.Items.Add(lone.TagType(i) + " - " + lone.Name(i))
            Next
        End If
        If prog.ShowReflexive = True Then
            For i = 0 To (ref.Count - 1)
                ' An InTag of -1 means the reflexive has no owning tag, so "Not In Tag" is shown
                ' in place of a type and name lookup.
                If ref.InTag(i) <> -1 Then
                    ListView1.Items.Add("(" + Trim(Str(ref.PacketCount(i))) + ") 0x" + Hex$(ref.Location(i)) + " | 0x" + Hex$(ref.Translation(i)) + " | " + my.TagType(ref.InTag(i)) + " - " + my.Name(ref.InTag(i)))
                Else
                    ListView1.Items.Add("(" + Trim(Str(ref.PacketCount(i))) + ") 0x" + Hex$(ref.Location(i)) + " | 0x" + Hex$(ref.Translation(i)) + " | " + "Not In Tag")
                End If
            Next
        End If


    End Sub

End Class
