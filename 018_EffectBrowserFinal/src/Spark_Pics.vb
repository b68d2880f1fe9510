''' <summary>
''' Declares a public class containing no fields, methods or other members.
''' </summary>
Public Class Spark_Pics

End Class
