''' <summary>
''' Hands tag tree selections and the extract, inject and save button clicks to MainSc.
''' </summary>
Public Class frmTags

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub treTagInfo_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treTagInfo.AfterSelect

        ' Val turns the node's Tag into a number, and any value below 1 is ignored, so a tag such
        ' as "abc", which gives 0, leaves the position unchanged.
        If Val(e.Node.Tag) < 1 Then Exit Sub

        ' CInt rounds to even, so a tag of 2.5 becomes position 2.
        MainSc.curPosition = CInt(Val(e.Node.Tag))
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

End Class
