''' <summary>
''' A public class whose body declares no fields, properties or methods.
''' </summary>
Public Class ExplosionLarge

End Class
