''' <summary>
''' Holds one event log entry and turns the numeric type code given to the constructor into text.
''' The data lives in the public n-prefixed fields, and each Object-typed property reads or writes
''' the same field, converting implicitly on set.
''' </summary>
Public Class clsEvent
	Public nOccurred As Date
	Public nEventID As Integer
	Public nEventType As String
	Public nEventSource As String
	Public nEventLogFile As String
	Public nEventMessage As String

	Public Sub New(ByVal OccurredIn As Date, ByVal EventIDIn As Integer, ByVal EventTypeIn As Integer, ByVal EventSourceIn As String, ByVal EventLogFileIn As String, ByVal EventMessageIn As String)
		Occurred = OccurredIn
		EventID = EventIDIn
		' Codes 1 to 5 map to names; any other code leaves EventType as Nothing.
		Select Case EventTypeIn
			Case 1
				EventType = "Error"
			Case 2
				EventType = "Warning"
			Case 3
				EventType = "Information"
			Case 4
				EventType = "Success"
			Case 5
				EventType = "Failure"
		End Select
		EventSource = EventSourceIn
		EventLogFile = EventLogFileIn
		EventMessage = EventMessageIn
	End Sub

	Public Property Occurred() As Object
		Get
			Return nOccurred
		End Get
		Set(ByVal value As Object)
			nOccurred = value
		End Set
	End Property
	''' <summary>
	''' Setting a value that cannot convert to Integer, such as "abc", throws InvalidCastException
	''' in the setter.
	''' </summary>
	Public Property EventID() As Object
		Get
			Return nEventID
		End Get
		Set(ByVal value As Object)
			nEventID = value
		End Set
	End Property
	''' <summary>
	''' Stores whatever is assigned, converted to String, so it is not limited to the five names the
	''' constructor uses.
	''' </summary>
	Public Property EventType() As Object
		Get
			Return nEventType
		End Get
		Set(ByVal value As Object)
			nEventType = value
		End Set
	End Property
	Public Property EventSource() As Object
		Get
			Return nEventSource
		End Get
		Set(ByVal value As Object)
			nEventSource = value
		End Set
	End Property
	Public Property EventLogFile() As Object
		Get
			Return nEventLogFile
		End Get
		Set(ByVal value As Object)
			nEventLogFile = value
		End Set
	End Property
    Public Property EventMessage() As Object
        Get
            Return nEventMessage
        End Get
        Set(ByVal value As Object)
            nEventMessage = value
        End Set
    End Property
End Class
