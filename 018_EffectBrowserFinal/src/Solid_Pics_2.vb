''' <summary>
''' A public class declared here without any fields, properties or methods.
''' </summary>
Public Class Solid_Pics_2

End Class
