' Backs a hex calculator form in which the txtHex box is both the input and the output of every
' button. Byte-order reversal works on two-character pairs taken from the end of the string. The
' two reflexive buttons combine that reversal with MainSc.t3hMagic and the hex value in
' meta_offset, in mirrored order. When t3hMagic is zero, the magic operations stop with a message.
' shownDec remembers the last decimal shown so the Hex/Dec button can toggle back.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class frmHexUtilities
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the decimal text that the Hex/Dec button last produced, and is Nothing after
    ''' converting back to hex.
    ''' </summary>
    Private shownDec As String
    Private Sub butSwapEndian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSwapEndian.Click
        Dim byteEndian, x As Integer
        Dim str As String
        Dim txthex2 As String
        txthex2 = txtHex.Text
        ' An odd length is padded with a trailing "0", so "123" becomes "1230" before reversal.
        If VB.Len(txthex2) Mod 2 <> 0 Then
            txthex2 = txthex2 & "0"
        End If
        If VB.Len(txthex2) >= 2 Then
            ' Each pass appends the next pair counted from the end, so "12345678" yields
            ' "78563412". Empty text leaves str as Nothing, which clears the box.
            For x = VB.Len(txthex2) To 1 Step -2
                byteEndian = byteEndian + 2
                str = str & txthex2.Substring(VB.Len(txthex2) - byteEndian, 2)
            Next
        End If
        txtHex.Text = str
    End Sub
    Private Sub butHexDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHexDec.Click
        Dim hexval As Boolean
        hexval = False
        ' Up to 8 characters are read as hex and shown as decimal. A decimal this button has
        ' shown is converted back to hex.
        If VB.Len(txtHex.Text.Trim(" "c)) < 9 Then
            hexval = True
        End If
        ' Without this check, a decimal such as "26" (from hex "1A") is short enough to be read as
        ' hex again, giving 38 instead of toggling back.
        If shownDec IsNot Nothing AndAlso txtHex.Text = shownDec Then hexval = False
        If hexval Then
            txtHex.Text = Val("&H" & txtHex.Text)
            butHexDec.Text = "Hex"
            shownDec = txtHex.Text
        Else
            txtHex.Text = Hex(Val(txtHex.Text))
            butHexDec.Text = "Dec"
            shownDec = Nothing
        End If
    End Sub
    Private Sub butAddMagic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddMagic.Click
        ' A zero t3hMagic is treated as no map loaded, and the text is left unchanged.
        If MainSc.t3hMagic = 0 Then MsgBox("No map loaded", MsgBoxStyle.Information, "Hex Utilities") : Exit Sub
        txtHex.Text = Hex(Val("&H" & txtHex.Text) + MainSc.t3hMagic)
    End Sub
    Private Sub butSubtractMagic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSubtractMagic.Click
        If MainSc.t3hMagic = 0 Then MsgBox("No map loaded", MsgBoxStyle.Information, "Hex Utilities") : Exit Sub
        txtHex.Text = Hex(Val("&H" & txtHex.Text) - MainSc.t3hMagic)
    End Sub
    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Close()
    End Sub
    Private Sub butClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClear.Click
        txtHex.Text = ""
    End Sub
    Private Sub minusreflexive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minusreflexive.Click
        Dim byteEndian, x As Integer
        Dim str As String
        Dim txthex2 As String
        txthex2 = txtHex.Text
        If VB.Len(txthex2) Mod 2 <> 0 Then
            txthex2 = txthex2 & "0"
        End If
        If VB.Len(txthex2) >= 2 Then
            For x = VB.Len(txthex2) To 1 Step -2
                byteEndian = byteEndian + 2
                str = str & txthex2.Substring(VB.Len(txthex2) - byteEndian, 2)
            Next
        End If
        ' The swapped text is written before the map check, so it stays reversed even when the
        ' magic step exits.
        txtHex.Text = str
        If MainSc.t3hMagic = 0 Then MsgBox("No map loaded", MsgBoxStyle.Information, "Hex Utilities") : Exit Sub
        txtHex.Text = Hex(Val("&H" & txtHex.Text) - MainSc.t3hMagic - Val("&H" & meta_offset.Text))
    End Sub
    Private Sub makereflexive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles makereflexive.Click
        If MainSc.t3hMagic = 0 Then MsgBox("No map loaded", MsgBoxStyle.Information, "Hex Utilities") : Exit Sub
        ' Adds in the mirror of minusreflexive's order, then reverses the bytes of the sum.
        txtHex.Text = Hex(Val("&H" & meta_offset.Text) + Val("&H" & txtHex.Text) + MainSc.t3hMagic)
        Dim byteEndian, x As Integer
        Dim str As String
        Dim txthex2 As String
        txthex2 = txtHex.Text
        If VB.Len(txthex2) Mod 2 <> 0 Then
            ' Here the padding zero goes in front, which keeps the value: "ABC" becomes "0ABC" and
            ' then "BC0A".
            txthex2 = "0" & txthex2
        End If
        If VB.Len(txthex2) >= 2 Then
            For x = VB.Len(txthex2) To 1 Step -2
                byteEndian = byteEndian + 2
                str = str & txthex2.Substring(VB.Len(txthex2) - byteEndian, 2)
            Next
        End If
        txtHex.Text = str
    End Sub
End Class
