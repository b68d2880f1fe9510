''' <summary>
''' A public class whose declaration contains no members or code at all.
''' </summary>
Public Class Smoke_Pics_page_2

End Class
