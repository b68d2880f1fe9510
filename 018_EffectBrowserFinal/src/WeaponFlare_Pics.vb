''' <summary>
''' Declares a public class whose body defines no fields or methods.
''' </summary>
Public Class WeaponFlare_Pics

End Class
