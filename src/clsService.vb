''' <summary>
''' Holds the descriptive text of one service in six public string fields, each paired with a
''' property of the same name; the constructor fills all six at once, and they can be read or
''' changed freely afterwards.
''' </summary>
Public Class clsService
    Public sCaption As String
    ''' <summary>
    ''' No As clause is given, so this property and the five like it are typed Object. Reads hand
    ''' back the backing string, and writes convert the value to String when it is stored.
    ''' </summary>
    Public Property Caption()
        Get
            Caption = sCaption
        End Get
        Set(ByVal value)
            sCaption = value
        End Set
    End Property
    Public sDescription As String
    Public Property Description()
        Get
            Description = sDescription
        End Get
        Set(ByVal value)
            sDescription = value
        End Set
    End Property
    Public sPathName As String
    Public Property PathName()
        Get
            PathName = sPathName
        End Get
        Set(ByVal value)
            sPathName = value
        End Set
    End Property
    Public sStartMode As String
    Public Property StartMode()
        Get
            StartMode = sStartMode
        End Get
        Set(ByVal value)
            sStartMode = value
        End Set
    End Property
    Public sState As String
    Public Property State()
        Get
            State = sState
        End Get
        Set(ByVal value)
            sState = value
        End Set
    End Property
    Public sStatus As String
    Public Property Status()
        Get
            Status = sStatus
        End Get
        Set(ByVal value)
            sStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Each argument goes through its property setter rather than straight to the field. Here that
    ''' simply stores it in the matching public string field.
    ''' </summary>
    Sub New(ByVal CaptionIn As String, ByVal DescriptionIn As String, ByVal PathNameIn As String, ByVal StartModeIn As String, ByVal StateIn As String, ByVal StatusIn As String)
        Caption = CaptionIn
        Description = DescriptionIn
        PathName = PathNameIn
        StartMode = StartModeIn
        State = StateIn
        Status = StatusIn
    End Sub
End Class
