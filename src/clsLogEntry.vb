Public Class clsLogEntry
    'Governs the data that we work with to characterize Dordalin system log entries
    Public sOccurred As String 'Store as string for the benefit of the SQL database
    ''' <summary>
    ''' Declared without a type, so the property is Object. Values are converted to String when
    ''' stored in the field.
    ''' </summary>
    Public Property Occurred()
        Get
            Return sOccurred
        End Get
        Set(ByVal value)
            sOccurred = value
        End Set
    End Property

    Public sLogClass As String
    Public Property LogClass()
        Get
            Return sLogClass
        End Get
        Set(ByVal value)
            sLogClass = value
        End Set
    End Property

    Public sMessage As String
    Public Property Message()
        Get
            Return sMessage
        End Get
        Set(ByVal value)
            sMessage = value
        End Set
    End Property

    ''' <summary>
    ''' The DateTime becomes text using the current culture, so the stored format depends on
    ''' regional settings.
    ''' </summary>
    Public Sub New(ByVal OccurredIn As DateTime, ByVal LogClassIn As String, ByVal MessageIn As String)
        'Create a new object
        Me.Occurred = OccurredIn
        Me.LogClass = LogClassIn
        Me.Message = MessageIn
    End Sub
End Class
