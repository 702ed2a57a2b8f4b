''' <summary>
''' Holds one node's descriptive details for display, each kept in a public field behind a property
''' with no declared type, so the property is Object-typed and converts values on assignment. The
''' constructor copies every argument in through the properties and then turns the integer node
''' class into a text label. Only class codes 0, 1 and 2 get a label. For code 2 it also overwrites
''' every hardware and OS field with "N/A", whatever was passed.
''' </summary>
Public Class clsNodeSummary

    ''' <summary>
    ''' These fields are public, so callers can read or set them directly as well as through the
    ''' properties; both reach the same storage.
    ''' </summary>
    Public nDisplayName, nHost, nNodeClass, nManufacturer, nModel, nSerialNumber, nProcessor, nMemory, nOS As String
    Public nAdded, nUpdated As Date

    Public Property DisplayName
        Get
            Return nDisplayName
        End Get
        Set(ByVal Value)
            nDisplayName = Value
        End Set
    End Property

    Public Property Host
        Get
            Return nHost
        End Get
        Set(ByVal Value)
            nHost = Value
        End Set
    End Property

    Public Property NodeClass
        Get
            Return nNodeClass
        End Get
        Set(ByVal Value)
            nNodeClass = Value
        End Set
    End Property

    Public Property Manufacturer
        Get
            Return nManufacturer
        End Get
        Set(ByVal Value)
            nManufacturer = Value
        End Set
    End Property

    Public Property Model
        Get
            Return nModel
        End Get
        Set(ByVal Value)
            nModel = Value
        End Set
    End Property

    Public Property SerialNumber
        Get
            Return nSerialNumber
        End Get
        Set(ByVal Value)
            nSerialNumber = Value
        End Set
    End Property

    Public Property Processor
        Get
            Return nProcessor
        End Get
        Set(ByVal Value)
            nProcessor = Value
        End Set
    End Property

    Public Property Memory
        Get
            Return nMemory
        End Get
        Set(ByVal Value)
            nMemory = Value
        End Set
    End Property

    Public Property OS
        Get
            Return nOS
        End Get
        Set(ByVal Value)
            nOS = Value
        End Set
    End Property

    Public Property Added
        Get
            Return nAdded
        End Get
        Set(ByVal Value)
            nAdded = Value
        End Set
    End Property

    Public Property Updated
        Get
            Return nUpdated
        End Get
        Set(ByVal Value)
            nUpdated = Value
        End Set
    End Property

    ''' <summary>
    ''' NodeClassIn is an integer code, unlike the string NodeClass it fills in below.
    ''' </summary>
    Public Sub New(ByVal DisplayNameIn As String, ByVal HostIn As String, ByVal NodeClassIn As Integer, ByVal ManufacturerIn As String, ByVal ModelIn As String, ByVal SerialNumberIn As String, ByVal ProcessorIn As String, ByVal MemoryIn As String, ByVal OSIn As String, ByVal AddedIn As Date, ByVal UpdatedIn As Date)

        DisplayName = DisplayNameIn
        Host = HostIn
        Manufacturer = ManufacturerIn
        Model = ModelIn
        SerialNumber = SerialNumberIn
        Processor = ProcessorIn
        Memory = MemoryIn
        OS = OSIn
        Added = AddedIn
        Updated = UpdatedIn

        ' This runs after the plain assignments so that case 2 can replace them. Any code other
        ' than 0, 1 or 2 leaves NodeClass as Nothing.
        Select Case NodeClassIn
            Case 0 : NodeClass = "Server"
            Case 1 : NodeClass = "Workstation"
            Case 2
                ' For example, a call with NodeClassIn 2 and ModelIn "X" ends with Model "N/A" and
                ' NodeClass "Pingable Device".
                NodeClass = "Pingable Device" : Manufacturer = "N/A" : Model = "N/A"
                SerialNumber = "N/A" : Processor = "N/A" : Memory = "N/A" : OS = "N/A"
        End Select

    End Sub
End Class
