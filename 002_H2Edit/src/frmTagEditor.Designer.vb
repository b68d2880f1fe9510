<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTagEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlTagEditor As System.Windows.Forms.Panel
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTagEditor))
        Me.pnlTagEditor = New System.Windows.Forms.Panel()
        Me.lblNoPluginInfo = New System.Windows.Forms.Label()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.lblTagPathInfo = New System.Windows.Forms.Label()
        Me.lblNoPlugin = New System.Windows.Forms.Label()
        Me.lblCurrentTag = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'pnlTagEditor
        '
        Me.pnlTagEditor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTagEditor.AutoScroll = True
        Me.pnlTagEditor.Location = New System.Drawing.Point(0, 40)
        Me.pnlTagEditor.Name = "pnlTagEditor"
        Me.pnlTagEditor.Size = New System.Drawing.Size(280, 408)
        Me.pnlTagEditor.TabIndex = 62
        '
        'lblNoPluginInfo
        '
        Me.lblNoPluginInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoPluginInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblNoPluginInfo.Name = "lblNoPluginInfo"
        Me.lblNoPluginInfo.Size = New System.Drawing.Size(40, 16)
        Me.lblNoPluginInfo.TabIndex = 0
        Me.lblNoPluginInfo.Text = "Plugin:"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 461)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(280, 16)
        Me.StatusBar1.TabIndex = 63
        '
        'lblTagPathInfo
        '
        Me.lblTagPathInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTagPathInfo.Location = New System.Drawing.Point(0, 16)
        Me.lblTagPathInfo.Name = "lblTagPathInfo"
        Me.lblTagPathInfo.Size = New System.Drawing.Size(32, 16)
        Me.lblTagPathInfo.TabIndex = 64
        Me.lblTagPathInfo.Text = "Tag:"
        '
        'lblNoPlugin
        '
        Me.lblNoPlugin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoPlugin.Location = New System.Drawing.Point(40, 0)
        Me.lblNoPlugin.Name = "lblNoPlugin"
        Me.lblNoPlugin.Size = New System.Drawing.Size(240, 16)
        Me.lblNoPlugin.TabIndex = 65
        Me.lblNoPlugin.Text = "There is no plugin availabe for this tag"
        '
        'lblCurrentTag
        '
        Me.lblCurrentTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentTag.Location = New System.Drawing.Point(32, 16)
        Me.lblCurrentTag.Name = "lblCurrentTag"
        Me.lblCurrentTag.Size = New System.Drawing.Size(248, 16)
        Me.lblCurrentTag.TabIndex = 66
        '
        'frmTagEditor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(280, 477)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNoPluginInfo)
        Me.Controls.Add(Me.lblCurrentTag)
        Me.Controls.Add(Me.lblNoPlugin)
        Me.Controls.Add(Me.lblTagPathInfo)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.pnlTagEditor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTagEditor"
        Me.Text = "Tag Editor"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTagPathInfo As System.Windows.Forms.Label
    Friend WithEvents lblNoPlugin As System.Windows.Forms.Label
    Friend WithEvents lblCurrentTag As System.Windows.Forms.Label
    Friend WithEvents lblNoPluginInfo As System.Windows.Forms.Label

End Class
