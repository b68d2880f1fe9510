''' <summary>
''' Wraps a 32-bit integer as flags numbered from the high end, so position 1 is the top bit;
''' callers test, set or toggle positions, then read the raw integer back.
''' </summary>
Public Class BitMask
    Private mask As Integer

    Public Sub New(ByVal num As Integer)
        mask = num
    End Sub

    Public Function BitOn(ByVal num As Integer) As Boolean
        ' Subtraction binds tighter than the shift, so num 1 gives 1 << 31, the sign bit, and num
        ' 32 gives 1 << 0.
        Return CBool(IIf((mask And (1 << 32 - num)) <> 0, True, False))
    End Function

    Public Sub SetBit(ByVal num As Integer)
        mask = mask Or (1 << 32 - num)
    End Sub

    Public Sub ToggleBit(ByVal num As Integer)
        If (mask And 1 << 32 - num) <> 0 Then
            'Mask Is on
            mask = mask And Not (1 << 32 - num)
        Else
            mask = mask Or (1 << 32 - num)
        End If
    End Sub

    Public Function ToInt() As Integer
        Return mask
    End Function
End Class
