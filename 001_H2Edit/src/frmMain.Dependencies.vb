Partial Public Class frmMain

    Public DependType As Integer
    Public clickedDepend As Boolean

    Public Sub PopulateDependencyList()
    End Sub

    Public Sub DependencyClick()
    End Sub

    Public Sub SwapTagClassClicked()
    End Sub

    Public Sub SaveDependencyChanges()
    End Sub

    Public Sub GotoTag()
    End Sub

End Class
