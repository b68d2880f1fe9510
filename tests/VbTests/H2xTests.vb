Imports System.IO
Imports System.Text
Imports Xunit
Imports TestMaps
Imports h2x

Public Class H2xTests
    ' The string names ("items") go after the tag paths; the header gives their count at 0x170
    ' and their offset at 0x17C (below 0x800, so the signature stays right).
    Private Shared Function Save(m As TestMap, ParamArray items() As String) As String
        m.Extra = Encoding.ASCII.GetBytes(String.Join(ChrW(0), items) & ChrW(0))
        Dim path = m.Save()
        Using w As New BinaryWriter(File.OpenWrite(path))
            w.Seek(&H170, SeekOrigin.Begin) : w.Write(items.Length)
            w.Seek(&H17C, SeekOrigin.Begin) : w.Write(m.ExtraOffset)
        End Using
        Return path
    End Function

    Private Shared Function Node(f As Form1, cls As String, name As String) As TreeNode
        Return f.TreeView1.Nodes(cls).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = name)
    End Function

    Private Shared Sub SelectTag(f As Form1, cls As String, name As String)
        f.TreeView1.SelectedNode = Node(f, cls, name)
    End Sub

    <Fact>
    Public Sub OpenFillsTreeClassesAndLabels()
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 16)
        m.Add("bitm", "ui\a", 16)
        m.Add("bitm", "ui\b", 16)
        Dim path = Save(m, "", "one")
        Dim txt = IO.Path.Combine(IO.Path.GetDirectoryName(path), "refs.txt")
        Using f As New Form1(), d As New Dialogs(path, txt)
            f.Show()
            f.Open.PerformClick()
            Assert.Equal({"matg", "bitm"}, f.TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal({"ui\a", "ui\b"}, f.TreeView1.Nodes("bitm").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal({"bitm", "matg"}, f.tagtypes.Items.Cast(Of String)())
            Assert.Equal(2, f.tagtypes2.Items.Count)
            Assert.Equal(Hex(m.PrimaryMagic), f.primarymagic.Text)
            Assert.Equal(Hex(m.Magic), f.secondarymagic.Text)
            Assert.Equal(Hex(TestMap.ReadInt32(path, &H2D0)), f.signature.Text)
            ' Tools > Script Reference List saves the string names.
            f.MenuItem1.PerformClick()
            Assert.Equal({"0 - ", "1 - one"}, File.ReadAllLines(txt))
        End Using
    End Sub

    <Fact>
    Public Sub SignMapWritesTheXorOfTheWordsAndNothingElse()
        Dim m As New TestMap With {.WriteClassTable = False}
        Dim t = m.Add("matg", "globals\globals", 32)
        Dim path = Save(m, "", "one")
        Dim bytes = File.ReadAllBytes(path)
        bytes(t.Offset + 5) = 7
        File.WriteAllBytes(path, bytes)
        Using f As New Form1(), d As New Dialogs(path)
            f.Show()
            f.Open.PerformClick()
            f.SignMap.PerformClick()
            Dim signed = File.ReadAllBytes(path)
            Dim sig = TestMap.Signature(bytes)
            Assert.Equal(sig, BitConverter.ToInt32(signed, &H2D0))
            Assert.Equal(Hex(sig), f.signature.Text)
            BitConverter.GetBytes(sig).CopyTo(bytes, &H2D0)
            Assert.Equal(bytes, signed)
        End Using
    End Sub

    <Fact>
    Public Sub SaveChangesRenamesRetypesResizesAndReloadsWithoutDialog()
        Dim m As New TestMap()
        m.Add("matg", "globals\globals", 16)
        m.Add("weap", "ui\long_name", 16)
        m.Add("weap", "ui\next", 16)
        Dim path = Save(m, "", "one")
        Using f As New Form1(), d As New Dialogs(path, "other.map")
            f.Show()
            f.Open.PerformClick()
            SelectTag(f, "weap", "ui\long_name")
            Assert.Equal(Hex(m.Tags(1).Offset), f.offset.Text)
            Assert.Equal(Hex(m.Tags(1).Id), f.ident.Text)
            Assert.Equal("16", f.metasize.Text)
            Assert.Equal("weap", f.tagtypes.SelectedItem)
            f.metaname.Text = "ui\short"
            f.tagtypes.SelectedItem = "matg"
            f.metasize.Text = "8"
            f.Button4.PerformClick()
            Assert.Equal(1, d.Pending)
            Assert.Equal({"globals\globals", "ui\short"}, f.TreeView1.Nodes("matg").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal("ui\next", f.TreeView1.Nodes("weap").Nodes(0).Text)
        End Using
        Assert.Equal(8, TestMap.ReadInt32(path, m.EntriesOffset + 16 + 12))
    End Sub
End Class
