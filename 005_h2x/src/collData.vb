''' <summary>
''' Shared vertex coordinates split into X, Y and Z arrays, with 16-bit indices and counts, read by
''' collViewer.
''' </summary>
Public Class collData
    Public Shared Indices As Short()
    Public Shared VerticeCount, IndiceCount As Integer
    Public Class xyz
        Public Shared X() As Single
        Public Shared Y() As Single
        Public Shared Z() As Single
    End Class
End Class
