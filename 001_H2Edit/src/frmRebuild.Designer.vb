<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRebuild
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ofdFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents butRebuildMap As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRebuild))
        Me.butRebuildMap = New System.Windows.Forms.Button
        Me.ofdFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.ofdOpen = New System.Windows.Forms.OpenFileDialog
        Me.butSelectMapRebuild = New System.Windows.Forms.Button
        Me.txtMapPath = New System.Windows.Forms.TextBox
        Me.lstAddedMeta = New System.Windows.Forms.ListBox
        Me.butAddMeta = New System.Windows.Forms.Button
        Me.butRemoveMeta = New System.Windows.Forms.Button
        Me.butSelectBatchDir = New System.Windows.Forms.Button
        Me.txtBatchPath = New System.Windows.Forms.TextBox
        Me.pbrStatus = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.ofdSave = New System.Windows.Forms.SaveFileDialog
        Me.lblTheStatus = New System.Windows.Forms.Label
        Me.cmbMapVersion = New System.Windows.Forms.ComboBox
        Me.lblRebuildtoVersion = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'butRebuildMap
        '
        Me.butRebuildMap.Location = New System.Drawing.Point(328, 288)
        Me.butRebuildMap.Name = "butRebuildMap"
        Me.butRebuildMap.Size = New System.Drawing.Size(96, 23)
        Me.butRebuildMap.TabIndex = 0
        Me.butRebuildMap.Text = "Rebuild Map"
        '
        'butSelectMapRebuild
        '
        Me.butSelectMapRebuild.Location = New System.Drawing.Point(8, 8)
        Me.butSelectMapRebuild.Name = "butSelectMapRebuild"
        Me.butSelectMapRebuild.Size = New System.Drawing.Size(104, 23)
        Me.butSelectMapRebuild.TabIndex = 1
        Me.butSelectMapRebuild.Text = "Map"
        '
        'txtMapPath
        '
        Me.txtMapPath.Location = New System.Drawing.Point(120, 8)
        Me.txtMapPath.Name = "txtMapPath"
        Me.txtMapPath.Size = New System.Drawing.Size(304, 20)
        Me.txtMapPath.TabIndex = 2
        Me.txtMapPath.Text = ""
        '
        'lstAddedMeta
        '
        Me.lstAddedMeta.Location = New System.Drawing.Point(8, 120)
        Me.lstAddedMeta.Name = "lstAddedMeta"
        Me.lstAddedMeta.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstAddedMeta.Size = New System.Drawing.Size(416, 95)
        Me.lstAddedMeta.TabIndex = 3
        '
        'butAddMeta
        '
        Me.butAddMeta.Location = New System.Drawing.Point(8, 224)
        Me.butAddMeta.Name = "butAddMeta"
        Me.butAddMeta.Size = New System.Drawing.Size(80, 23)
        Me.butAddMeta.TabIndex = 4
        Me.butAddMeta.Text = "Add Meta"
        '
        'butRemoveMeta
        '
        Me.butRemoveMeta.Location = New System.Drawing.Point(104, 224)
        Me.butRemoveMeta.Name = "butRemoveMeta"
        Me.butRemoveMeta.Size = New System.Drawing.Size(88, 23)
        Me.butRemoveMeta.TabIndex = 5
        Me.butRemoveMeta.Text = "Remove Meta"
        '
        'butSelectBatchDir
        '
        Me.butSelectBatchDir.Location = New System.Drawing.Point(8, 40)
        Me.butSelectBatchDir.Name = "butSelectBatchDir"
        Me.butSelectBatchDir.Size = New System.Drawing.Size(104, 23)
        Me.butSelectBatchDir.TabIndex = 6
        Me.butSelectBatchDir.Text = "Batch Dirrectory"
        '
        'txtBatchPath
        '
        Me.txtBatchPath.Location = New System.Drawing.Point(120, 40)
        Me.txtBatchPath.Name = "txtBatchPath"
        Me.txtBatchPath.Size = New System.Drawing.Size(304, 20)
        Me.txtBatchPath.TabIndex = 7
        Me.txtBatchPath.Text = ""
        '
        'pbrStatus
        '
        Me.pbrStatus.Location = New System.Drawing.Point(8, 296)
        Me.pbrStatus.Name = "pbrStatus"
        Me.pbrStatus.Size = New System.Drawing.Size(264, 16)
        Me.pbrStatus.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 272)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Status:"
        '
        'lblTheStatus
        '
        Me.lblTheStatus.Location = New System.Drawing.Point(48, 272)
        Me.lblTheStatus.Name = "lblTheStatus"
        Me.lblTheStatus.Size = New System.Drawing.Size(224, 16)
        Me.lblTheStatus.TabIndex = 10
        '
        'cmbMapVersion
        '
        Me.cmbMapVersion.Location = New System.Drawing.Point(120, 80)
        Me.cmbMapVersion.Name = "cmbMapVersion"
        Me.cmbMapVersion.Size = New System.Drawing.Size(121, 21)
        Me.cmbMapVersion.TabIndex = 17
        '
        'lblRebuildtoVersion
        '
        Me.lblRebuildtoVersion.Location = New System.Drawing.Point(8, 88)
        Me.lblRebuildtoVersion.Name = "lblRebuildtoVersion"
        Me.lblRebuildtoVersion.Size = New System.Drawing.Size(100, 16)
        Me.lblRebuildtoVersion.TabIndex = 18
        Me.lblRebuildtoVersion.Text = "Rebuild to Version:"
        '
        'frmRebuild
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 322)
        Me.Controls.Add(Me.lblRebuildtoVersion)
        Me.Controls.Add(Me.cmbMapVersion)
        Me.Controls.Add(Me.lblTheStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbrStatus)
        Me.Controls.Add(Me.txtBatchPath)
        Me.Controls.Add(Me.butSelectBatchDir)
        Me.Controls.Add(Me.butRemoveMeta)
        Me.Controls.Add(Me.butAddMeta)
        Me.Controls.Add(Me.lstAddedMeta)
        Me.Controls.Add(Me.txtMapPath)
        Me.Controls.Add(Me.butSelectMapRebuild)
        Me.Controls.Add(Me.butRebuildMap)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(Resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRebuild"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rebuild Map"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ofdOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents butSelectMapRebuild As System.Windows.Forms.Button
    Friend WithEvents txtMapPath As System.Windows.Forms.TextBox
    Friend WithEvents butAddMeta As System.Windows.Forms.Button
    Friend WithEvents butRemoveMeta As System.Windows.Forms.Button
    Friend WithEvents lstAddedMeta As System.Windows.Forms.ListBox
    Friend WithEvents butSelectBatchDir As System.Windows.Forms.Button
    Friend WithEvents txtBatchPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ofdSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblTheStatus As System.Windows.Forms.Label
    Friend WithEvents pbrStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents cmbMapVersion As System.Windows.Forms.ComboBox
    Friend WithEvents lblRebuildtoVersion As System.Windows.Forms.Label
End Class
