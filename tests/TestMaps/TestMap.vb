Imports System.IO
Imports System.Text

''' <summary>
''' Writes a small synthetic map, byte by byte, in the layout the project's own readers read:
''' a 2048-byte header, the index at 0x800 (class table, 16-byte entries, 16 spare bytes),
''' the metas back to back from metaStart = index + index size, then the NUL-terminated paths.
''' Magic = pointer - file offset; signature = XOR of the Int32 words from 0x800, at 0x2D0.
''' </summary>
Public Class TestMap
    Public Const IndexOffset As Integer = &H800
    Public Magic As Integer = &H10000000
    Public Version As Integer = 8
    Public MapName As String = "testmap"
    Public BuildString As String = "02.09.27.09809"
    Public MapType As Integer = 1
    Public ScenarioPath As String = "scenarios\multi\test\test"
    ''' <summary>False: no class table; the entries follow the index header (secondary = primary).</summary>
    Public WriteClassTable As Boolean = True
    Public ReadOnly Tags As New List(Of TestTag)
    ''' <summary>Bytes written after the path table (offset available as ExtraOffset).</summary>
    Public Extra As Byte() = New Byte() {}

    Public Class TestTag
        Public Cls As String
        Public Path As String
        Public Id As Integer
        Public Meta As Byte()
        Public Map As TestMap
        Public ReadOnly Property Offset As Integer
            Get
                Return Map.MetaOffsetOf(Me)
            End Get
        End Property
        Public ReadOnly Property Pointer As Integer
            Get
                Return Offset + Map.Magic
            End Get
        End Property
        Public Function SetInt32(at As Integer, value As Integer) As TestTag
            BitConverter.GetBytes(value).CopyTo(Meta, at) : Return Me
        End Function
        Public Function SetInt16(at As Integer, value As Short) As TestTag
            BitConverter.GetBytes(value).CopyTo(Meta, at) : Return Me
        End Function
        Public Function SetSingle(at As Integer, value As Single) As TestTag
            BitConverter.GetBytes(value).CopyTo(Meta, at) : Return Me
        End Function
        Public Function SetBytes(at As Integer, value As Byte()) As TestTag
            value.CopyTo(Meta, at) : Return Me
        End Function
        ''' <summary>Writes a class the way the maps store it (reversed) followed by an ID.</summary>
        Public Function SetReference(at As Integer, target As TestTag) As TestTag
            SetBytes(at, Encoding.ASCII.GetBytes(StrReverse(target.Cls)))
            Return SetInt32(at + 4, target.Id)
        End Function
    End Class

    ''' <summary>Adds a tag; IDs are &amp;HF874xxxx so UTF-8 word reads never trip on them.</summary>
    Public Function Add(cls As String, path As String, metaSize As Integer, Optional id As Integer = 0) As TestTag
        Dim t As New TestTag With {.Cls = cls, .Path = path, .Meta = New Byte(metaSize - 1) {}, .Map = Me,
            .Id = If(id <> 0, id, CInt(&HF8740000 + Tags.Count + 1))}
        Tags.Add(t)
        Return t
    End Function

    Public ReadOnly Property Classes As List(Of String)
        Get
            Return Tags.Select(Function(t) t.Cls).Distinct().ToList()
        End Get
    End Property

    Public ReadOnly Property IndexSize As Integer
        Get
            Return 32 + If(WriteClassTable, Classes.Count * 12, 0) + Tags.Count * 16 + 16
        End Get
    End Property

    Public ReadOnly Property MetaStart As Integer
        Get
            Return IndexOffset + IndexSize
        End Get
    End Property

    Public ReadOnly Property EntriesOffset As Integer
        Get
            Return IndexOffset + 32 + If(WriteClassTable, Classes.Count * 12, 0)
        End Get
    End Property

    Public ReadOnly Property PrimaryMagic As Integer
        Get
            Return Magic + IndexOffset + 32
        End Get
    End Property

    Public Function MetaOffsetOf(t As TestTag) As Integer
        Dim o As Integer = MetaStart
        For Each x In Tags
            If x Is t Then Return o
            o += x.Meta.Length
        Next
        Throw New ArgumentException("not a tag of this map")
    End Function

    Public ReadOnly Property PathsOffset As Integer
        Get
            Return MetaStart + Tags.Sum(Function(t) t.Meta.Length)
        End Get
    End Property

    Public ReadOnly Property ExtraOffset As Integer
        Get
            Return PathsOffset + Tags.Sum(Function(t) Encoding.ASCII.GetByteCount(t.Path) + 1)
        End Get
    End Property

    Public Function Build() As Byte()
        Dim ms As New MemoryStream()
        Dim w As New BinaryWriter(ms)
        Dim at = Sub(pos As Integer)
                     If ms.Length < pos Then ms.SetLength(pos)
                     ms.Position = pos
                 End Sub
        at(IndexOffset)
        at(0) : w.Write(Encoding.ASCII.GetBytes("daeh")) : w.Write(Version)
        at(&H10) : w.Write(IndexOffset) : w.Write(IndexSize) : w.Write(Tags.Sum(Function(t) t.Meta.Length))
        at(&H120) : w.Write(Encoding.ASCII.GetBytes(BuildString.PadRight(32, ChrW(0))))
        w.Write(MapType)
        at(&H198) : w.Write(Encoding.ASCII.GetBytes(MapName & ChrW(0)))
        at(&H1BC) : w.Write(Encoding.ASCII.GetBytes(ScenarioPath & ChrW(0)))
        at(&H2C0) : w.Write(Tags.Count) : w.Write(PathsOffset)
        ' index header
        Dim classTable = If(WriteClassTable, Classes.Count * 12, 0)
        at(IndexOffset) : w.Write(PrimaryMagic) : w.Write(Classes.Count) : w.Write(PrimaryMagic + classTable)
        w.Write(0) : w.Write(0) : w.Write(0) : w.Write(Tags.Count) : w.Write(Encoding.ASCII.GetBytes("sgat"))
        If WriteClassTable Then
            For Each c In Classes
                w.Write(Encoding.ASCII.GetBytes(StrReverse(c))) : w.Write(-1) : w.Write(-1)
            Next
        End If
        For Each t In Tags
            w.Write(Encoding.ASCII.GetBytes(StrReverse(t.Cls))) : w.Write(t.Id) : w.Write(t.Pointer) : w.Write(t.Meta.Length)
        Next
        at(MetaStart)
        For Each t In Tags : w.Write(t.Meta) : Next
        For Each t In Tags : w.Write(Encoding.ASCII.GetBytes(t.Path & ChrW(0))) : Next
        w.Write(Extra)
        at(CInt((ms.Length + 3) \ 4 * 4))
        at(8) : w.Write(CInt(ms.Length))
        Dim bytes = ms.ToArray()
        BitConverter.GetBytes(Signature(bytes)).CopyTo(bytes, &H2D0)
        Return bytes
    End Function

    ''' <summary>Writes the map to a new file in a fresh temporary folder and returns its path.</summary>
    Public Function Save(Optional fileName As String = "test.map") As String
        Dim path = IO.Path.Combine(NewFolder(), fileName)
        File.WriteAllBytes(path, Build())
        Return path
    End Function

    Public Shared Function NewFolder() As String
        Dim d = IO.Path.Combine(IO.Path.GetTempPath(), "maptests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>XOR of the Int32 words from 0x800 to the end, as every part's resign computes it.</summary>
    Public Shared Function Signature(bytes As Byte()) As Integer
        Dim s As Integer = 0
        For i = &H800 To bytes.Length - 4 Step 4
            s = s Xor BitConverter.ToInt32(bytes, i)
        Next
        Return s
    End Function

    Public Shared Function ReadInt32(path As String, at As Long) As Integer
        Using r As New BinaryReader(File.OpenRead(path))
            r.BaseStream.Position = at
            Return r.ReadInt32()
        End Using
    End Function

    Public Shared Function ReadSingle(path As String, at As Long) As Single
        Using r As New BinaryReader(File.OpenRead(path))
            r.BaseStream.Position = at
            Return r.ReadSingle()
        End Using
    End Function
End Class
