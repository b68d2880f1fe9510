Imports Xunit
Imports TestMaps
Imports Halo_2_bipd_Fixer

''' <summary>
''' Each test drives the fixer's Form1 through its menu items and buttons. Dialogs is given the
''' answers for the form's dialogs in the order they are asked, and its Shown list collects the
''' messages displayed. The tests then check the bytes of the map file the fixer wrote.
''' </summary>
Public Class Halo2bipdFixerTests
    ''' <summary>
    ''' The order matches the tags FixerMap adds as tags 4 to 10: indexes 2 and 3 are registered as
    ''' effe tags and the rest as shad tags. The same order is used by the slots array that the
    ''' resign test checks.
    ''' </summary>
    Private Shared ReadOnly Shaders As String() = {
        "objects\characters\masterchief\shaders\masterchief_plasma_shield_change_color_fp",
        "objects\characters\masterchief\shaders\masterchief_plasma_shield_change_color",
        "effects\objects\characters\masterchief\masterchief_shield_depletion",
        "effects\objects\characters\masterchief\shield_recharge",
        "objects\characters\masterchief\shaders\materchief_overshield_fp",
        "objects\characters\masterchief\shaders\materchief_overshield",
        "objects\characters\masterchief\shaders\active_camo"}

    ' A bipd referring to the masterchief hlmt, the marine hlmt (0x14C8 bytes), the masterchief
    ' dialogue and the five shaders and two effects the fixer looks for.
    Private Shared Function FixerMap(ByRef m As TestMap) As String
        m = New TestMap()
        ' The chief hlmt becomes tag 0, and the bipd becomes tag 1 with a reference to it at +16.
        ' SetReference keeps the class word at +16 and the tag ID at +20, which is why the test
        ' reads +20.
        Dim chief = m.Add("hlmt", "objects\characters\masterchief\masterchief", 64)
        m.Add("bipd", "objects\characters\masterchief\masterchief", 64).SetReference(16, chief)
        ' The marine hlmt is tag 2, the tag the fixer writes into. Its size, &H14C8, is just large
        ' enough: the highest slot read, &H14C0, plus its 8-byte class-and-ID pair ends at &H14C8.
        m.Add("hlmt", "objects\characters\marine\marine", &H14C8)
        m.Add("udlg", "sound\dialog\combat\masterchief", 16)
        For i = 0 To 6
            ' i = 2 and i = 3 pick "effe"; every other index picks "shad".
            m.Add(If(i = 2 Or i = 3, "effe", "shad"), Shaders(i), 16)
        Next
        Return m.Save()
    End Function

    ''' <summary>
    ''' The steps run in this order: the menu click opens the map, the first bipd and the first list
    ''' entry are selected, the resign box is set, and only then is Button1 clicked to run the fix.
    ''' </summary>
    Private Shared Sub OpenAndFix(f As Form1, resignAfter As Boolean)
        f.Show()
        f.OpenMapToolStripMenuItem.PerformClick()
        f.ListBox1.SelectedIndex = 0
        f.ComboBox1.SelectedIndex = 0
        f.CheckBox1.Checked = resignAfter
        f.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub FixWritesTheMarineModelIntoACopyAndResigns()
        Dim m As TestMap = Nothing
        Dim path = FixerMap(m)
        Dim before = IO.File.ReadAllBytes(path)
        ' Dialogs holds two answers, both the same path: one for the explicit Open click and one
        ' for the Open inside OpenAndFix.
        Using f As New Form1(), d As New Dialogs(path, path)
            ' Opening the map again lists its bipd once, so the pick is this map's own.
            f.Show()
            f.OpenMapToolStripMenuItem.PerformClick()
            OpenAndFix(f, True)
            Assert.Single(f.ListBox1.Items)
            ' The fix writes to a copy named after the source path with ".map" appended, and
            ' TextBox1 shows that copy's path.
            Assert.Equal(path & ".map", f.TextBox1.Text)
            Assert.Equal("Done! If you chose not to resign, remember to before you play!", d.Shown.Last())
        End Using
        ' The source map is left byte-for-byte unchanged.
        Assert.Equal(before, IO.File.ReadAllBytes(path))
        Dim b = IO.File.ReadAllBytes(path & ".map")
        Dim int = Function(at As Integer) BitConverter.ToInt32(b, at)
        Dim bipd = m.Tags(1).Offset, hlmt = m.Tags(2).Offset, udlg = m.Tags(3).Id
        ' The bipd's reference at +20 held the chief hlmt's ID; after the fix it holds the marine
        ' hlmt's ID.
        Assert.Equal(m.Tags(2).Id, int(bipd + 20))
        ' The offsets are 140 plus fourteen entries starting at 300 with a 56-byte stride (300,
        ' 356, … 1028), giving fifteen dialogue references in all.
        For Each at In {140}.Concat(Enumerable.Range(0, 14).Select(Function(i) 300 + i * 56))
            Assert.Equal({&H75646C67, udlg}, {int(hlmt + at), int(hlmt + at + 4)})
        Next
        Dim slots = {&H144C, &H1454, &H147C, &H1484, &H14B8, &H14C0, 148}
        For i = 0 To 6
            ' Each slot holds a class word followed by the ID of tag 4 + i. The two constants
            ' split exactly as FixerMap splits effe and shad.
            Assert.Equal({If(i = 2 Or i = 3, &H65666665, &H73686164), m.Tags(4 + i).Id}, {int(hlmt + slots(i)), int(hlmt + slots(i) + 4)})
        Next
        ' Two Int16 values at +&H214 and +&H216 are set to 1 and 6.
        Assert.Equal({1S, 6S}, {BitConverter.ToInt16(b, hlmt + &H214), BitConverter.ToInt16(b, hlmt + &H216)})
        Dim floats = {56, 60, 64, &H13F8, &H1400, &H1404, &H1408, &H145C, &H1468, &H146C, &H14A4}.Select(Function(at) BitConverter.ToSingle(b, hlmt + at))
        Assert.Equal({5.0F, 2.8F, 1.8F, 45.0F, 10.0F, 5.0F, 1.0F, 70.0F, 5.0F, 2.0F, 0.2F}, floats)
        ' With "Resign After?" checked, the copy's word at 720 equals the signature computed over
        ' its final bytes.
        Assert.Equal(TestMap.Signature(b), int(720))
    End Sub

    ' Without "Resign After?" the copy keeps the old signature until File > Resign.
    <Fact>
    Public Sub FixWithoutResignLeavesTheSignatureToTheResignMenu()
        Dim m As TestMap = Nothing
        Dim path = FixerMap(m)
        Using f As New Form1(), d As New Dialogs(path)
            OpenAndFix(f, False)
            Assert.Equal(TestMap.ReadInt32(path, 720), TestMap.ReadInt32(path & ".map", 720))
            f.ResignToolStripMenuItem.PerformClick()
        End Using
        Dim b = IO.File.ReadAllBytes(path & ".map")
        Assert.Equal(TestMap.Signature(b), BitConverter.ToInt32(b, 720))
        Assert.NotEqual(TestMap.ReadInt32(path, 720), BitConverter.ToInt32(b, 720))
    End Sub

    ' A file that isn't a map, and a map without bipd tags, are both refused.
    <Fact>
    Public Sub OpenRefusesFilesWithoutBipds()
        Dim m As New TestMap()
        m.Add("hlmt", "objects\characters\marine\marine", 16)
        Dim noBipd = m.Save()
        m.Version = 3
        Using f As New Form1(), d As New Dialogs(m.Save(), noBipd)
            f.Show()
            f.OpenMapToolStripMenuItem.PerformClick()
            f.OpenMapToolStripMenuItem.PerformClick()
            Assert.Equal({"This is not a valid Halo map", "Error reading map. [bipd] tags could not be loaded.", "Error reading map. [bipd] tags could not be loaded."}, d.Shown)
            Assert.Equal("", f.TextBox1.Text)
            Assert.Empty(f.ListBox1.Items)
        End Using
    End Sub
End Class
