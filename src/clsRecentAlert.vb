''' <summary>
''' Holds one alert record: its group, node, when it occurred and when it was cleared, the clearing
''' data, a summary and a detail. Each value is kept in a public typed field and is also exposed
''' through an Object-typed property. The constructor and any caller that uses the properties
''' therefore go through implicit conversion into the field's type.
''' </summary>
Public Class clsRecentAlert
    Public nGroup As String
    Public Property Group() As Object
        Get
            Return nGroup
        End Get
        Set(ByVal value As Object)
            nGroup = value
        End Set
    End Property
    Public nNode As String
    Public Property Node() As Object
        Get
            Return nNode
        End Get
        Set(ByVal value As Object)
            nNode = value
        End Set
    End Property
    ''' <summary>
    ''' Occurred and Cleared store DateTime values, so an Object passed to their setters must
    ''' convert to a date or the assignment throws an invalid cast error.
    ''' </summary>
    Public nOccurred As DateTime
    Public Property Occurred() As Object
        Get
            Return nOccurred
        End Get
        Set(ByVal value As Object)
            nOccurred = value
        End Set
    End Property
    Public nCleared As DateTime
    Public Property Cleared() As Object
        Get
            Return nCleared
        End Get
        Set(ByVal value As Object)
            nCleared = value
        End Set
    End Property
    Public nClearedData As String
    Public Property ClearedData() As Object
        Get
            Return nClearedData
        End Get
        Set(ByVal value As Object)
            nClearedData = value
        End Set
    End Property
    Public nSummary As String
    Public Property Summary() As Object
        Get
            Return nSummary
        End Get
        Set(ByVal value As Object)
            nSummary = value
        End Set
    End Property
    Public nDetail As String
    Public Property Detail() As Object
        Get
            Return nDetail
        End Get
        Set(ByVal value As Object)
            nDetail = value
        End Set
    End Property

    ''' <summary>
    ''' Assigns through the properties rather than the fields, so each argument passes through the
    ''' same conversion a later property set would.
    ''' </summary>
    Public Sub New(ByVal GroupIn As String, ByVal NodeIn As String, ByVal OccurredIn As DateTime, ByVal ClearedIn As DateTime, ByVal ClearedDataIn As String, ByVal SummaryIn As String, ByVal DetailIn As String)
        Group = GroupIn
        Node = NodeIn
        Occurred = OccurredIn
        Cleared = ClearedIn
        ClearedData = ClearedDataIn
        Summary = SummaryIn
        Detail = DetailIn
    End Sub

End Class
