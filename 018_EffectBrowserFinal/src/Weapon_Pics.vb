''' <summary>
''' A public class with no members: its body is entirely empty.
''' </summary>
Public Class Weapon_Pics

End Class
