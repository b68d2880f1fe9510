''' <summary>
''' A public class whose body is empty, with no members declared.
''' </summary>
Public Class Spark_Pics_2

End Class
