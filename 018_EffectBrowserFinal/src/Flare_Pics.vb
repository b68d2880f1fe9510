''' <summary>
''' Declares a public class; its body here is empty of members.
''' </summary>
Public Class Flare_Pics

End Class
