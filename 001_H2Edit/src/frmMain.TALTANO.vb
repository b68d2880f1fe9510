Partial Public Class frmMain

    Public Sub LoadTALTANOPatcher()
    End Sub

    Public Sub LoadTALTANOMaker()
    End Sub

    Public Sub MakeTALTANO()
    End Sub

    Public Sub ApplyTALTANO()
    End Sub

End Class
