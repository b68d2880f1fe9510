<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuWindows As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindowsMapTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindowsTags As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindowsHexEdit As System.Windows.Forms.MenuItem
    Friend WithEvents stbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsHexUtilities As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsBlankSpaceInject As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsRebuild As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuWindows = New System.Windows.Forms.MenuItem
        Me.mnuWindowsMapTools = New System.Windows.Forms.MenuItem
        Me.mnuWindowsTags = New System.Windows.Forms.MenuItem
        Me.mnuWindowsHexEdit = New System.Windows.Forms.MenuItem
        Me.stbStatus = New System.Windows.Forms.StatusBar
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuToolsHexUtilities = New System.Windows.Forms.MenuItem
        Me.mnuToolsBlankSpaceInject = New System.Windows.Forms.MenuItem
        Me.mnuToolsRebuild = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTools, Me.mnuWindows, Me.mnuHelp})
        '
        'mnuWindows
        '
        Me.mnuWindows.Index = 1
        Me.mnuWindows.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowsMapTools, Me.mnuWindowsTags, Me.mnuWindowsHexEdit})
        Me.mnuWindows.Text = "&Windows"
        '
        'mnuWindowsMapTools
        '
        Me.mnuWindowsMapTools.Index = 0
        Me.mnuWindowsMapTools.Text = "Map Tools"
        '
        'mnuWindowsTags
        '
        Me.mnuWindowsTags.Index = 1
        Me.mnuWindowsTags.Text = "Tags"
        '
        'mnuWindowsHexEdit
        '
        Me.mnuWindowsHexEdit.Index = 2
        Me.mnuWindowsHexEdit.Text = "Meta Editors"
        '
        'mnuTools
        '
        Me.mnuTools.Index = 0
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsHexUtilities, Me.mnuToolsBlankSpaceInject, Me.mnuToolsRebuild})
        Me.mnuTools.Text = "&Tools"
        '
        'mnuToolsHexUtilities
        '
        Me.mnuToolsHexUtilities.Index = 0
        Me.mnuToolsHexUtilities.Text = "Hex Utilities"
        '
        'mnuToolsBlankSpaceInject
        '
        Me.mnuToolsBlankSpaceInject.Index = 1
        Me.mnuToolsBlankSpaceInject.Text = "Insert Blank Space in Meta"
        '
        'mnuToolsRebuild
        '
        Me.mnuToolsRebuild.Index = 2
        Me.mnuToolsRebuild.Text = "Rebuild Map"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 0
        Me.mnuHelpAbout.Text = "About"
        '
        'stbStatus
        '
        Me.stbStatus.Location = New System.Drawing.Point(0, 547)
        Me.stbStatus.Name = "stbStatus"
        Me.stbStatus.Size = New System.Drawing.Size(792, 22)
        Me.stbStatus.TabIndex = 0
        Me.stbStatus.Text = "Status:"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 569)
        Me.Controls.Add(Me.stbStatus)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.Text = "H2Edit"
        Me.ResumeLayout(False)

    End Sub

End Class
