' Declares the record types shared across the program, made of parallel arrays and map header
' fields. In each one, the same index across the arrays describes the same entry. MapInfo holds
' the open map's header values and the UI state used by Form1. Metas holds one slot per tag, which
' Form1 searches by type, name and Ident. iteminfo supplies the names that Script fields are
' matched against.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports System.Math

Structure DependencyXXX
    Dim Location() As Object
    Dim TagType() As Object
    Dim Name() As Object
    Dim ID() As Object
    Dim Count As Object
End Structure
Structure LoneIDXXX
    Dim Location() As Object
    Dim TagType() As Object
    Dim Name() As Object
    Dim ID() As Object
    Dim Count As Object
End Structure
Structure ReflexiveXXX
    Dim Location() As Object
    Dim Count As Object
    Dim Translation() As Object
    Dim TranslationMinusOffset() As Object
    Dim PacketCount() As Object
    Dim InTag() As Object
End Structure
Structure Options
    Dim ShowDepend As Boolean
    Dim ShowLoneID As Boolean
    Dim ShowReflexive As Boolean
    Dim ShowItems As Boolean
End Structure
Structure ImportStorage
    Dim Location() As Object
    Dim TagType() As Object
    Dim Name() As Object
    Dim ID() As Object
    Dim Count As Object
    Dim IsID() As Boolean
    Dim IsReflex() As Boolean
    Dim IsDep() As Boolean
    Dim Translation() As Object
    Dim TranslationMinusOffset() As Object
    Dim PacketCount() As Object
    Dim Exists() As Boolean
End Structure

Structure BitmapData
    Dim RawData()()() As Byte
    Dim RawOffset()() As Object
    Dim RawSize()() As Object
    Dim TotalSize As Object
    Dim ExternalMap()() As Object
    Dim PackCount As Object
    Dim RealSize As Object
    Dim Width() As Object
    Dim Height() As Object
    Dim Depth() As Object
    Dim Type() As Object
    Dim Format() As Object
    Dim Flags() As Object
    Dim RegPointX() As Object
    Dim RegPointY() As Object
    Dim MipMapCount() As Object
    Dim PixelOffset() As Object
    Dim SubMapCount() As Object
End Structure

Structure AnimData
    Dim RawData()() As Byte
    Dim RawOffset() As Object
    Dim RawSize() As Object
    Dim External() As Boolean
    Dim TotalSize As Object
    Dim ExternalMap() As Object
    Dim PackCount As Object
    Dim RealSize As Object
End Structure

''' <summary>
''' SelectedTag is -1 when no tag is chosen, which makes pluginbutton return early. Form1 loops over
''' the Metas arrays from 0 to FileCount - 1.
''' </summary>
Structure MapInfo
    Dim ExternalMap As Integer
    Dim MapName As String
    ''' <summary>
    ''' Set to True after the first Scan, so later clicks on rawdata skip scanning.
    ''' </summary>
    Dim Scanned As Boolean

    Dim Version As Integer
    Dim FileSize As Integer
    Dim IndexOffset As Long
    Dim MetaStart As Long
    Dim ItemCount As Integer
    Dim SizeofItemStrings As Integer
    Dim ItemsOffset As Integer
    Dim ItemsStringsOffset As Integer
    Dim FileCount As Integer
    Dim FileTableOffset As Long
    Dim FileTableSize As Integer
    Dim FilesIndex As Long
    Dim Signature As Long
    Dim PrimaryMagic As Long
    Dim SecondaryMagic As Long
    Dim Open As Boolean
    Dim TagTypeCount As Integer
    Dim TagsOffset As Long
    Dim SelectedTag As Integer
    Dim ScenarioName As String
End Structure

''' <summary>
''' Offset and Size give the tag's location and length, which Scan, ModelData and AnimationData
''' receive. Ident is the value written for Ident fields.
''' </summary>
Structure Metas
    Dim Name() As String
    Dim NameMaxLength() As Integer
    Dim NameOffset() As Long
    Dim Offset() As Long
    Dim Size() As Integer
    Dim Ident() As Integer
    Dim TagType() As String
End Structure
''' <summary>
''' The position of a name in itemname is the number a Script field stores as an Int16.
''' </summary>
Structure iteminfo
    Dim itemname() As Object
    Dim itemnameoffset() As Object
    Dim itemID() As Object
End Structure
