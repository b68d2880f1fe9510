''' <summary>
''' Declares a public class whose body holds no members of any kind.
''' </summary>
Public Class PRTs_Pics_Energy_Page_2

End Class
