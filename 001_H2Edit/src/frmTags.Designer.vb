Option Strict Off
Option Explicit On
Partial Class frmTags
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

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents treTagInfo As System.Windows.Forms.TreeView
	Friend WithEvents gpbTagInfo As System.Windows.Forms.GroupBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents txtTagOffset As System.Windows.Forms.TextBox
	Friend WithEvents butInjectMeta As System.Windows.Forms.Button
	Friend WithEvents cbxRecursive As System.Windows.Forms.CheckBox
	Friend WithEvents lblTagClassInfo As System.Windows.Forms.Label
	Friend WithEvents lblMetaSize As System.Windows.Forms.Label
	Friend WithEvents lblMetaSizeInfo As System.Windows.Forms.Label
	Friend WithEvents lblOffsetInfo As System.Windows.Forms.Label
	Friend WithEvents lblFilePathInfo As System.Windows.Forms.Label
	Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
	Friend WithEvents cmbTagClass As System.Windows.Forms.ComboBox
	Friend WithEvents butSaveChanges As System.Windows.Forms.Button
	Friend WithEvents butExtractMeta As System.Windows.Forms.Button
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTags))
        Me.treTagInfo = New System.Windows.Forms.TreeView()
        Me.gpbTagInfo = New System.Windows.Forms.GroupBox()
        Me.lblTagNumber = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbTagClass3 = New System.Windows.Forms.ComboBox()
        Me.cmbTagClass2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIdentifier = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTagOffset = New System.Windows.Forms.TextBox()
        Me.butInjectMeta = New System.Windows.Forms.Button()
        Me.cbxRecursive = New System.Windows.Forms.CheckBox()
        Me.lblTagClassInfo = New System.Windows.Forms.Label()
        Me.lblMetaSize = New System.Windows.Forms.Label()
        Me.lblMetaSizeInfo = New System.Windows.Forms.Label()
        Me.lblOffsetInfo = New System.Windows.Forms.Label()
        Me.lblFilePathInfo = New System.Windows.Forms.Label()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.cmbTagClass = New System.Windows.Forms.ComboBox()
        Me.butSaveChanges = New System.Windows.Forms.Button()
        Me.butExtractMeta = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.lblNextTag = New System.Windows.Forms.LinkLabel()
        Me.lblPrevTag = New System.Windows.Forms.LinkLabel()
        Me.gpbTagInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'treTagInfo
        '
        Me.treTagInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treTagInfo.ImageIndex = -1
        Me.treTagInfo.Location = New System.Drawing.Point(0, 232)
        Me.treTagInfo.Name = "treTagInfo"
        Me.treTagInfo.SelectedImageIndex = -1
        Me.treTagInfo.Size = New System.Drawing.Size(280, 312)
        Me.treTagInfo.TabIndex = 9
        Me.treTagInfo.TabStop = False
        '
        'gpbTagInfo
        '
        Me.gpbTagInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbTagInfo.Controls.Add(Me.lblTagNumber)
        Me.gpbTagInfo.Controls.Add(Me.Label2)
        Me.gpbTagInfo.Controls.Add(Me.cmbTagClass3)
        Me.gpbTagInfo.Controls.Add(Me.cmbTagClass2)
        Me.gpbTagInfo.Controls.Add(Me.Label1)
        Me.gpbTagInfo.Controls.Add(Me.txtIdentifier)
        Me.gpbTagInfo.Controls.Add(Me.Label6)
        Me.gpbTagInfo.Controls.Add(Me.txtTagOffset)
        Me.gpbTagInfo.Controls.Add(Me.butInjectMeta)
        Me.gpbTagInfo.Controls.Add(Me.cbxRecursive)
        Me.gpbTagInfo.Controls.Add(Me.lblTagClassInfo)
        Me.gpbTagInfo.Controls.Add(Me.lblMetaSize)
        Me.gpbTagInfo.Controls.Add(Me.lblMetaSizeInfo)
        Me.gpbTagInfo.Controls.Add(Me.lblOffsetInfo)
        Me.gpbTagInfo.Controls.Add(Me.lblFilePathInfo)
        Me.gpbTagInfo.Controls.Add(Me.txtFilePath)
        Me.gpbTagInfo.Controls.Add(Me.cmbTagClass)
        Me.gpbTagInfo.Controls.Add(Me.butSaveChanges)
        Me.gpbTagInfo.Controls.Add(Me.butExtractMeta)
        Me.gpbTagInfo.Controls.Add(Me.Label4)
        Me.gpbTagInfo.Location = New System.Drawing.Point(0, 16)
        Me.gpbTagInfo.Name = "gpbTagInfo"
        Me.gpbTagInfo.Size = New System.Drawing.Size(280, 216)
        Me.gpbTagInfo.TabIndex = 18
        Me.gpbTagInfo.TabStop = False
        Me.gpbTagInfo.Text = "Tag Information"
        '
        'lblTagNumber
        '
        Me.lblTagNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTagNumber.Location = New System.Drawing.Point(80, 16)
        Me.lblTagNumber.Name = "lblTagNumber"
        Me.lblTagNumber.Size = New System.Drawing.Size(192, 16)
        Me.lblTagNumber.TabIndex = 48
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 14)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Meta Size:"
        '
        'cmbTagClass3
        '
        Me.cmbTagClass3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbTagClass3.Location = New System.Drawing.Point(208, 96)
        Me.cmbTagClass3.Name = "cmbTagClass3"
        Me.cmbTagClass3.Size = New System.Drawing.Size(64, 21)
        Me.cmbTagClass3.TabIndex = 46
        '
        'cmbTagClass2
        '
        Me.cmbTagClass2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbTagClass2.Location = New System.Drawing.Point(144, 96)
        Me.cmbTagClass2.Name = "cmbTagClass2"
        Me.cmbTagClass2.Size = New System.Drawing.Size(64, 21)
        Me.cmbTagClass2.TabIndex = 45
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(80, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "0x"
        '
        'txtIdentifier
        '
        Me.txtIdentifier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdentifier.Location = New System.Drawing.Point(96, 48)
        Me.txtIdentifier.Name = "txtIdentifier"
        Me.txtIdentifier.Size = New System.Drawing.Size(176, 20)
        Me.txtIdentifier.TabIndex = 43
        Me.txtIdentifier.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 14)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Identifier:"
        '
        'txtTagOffset
        '
        Me.txtTagOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTagOffset.Location = New System.Drawing.Point(96, 72)
        Me.txtTagOffset.Name = "txtTagOffset"
        Me.txtTagOffset.Size = New System.Drawing.Size(176, 20)
        Me.txtTagOffset.TabIndex = 38
        Me.txtTagOffset.Text = ""
        '
        'butInjectMeta
        '
        Me.butInjectMeta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butInjectMeta.Location = New System.Drawing.Point(176, 152)
        Me.butInjectMeta.Name = "butInjectMeta"
        Me.butInjectMeta.Size = New System.Drawing.Size(96, 23)
        Me.butInjectMeta.TabIndex = 12
        Me.butInjectMeta.Text = "Inject Meta"
        '
        'cbxRecursive
        '
        Me.cbxRecursive.Location = New System.Drawing.Point(8, 152)
        Me.cbxRecursive.Name = "cbxRecursive"
        Me.cbxRecursive.Size = New System.Drawing.Size(80, 32)
        Me.cbxRecursive.TabIndex = 11
        Me.cbxRecursive.Text = "Recursive Extract"
        '
        'lblTagClassInfo
        '
        Me.lblTagClassInfo.Location = New System.Drawing.Point(8, 104)
        Me.lblTagClassInfo.Name = "lblTagClassInfo"
        Me.lblTagClassInfo.Size = New System.Drawing.Size(60, 15)
        Me.lblTagClassInfo.TabIndex = 33
        Me.lblTagClassInfo.Text = "Tag Class:"
        '
        'lblMetaSize
        '
        Me.lblMetaSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMetaSize.Location = New System.Drawing.Point(80, 32)
        Me.lblMetaSize.Name = "lblMetaSize"
        Me.lblMetaSize.Size = New System.Drawing.Size(192, 16)
        Me.lblMetaSize.TabIndex = 32
        '
        'lblMetaSizeInfo
        '
        Me.lblMetaSizeInfo.Location = New System.Drawing.Point(8, 16)
        Me.lblMetaSizeInfo.Name = "lblMetaSizeInfo"
        Me.lblMetaSizeInfo.Size = New System.Drawing.Size(72, 14)
        Me.lblMetaSizeInfo.TabIndex = 31
        Me.lblMetaSizeInfo.Text = "Tag Number:"
        '
        'lblOffsetInfo
        '
        Me.lblOffsetInfo.Location = New System.Drawing.Point(8, 80)
        Me.lblOffsetInfo.Name = "lblOffsetInfo"
        Me.lblOffsetInfo.Size = New System.Drawing.Size(72, 14)
        Me.lblOffsetInfo.TabIndex = 30
        Me.lblOffsetInfo.Text = "Meta Offset:"
        '
        'lblFilePathInfo
        '
        Me.lblFilePathInfo.Location = New System.Drawing.Point(8, 128)
        Me.lblFilePathInfo.Name = "lblFilePathInfo"
        Me.lblFilePathInfo.Size = New System.Drawing.Size(56, 14)
        Me.lblFilePathInfo.TabIndex = 28
        Me.lblFilePathInfo.Text = "File Path:"
        '
        'txtFilePath
        '
        Me.txtFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilePath.Location = New System.Drawing.Point(80, 120)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(192, 20)
        Me.txtFilePath.TabIndex = 10
        Me.txtFilePath.Text = ""
        '
        'cmbTagClass
        '
        Me.cmbTagClass.Location = New System.Drawing.Point(80, 96)
        Me.cmbTagClass.Name = "cmbTagClass"
        Me.cmbTagClass.Size = New System.Drawing.Size(64, 21)
        Me.cmbTagClass.TabIndex = 9
        '
        'butSaveChanges
        '
        Me.butSaveChanges.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSaveChanges.Location = New System.Drawing.Point(176, 184)
        Me.butSaveChanges.Name = "butSaveChanges"
        Me.butSaveChanges.Size = New System.Drawing.Size(96, 23)
        Me.butSaveChanges.TabIndex = 14
        Me.butSaveChanges.Text = "Save Changes"
        '
        'butExtractMeta
        '
        Me.butExtractMeta.Location = New System.Drawing.Point(8, 184)
        Me.butExtractMeta.Name = "butExtractMeta"
        Me.butExtractMeta.Size = New System.Drawing.Size(96, 23)
        Me.butExtractMeta.TabIndex = 13
        Me.butExtractMeta.Text = "Extract Meta"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(80, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "0x"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 552)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(280, 16)
        Me.StatusBar1.TabIndex = 19
        '
        'lblNextTag
        '
        Me.lblNextTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNextTag.Enabled = False
        Me.lblNextTag.Location = New System.Drawing.Point(232, 0)
        Me.lblNextTag.Name = "lblNextTag"
        Me.lblNextTag.Size = New System.Drawing.Size(48, 16)
        Me.lblNextTag.TabIndex = 20
        Me.lblNextTag.TabStop = True
        Me.lblNextTag.Text = "Next--->"
        '
        'lblPrevTag
        '
        Me.lblPrevTag.Enabled = False
        Me.lblPrevTag.Location = New System.Drawing.Point(0, 0)
        Me.lblPrevTag.Name = "lblPrevTag"
        Me.lblPrevTag.Size = New System.Drawing.Size(68, 16)
        Me.lblPrevTag.TabIndex = 21
        Me.lblPrevTag.TabStop = True
        Me.lblPrevTag.Text = "<---Previous"
        '
        'frmTags
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(280, 568)
        Me.Controls.Add(Me.lblPrevTag)
        Me.Controls.Add(Me.lblNextTag)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.gpbTagInfo)
        Me.Controls.Add(Me.treTagInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTags"
        Me.Text = "Tags"
        Me.gpbTagInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents txtIdentifier As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents cmbTagClass2 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbTagClass3 As System.Windows.Forms.ComboBox
	Friend WithEvents lblNextTag As System.Windows.Forms.LinkLabel
	Friend WithEvents lblPrevTag As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTagNumber As System.Windows.Forms.Label
End Class
