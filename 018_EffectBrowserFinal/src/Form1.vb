''' <summary>
''' Main form of the application, but with AfterAllFormsClose the program runs until every open form
''' is closed.
''' </summary>
Public Class Form1

End Class
