''' <summary>
''' Runs a small hex calculator on the single text box txtHex, where each button reads the box,
''' transforms the value and writes it back, so operations can be chained. Byte-order reversal works
''' on pairs of hex digits. The magic buttons add or subtract MainSc.t3hMagic and show a message
''' instead while that value is zero. The reflexive buttons combine reversal and magic with the
''' meta_offset box, in mirrored order.
''' </summary>
Public Class frmHexUtilities

    ''' <summary>
    ''' Holds the decimal text last written by butHexDec, so that the next press can recognise it
    ''' and convert back to hex; it is reset to Nothing after each conversion to hex.
    ''' </summary>
    Private shownDec As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Reverses byte order by taking two-digit pairs from the end, so "1A2B3C" becomes "3C2B1A". An
    ''' odd-length entry gets a "0" appended first, so "ABC" becomes "C0AB", and an empty box stays
    ''' empty.
    ''' </summary>
    Private Sub butSwapEndian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSwapEndian.Click
        Dim LenToLoad As Integer
        Dim ReversedBytes As String
        Dim CurrentOpOffset As Integer
        Dim CurrentOpChar As String
        CurrentOpChar = txtHex.Text
        If Len(CurrentOpChar) Mod 2 <> 0 Then
            CurrentOpChar = CurrentOpChar + "0"
        End If
        If Len(CurrentOpChar) >= 2 Then
            For LenToLoad = Len(CurrentOpChar) To 1 Step -2
                CurrentOpOffset = CurrentOpOffset + 2
                ReversedBytes = ReversedBytes + CurrentOpChar.Substring(Len(CurrentOpChar) - CurrentOpOffset, 2)
            Next
        End If
        txtHex.Text = ReversedBytes
        Exit Sub
    End Sub

    Private Sub butHexDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHexDec.Click
        Dim hexval As Boolean
        hexval = False
        ' Up to 8 characters is read as hex and shown as decimal, and anything longer is
        ' treated as decimal. A decimal this button has shown is converted back to hex.
        If Len(txtHex.Text.Trim(" "c)) < 9 Then hexval = True
        ' If the shown decimal is edited, it no longer matches, so short text is read as hex
        ' again: "256" then becomes 598.
        If shownDec IsNot Nothing AndAlso txtHex.Text = shownDec Then hexval = False
        If hexval = True Then
            txtHex.Text = Val("&H" + txtHex.Text)
            butHexDec.Text = "Hex"
            shownDec = txtHex.Text
        Else
            txtHex.Text = Hex$(Val(txtHex.Text))
            butHexDec.Text = "Dec"
            shownDec = Nothing
        End If
    End Sub

    Private Sub butAddMagic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddMagic.Click
        ' A zero magic is taken to mean no map is loaded, and the box is left unchanged.
        If MainSc.t3hMagic = 0 Then
            MsgBox("No map loaded", vbInformation, "Hex Utilities")
        Else
            txtHex.Text = Hex(Val("&H" + txtHex.Text) + MainSc.t3hMagic)
        End If
        Exit Sub
    End Sub

    Private Sub butSubtractMagic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSubtractMagic.Click
        If MainSc.t3hMagic = 0 Then
            MsgBox("No map loaded", vbInformation, "Hex Utilities")
        Else
            txtHex.Text = Hex$(Val("&H" + txtHex.Text) - MainSc.t3hMagic)
        End If
        Exit Sub
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Close()
    End Sub

    Private Sub butClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClear.Click
        txtHex.Text = ""
        Exit Sub
    End Sub

    ''' <summary>
    ''' Byte-reverses the box the same way as butSwapEndian, then subtracts MainSc.t3hMagic and the
    ''' hex value in meta_offset. When no map is loaded, the reversed text stays in the box.
    ''' </summary>
    Private Sub minusreflexive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minusreflexive.Click
        Dim LenToLoad As Integer
        Dim ReversedBytes As String
        Dim CurrentOpOffset As Integer
        Dim CurrentOpChar As String
        CurrentOpChar = txtHex.Text
        If Len(CurrentOpChar) Mod 2 <> 0 Then
            CurrentOpChar = CurrentOpChar + "0"
        End If
        If Len(CurrentOpChar) >= 2 Then
            For LenToLoad = Len(CurrentOpChar) To 1 Step -2
                CurrentOpOffset = CurrentOpOffset + 2
                ReversedBytes = ReversedBytes + CurrentOpChar.Substring(Len(CurrentOpChar) - CurrentOpOffset, 2)
            Next
        End If
        txtHex.Text = ReversedBytes
        If MainSc.t3hMagic = 0 Then
            MsgBox("No map loaded", vbInformation, "Hex Utilities")
        Else
            txtHex.Text = Hex$(Val("&H" + txtHex.Text) - MainSc.t3hMagic - Val("&H" + meta_offset.Text))
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Adds meta_offset, the box value and the magic as hex, then byte-reverses the sum. Padding
    ''' goes on the left here, so a sum of 12345 becomes "012345" and then "452301".
    ''' </summary>
    Private Sub makereflexive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles makereflexive.Click
        Dim LenToLoad As Integer
        Dim ReversedBytes As String
        Dim CurrentOpOffset As Integer
        Dim CurrentOpChar As String
        If MainSc.t3hMagic = 0 Then
            MsgBox("No map loaded", vbInformation, "Hex Utilities")
        Else
            txtHex.Text = Hex$(Val("&H" + meta_offset.Text) + Val("&H" + txtHex.Text) + MainSc.t3hMagic)
            CurrentOpChar = txtHex.Text
            If Len(CurrentOpChar) Mod 2 <> 0 Then
                CurrentOpChar = "0" + CurrentOpChar
            End If
            If Len(CurrentOpChar) >= 2 Then
                For LenToLoad = Len(CurrentOpChar) To 1 Step -2
                    CurrentOpOffset = CurrentOpOffset + 2
                    ReversedBytes = ReversedBytes + CurrentOpChar.Substring(Len(CurrentOpChar) - CurrentOpOffset, 2)
                Next
            End If
            txtHex.Text = ReversedBytes
        End If
    End Sub

    Private Sub frmHexUtilities_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmHexUtilities_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    ''' <summary>
    ''' Passes the cancel arguments to MainSc.CloseingMDIForms before hiding the form.
    ''' </summary>
    Private Sub frmHexUtilities_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        MainSc.CloseingMDIForms(e)
        Me.Hide()
    End Sub
End Class
