''' <summary>
''' SplashScreen1 declares no members of its own, and no other class here refers to it.
''' </summary>
Public Class SplashScreen1

End Class
