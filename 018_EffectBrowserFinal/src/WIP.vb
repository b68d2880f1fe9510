''' <summary>
''' A public class declared with no members, so it holds no code.
''' </summary>
Public Class WIP

End Class
