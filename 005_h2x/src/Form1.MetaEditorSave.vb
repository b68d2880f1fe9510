' Lets the user edit the fields of the selected tag in a tabbed plugin panel and write the edits
' back into the map file chosen in OpenFileDialog1. The panel is filled by Plugin, which is given
' a text file named after the tag type. ReflexiveEntryChanged and PluginIdentTagTypeChange respond
' to combo box changes. Button6 walks PluginData.Controls in the same order as the controls on the
' tabs and writes each value at its recorded offset. pluginbutton and rawdata switch between the
' plugin panel and the model panel, and share map.SelectedTag, map.Scanned and the my tag tables.
Imports System.IO
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region
    Private Sub pluginpanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub
    ''' <summary>
    ''' Stores the current choice of every reflexive combo box in Reflexives.ReflexPosition, then
    ''' calls Plugin again so the panel reflects the chosen entries. The selected tab is saved first
    ''' and restored afterwards because the rebuild would otherwise leave a different tab showing.
    ''' </summary>
    Private Sub ReflexiveEntryChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cur = pluginpanel.SelectedTab.TabIndex
        Dim k
        Dim pickbox As ComboBox
        For k = 0 To PluginData.Controls.ReflexCount - 1
            pickbox = TabXXX(PluginData.Controls.ReflexiveTab(k)).Controls.Item(PluginData.Controls.ReflexiveControlNumber(k))
            Reflexives.ReflexPosition(PluginData.Controls.ReflexiveControlLoc2(k)) = pickbox.SelectedIndex
        Next
        ' The same path is built in pluginbutton_Click, so a rebuild reads the same plugin file
        ' that first filled the panel.
        Dim txt = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins", my.TagType(map.SelectedTag) & ".txt")
        Plugin(txt) 'txt goes into Pluginbutton also
        pluginpanel.SelectedIndex = cur
    End Sub
    ''' <summary>
    ''' Saves every plugin field to the map file. The index k into PluginData.Controls and the pair
    ''' (tabcount, tabcontrolcount) advance together, so entry k must line up with the k-th control
    ''' across the tabs, counted in order. The file is opened and closed again for each entry.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim tabcount = 0
        Dim tabcontrolcount = 0
        Dim k
        For k = 0 To PluginData.Controls.Count - 1
            Dim g As New FileStream(OpenFileDialog1.FileName, FileMode.Open)
            Dim bw As New BinaryWriter(g)
            ' Numeric text goes through Val, so text that is not a number is written as 0.
            ' BinaryWriter stores the value little-endian.
            If PluginData.Controls.Type(k) = "Int16" Then
                bw.BaseStream.Seek(PluginData.Controls.ReflexiveOffset(k), SeekOrigin.Begin)
                Dim value As Int16 = CShort(Val(TabXXX(tabcount).Controls.Item(tabcontrolcount).Text))
                bw.Write(value)
            End If
            If PluginData.Controls.Type(k) = "Int32" Then
                bw.BaseStream.Seek(PluginData.Controls.ReflexiveOffset(k), SeekOrigin.Begin)
                Dim value As Int32 = CInt(Val(TabXXX(tabcount).Controls.Item(tabcontrolcount).Text))
                bw.Write(value)
            End If
            If PluginData.Controls.Type(k) = "Float" Then
                bw.BaseStream.Seek(PluginData.Controls.ReflexiveOffset(k), SeekOrigin.Begin)
                Dim value As Single = CType(Val(TabXXX(tabcount).Controls.Item(tabcontrolcount).Text), Single)
                bw.Write(value)
            End If
            ' Writes the Int16 position of the matching name in item.itemname, then a zero byte
            ' and the byte length of that name. If no name matches, index 0 is written. If several
            ' names match, the last one wins because the loop does not exit early.
            If PluginData.Controls.Type(k) = "Script" Then
                bw.BaseStream.Seek(PluginData.Controls.ReflexiveOffset(k), SeekOrigin.Begin)
                Dim value As String = TabXXX(tabcount).Controls.Item(tabcontrolcount).Text
                Dim value2 As Int16 = 0
                Dim pp
                For pp = 0 To item.itemname.Length - 1
                    If value = item.itemname(pp) Then
                        value2 = pp
                    End If
                Next
                bw.Write(value2)
                Dim value3 As Byte = 0
                Dim value4 As Byte = CByte(Val(Len(item.itemname(value2))))
                bw.Write(value3)
                bw.Write(value4)
            End If
            ' Closing the StreamWriter also closes g, so the stream is reopened to write the
            ' padding. The padding is zero bytes up to the field length in OtherStuff. For
            ' example, a 32-long field holding "abc" gets 3 text characters followed by 29 zeros.
            If PluginData.Controls.Type(k) = "String" Then
                Dim sw As New StreamWriter(g)
                sw.BaseStream.Seek(PluginData.Controls.ReflexiveOffset(k), SeekOrigin.Begin)
                Dim value As String = TabXXX(tabcount).Controls.Item(tabcontrolcount).Text
                sw.Write(value)
                sw.Close()
                g = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
                bw = New BinaryWriter(g)
                bw.BaseStream.Seek(PluginData.Controls.ReflexiveOffset(k) + Len(value), SeekOrigin.Begin)
                Dim value3 As Byte = 0
                Dim con As Object = OtherStuff(PluginData.Controls.ReflexiveControlLoc(k)) - Len(value)
                Dim p
                For p = 0 To con - 1
                    bw.Write(value3)
                Next
            End If
            ' OtherStuff gives the bit number of the flag, counted from ReflexiveOffset. For bit
            ' 13, PowLoc = 1 and BitLoc = 5, so the byte at offset + 1 is read.
            If PluginData.Controls.Type(k) = "Flag" Then
                Dim convar As CheckBox = CType(TabXXX(tabcount).Controls.Item(tabcontrolcount), CheckBox)
                Dim length As Object = OtherStuff(PluginData.Controls.ReflexiveControlLoc(k))
                Dim PowLoc = Floor(CDbl(length / 8))
                Dim BitLoc = length - (PowLoc * 8)
                Dim byteloc As Object = PluginData.Controls.ReflexiveOffset(k) + PowLoc
                Dim dim2bin
                With New BinaryReader(g)
                    .BaseStream.Seek(byteloc, SeekOrigin.Begin)
                    ' The byte is handled as two hex digits. A single-digit result is padded with
                    ' a leading 0 so that Mid always finds both digits.
                    dim2bin = Hex((.ReadByte()))
                    If Len(dim2bin) = 1 Then
                        dim2bin = "0" & dim2bin
                    End If
                    Dim secondhalf As Object = 0
                    If BitLoc < 4 Then
                        secondhalf = Mid(dim2bin, 1, 1)
                    Else
                        secondhalf = Mid(dim2bin, 2, 1)
                    End If
                    Dim s = HEX_2_BIN(secondhalf)
                    Dim v As Object = 0
                    If convar.Checked Then
                        v = 1
                    Else
                        v = 0
                    End If
                    ' Bits 4 to 7 sit at 0 to 3 within the second digit.
                    Dim nib = CInt(BitLoc) Mod 4
                    ' Replaces character nib + 1 of the four-character binary string with the
                    ' checkbox value. For BitLoc 5, nib is 1, so the second character changes.
                    ' When nib is 3, the trailing Mid takes nothing.
                    Dim f1 = Mid(s, 1, nib) & Trim(Str(v)) & Mid(s, nib + 2, 4 - (nib + 1))
                    Dim xx = BIN_2_HEX(f1)
                    Dim finalhex
                    ' The rebuilt digit takes back its own position, and the other digit is kept
                    ' unchanged. The byte is then written over the one that was read.
                    If BitLoc < 4 Then
                        finalhex = xx & Mid(dim2bin, 2, 1)
                    Else
                        finalhex = Mid(dim2bin, 1, 1) & xx
                    End If
                    bw.BaseStream.Seek(byteloc, SeekOrigin.Begin)
                    bw.Write(Convert.ToByte(CStr(finalhex), 16))
                End With
            End If
            ' The tag type box sits immediately before the name box, as PluginIdentTagTypeChange
            ' also assumes. The Ident of the first tag whose type and name both match is written
            ' as an Int32. -1 is written when "Nulled Out" is chosen or when no tag matches.
            If PluginData.Controls.Type(k) = "Ident" Then
                Dim sel As ComboBox = CType(TabXXX(tabcount).Controls.Item(tabcontrolcount - 1), ComboBox)
                Dim pick As ComboBox = CType(TabXXX(tabcount).Controls.Item(tabcontrolcount), ComboBox)
                Dim ident As Integer = -1
                If pick.Items.Item(pick.SelectedIndex) <> "Nulled Out" Then
                    Dim t
                    For t = 0 To map.FileCount - 1
                        If my.TagType(t) = sel.Items.Item(sel.SelectedIndex) And my.Name(t) = pick.Items.Item(pick.SelectedIndex) Then
                            ident = my.Ident(t)
                            Exit For
                        End If
                    Next
                End If
                bw.BaseStream.Seek(PluginData.Controls.ReflexiveOffset(k), SeekOrigin.Begin)
                bw.Write(ident)
            End If
            ' The last item in the list stands for none and is saved as -1. With 5 items, choosing
            ' index 4 writes -1; any other choice writes its own index.
            If PluginData.Controls.Type(k) = "Index16" Then
                Dim pick As ComboBox = CType(TabXXX(tabcount).Controls.Item(tabcontrolcount), ComboBox)
                Dim value As Int16 = CShort(pick.SelectedIndex)
                If pick.SelectedIndex = pick.Items.Count - 1 Then
                    value = -1
                End If
                bw.BaseStream.Seek(PluginData.Controls.ReflexiveOffset(k), SeekOrigin.Begin)
                bw.Write(value)
            End If

            tabcontrolcount = tabcontrolcount + 1
            ' Once every control on the current tab has been used, the walk moves on to the first
            ' control of the next tab.
            If tabcontrolcount = Tabs.ControlCount(tabcount) Then
                tabcount = tabcount + 1
                tabcontrolcount = 0
            End If
            bw.Close()
            g.Close()
        Next
    End Sub
    ''' <summary>
    ''' Does nothing when no tag is selected (SelectedTag = -1). Otherwise it toggles the plugin
    ''' panel, hiding the model panel and the name views when the plugin panel is shown.
    ''' </summary>
    Private Sub pluginbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pluginbutton.Click
        If map.SelectedTag = -1 Then
            Exit Sub
        End If
        If pluginpanel.Visible Then
            pluginbutton.BackColor = Color.White
            pluginpanel.Visible = False
            Button6.Visible = False
        Else
            rawdata.BackColor = Color.White
            pluginbutton.BackColor = Color.CornflowerBlue
            tagtypes2.Visible = False
            names.Visible = False
            swap.Visible = False
            modelPanel.Visible = False
            pluginpanel.Visible = True
            Button6.Visible = True
            ' ReDim without Preserve resets every stored reflexive choice to 0 before the panel is
            ' built for this tag. ReflexiveEntryChanged then keeps these values up to date.
            ReDim Reflexives.ReflexPosition(100000)
            ' The plugin file is chosen by tag type, e.g. plugins\mode.txt under the program's
            ' folder.
            Dim txt = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins", my.TagType(map.SelectedTag) & ".txt")
            Plugin(txt) 'txt goes into Pluginbutton also
        End If
    End Sub
    ''' <summary>
    ''' Refills the paired name box with the names of every tag whose type matches the chosen type.
    ''' </summary>
    Private Sub PluginIdentTagTypeChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cur As ComboBox = CType(sender, ComboBox)
        Dim num = cur.Parent.Controls.IndexOf(cur)
        ' The matching name box is the next control on the tab page.
        Dim other As ComboBox = CType(cur.Parent.Controls.Item(num + 1), ComboBox)
        other.Items.Clear()
        Dim k
        For k = 0 To map.FileCount - 1
            If my.TagType(k) = cur.Items.Item(cur.SelectedIndex) Then
                other.Items.Add(my.Name(k))
            End If
        Next
        ' Setting Sorted to True sorts the names already in the list. Turning it back off lets
        ' "Nulled Out" be added as the last item instead of being sorted in among the names.
        ' Button6's Ident save recognises that text.
        other.Sorted = True
        other.Sorted = False
        other.Items.Add("Nulled Out")
    End Sub
    ''' <summary>
    ''' Only mode and jmad tags respond. For mode, a second click hides the model panel again.
    ''' </summary>
    Private Sub rawdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rawdata.Click
        If (my.TagType(map.SelectedTag)) = "mode" Then
            If modelPanel.Visible = True Then
                rawdata.BackColor = Color.White
                modelPanel.Visible = False
                Return
            End If
            pluginbutton.BackColor = Color.White
            rawdata.BackColor = Color.CornflowerBlue
            pluginpanel.Visible = False
            Button6.Visible = False
            modelPanel.Visible = True
            ' map.Scanned makes Scan and ShowIt run only the first time. ModelData and
            ' AnimationData run on every click.
            If map.Scanned = False Then
                Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                map.Scanned = True
                ShowIt(True)
            End If
            ModelData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
        End If
        If (my.TagType(map.SelectedTag)) = "jmad" Then
            If map.Scanned = False Then
                Scan(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
                map.Scanned = True
                ShowIt(True)
            End If
            AnimationData(my.Offset(map.SelectedTag), my.Size(map.SelectedTag))
        End If
    End Sub
End Class
