''' <summary>
''' Form3 declares no members here; Form2 creates it, shows it modally and disposes it.
''' </summary>
Public Class Form3

End Class
