Partial Public Class frmMain

    Public Sub StartExtractMeta()
    End Sub

    Public Sub StartInjectMeta()
    End Sub

    Public Sub SaveMetaChanges()
    End Sub

    Public Sub StartBatchExtract()
    End Sub

    Public Sub GotoOffset(ByVal Mode As String, ByVal Value As String)
    End Sub

    Public Sub HexMouseUp()
    End Sub

    Public Sub UnicodeMouseUp()
    End Sub

End Class
