' The About box that Form1's About menu item shows.
Public Class Form2
    Inherits System.Windows.Forms.Form
    Friend WithEvents Label1 As New System.Windows.Forms.Label

    Public Sub New()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Text = "ITMC Adder 2.0 - By Talravex"
        Me.ClientSize = New System.Drawing.Size(220, 40)
        Me.Controls.Add(Me.Label1)
        Me.Text = "About"
    End Sub
End Class
