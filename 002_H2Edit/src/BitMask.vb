''' <summary>
''' Wraps an Integer bit mask with bits numbered from the high end: number n addresses 1 &lt;&lt;
''' (32 - n), so 1 is the sign bit and 32 is the lowest bit; ToInt returns the raw mask.
''' </summary>
Public Class BitMask
    Dim mask As Integer
    Sub New(ByVal num As Integer)
        mask = num
    End Sub
    Public Function BitOn(ByVal num As Integer) As Boolean
        If (mask And (1 << (32 - num))) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub SetBit(ByVal num As Integer)
        mask = mask Or (1 << (32 - num))
    End Sub
    Public Sub ToggleBit(ByVal num As Integer)
        If (((mask) And (1 << (32 - num))) <> 0) Then
            mask = mask And Not (1 << (32 - num))
        Else
            mask = mask Or (1 << (32 - num))
        End If
    End Sub
    Function ToInt() As Integer
        Return mask
    End Function
End Class
