Partial Class frmMain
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
    Friend WithEvents butAddByte As System.Windows.Forms.Button
    Friend WithEvents ofdOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pbrStatus As System.Windows.Forms.ProgressBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.butAddByte = New System.Windows.Forms.Button
        Me.ofdOpen = New System.Windows.Forms.OpenFileDialog
        Me.pbrStatus = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'butAddByte
        '
        Me.butAddByte.Location = New System.Drawing.Point(8, 8)
        Me.butAddByte.Name = "butAddByte"
        Me.butAddByte.Size = New System.Drawing.Size(208, 32)
        Me.butAddByte.TabIndex = 0
        Me.butAddByte.Text = "Add Bytes to file"
        '
        'pbrStatus
        '
        Me.pbrStatus.Location = New System.Drawing.Point(8, 48)
        Me.pbrStatus.Name = "pbrStatus"
        Me.pbrStatus.Size = New System.Drawing.Size(208, 16)
        Me.pbrStatus.TabIndex = 1
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(226, 74)
        Me.Controls.Add(Me.pbrStatus)
        Me.Controls.Add(Me.butAddByte)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMain"
        Me.Text = "ByteAdd by jdoe"
        Me.ResumeLayout(False)

    End Sub

End Class
