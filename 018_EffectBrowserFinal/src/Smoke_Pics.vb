''' <summary>
''' Declares a public class; no fields, methods or events are defined.
''' </summary>
Public Class Smoke_Pics

End Class
