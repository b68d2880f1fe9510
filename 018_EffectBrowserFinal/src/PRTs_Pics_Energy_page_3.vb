''' <summary>
''' A public class declared with an empty body and no members.
''' </summary>
Public Class PRTs_Pics_Energy_page_3

End Class
