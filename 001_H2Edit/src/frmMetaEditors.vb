' Hosts the meta editor window, whose event handlers mostly forward to MainSc, which reads and
' writes shared state such as DependType, bitmPosition and SoundChunk. The dependency, lone ID and
' reflexive radio buttons set MainSc.DependType to 1, 2 or 3 and then repopulate the dependency
' list, and that choice decides whether the tag class and swap controls are shown. The hex and
' Unicode text boxes are kept in step: pressing the mouse in one clears the other's selection, and
' one scroll bar moves both. Tree selections pass the chosen node's Tag to MainSc for bitmaps,
' models and sound chunks.
Option Explicit On
Imports System.Windows.Forms
Public Class frmMetaEditors
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region
    Private Sub frmMetaEditors_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub
    Private Sub butSwapDependency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSwapDependency.Click
        MainSc.SaveDependencyChanges()
    End Sub
    Private Sub radDependencies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDependencies.Click
        ' DependType is set first, ahead of the list repopulation in DependLoneClick.
        MainSc.DependType = 1
        DependLoneClick()
    End Sub
    Private Sub radLoneIDs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLoneIDs.Click
        MainSc.DependType = 2
        DependLoneClick()
    End Sub
    ''' <summary>
    ''' Shared by the dependency and lone ID buttons. It disables MainSc's buttons and MapSc's fix
    ''' encryption and rebuild buttons while MainSc.PopulateDependencyList runs, with the status bar
    ''' reading dependencies. It then resets the status text, re-enables those buttons and shows the
    ''' tag class and swap controls, which the reflexive handler hides.
    ''' </summary>
    Function DependLoneClick()
        MainSc.DisableButtons()
        MapSc.butFixEncryption.Enabled = False
        MapSc.butRebuild.Enabled = False
        MainSc.stbStatus.Text = "Status: Reading Dependencies"
        MainSc.PopulateDependencyList()
        MainSc.stbStatus.Text = "Status:"
        MainSc.EnableButtons()
        MapSc.butFixEncryption.Enabled = True
        MapSc.butRebuild.Enabled = True
        lblTagClass.Show()
        cmbSwapTagClass.Show()
        lblDependencyLoneID.Show()
        cmbSwapDependency.Show()
    End Function
    Private Sub radReflexives_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReflexives.Click
        ' Same sequence as DependLoneClick with DependType 3, except that the tag class and swap
        ' controls are hidden afterwards.
        MainSc.DependType = 3
        MainSc.DisableButtons()
        MapSc.butFixEncryption.Enabled = False
        MapSc.butRebuild.Enabled = False
        MainSc.stbStatus.Text = "Status: Reading Dependencies"
        MainSc.PopulateDependencyList()
        MainSc.stbStatus.Text = "Status:"
        MainSc.EnableButtons()
        MapSc.butFixEncryption.Enabled = True
        MapSc.butRebuild.Enabled = True
        lblTagClass.Hide()
        cmbSwapTagClass.Hide()
        lblDependencyLoneID.Hide()
        cmbSwapDependency.Hide()
    End Sub
    Private Sub lstDependancyInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lstDependancyInfo.Click
        ' Clicking a list entry enables the swap button before MainSc.DependencyClick handles the
        ' selection.
        butSwapDependency.Enabled = True
        MainSc.DependencyClick()
    End Sub
    Private Sub cmbSwapTagClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSwapTagClass.SelectedIndexChanged
        MainSc.SwapTagClassClicked()
    End Sub
    Private Sub mnuGotoTag_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGotoTag.Click
        MainSc.GotoTag()
    End Sub
    Private Sub butSaveHexChanges_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butSaveHexChanges.Click
        MsgBox("The hex cannot be saved yet, I'm still working on the h4xyn3ss")
    End Sub
    Private Sub butGotoOffset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butGotoOffset.Click
        Dim tmpfrm As New frmHexGotoOffset
        tmpfrm.Show()
    End Sub
    Private Sub rtbHex_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbHex.MouseDown
        ' Clearing the Unicode box's selection when the hex box is pressed leaves a selection only
        ' in the box being used; the Unicode MouseDown handler mirrors this.
        rtbUnicode.SelectionStart = 0
        rtbUnicode.SelectionLength = 0
    End Sub
    Private Sub rtbHex_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbHex.MouseUp
        MainSc.HexMouseUp()
    End Sub
    Private Sub rtbHex_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbHex.KeyUp
        ' Key releases go to the same MainSc.HexMouseUp as mouse releases, so selection changes
        ' made with the keyboard are handled too.
        MainSc.HexMouseUp()
    End Sub
    Private Sub rtbHex_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rtbHex.GotFocus
        ' The focused box is tinted LavenderBlush and the other is set to White, which marks the
        ' active view.
        rtbHex.BackColor = Color.LavenderBlush
        rtbUnicode.BackColor = Color.White
    End Sub
    Private Sub rtbUnicode_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbUnicode.MouseDown
        rtbHex.SelectionStart = 0
        rtbHex.SelectionLength = 0
    End Sub
    Private Sub rtbUnicode_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbUnicode.MouseUp
        MainSc.UnicodeMouseUp()
    End Sub
    Private Sub rtbUnicode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbUnicode.KeyUp
        ' Key releases in the Unicode box are routed like mouse releases, matching the hex box.
        MainSc.UnicodeMouseUp()
    End Sub
    Private Sub rtbUnicode_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles rtbUnicode.GotFocus
        rtbUnicode.BackColor = Color.LavenderBlush
        rtbHex.BackColor = Color.White
    End Sub
    Private Sub HexScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HexScrollBar.Scroll
        lblTmp.Text = HexScrollBar.Value
        ' Both boxes move to the negated scroll value, so they scroll as one. For example, a value
        ' of 120 places both at Y = -120 within their container, and lblTmp shows 120.
        rtbHex.Location = New Point(rtbHex.Location.X, HexScrollBar.Value * -1)
        rtbUnicode.Location = New Point(rtbUnicode.Location.X, HexScrollBar.Value * -1)
    End Sub
    Private Sub frmHexEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The cancel arguments are handed to MainSc.CloseingMDIForms. The hex edit menu item is
        ' then unchecked and the form is hidden in every case.
        MainSc.CloseingMDIForms(e)
        MainSc.mnuWindowsHexEdit.Checked = False
        Me.Hide()
    End Sub
    Private Sub treBitmaps_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treBitmaps.AfterSelect
        ' The node's Tag is stored in MainSc.bitmPosition and is also passed directly to
        ' DisplayBitm.
        MainSc.bitmPosition = e.Node.Tag
        MainSc.DisplayBitm(e.Node.Tag)
    End Sub
    Private Sub butExtractBitmap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butExtractBitmap.Click
        MainSc.ExtractBitm()
    End Sub
    Private Sub butBitmInject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBitmInject.Click
        MainSc.InjectBitm()
    End Sub
    Private Sub treModels_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treModels.AfterSelect
        MainSc.DisplayModeInfo(e.Node.Tag)
    End Sub
    Private Sub butExtractChunk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExtractChunk.Click
        MainSc.SaveSoundChunk()
    End Sub
    Private Sub butSaveSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveSound.Click
        MainSc.SaveSound()
    End Sub
    Private Sub treSoundChunks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treSoundChunks.AfterSelect
        ' The node's Tag is stored as MainSc.SoundChunk before UpdateSoundGUI(False) is called.
        MainSc.SoundChunk = e.Node.Tag
        MainSc.UpdateSoundGUI(False)
    End Sub
End Class
