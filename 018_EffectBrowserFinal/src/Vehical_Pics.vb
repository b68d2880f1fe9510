''' <summary>
''' Declares a public class; nothing is defined between its opening and end.
''' </summary>
Public Class Vehical_Pics

End Class
