<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMetaEditors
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

    Friend WithEvents tabMetaFunctions As System.Windows.Forms.TabPage
    Friend WithEvents tabDependencies As System.Windows.Forms.TabPage
    Friend WithEvents tabBitmaps As System.Windows.Forms.TabPage
    Friend WithEvents tabModels As System.Windows.Forms.TabPage
    Friend WithEvents tabSounds As System.Windows.Forms.TabPage
    Friend WithEvents tabTagEditor As System.Windows.Forms.TabPage
    Friend WithEvents pnlTagEditor As System.Windows.Forms.Panel
    Friend WithEvents tabEditors As System.Windows.Forms.TabControl
    Friend WithEvents tabHex As System.Windows.Forms.TabPage
    Friend WithEvents lstDependancyInfo As System.Windows.Forms.ListView
    Friend WithEvents radReflexives As System.Windows.Forms.RadioButton
    Friend WithEvents lblDependencyLoneID As System.Windows.Forms.Label
    Friend WithEvents cmbSwapTagClass As System.Windows.Forms.ComboBox
    Friend WithEvents radLoneIDs As System.Windows.Forms.RadioButton
    Friend WithEvents radDependencies As System.Windows.Forms.RadioButton
    Friend WithEvents cmbSwapDependency As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTagClass As System.Windows.Forms.Label
    Friend WithEvents butSwapDependency As System.Windows.Forms.Button
    Friend WithEvents stbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents ctxDependencies As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuGotoTag As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNullOut As System.Windows.Forms.MenuItem
    Friend WithEvents lblTmp As System.Windows.Forms.Label
    Friend WithEvents pnlHex As System.Windows.Forms.Panel
    Friend WithEvents lblOffsetInMap As System.Windows.Forms.Label
    Friend WithEvents lblOffsetInMeta As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents butGotoOffset As System.Windows.Forms.Button
    Friend WithEvents butSaveHexChanges As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rtbUnicode As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbHex As System.Windows.Forms.RichTextBox
    Friend WithEvents HexScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents lblBitmLocation As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblBitmFormat As System.Windows.Forms.Label
    Friend WithEvents treBitmaps As System.Windows.Forms.TreeView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblImageCount As System.Windows.Forms.Label
    Friend WithEvents butBitmInject As System.Windows.Forms.Button
    Friend WithEvents pbxBitmPreview As System.Windows.Forms.PictureBox
    Friend WithEvents lblBitmOffset As System.Windows.Forms.Label
    Friend WithEvents lblbitmOffsetInfo As System.Windows.Forms.Label
    Friend WithEvents lblbitmSize As System.Windows.Forms.Label
    Friend WithEvents lblSizeInfos As System.Windows.Forms.Label
    Friend WithEvents butExtractBitmap As System.Windows.Forms.Button
    Friend WithEvents lblMODEOffset As System.Windows.Forms.Label
    Friend WithEvents lblMODESize As System.Windows.Forms.Label
    Friend WithEvents lblModeSiz As System.Windows.Forms.Label
    Friend WithEvents lblModeOff As System.Windows.Forms.Label
    Friend WithEvents lblModelCount As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents treModels As System.Windows.Forms.TreeView
    Friend WithEvents chkAttachHeader As System.Windows.Forms.CheckBox
    Friend WithEvents butSaveSound As System.Windows.Forms.Button
    Friend WithEvents butExtractChunk As System.Windows.Forms.Button
    Friend WithEvents lblSoundOffset As System.Windows.Forms.Label
    Friend WithEvents lblChunkOffsetInfo As System.Windows.Forms.Label
    Friend WithEvents lblSoundSize As System.Windows.Forms.Label
    Friend WithEvents lblChunkSizeInfo As System.Windows.Forms.Label
    Friend WithEvents treSoundChunks As System.Windows.Forms.TreeView
    Friend WithEvents lblSoundMap As System.Windows.Forms.Label
    Friend WithEvents lblLocationInfo As System.Windows.Forms.Label
    Friend WithEvents lblSoundFormat As System.Windows.Forms.Label
    Friend WithEvents lblFormatInfo As System.Windows.Forms.Label
    Friend WithEvents lblCombinedSize As System.Windows.Forms.Label
    Friend WithEvents lblSizeInfo As System.Windows.Forms.Label
    Friend WithEvents lblSoundChannels As System.Windows.Forms.Label
    Friend WithEvents lblChannelsInfo As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMetaEditors))
        Me.tabEditors = New System.Windows.Forms.TabControl
        Me.tabMetaFunctions = New System.Windows.Forms.TabPage
        Me.tabTagEditor = New System.Windows.Forms.TabPage
        Me.pnlTagEditor = New System.Windows.Forms.Panel
        Me.tabDependencies = New System.Windows.Forms.TabPage
        Me.lstDependancyInfo = New System.Windows.Forms.ListView
        Me.ctxDependencies = New System.Windows.Forms.ContextMenu
        Me.mnuGotoTag = New System.Windows.Forms.MenuItem
        Me.mnuNullOut = New System.Windows.Forms.MenuItem
        Me.radReflexives = New System.Windows.Forms.RadioButton
        Me.lblDependencyLoneID = New System.Windows.Forms.Label
        Me.cmbSwapTagClass = New System.Windows.Forms.ComboBox
        Me.radLoneIDs = New System.Windows.Forms.RadioButton
        Me.radDependencies = New System.Windows.Forms.RadioButton
        Me.cmbSwapDependency = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTagClass = New System.Windows.Forms.Label
        Me.butSwapDependency = New System.Windows.Forms.Button
        Me.tabBitmaps = New System.Windows.Forms.TabPage
        Me.tabModels = New System.Windows.Forms.TabPage
        Me.tabSounds = New System.Windows.Forms.TabPage
        Me.tabHex = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rtbUnicode = New System.Windows.Forms.RichTextBox
        Me.rtbHex = New System.Windows.Forms.RichTextBox
        Me.HexScrollBar = New System.Windows.Forms.VScrollBar
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.butGotoOffset = New System.Windows.Forms.Button
        Me.butSaveHexChanges = New System.Windows.Forms.Button
        Me.lblOffsetInMap = New System.Windows.Forms.Label
        Me.lblOffsetInMeta = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.stbStatus = New System.Windows.Forms.StatusBar
        Me.lblTmp = New System.Windows.Forms.Label
        Me.pnlHex = New System.Windows.Forms.Panel
        Me.lblBitmLocation = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblBitmFormat = New System.Windows.Forms.Label
        Me.treBitmaps = New System.Windows.Forms.TreeView
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblImageCount = New System.Windows.Forms.Label
        Me.butBitmInject = New System.Windows.Forms.Button
        Me.pbxBitmPreview = New System.Windows.Forms.PictureBox
        Me.lblBitmOffset = New System.Windows.Forms.Label
        Me.lblbitmOffsetInfo = New System.Windows.Forms.Label
        Me.lblbitmSize = New System.Windows.Forms.Label
        Me.lblSizeInfos = New System.Windows.Forms.Label
        Me.butExtractBitmap = New System.Windows.Forms.Button
        Me.lblMODEOffset = New System.Windows.Forms.Label
        Me.lblMODESize = New System.Windows.Forms.Label
        Me.lblModeSiz = New System.Windows.Forms.Label
        Me.lblModeOff = New System.Windows.Forms.Label
        Me.lblModelCount = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.treModels = New System.Windows.Forms.TreeView
        Me.chkAttachHeader = New System.Windows.Forms.CheckBox
        Me.butSaveSound = New System.Windows.Forms.Button
        Me.butExtractChunk = New System.Windows.Forms.Button
        Me.lblSoundOffset = New System.Windows.Forms.Label
        Me.lblChunkOffsetInfo = New System.Windows.Forms.Label
        Me.lblSoundSize = New System.Windows.Forms.Label
        Me.lblChunkSizeInfo = New System.Windows.Forms.Label
        Me.treSoundChunks = New System.Windows.Forms.TreeView
        Me.lblSoundMap = New System.Windows.Forms.Label
        Me.lblLocationInfo = New System.Windows.Forms.Label
        Me.lblSoundFormat = New System.Windows.Forms.Label
        Me.lblFormatInfo = New System.Windows.Forms.Label
        Me.lblCombinedSize = New System.Windows.Forms.Label
        Me.lblSizeInfo = New System.Windows.Forms.Label
        Me.lblSoundChannels = New System.Windows.Forms.Label
        Me.lblChannelsInfo = New System.Windows.Forms.Label
        Me.tabEditors.SuspendLayout()
        Me.tabTagEditor.SuspendLayout()
        Me.tabDependencies.SuspendLayout()
        Me.tabBitmaps.SuspendLayout()
        Me.tabModels.SuspendLayout()
        Me.tabSounds.SuspendLayout()
        Me.tabHex.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabEditors
        '
        Me.tabEditors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabEditors.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tabEditors.Controls.Add(Me.tabMetaFunctions)
        Me.tabEditors.Controls.Add(Me.tabBitmaps)
        Me.tabEditors.Controls.Add(Me.tabModels)
        Me.tabEditors.Controls.Add(Me.tabSounds)
        Me.tabEditors.Controls.Add(Me.tabTagEditor)
        Me.tabEditors.Controls.Add(Me.tabDependencies)
        Me.tabEditors.Controls.Add(Me.tabHex)
        Me.tabEditors.Location = New System.Drawing.Point(0, 0)
        Me.tabEditors.Name = "tabEditors"
        Me.tabEditors.SelectedIndex = 0
        Me.tabEditors.Size = New System.Drawing.Size(648, 560)
        Me.tabEditors.TabIndex = 0
        '
        'tabMetaFunctions
        '
        Me.tabMetaFunctions.Location = New System.Drawing.Point(4, 25)
        Me.tabMetaFunctions.Name = "tabMetaFunctions"
        Me.tabMetaFunctions.Size = New System.Drawing.Size(640, 531)
        Me.tabMetaFunctions.TabIndex = 0
        Me.tabMetaFunctions.Text = "Meta Functions"
        '
        'tabTagEditor
        '
        Me.tabTagEditor.Controls.Add(Me.pnlTagEditor)
        Me.tabTagEditor.Location = New System.Drawing.Point(4, 25)
        Me.tabTagEditor.Name = "tabTagEditor"
        Me.tabTagEditor.Size = New System.Drawing.Size(640, 531)
        Me.tabTagEditor.TabIndex = 5
        Me.tabTagEditor.Text = "Tag Editor"
        '
        'pnlTagEditor
        '
        Me.pnlTagEditor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTagEditor.AutoScroll = True
        Me.pnlTagEditor.Location = New System.Drawing.Point(0, 0)
        Me.pnlTagEditor.Name = "pnlTagEditor"
        Me.pnlTagEditor.Size = New System.Drawing.Size(640, 528)
        Me.pnlTagEditor.TabIndex = 63
        '
        'tabDependencies
        '
        Me.tabDependencies.Controls.Add(Me.lstDependancyInfo)
        Me.tabDependencies.Controls.Add(Me.radReflexives)
        Me.tabDependencies.Controls.Add(Me.lblDependencyLoneID)
        Me.tabDependencies.Controls.Add(Me.cmbSwapTagClass)
        Me.tabDependencies.Controls.Add(Me.radLoneIDs)
        Me.tabDependencies.Controls.Add(Me.radDependencies)
        Me.tabDependencies.Controls.Add(Me.cmbSwapDependency)
        Me.tabDependencies.Controls.Add(Me.Label1)
        Me.tabDependencies.Controls.Add(Me.lblTagClass)
        Me.tabDependencies.Controls.Add(Me.butSwapDependency)
        Me.tabDependencies.Location = New System.Drawing.Point(4, 25)
        Me.tabDependencies.Name = "tabDependencies"
        Me.tabDependencies.Size = New System.Drawing.Size(640, 531)
        Me.tabDependencies.TabIndex = 1
        Me.tabDependencies.Text = "Dependencies"
        '
        'lstDependancyInfo
        '
        Me.lstDependancyInfo.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lstDependancyInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDependancyInfo.AutoArrange = False
        Me.lstDependancyInfo.ContextMenu = Me.ctxDependencies
        Me.lstDependancyInfo.Location = New System.Drawing.Point(8, 112)
        Me.lstDependancyInfo.MultiSelect = False
        Me.lstDependancyInfo.Name = "lstDependancyInfo"
        Me.lstDependancyInfo.Size = New System.Drawing.Size(624, 416)
        Me.lstDependancyInfo.TabIndex = 52
        Me.lstDependancyInfo.TabStop = False
        Me.lstDependancyInfo.View = System.Windows.Forms.View.List
        '
        'ctxDependencies
        '
        Me.ctxDependencies.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuGotoTag, Me.mnuNullOut})
        '
        'mnuGotoTag
        '
        Me.mnuGotoTag.Index = 0
        Me.mnuGotoTag.Text = "Goto Tag"
        '
        'mnuNullOut
        '
        Me.mnuNullOut.Index = 1
        Me.mnuNullOut.Text = "Null Out"
        '
        'radReflexives
        '
        Me.radReflexives.Location = New System.Drawing.Point(224, 8)
        Me.radReflexives.Name = "radReflexives"
        Me.radReflexives.Size = New System.Drawing.Size(80, 16)
        Me.radReflexives.TabIndex = 56
        Me.radReflexives.Text = "Reflexives"
        '
        'lblDependencyLoneID
        '
        Me.lblDependencyLoneID.Location = New System.Drawing.Point(8, 64)
        Me.lblDependencyLoneID.Name = "lblDependencyLoneID"
        Me.lblDependencyLoneID.Size = New System.Drawing.Size(112, 15)
        Me.lblDependencyLoneID.TabIndex = 55
        Me.lblDependencyLoneID.Text = "Dependency/LoneID:"
        '
        'cmbSwapTagClass
        '
        Me.cmbSwapTagClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSwapTagClass.Location = New System.Drawing.Point(72, 32)
        Me.cmbSwapTagClass.Name = "cmbSwapTagClass"
        Me.cmbSwapTagClass.Size = New System.Drawing.Size(160, 20)
        Me.cmbSwapTagClass.TabIndex = 49
        '
        'radLoneIDs
        '
        Me.radLoneIDs.Location = New System.Drawing.Point(160, 8)
        Me.radLoneIDs.Name = "radLoneIDs"
        Me.radLoneIDs.Size = New System.Drawing.Size(64, 16)
        Me.radLoneIDs.TabIndex = 48
        Me.radLoneIDs.Text = "LoneIDs"
        '
        'radDependencies
        '
        Me.radDependencies.Checked = True
        Me.radDependencies.Location = New System.Drawing.Point(64, 8)
        Me.radDependencies.Name = "radDependencies"
        Me.radDependencies.Size = New System.Drawing.Size(96, 16)
        Me.radDependencies.TabIndex = 47
        Me.radDependencies.TabStop = True
        Me.radDependencies.Text = "Dependencies"
        '
        'cmbSwapDependency
        '
        Me.cmbSwapDependency.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSwapDependency.Location = New System.Drawing.Point(8, 80)
        Me.cmbSwapDependency.Name = "cmbSwapDependency"
        Me.cmbSwapDependency.Size = New System.Drawing.Size(624, 20)
        Me.cmbSwapDependency.TabIndex = 51
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 12)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "View By:"
        '
        'lblTagClass
        '
        Me.lblTagClass.Location = New System.Drawing.Point(8, 32)
        Me.lblTagClass.Name = "lblTagClass"
        Me.lblTagClass.Size = New System.Drawing.Size(60, 15)
        Me.lblTagClass.TabIndex = 54
        Me.lblTagClass.Text = "Tag Class:"
        '
        'butSwapDependency
        '
        Me.butSwapDependency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSwapDependency.Location = New System.Drawing.Point(536, 24)
        Me.butSwapDependency.Name = "butSwapDependency"
        Me.butSwapDependency.Size = New System.Drawing.Size(96, 23)
        Me.butSwapDependency.TabIndex = 50
        Me.butSwapDependency.Text = "Save Changes"
        '
        'tabBitmaps
        '
        Me.tabBitmaps.Controls.Add(Me.butBitmInject)
        Me.tabBitmaps.Controls.Add(Me.pbxBitmPreview)
        Me.tabBitmaps.Controls.Add(Me.lblBitmOffset)
        Me.tabBitmaps.Controls.Add(Me.lblbitmOffsetInfo)
        Me.tabBitmaps.Controls.Add(Me.lblbitmSize)
        Me.tabBitmaps.Controls.Add(Me.lblSizeInfos)
        Me.tabBitmaps.Controls.Add(Me.butExtractBitmap)
        Me.tabBitmaps.Controls.Add(Me.lblBitmLocation)
        Me.tabBitmaps.Controls.Add(Me.Label5)
        Me.tabBitmaps.Controls.Add(Me.Label6)
        Me.tabBitmaps.Controls.Add(Me.lblBitmFormat)
        Me.tabBitmaps.Controls.Add(Me.treBitmaps)
        Me.tabBitmaps.Controls.Add(Me.Label7)
        Me.tabBitmaps.Controls.Add(Me.lblImageCount)
        Me.tabBitmaps.Location = New System.Drawing.Point(4, 25)
        Me.tabBitmaps.Name = "tabBitmaps"
        Me.tabBitmaps.Size = New System.Drawing.Size(640, 531)
        Me.tabBitmaps.TabIndex = 2
        Me.tabBitmaps.Text = "Bitmaps"
        '
        'tabModels
        '
        Me.tabModels.Controls.Add(Me.lblMODEOffset)
        Me.tabModels.Controls.Add(Me.lblMODESize)
        Me.tabModels.Controls.Add(Me.lblModeSiz)
        Me.tabModels.Controls.Add(Me.lblModeOff)
        Me.tabModels.Controls.Add(Me.lblModelCount)
        Me.tabModels.Controls.Add(Me.Label8)
        Me.tabModels.Controls.Add(Me.treModels)
        Me.tabModels.Location = New System.Drawing.Point(4, 25)
        Me.tabModels.Name = "tabModels"
        Me.tabModels.Size = New System.Drawing.Size(640, 531)
        Me.tabModels.TabIndex = 3
        Me.tabModels.Text = "Models"
        '
        'tabSounds
        '
        Me.tabSounds.Controls.Add(Me.chkAttachHeader)
        Me.tabSounds.Controls.Add(Me.butSaveSound)
        Me.tabSounds.Controls.Add(Me.butExtractChunk)
        Me.tabSounds.Controls.Add(Me.lblSoundOffset)
        Me.tabSounds.Controls.Add(Me.lblChunkOffsetInfo)
        Me.tabSounds.Controls.Add(Me.lblSoundSize)
        Me.tabSounds.Controls.Add(Me.lblChunkSizeInfo)
        Me.tabSounds.Controls.Add(Me.treSoundChunks)
        Me.tabSounds.Controls.Add(Me.lblSoundMap)
        Me.tabSounds.Controls.Add(Me.lblLocationInfo)
        Me.tabSounds.Controls.Add(Me.lblSoundFormat)
        Me.tabSounds.Controls.Add(Me.lblFormatInfo)
        Me.tabSounds.Controls.Add(Me.lblCombinedSize)
        Me.tabSounds.Controls.Add(Me.lblSizeInfo)
        Me.tabSounds.Controls.Add(Me.lblSoundChannels)
        Me.tabSounds.Controls.Add(Me.lblChannelsInfo)
        Me.tabSounds.Location = New System.Drawing.Point(4, 25)
        Me.tabSounds.Name = "tabSounds"
        Me.tabSounds.Size = New System.Drawing.Size(640, 531)
        Me.tabSounds.TabIndex = 4
        Me.tabSounds.Text = "Sounds"
        '
        'tabHex
        '
        Me.tabHex.Controls.Add(Me.Panel1)
        Me.tabHex.Controls.Add(Me.StatusBar1)
        Me.tabHex.Controls.Add(Me.Label4)
        Me.tabHex.Controls.Add(Me.butGotoOffset)
        Me.tabHex.Controls.Add(Me.butSaveHexChanges)
        Me.tabHex.Controls.Add(Me.lblOffsetInMap)
        Me.tabHex.Controls.Add(Me.lblOffsetInMeta)
        Me.tabHex.Controls.Add(Me.Label2)
        Me.tabHex.Controls.Add(Me.Label3)
        Me.tabHex.Location = New System.Drawing.Point(4, 25)
        Me.tabHex.Name = "tabHex"
        Me.tabHex.Size = New System.Drawing.Size(640, 531)
        Me.tabHex.TabIndex = 6
        Me.tabHex.Text = "Hex"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.rtbUnicode)
        Me.Panel1.Controls.Add(Me.rtbHex)
        Me.Panel1.Controls.Add(Me.HexScrollBar)
        Me.Panel1.Location = New System.Drawing.Point(24, 80)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 264)
        Me.Panel1.TabIndex = 18
        '
        'rtbUnicode
        '
        Me.rtbUnicode.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbUnicode.HideSelection = False
        Me.rtbUnicode.Location = New System.Drawing.Point(336, 0)
        Me.rtbUnicode.Name = "rtbUnicode"
        Me.rtbUnicode.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbUnicode.Size = New System.Drawing.Size(224, 264)
        Me.rtbUnicode.TabIndex = 11
        Me.rtbUnicode.Text = ""
        Me.rtbUnicode.WordWrap = False
        '
        'rtbHex
        '
        Me.rtbHex.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbHex.HideSelection = False
        Me.rtbHex.Location = New System.Drawing.Point(0, 0)
        Me.rtbHex.Name = "rtbHex"
        Me.rtbHex.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbHex.Size = New System.Drawing.Size(336, 264)
        Me.rtbHex.TabIndex = 10
        Me.rtbHex.Text = ""
        Me.rtbHex.WordWrap = False
        '
        'HexScrollBar
        '
        Me.HexScrollBar.Location = New System.Drawing.Point(560, 0)
        Me.HexScrollBar.Name = "HexScrollBar"
        Me.HexScrollBar.Size = New System.Drawing.Size(16, 264)
        Me.HexScrollBar.TabIndex = 12
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 515)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(640, 16)
        Me.StatusBar1.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(432, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 16
        '
        'butGotoOffset
        '
        Me.butGotoOffset.Location = New System.Drawing.Point(544, 8)
        Me.butGotoOffset.Name = "butGotoOffset"
        Me.butGotoOffset.Size = New System.Drawing.Size(88, 23)
        Me.butGotoOffset.TabIndex = 15
        Me.butGotoOffset.Text = "Goto Offset"
        '
        'butSaveHexChanges
        '
        Me.butSaveHexChanges.Location = New System.Drawing.Point(360, 8)
        Me.butSaveHexChanges.Name = "butSaveHexChanges"
        Me.butSaveHexChanges.Size = New System.Drawing.Size(88, 23)
        Me.butSaveHexChanges.TabIndex = 14
        Me.butSaveHexChanges.Text = "Save Changes"
        '
        'lblOffsetInMap
        '
        Me.lblOffsetInMap.Location = New System.Drawing.Point(88, 24)
        Me.lblOffsetInMap.Name = "lblOffsetInMap"
        Me.lblOffsetInMap.Size = New System.Drawing.Size(80, 16)
        Me.lblOffsetInMap.TabIndex = 12
        '
        'lblOffsetInMeta
        '
        Me.lblOffsetInMeta.Location = New System.Drawing.Point(88, 8)
        Me.lblOffsetInMeta.Name = "lblOffsetInMeta"
        Me.lblOffsetInMeta.Size = New System.Drawing.Size(80, 16)
        Me.lblOffsetInMeta.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Offset In Map:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Offset In Meta:"
        '
        'stbStatus
        '
        Me.stbStatus.Location = New System.Drawing.Point(0, 558)
        Me.stbStatus.Name = "stbStatus"
        Me.stbStatus.Size = New System.Drawing.Size(648, 16)
        Me.stbStatus.TabIndex = 1
        '
        'lblTmp
        '
        Me.lblTmp.Location = New System.Drawing.Point(288, 32)
        Me.lblTmp.Name = "lblTmp"
        Me.lblTmp.Size = New System.Drawing.Size(100, 16)
        Me.lblTmp.TabIndex = 13
        '
        'pnlHex
        '
        Me.pnlHex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlHex.Location = New System.Drawing.Point(0, 56)
        Me.pnlHex.Name = "pnlHex"
        Me.pnlHex.Size = New System.Drawing.Size(584, 264)
        Me.pnlHex.TabIndex = 12
        '
        'lblBitmLocation
        '
        Me.lblBitmLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBitmLocation.Location = New System.Drawing.Point(88, 40)
        Me.lblBitmLocation.Name = "lblBitmLocation"
        Me.lblBitmLocation.Size = New System.Drawing.Size(224, 16)
        Me.lblBitmLocation.TabIndex = 47
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Location:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Format:"
        '
        'lblBitmFormat
        '
        Me.lblBitmFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBitmFormat.Location = New System.Drawing.Point(88, 24)
        Me.lblBitmFormat.Name = "lblBitmFormat"
        Me.lblBitmFormat.Size = New System.Drawing.Size(224, 16)
        Me.lblBitmFormat.TabIndex = 44
        '
        'treBitmaps
        '
        Me.treBitmaps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treBitmaps.ImageIndex = -1
        Me.treBitmaps.Location = New System.Drawing.Point(8, 64)
        Me.treBitmaps.Name = "treBitmaps"
        Me.treBitmaps.SelectedImageIndex = -1
        Me.treBitmaps.Size = New System.Drawing.Size(304, 112)
        Me.treBitmaps.TabIndex = 43
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Image Count:"
        '
        'lblImageCount
        '
        Me.lblImageCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblImageCount.Location = New System.Drawing.Point(88, 8)
        Me.lblImageCount.Name = "lblImageCount"
        Me.lblImageCount.Size = New System.Drawing.Size(224, 16)
        Me.lblImageCount.TabIndex = 41
        '
        'butBitmInject
        '
        Me.butBitmInject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBitmInject.Location = New System.Drawing.Point(504, 360)
        Me.butBitmInject.Name = "butBitmInject"
        Me.butBitmInject.Size = New System.Drawing.Size(120, 23)
        Me.butBitmInject.TabIndex = 54
        Me.butBitmInject.Text = "Inject Bitmap"
        '
        'pbxBitmPreview
        '
        Me.pbxBitmPreview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbxBitmPreview.BackColor = System.Drawing.Color.Black
        Me.pbxBitmPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxBitmPreview.Location = New System.Drawing.Point(320, 48)
        Me.pbxBitmPreview.Name = "pbxBitmPreview"
        Me.pbxBitmPreview.Size = New System.Drawing.Size(304, 304)
        Me.pbxBitmPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxBitmPreview.TabIndex = 53
        Me.pbxBitmPreview.TabStop = False
        '
        'lblBitmOffset
        '
        Me.lblBitmOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBitmOffset.Location = New System.Drawing.Point(400, 24)
        Me.lblBitmOffset.Name = "lblBitmOffset"
        Me.lblBitmOffset.Size = New System.Drawing.Size(216, 16)
        Me.lblBitmOffset.TabIndex = 52
        '
        'lblbitmOffsetInfo
        '
        Me.lblbitmOffsetInfo.Location = New System.Drawing.Point(328, 24)
        Me.lblbitmOffsetInfo.Name = "lblbitmOffsetInfo"
        Me.lblbitmOffsetInfo.Size = New System.Drawing.Size(40, 16)
        Me.lblbitmOffsetInfo.TabIndex = 51
        Me.lblbitmOffsetInfo.Text = "Offset:"
        '
        'lblbitmSize
        '
        Me.lblbitmSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblbitmSize.Location = New System.Drawing.Point(400, 8)
        Me.lblbitmSize.Name = "lblbitmSize"
        Me.lblbitmSize.Size = New System.Drawing.Size(216, 16)
        Me.lblbitmSize.TabIndex = 50
        '
        'lblSizeInfos
        '
        Me.lblSizeInfos.Location = New System.Drawing.Point(328, 8)
        Me.lblSizeInfos.Name = "lblSizeInfos"
        Me.lblSizeInfos.Size = New System.Drawing.Size(32, 16)
        Me.lblSizeInfos.TabIndex = 49
        Me.lblSizeInfos.Text = "Size:"
        '
        'butExtractBitmap
        '
        Me.butExtractBitmap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butExtractBitmap.Location = New System.Drawing.Point(320, 360)
        Me.butExtractBitmap.Name = "butExtractBitmap"
        Me.butExtractBitmap.Size = New System.Drawing.Size(120, 23)
        Me.butExtractBitmap.TabIndex = 48
        Me.butExtractBitmap.Text = "Extract Bitmap"
        '
        'lblMODEOffset
        '
        Me.lblMODEOffset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMODEOffset.Location = New System.Drawing.Point(80, 144)
        Me.lblMODEOffset.Name = "lblMODEOffset"
        Me.lblMODEOffset.Size = New System.Drawing.Size(232, 16)
        Me.lblMODEOffset.TabIndex = 13
        '
        'lblMODESize
        '
        Me.lblMODESize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMODESize.Location = New System.Drawing.Point(80, 160)
        Me.lblMODESize.Name = "lblMODESize"
        Me.lblMODESize.Size = New System.Drawing.Size(232, 16)
        Me.lblMODESize.TabIndex = 12
        '
        'lblModeSiz
        '
        Me.lblModeSiz.Location = New System.Drawing.Point(8, 160)
        Me.lblModeSiz.Name = "lblModeSiz"
        Me.lblModeSiz.Size = New System.Drawing.Size(64, 16)
        Me.lblModeSiz.TabIndex = 11
        Me.lblModeSiz.Text = "Model Size:"
        '
        'lblModeOff
        '
        Me.lblModeOff.Location = New System.Drawing.Point(8, 144)
        Me.lblModeOff.Name = "lblModeOff"
        Me.lblModeOff.Size = New System.Drawing.Size(72, 16)
        Me.lblModeOff.TabIndex = 10
        Me.lblModeOff.Text = "Model Offset:"
        '
        'lblModelCount
        '
        Me.lblModelCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblModelCount.Location = New System.Drawing.Point(88, 8)
        Me.lblModelCount.Name = "lblModelCount"
        Me.lblModelCount.Size = New System.Drawing.Size(224, 16)
        Me.lblModelCount.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Model Count:"
        '
        'treModels
        '
        Me.treModels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treModels.ImageIndex = -1
        Me.treModels.Location = New System.Drawing.Point(8, 32)
        Me.treModels.Name = "treModels"
        Me.treModels.SelectedImageIndex = -1
        Me.treModels.Size = New System.Drawing.Size(302, 104)
        Me.treModels.TabIndex = 7
        '
        'chkAttachHeader
        '
        Me.chkAttachHeader.Location = New System.Drawing.Point(112, 248)
        Me.chkAttachHeader.Name = "chkAttachHeader"
        Me.chkAttachHeader.Size = New System.Drawing.Size(112, 40)
        Me.chkAttachHeader.TabIndex = 33
        Me.chkAttachHeader.Text = "Attach ADPCM header to files if necessary"
        '
        'butSaveSound
        '
        Me.butSaveSound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSaveSound.Location = New System.Drawing.Point(224, 256)
        Me.butSaveSound.Name = "butSaveSound"
        Me.butSaveSound.Size = New System.Drawing.Size(88, 23)
        Me.butSaveSound.TabIndex = 32
        Me.butSaveSound.Text = "Save Sound"
        '
        'butExtractChunk
        '
        Me.butExtractChunk.Location = New System.Drawing.Point(8, 256)
        Me.butExtractChunk.Name = "butExtractChunk"
        Me.butExtractChunk.Size = New System.Drawing.Size(88, 23)
        Me.butExtractChunk.TabIndex = 31
        Me.butExtractChunk.Text = "Save Chunk"
        '
        'lblSoundOffset
        '
        Me.lblSoundOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSoundOffset.Location = New System.Drawing.Point(232, 224)
        Me.lblSoundOffset.Name = "lblSoundOffset"
        Me.lblSoundOffset.Size = New System.Drawing.Size(80, 16)
        Me.lblSoundOffset.TabIndex = 30
        '
        'lblChunkOffsetInfo
        '
        Me.lblChunkOffsetInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChunkOffsetInfo.Location = New System.Drawing.Point(152, 224)
        Me.lblChunkOffsetInfo.Name = "lblChunkOffsetInfo"
        Me.lblChunkOffsetInfo.Size = New System.Drawing.Size(80, 16)
        Me.lblChunkOffsetInfo.TabIndex = 29
        Me.lblChunkOffsetInfo.Text = "Chunk Offset:"
        '
        'lblSoundSize
        '
        Me.lblSoundSize.Location = New System.Drawing.Point(72, 224)
        Me.lblSoundSize.Name = "lblSoundSize"
        Me.lblSoundSize.Size = New System.Drawing.Size(80, 16)
        Me.lblSoundSize.TabIndex = 28
        '
        'lblChunkSizeInfo
        '
        Me.lblChunkSizeInfo.Location = New System.Drawing.Point(8, 224)
        Me.lblChunkSizeInfo.Name = "lblChunkSizeInfo"
        Me.lblChunkSizeInfo.Size = New System.Drawing.Size(72, 16)
        Me.lblChunkSizeInfo.TabIndex = 27
        Me.lblChunkSizeInfo.Text = "Chunk Size:"
        '
        'treSoundChunks
        '
        Me.treSoundChunks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treSoundChunks.ImageIndex = -1
        Me.treSoundChunks.Location = New System.Drawing.Point(8, 80)
        Me.treSoundChunks.Name = "treSoundChunks"
        Me.treSoundChunks.SelectedImageIndex = -1
        Me.treSoundChunks.Size = New System.Drawing.Size(304, 136)
        Me.treSoundChunks.TabIndex = 26
        '
        'lblSoundMap
        '
        Me.lblSoundMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSoundMap.Location = New System.Drawing.Point(56, 56)
        Me.lblSoundMap.Name = "lblSoundMap"
        Me.lblSoundMap.Size = New System.Drawing.Size(256, 16)
        Me.lblSoundMap.TabIndex = 25
        '
        'lblLocationInfo
        '
        Me.lblLocationInfo.Location = New System.Drawing.Point(8, 56)
        Me.lblLocationInfo.Name = "lblLocationInfo"
        Me.lblLocationInfo.Size = New System.Drawing.Size(56, 16)
        Me.lblLocationInfo.TabIndex = 24
        Me.lblLocationInfo.Text = "Location:"
        '
        'lblSoundFormat
        '
        Me.lblSoundFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSoundFormat.Location = New System.Drawing.Point(56, 40)
        Me.lblSoundFormat.Name = "lblSoundFormat"
        Me.lblSoundFormat.Size = New System.Drawing.Size(256, 16)
        Me.lblSoundFormat.TabIndex = 23
        '
        'lblFormatInfo
        '
        Me.lblFormatInfo.Location = New System.Drawing.Point(8, 40)
        Me.lblFormatInfo.Name = "lblFormatInfo"
        Me.lblFormatInfo.Size = New System.Drawing.Size(48, 16)
        Me.lblFormatInfo.TabIndex = 22
        Me.lblFormatInfo.Text = "Format:"
        '
        'lblCombinedSize
        '
        Me.lblCombinedSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCombinedSize.Location = New System.Drawing.Point(56, 24)
        Me.lblCombinedSize.Name = "lblCombinedSize"
        Me.lblCombinedSize.Size = New System.Drawing.Size(256, 16)
        Me.lblCombinedSize.TabIndex = 21
        '
        'lblSizeInfo
        '
        Me.lblSizeInfo.Location = New System.Drawing.Point(8, 24)
        Me.lblSizeInfo.Name = "lblSizeInfo"
        Me.lblSizeInfo.Size = New System.Drawing.Size(32, 16)
        Me.lblSizeInfo.TabIndex = 20
        Me.lblSizeInfo.Text = "Size:"
        '
        'lblSoundChannels
        '
        Me.lblSoundChannels.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSoundChannels.Location = New System.Drawing.Point(56, 8)
        Me.lblSoundChannels.Name = "lblSoundChannels"
        Me.lblSoundChannels.Size = New System.Drawing.Size(256, 16)
        Me.lblSoundChannels.TabIndex = 19
        '
        'lblChannelsInfo
        '
        Me.lblChannelsInfo.Location = New System.Drawing.Point(8, 8)
        Me.lblChannelsInfo.Name = "lblChannelsInfo"
        Me.lblChannelsInfo.Size = New System.Drawing.Size(56, 16)
        Me.lblChannelsInfo.TabIndex = 18
        Me.lblChannelsInfo.Text = "Channels:"
        '
        'frmMetaEditors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 574)
        Me.Controls.Add(Me.stbStatus)
        Me.Controls.Add(Me.tabEditors)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMetaEditors"
        Me.Text = "Meta Editor"
        Me.tabEditors.ResumeLayout(False)
        Me.tabTagEditor.ResumeLayout(False)
        Me.tabDependencies.ResumeLayout(False)
        Me.tabBitmaps.ResumeLayout(False)
        Me.tabModels.ResumeLayout(False)
        Me.tabSounds.ResumeLayout(False)
        Me.tabHex.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
