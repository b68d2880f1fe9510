''' <summary>
''' A public class with nothing inside it: no state, no behaviour.
''' </summary>
Public Class PRT_Pics_Energy

End Class
