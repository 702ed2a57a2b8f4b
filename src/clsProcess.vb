''' <summary>
''' Holds one process's details as six strings, each in a public field behind an Object-typed
''' property that only stores and returns it. The constructor sets all six through the properties
''' and does no parsing or checking. ProcessID, ParentProcessID and Memory therefore stay text, so
''' any numeric comparison or arithmetic needs a conversion first. Compared as text, "10" sorts
''' before "9".
''' </summary>
Public Class clsProcess

    Public sCaption, sProcessID, sParentProcessID, sExecutablePath, sCommandLine, sMemory As String

    Public Property Caption
        Get
            Return sCaption
        End Get
        Set(ByVal Value)
            sCaption = Value
        End Set
    End Property

    Public Property ProcessID
        Get
            Return sProcessID
        End Get
        Set(ByVal Value)
            sProcessID = Value
        End Set
    End Property

    Public Property ParentProcessID
        Get
            Return sParentProcessID
        End Get
        Set(ByVal Value)
            sParentProcessID = Value
        End Set
    End Property

    Public Property ExecutablePath
        Get
            Return sExecutablePath
        End Get
        Set(ByVal Value)
            sExecutablePath = Value
        End Set
    End Property

    Public Property CommandLine
        Get
            Return sCommandLine
        End Get
        Set(ByVal Value)
            sCommandLine = Value
        End Set
    End Property

    Public Property Memory
        Get
            Return sMemory
        End Get
        Set(ByVal Value)
            sMemory = Value
        End Set
    End Property

    ''' <summary>
    ''' Each argument goes through its property. The result is the same as setting the public fields
    ''' directly, since the setters add nothing.
    ''' </summary>
    Public Sub New(ByVal CaptionIn As String, ByVal ProcessIDIn As String, ByVal ParentProcessIDIn As String, ByVal ExecutablePathIn As String, ByVal CommandLineIn As String, ByVal MemoryIn As String)

        Caption = CaptionIn
        ProcessID = ProcessIDIn
        ParentProcessID = ParentProcessIDIn
        ExecutablePath = ExecutablePathIn
        CommandLine = CommandLineIn
        Memory = MemoryIn

    End Sub

End Class
