''' <summary>
''' A public class with an empty body, defining no behaviour or data.
''' </summary>
Public Class Solid_Pics_4

End Class
