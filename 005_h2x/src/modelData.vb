''' <summary>
''' Holds shared mesh data only, with no logic. Positions, texture coordinates and normals are kept
''' in separate jagged arrays per component, alongside minimum and maximum bounds for each. Beside
''' them are 16-bit index arrays, per-entry counts and start offsets, raw byte blocks with offsets
''' and sizes, and level-of-detail tables with names. Every member is Shared, so one copy serves all
''' callers. Nothing here allocates the arrays, so the loading code must size them consistently
''' before use.
''' </summary>
Public Class ModelData
    Public Shared modnum As Integer
    Public Class xyz
        Public Shared X()() As Single
        Public Shared Y()() As Single
        Public Shared Z()() As Single
        Public Shared U()() As Single
        Public Shared V()() As Single
        Public Shared nX()() As Single
        Public Shared nY()() As Single
        Public Shared nZ()() As Single
    End Class
    Public Shared MinX, MaxX, MinY, MaxY, MinZ, MaxZ, MinU, MaxU, MinV, MaxV As Single
    Public Shared MinnX, MaxnX, MinnY, MaxnY, MinnZ, MaxnZ As Single
    Public Shared Indices()() As Short
    Public Shared FixedIndices()()() As Short
    Public Shared VerticeCount, InfoBlockCount As Integer()
    Public Shared UnkCount1 As Integer()
    Public Shared UnkCount2 As Integer()
    Public Shared UnkCount3 As Integer()
    Public Shared IndiceCount As Integer()
    Public Shared IndiceCount2()() As Integer

    Public Shared IndiceStart()() As Integer
    Public Shared RawData()() As Byte
    Public Shared RawOffset() As Integer
    Public Shared RawSize() As Integer
    Public Shared External As Boolean
    Public Shared TotalSize As Integer
    Public Shared ExternalMap() As Integer
    Public Shared LODCount() As Integer
    Public Shared LOD()() As Integer
    Public Shared LODName() As String
    Public Shared LODName2()() As String
    Public Shared ModelOrder As Integer()
End Class
