''' <summary>
''' Declares a public class with an empty body and no state.
''' </summary>
Public Class Solid_Pics

End Class
