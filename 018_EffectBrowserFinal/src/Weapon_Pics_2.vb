''' <summary>
''' Declares a public class; its body contains no members or logic.
''' </summary>
Public Class Weapon_Pics_2

End Class
