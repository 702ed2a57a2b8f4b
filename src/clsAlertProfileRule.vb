''' <summary>
''' Holds one rule of an alert profile: a start and end time, a contact, the alert types and days it
''' covers, two integer switches for email and command execution, and a mail server. Every property
''' is an untyped Object wrapper over a public n-prefixed field.
''' </summary>
Public Class clsAlertProfileRule
	''' <summary>
	''' The times are kept as strings. Nothing here parses them or checks that StartTime comes
	''' before EndTime.
	''' </summary>
	Public nStartTime As String
	Public Property StartTime()
		Get
			Return nStartTime
		End Get
		Set(ByVal Val)
			nStartTime = Val
		End Set
	End Property
	Public nEndTime As String
	Public Property EndTime()
		Get
			Return nEndTime
		End Get
		Set(ByVal Val)
			nEndTime = Val
		End Set
	End Property
	Public nContact As String
	Public Property Contact()
		Get
			Return nContact
		End Get
		Set(ByVal Val)
			nContact = Val
		End Set
	End Property
	Public nAlertTypes As String
	Public Property AlertTypes()
		Get
			Return nAlertTypes
		End Get
		Set(ByVal Val)
			nAlertTypes = Val
		End Set
	End Property
	Public nAlertDays As String
	Public Property AlertDays()
		Get
			Return nAlertDays
		End Get
		Set(ByVal Val)
			nAlertDays = Val
		End Set
	End Property
	''' <summary>
	''' A non-numeric value assigned through SendEmail or ExecuteCommand fails the conversion into
	''' the Integer field.
	''' </summary>
	Public nSendEmail As Integer
	Public Property SendEmail()
		Get
			Return nSendEmail
		End Get
		Set(ByVal Val)
			nSendEmail = Val
		End Set
	End Property
	Public nExecuteCommand As Integer
	Public Property ExecuteCommand()
		Get
			Return nExecuteCommand
		End Get
		Set(ByVal Val)
			nExecuteCommand = Val
		End Set
	End Property
	Public nMailServer As String
	Public Property MailServer()
		Get
			Return nMailServer
		End Get
		Set(ByVal Val)
			nMailServer = Val
		End Set
	End Property
	''' <summary>
	''' Arguments go through the property setters in order, so a failed conversion leaves the
	''' earlier properties already set.
	''' </summary>
	Public Sub New(ByVal StartTimeIn As String, ByVal EndTimeIn As String, ByVal ContactIn As String, ByVal AlertTypesIn As String, ByVal AlertDaysIn As String, ByVal SendEmailIn As Integer, ByVal ExecuteCommandIn As Integer, ByVal MailServerIn As String)
		Me.StartTime = StartTimeIn
		Me.EndTime = EndTimeIn
		Me.Contact = ContactIn
		Me.AlertTypes = AlertTypesIn
		Me.AlertDays = AlertDaysIn
		Me.SendEmail = SendEmailIn
		Me.ExecuteCommand = ExecuteCommandIn
		Me.MailServer = MailServerIn
	End Sub
End Class
