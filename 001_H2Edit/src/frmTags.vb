''' <summary>
''' Lists tags in a tree and passes the user's choices to the shared MainSc object, which holds the
''' position, the selection history and the extract, inject and save logic. Picking a node whose Tag
''' value is positive sets MainSc.curPosition before DisplayTagInfo runs. The previous and next
''' links step an index through MainSc.allTagsSelected and reopen that entry with FindNodes.
''' Resizing splits the file path box's width among three class combo boxes placed side by side.
''' </summary>
Public Class frmTags
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub treTagInfo_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treTagInfo.AfterSelect
        ' Val gives 0 for an empty or non-numeric Tag, so such nodes are ignored.
        If Val(e.Node.Tag) < 1 Then Exit Sub
        MainSc.curPosition = Val(e.Node.Tag)
        MainSc.DisplayTagInfo()
    End Sub

    Private Sub butExtractMeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExtractMeta.Click
        MainSc.StartExtractMeta()
    End Sub

    Private Sub butInjectMeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butInjectMeta.Click
        MainSc.StartInjectMeta()
    End Sub

    Private Sub butSaveChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveChanges.Click
        MainSc.SaveMetaChanges()
    End Sub
    Private Sub frmTags_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        Dim Y As Integer = cmbTagClass.Location.Y
        ' A third of the path box's width, rounded to Integer; for example, 301 / 3 = 100.33 gives
        ' 100 for each box.
        Dim Height As Integer = txtFilePath.Size.Width / 3
        cmbTagClass.Width = Height
        cmbTagClass2.Width = Height
        cmbTagClass3.Width = Height
        cmbTagClass2.Location = New System.Drawing.Point(txtFilePath.Location.X + cmbTagClass.Width, Y)
        cmbTagClass3.Location = New System.Drawing.Point(txtFilePath.Location.X + cmbTagClass.Width + cmbTagClass2.Width, Y)
    End Sub

#End Region

    Private Sub lblPrevTag_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblPrevTag.LinkClicked
        ' The index is changed before lookup, and the tree is collapsed and pointersClick set
        ' before FindNodes runs.
        MainSc.allTagsSelectedPOS -= 1
        TagsSc.treTagInfo.CollapseAll()
        MainSc.pointersClick = True
        MainSc.FindNodes(MainSc.allTagsSelected(MainSc.allTagsSelectedPOS))
    End Sub

    Private Sub lblNextTag_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblNextTag.LinkClicked
        MainSc.allTagsSelectedPOS += 1
        TagsSc.treTagInfo.CollapseAll()
        MainSc.pointersClick = True
        MainSc.FindNodes(MainSc.allTagsSelected(MainSc.allTagsSelectedPOS))
    End Sub

    Private Sub frmTags_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        MainSc.CloseingMDIForms(e)
        MainSc.mnuWindowsTags.Checked = False
        ' The form is hidden after the menu check mark is cleared.
        Me.Hide()
    End Sub
End Class
