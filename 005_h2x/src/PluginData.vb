''' <summary>
''' Holds no logic, only Shared arrays that every part of the program reads and writes through the
''' class name, so one copy of each exists per process. The arrays within each class share an index
''' range, which lets entries at the same index be read together across them.
''' </summary>
Public Class PluginData
    ''' <summary>
    ''' With no As clause and an inclusive upper bound of 100000, each such array holds 100001
    ''' Object slots that all start as Nothing.
    ''' </summary>
    Public Shared Type(100000) '0000_0000_0000_0000_0000 0000-0000-0000-0000-0000

    Public Shared Layer(100000) ' 0000 0000-0000-0000-0000-0000
    Public Shared Location(100000)
    Public Shared ChunkSize(100000)
    Public Shared OtherStuff(100000)
    Public Shared OtherOtherStuff(100000)
    Public Shared OtherCrap(100000)
    Public Class Sections
        Public Shared First(100000)
        Public Shared Last(100000)
        Public Shared Position(100000)
    End Class
    Public Class Reflexives
        Public Shared ReflexiveCount(100000)
        Public Shared RefLoc(100000)
        Public Shared ReflexiveOffset(100000)
        Public Shared MainReflexiveOffset(100000)
        Public Shared ReflexPosition(100000)
    End Class

    Public Class Controls
        Public Shared ReflexiveControlNumber(100000)
        Public Shared ReflexiveControlLoc(100000)
        Public Shared ReflexiveControlLoc2(100000)
        ''' <summary>
        ''' Declared without a type, both are Object and start as Nothing.
        ''' </summary>
        Public Shared ReflexCount, Count
        Public Shared ReflexiveTab(100000)
        Public Shared Type(100000)
        Public Shared ReflexiveOffset(100000)
        Public Shared Ident(100000)

    End Class
    Public Shared TabXXX(10000) As System.Windows.Forms.TabPage

    Public Class Tabs
        ''' <summary>
        ''' Sized to the same bound as TabXXX, so every TabXXX index has a matching ControlCount
        ''' slot.
        ''' </summary>
        Public Shared ControlCount(10000)
    End Class

End Class
