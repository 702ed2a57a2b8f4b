''' <summary>
''' Holds one alert for a node, with its time, summary and detail, but no group field. Each untyped
''' Object property stores into a public n-prefixed field of its own type.
''' </summary>
Public Class clsAlertGroup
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
	''' <summary>
	''' The constructor assigns through the properties, so each argument gets the same conversion as
	''' a direct property set.
	''' </summary>
	Public Sub New(ByVal NodeIn As String, ByVal OccurredIn As Date, ByVal SummaryIn As String, ByVal DetailIn As String)
		Me.Node = NodeIn
		Me.Occurred = OccurredIn
		Me.Summary = SummaryIn
		Me.Detail = DetailIn
	End Sub
End Class
