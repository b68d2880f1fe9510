''' <summary>
''' Window holding the four picture boxes that Characters switches between.
''' </summary>
Public Class Characters_Pics

End Class
