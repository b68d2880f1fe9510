''' <summary>
''' Credits window that steps through its contributor list, then cycles the background colour.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Counter kept in 0 through 30. Timer2 advances it and Timer3 reads it to pick the colour.
    ''' </summary>
    Dim rnd As Integer = 0
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set initial selected index to 0, so that the control doesn't get auto-scrolled before it starts to automatically scroll.
        ListBox1.SelectedIndex = 0
        'Disable the main control, as its only purpose is to hold the entries and rely on some of its properties. It's not meant for direct user interaction.
        ListBox1.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs every 500 ms from form creation. With 21 entries, reaching the last takes 20 ticks,
    ''' about 10 seconds. The next tick stops scrolling.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'If not at last entry, move to next entry.
        If ListBox1.SelectedIndex < ListBox1.Items.Count - 1 Then
            ListBox1.SelectedIndex += 1
        Else
            ' Stops scrolling 
            Timer1.Enabled = False
            ' Colour cycling only begins here, since the designer leaves Timer2 and Timer3
            ' disabled.
            Timer2.Enabled = True
            Timer3.Enabled = True
            ListBox1.Enabled = True
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the entire URL
        Dim ie As New WebBrowser
        With ie '-creting the instance
            .Visible = True 'Opens it so you can see the changes happening
            .Navigate("http://www.fanforum.example")
            .Dock = DockStyle.Fill
        End With
        ShowInWindow(ie)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim ie As New WebBrowser
        With ie '-creting the instance
            .Visible = True 'Opens it so you can see the changes happening
            .Navigate("http://www.novacrew.example")
            .Dock = DockStyle.Fill
        End With
        ShowInWindow(ie)
    End Sub

    ' Hosts the browser in its own window; closing that window disposes the browser with it.
    Private Sub ShowInWindow(ByVal ie As WebBrowser)
        Dim browserForm As New Form
        browserForm.Controls.Add(ie)
        browserForm.Show(Me)
    End Sub

    ''' <summary>
    ''' Steps rnd through 0..30 and wraps to 0, giving 31 values. Its 13 ms interval against
    ''' Timer3's 50 ms lets several steps pass between reads, so the colours do not show in Case
    ''' order.
    ''' </summary>
    Private Sub Timer2_Elapsed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If rnd < 30 Then
            rnd += 1
        Else
            rnd = 0
        End If
    End Sub

    Private Sub Timer3_Elapsed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        ' Each value Timer2 can leave in rnd has a Case. A value without one would keep the
        ' previous colour.
        Select Case rnd
            Case 0
                Me.BackColor = System.Drawing.Color.AntiqueWhite
            Case 1
                Me.BackColor = System.Drawing.Color.Aqua
            Case 2
                Me.BackColor = System.Drawing.Color.Aquamarine
            Case 3
                Me.BackColor = System.Drawing.Color.Azure
            Case 4
                Me.BackColor = System.Drawing.Color.Beige
            Case 5
                Me.BackColor = System.Drawing.Color.Bisque
            Case 6
                Me.BackColor = System.Drawing.Color.Black
            Case 7
                Me.BackColor = System.Drawing.Color.BlanchedAlmond
            Case 8
                Me.BackColor = System.Drawing.Color.Blue
            Case 9
                Me.BackColor = System.Drawing.Color.BlueViolet
            Case 10
                Me.BackColor = System.Drawing.Color.Brown
            Case 11
                Me.BackColor = System.Drawing.Color.BurlyWood
            Case 12
                Me.BackColor = System.Drawing.Color.CadetBlue
            Case 13
                Me.BackColor = System.Drawing.Color.Chartreuse
            Case 14
                Me.BackColor = System.Drawing.Color.Chocolate
            Case 15
                Me.BackColor = System.Drawing.Color.Coral
            Case 16
                Me.BackColor = System.Drawing.Color.CornflowerBlue
            Case 17
                Me.BackColor = System.Drawing.Color.Cornsilk
            Case 18
                Me.BackColor = System.Drawing.Color.Crimson
            Case 19
                Me.BackColor = System.Drawing.Color.Cyan
            Case 20
                Me.BackColor = System.Drawing.Color.DarkBlue
            Case 21
                Me.BackColor = System.Drawing.Color.DarkCyan
            Case 22
                Me.BackColor = System.Drawing.Color.DarkGoldenrod
            Case 23
                Me.BackColor = System.Drawing.Color.DarkGray
            Case 24
                Me.BackColor = System.Drawing.Color.DarkGreen
            Case 25
                Me.BackColor = System.Drawing.Color.DarkKhaki
            Case 26
                Me.BackColor = System.Drawing.Color.DarkMagenta
            Case 27
                Me.BackColor = System.Drawing.Color.DarkOliveGreen
            Case 28
                Me.BackColor = System.Drawing.Color.DarkOrange
            Case 29
                Me.BackColor = System.Drawing.Color.DarkOrchid
            Case 30
                Me.BackColor = System.Drawing.Color.DarkRed
        End Select
    End Sub
End Class
