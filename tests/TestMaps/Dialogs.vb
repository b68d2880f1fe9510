Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Answers the modal dialogs a handler opens, in order, as a person would: a String answers a
''' file dialog (the file name typed, then Open/Save) or an input box; a DialogResult answers a
''' message box, or cancels a file dialog / input box. A message box with no answer queued gets
''' Yes (or OK). The texts of the message boxes shown are kept in Shown.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Private ReadOnly answers As New Queue(Of Object)
    Private WithEvents tmr As New Timer With {.Interval = 40}
    Public ReadOnly Shown As New List(Of String)
    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Sub New(ParamArray queued() As Object)
        For Each a In queued : answers.Enqueue(a) : Next
        tmr.Start()
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return answers.Count
        End Get
    End Property

    Private Shared Function Field(o As Object, name As String) As Object
        Dim t = o.GetType()
        While t IsNot Nothing
            Dim f = t.GetField(name, Any)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        End While
        Return Nothing
    End Function

    Private Function NextAnswer() As Object
        Return If(answers.Count > 0, answers.Dequeue(), Nothing)
    End Function

    Private Sub Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse f.IsDisposed Then Continue For
            Dim kind = f.GetType().Name
            If kind = "MessageBoxForm" Then
                Shown.Add(CStr(Field(f, "msgbox_text")))
                Dim a = If(answers.Count > 0 AndAlso TypeOf answers.Peek() Is DialogResult, answers.Dequeue(), Nothing)
                If a Is Nothing Then
                    Dim buttons = CType(Field(f, "msgbox_buttons"), MessageBoxButtons)
                    a = If(buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
                End If
                f.DialogResult = CType(a, DialogResult)
            ElseIf kind = "DialogForm" Then
                Dim owner = Field(f, "owner")
                Dim a = NextAnswer()
                If TypeOf owner Is FileDialog AndAlso TypeOf a Is String Then
                    ' Looks in the file's folder first: Mono refuses the name while the dialog shows a
                    ' folder that no longer exists (a last folder kept from another run, or no Desktop).
                    Dim folder = IO.Path.GetDirectoryName(CStr(a))
                    If IO.Directory.Exists(folder) Then
                        Dim view = Field(owner, "mwfFileView")
                        view.GetType().GetMethod("ChangeDirectory", {GetType(Object), GetType(String)}).Invoke(view, {Nothing, folder})
                    End If
                    CType(Field(owner, "fileNameComboBox"), ComboBox).Text = CStr(a)
                    CType(Field(owner, "openSaveButton"), Button).PerformClick()
                ElseIf TypeOf owner Is FolderBrowserDialog AndAlso TypeOf a Is String Then
                    CType(owner, FolderBrowserDialog).SelectedPath = CStr(a)
                    f.DialogResult = DialogResult.OK
                Else
                    f.DialogResult = If(TypeOf a Is DialogResult, CType(a, DialogResult), DialogResult.Cancel)
                End If
            Else
                ' an input box or another modal window
                Dim a = NextAnswer()
                If TypeOf a Is String Then
                    Dim box = AllControls(f).OfType(Of TextBox)().FirstOrDefault()
                    If box IsNot Nothing Then box.Text = CStr(a)
                    If f.AcceptButton IsNot Nothing Then
                        f.AcceptButton.PerformClick()
                    Else
                        f.DialogResult = DialogResult.OK
                    End If
                Else
                    f.DialogResult = If(TypeOf a Is DialogResult, CType(a, DialogResult), DialogResult.Cancel)
                End If
            End If
            Exit For
        Next
    End Sub

    Public Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Dim list As New List(Of Control)
        For Each x As Control In c.Controls
            list.Add(x)
            list.AddRange(AllControls(x))
        Next
        Return list
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
