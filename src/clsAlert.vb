''' <summary>
''' Holds one alert record with its group, node, time of occurrence, summary text and detail text,
''' all set at construction. Each property wraps a public field of the same name prefixed with n, so
''' callers can reach the same value through either.
''' </summary>
Public Class clsAlert
	Public nGroup As String
	''' <summary>
	''' The property has no declared type, so it is Object. The setter converts the incoming value
	''' into the String field.
	''' </summary>
	Public Property Group()
		Get
			Return nGroup
		End Get
		Set(ByVal Val)
			nGroup = Val
		End Set
	End Property
	Public nNode As String
	Public Property Node()
		Get
			Return nNode
		End Get
		Set(ByVal Val)
			nNode = Val
		End Set
	End Property
	Public nOccurred As Date
	Public Property Occurred()
		Get
			Return nOccurred
		End Get
		Set(ByVal Val)
			' A value that cannot convert to Date throws here, including when it is passed through
			' the constructor.
			nOccurred = Val
		End Set
	End Property
	Public nSummary As String
	Public Property Summary()
		Get
			Return nSummary
		End Get
		Set(ByVal Val)
			nSummary = Val
		End Set
	End Property
	Public nDetail As String
	Public Property Detail()
		Get
			Return nDetail
		End Get
		Set(ByVal Val)
			nDetail = Val
		End Set
	End Property
	Public Sub New(ByVal GroupIn As String, ByVal NodeIn As String, ByVal OccurredIn As Date, ByVal SummaryIn As String, ByVal DetailIn As String)
		Me.Group = GroupIn
		Me.Node = NodeIn
		Me.Occurred = OccurredIn
		Me.Summary = SummaryIn
		Me.Detail = DetailIn
	End Sub
End Class
