Partial Public Class frmMain

    Public bitmPosition As Integer
    Public SoundChunk As Integer
    Public LastPluginWidth As Integer
    Public LastPluginHeight As Integer
    Public PluginLoaded As Boolean

    Public Sub DisplayBitm(ByVal Tag As Object)
    End Sub

    Public Sub ExtractBitm()
    End Sub

    Public Sub InjectBitm()
    End Sub

    Public Sub DisplayModeInfo(ByVal Tag As Object)
    End Sub

    Public Sub SaveSoundChunk()
    End Sub

    Public Sub SaveSound()
    End Sub

    Public Sub UpdateSoundGUI(ByVal Update As Boolean)
    End Sub

    Public Sub LoadPluginUI()
    End Sub

End Class
