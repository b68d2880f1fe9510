Partial Class frmDependency
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents gbxDependancyInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSwapTagClass As System.Windows.Forms.ComboBox
    Friend WithEvents radLoneIDs As System.Windows.Forms.RadioButton
    Friend WithEvents radDependencies As System.Windows.Forms.RadioButton
    Friend WithEvents cmbSwapDependency As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents butSwapDependency As System.Windows.Forms.Button
    Friend WithEvents lstDependancyInfo As System.Windows.Forms.ListView
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDependency))
        Me.gbxDependancyInfo = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbSwapTagClass = New System.Windows.Forms.ComboBox
        Me.radLoneIDs = New System.Windows.Forms.RadioButton
        Me.radDependencies = New System.Windows.Forms.RadioButton
        Me.cmbSwapDependency = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.butSwapDependency = New System.Windows.Forms.Button
        Me.lstDependancyInfo = New System.Windows.Forms.ListView
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.gbxDependancyInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxDependancyInfo
        '
        Me.gbxDependancyInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDependancyInfo.Controls.Add(Me.Label3)
        Me.gbxDependancyInfo.Controls.Add(Me.cmbSwapTagClass)
        Me.gbxDependancyInfo.Controls.Add(Me.radLoneIDs)
        Me.gbxDependancyInfo.Controls.Add(Me.radDependencies)
        Me.gbxDependancyInfo.Controls.Add(Me.cmbSwapDependency)
        Me.gbxDependancyInfo.Controls.Add(Me.Label1)
        Me.gbxDependancyInfo.Controls.Add(Me.Label2)
        Me.gbxDependancyInfo.Controls.Add(Me.butSwapDependency)
        Me.gbxDependancyInfo.Location = New System.Drawing.Point(0, 0)
        Me.gbxDependancyInfo.Name = "gbxDependancyInfo"
        Me.gbxDependancyInfo.Size = New System.Drawing.Size(320, 120)
        Me.gbxDependancyInfo.TabIndex = 21
        Me.gbxDependancyInfo.TabStop = False
        Me.gbxDependancyInfo.Text = "Dependency Information"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 15)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Dependency:"
        '
        'cmbSwapTagClass
        '
        Me.cmbSwapTagClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSwapTagClass.Location = New System.Drawing.Point(72, 40)
        Me.cmbSwapTagClass.Name = "cmbSwapTagClass"
        Me.cmbSwapTagClass.Size = New System.Drawing.Size(128, 21)
        Me.cmbSwapTagClass.TabIndex = 5
        '
        'radLoneIDs
        '
        Me.radLoneIDs.Location = New System.Drawing.Point(168, 16)
        Me.radLoneIDs.Name = "radLoneIDs"
        Me.radLoneIDs.Size = New System.Drawing.Size(64, 16)
        Me.radLoneIDs.TabIndex = 4
        Me.radLoneIDs.Text = "LoneIDs"
        '
        'radDependencies
        '
        Me.radDependencies.Checked = True
        Me.radDependencies.Location = New System.Drawing.Point(64, 16)
        Me.radDependencies.Name = "radDependencies"
        Me.radDependencies.Size = New System.Drawing.Size(96, 16)
        Me.radDependencies.TabIndex = 3
        Me.radDependencies.TabStop = True
        Me.radDependencies.Text = "Dependencies"
        '
        'cmbSwapDependency
        '
        Me.cmbSwapDependency.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSwapDependency.Location = New System.Drawing.Point(8, 88)
        Me.cmbSwapDependency.Name = "cmbSwapDependency"
        Me.cmbSwapDependency.Size = New System.Drawing.Size(304, 21)
        Me.cmbSwapDependency.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 12)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "View By:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Tag Class:"
        '
        'butSwapDependency
        '
        Me.butSwapDependency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSwapDependency.Location = New System.Drawing.Point(216, 40)
        Me.butSwapDependency.Name = "butSwapDependency"
        Me.butSwapDependency.Size = New System.Drawing.Size(96, 23)
        Me.butSwapDependency.TabIndex = 6
        Me.butSwapDependency.Text = "Save Changes"
        '
        'lstDependancyInfo
        '
        Me.lstDependancyInfo.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lstDependancyInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDependancyInfo.AutoArrange = False
        Me.lstDependancyInfo.Location = New System.Drawing.Point(0, 120)
        Me.lstDependancyInfo.MultiSelect = False
        Me.lstDependancyInfo.Name = "lstDependancyInfo"
        Me.lstDependancyInfo.Size = New System.Drawing.Size(320, 352)
        Me.lstDependancyInfo.TabIndex = 20
        Me.lstDependancyInfo.TabStop = False
        Me.lstDependancyInfo.View = System.Windows.Forms.View.List
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 472)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(320, 16)
        Me.StatusBar1.TabIndex = 22
        '
        'frmDependency
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.gbxDependancyInfo)
        Me.Controls.Add(Me.lstDependancyInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDependency"
        Me.Text = "Dependencies/LoneIDs"
        Me.gbxDependancyInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
