Partial Class frmAbout
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents lnkHalomods As System.Windows.Forms.LinkLabel
	Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
Me.PictureBox1 = New System.Windows.Forms.PictureBox
Me.Label1 = New System.Windows.Forms.Label
Me.Label2 = New System.Windows.Forms.Label
Me.lnkHalomods = New System.Windows.Forms.LinkLabel
Me.Button1 = New System.Windows.Forms.Button
Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
Me.SuspendLayout()
'
'PictureBox1
'
Me.PictureBox1.BackColor = System.Drawing.Color.DarkGray
Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
Me.PictureBox1.Name = "PictureBox1"
Me.PictureBox1.Size = New System.Drawing.Size(480, 336)
Me.PictureBox1.TabIndex = 0
Me.PictureBox1.TabStop = False
'
'Label1
'
Me.Label1.BackColor = System.Drawing.Color.Silver
Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.Location = New System.Drawing.Point(56, 336)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(192, 24)
Me.Label1.TabIndex = 1
Me.Label1.Text = "Special Thanks to:"
'
'Label2
'
Me.Label2.Location = New System.Drawing.Point(24, 360)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(272, 80)
Me.Label2.TabIndex = 3
Me.Label2.Text = "ModderOne, ModderTwo, ModderThree, ModderFour, ModderFive, ModderSix, ModderSeven," & _
" ModderEight, ModderNine, ModderTen and the rest of the Halo modd" & _
"ing community."
'
'lnkHalomods
'
Me.lnkHalomods.Location = New System.Drawing.Point(328, 344)
Me.lnkHalomods.Name = "lnkHalomods"
Me.lnkHalomods.Size = New System.Drawing.Size(144, 16)
Me.lnkHalomods.TabIndex = 8
Me.lnkHalomods.TabStop = True
Me.lnkHalomods.Text = "http://www.modding-forum.example/"
'
'Button1
'
Me.Button1.Location = New System.Drawing.Point(392, 408)
Me.Button1.Name = "Button1"
Me.Button1.TabIndex = 9
Me.Button1.Text = "Close"
'
'LinkLabel1
'
Me.LinkLabel1.Location = New System.Drawing.Point(328, 368)
Me.LinkLabel1.Name = "LinkLabel1"
Me.LinkLabel1.Size = New System.Drawing.Size(128, 16)
Me.LinkLabel1.TabIndex = 11
Me.LinkLabel1.TabStop = True
Me.LinkLabel1.Text = "http://www.editor-home.example/"
'
'frmAbout
'
Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
Me.BackColor = System.Drawing.Color.Silver
Me.ClientSize = New System.Drawing.Size(474, 442)
Me.Controls.Add(Me.LinkLabel1)
Me.Controls.Add(Me.Button1)
Me.Controls.Add(Me.lnkHalomods)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.PictureBox1)
Me.Controls.Add(Me.Label2)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
Me.Name = "frmAbout"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "About H2Edit"
Me.TopMost = True
Me.TransparencyKey = System.Drawing.Color.White
Me.ResumeLayout(False)

End Sub
#End Region 
End Class
