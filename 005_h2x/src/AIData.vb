''' <summary>
''' Holds shared state only, with no logic. It keeps jagged arrays of Object, String and Single
''' values next to arrays of Windows Forms labels, text boxes, combo boxes and buttons. Every member
''' is Shared, so all callers read and write one copy. Nothing here allocates the arrays, so each
''' must be sized before it is indexed.
''' </summary>
Public Class AIData
    Public Shared AIChar() As Object
    Public Shared AIWeap() As Object
    Public Shared AIRef()() As String
    Public Shared AILoc()()() As Single
    Public Shared AIIndexOffset As Object
    Public Shared LocCount() As Object
    Public Shared LocReflex() As Object
    Public Shared Names() As Object
    Public Shared Script() As Object
    Public Shared WeapReflex As Object
    Public Shared CharReflex As Object
    Public Shared weapnames() As Object

    Public Shared namelabel() As Label
    Public Shared charlabel() As TextBox
    Public Shared weaplabel() As ComboBox
    Public Shared scriptlabel()() As Label
    Public Shared Xlabel()() As TextBox
    Public Shared Ylabel()() As TextBox
    Public Shared Zlabel()() As TextBox
    Public Shared Rlabel()() As TextBox
    Public Shared Savebutton()() As Button
    Public Shared Clonebutton() As Button
End Class
