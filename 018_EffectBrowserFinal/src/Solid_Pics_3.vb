''' <summary>
''' Declares a public class; the body shown holds no members whatsoever.
''' </summary>
Public Class Solid_Pics_3

End Class
