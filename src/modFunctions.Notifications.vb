Imports System.Data.SqlClient

Partial Module modFunctions
	''' <summary>
	''' Loads the node, then its group and alert profile, and turns the profile's four templates
	''' into node-level text. Each AlertProfileRules row for that profile then adds its contact's
	''' details, and the row acts only when the day, the time window and the node class all match. A
	''' matching row can send email, run a command, or both.
	''' </summary>
	Sub Notifications(ByVal NodeID As Long, ByVal AlertClass As Integer, ByVal AlertSummary As String, ByVal AlertDetail As String)
		Dim anode As New clsNode
		Dim agroup As clsGroup
		Dim aprofile As clsAlertProfile
		Dim subject As String
		Dim body As String
		Dim command As String
		Dim args As String
		' The group and profile lookups read GroupID and AlertProfileID from this node record, so
		' it must be loaded first.
		anode.GetRecordByID(NodeID)
		agroup = New clsGroup
		agroup.GetRecordByID(anode.GroupID)
		aprofile = New clsAlertProfile
		aprofile.GetRecordByID(anode.AlertProfileID)
		subject = aprofile.EmailSubject
		body = aprofile.EmailBody
		command = aprofile.CommandExe
		args = aprofile.CommandArguments
		' A blank template falls back to the alert text before macros run. So a blank profile
		' subject with a summary containing "$HOST" still gets the host filled in.
		If subject = "" Then
			subject = AlertSummary
		End If
		If body = "" Then
			body = AlertDetail
		End If
		'macro replacements
		'$DISPLAYNAME, $HOST, $GROUP, $WHEN, $SUMMARY, $DETAIL, $LINE
		subject = Replace(subject, "$DISPLAYNAME", anode.Node_DisplayName, , , CompareMethod.Text)
		' CompareMethod.Text makes matching case-insensitive, so "$host" is replaced too. Each
		' pass works on the output of the one before it, so a display name that itself contains
		' "$HOST" is expanded by the next group.
		body = Replace(body, "$DISPLAYNAME", anode.Node_DisplayName, , , CompareMethod.Text)
		command = Replace(command, "$DISPLAYNAME", anode.Node_DisplayName, , , CompareMethod.Text)
		args = Replace(args, "$DISPLAYNAME", anode.Node_DisplayName, , , CompareMethod.Text)
		subject = Replace(subject, "$HOST", anode.Node_Host, , , CompareMethod.Text)
		body = Replace(body, "$HOST", anode.Node_Host, , , CompareMethod.Text)
		command = Replace(command, "$HOST", anode.Node_Host, , , CompareMethod.Text)
		args = Replace(args, "$HOST", anode.Node_Host, , , CompareMethod.Text)
		subject = Replace(subject, "$GROUP", agroup.Name, , , CompareMethod.Text)
		body = Replace(body, "$GROUP", agroup.Name, , , CompareMethod.Text)
		command = Replace(command, "$GROUP", agroup.Name, , , CompareMethod.Text)
		args = Replace(args, "$GROUP", agroup.Name, , , CompareMethod.Text)
		' The stamp is the short date, a space, then the long time, built from Now separately on
		' each of these four lines.
		subject = Replace(subject, "$WHEN", FormatDateTime(Now, DateFormat.ShortDate) & " " & FormatDateTime(Now, DateFormat.LongTime), , , CompareMethod.Text)
		body = Replace(body, "$WHEN", FormatDateTime(Now, DateFormat.ShortDate) & " " & FormatDateTime(Now, DateFormat.LongTime), , , CompareMethod.Text)
		command = Replace(command, "$WHEN", FormatDateTime(Now, DateFormat.ShortDate) & " " & FormatDateTime(Now, DateFormat.LongTime), , , CompareMethod.Text)
		args = Replace(args, "$WHEN", FormatDateTime(Now, DateFormat.ShortDate) & " " & FormatDateTime(Now, DateFormat.LongTime), , , CompareMethod.Text)
		subject = Replace(subject, "$SUMMARY", AlertSummary, , , CompareMethod.Text)
		body = Replace(body, "$SUMMARY", AlertSummary, , , CompareMethod.Text)
		command = Replace(command, "$SUMMARY", AlertSummary, , , CompareMethod.Text)
		args = Replace(args, "$SUMMARY", AlertSummary, , , CompareMethod.Text)
		subject = Replace(subject, "$DETAIL", AlertDetail, , , CompareMethod.Text)
		body = Replace(body, "$DETAIL", AlertDetail, , , CompareMethod.Text)
		command = Replace(command, "$DETAIL", AlertDetail, , , CompareMethod.Text)
		args = Replace(args, "$DETAIL", AlertDetail, , , CompareMethod.Text)
		' $LINE becomes an HTML rule only in the body. In the subject, command and arguments it
		' stays literal.
		body = Replace(body, "$LINE", "<HR>", , , CompareMethod.Text)
		Dim sqlconnect1 As SqlConnection
		' Connect_Auth chooses a SQL login or Windows integrated security. Both strings attach
		' srdb2.mdf from the Data folder beside the executable as a user instance.
		If My.Settings.Connect_Auth = True Then
			sqlconnect1 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
		Else
			sqlconnect1 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
		End If
		Try
			sqlconnect1.Open()
			' Each rule row names one contact and its own day, time-window, node-type and delivery
			' settings.
			Dim sqlcommand1 As New SqlCommand("SELECT * FROM AlertProfileRules WHERE AlertProfileID = " & aprofile.AlertProfileID, sqlconnect1)
			' With CloseConnection, closing the reader also closes the connection. The Finally
			' block closes it again for paths where no reader was opened.
			Dim myreader As SqlDataReader = sqlcommand1.ExecuteReader(CommandBehavior.CloseConnection)
			If myreader.HasRows = True Then
				Dim ah As String
				Dim bh As String
				Dim adow As Boolean
				Dim atime As Boolean
				Dim ahost As Boolean
				Dim adays As Object
				Dim awindowtime As Array
				Dim awindowtimeva As Array
				Dim ahosty As Object
				' These copies keep the node-level text. Each rule restarts from them at the top
				' of the loop, so contact macros are always applied fresh. Without the reset, the
				' first contact's values would replace the placeholders, and every later contact
				' would receive the first contact's details.
				Dim subjectTemplate As String = subject
				Dim bodyTemplate As String = body
				Dim commandTemplate As String = command
				Dim argsTemplate As String = args
				Do While myreader.Read()
					' The match flags are cleared for each row, so a match on one rule cannot
					' carry over to the next.
					adow = False
					atime = False
					ahost = False
					subject = subjectTemplate
					body = bodyTemplate
					command = commandTemplate
					args = argsTemplate
					Dim acontact As New clsContact
					acontact.GetRecordByID(myreader("ContactID"))
					'contact macros
					'$CONTACTNAME, $CONTACTEMAIL, $ALT1, $ALT2, $ALT3
					subject = Replace(subject, "$CONTACTNAME", acontact.Name, , , CompareMethod.Text)
					body = Replace(body, "$CONTACTNAME", acontact.Name, , , CompareMethod.Text)
					command = Replace(command, "$CONTACTNAME", acontact.Name, , , CompareMethod.Text)
					args = Replace(args, "$CONTACTNAME", acontact.Name, , , CompareMethod.Text)
					subject = Replace(subject, "$CONTACTEMAIL", acontact.EmailAddress, , , CompareMethod.Text)
					body = Replace(body, "$CONTACTEMAIL", acontact.EmailAddress, , , CompareMethod.Text)
					command = Replace(command, "$CONTACTEMAIL", acontact.EmailAddress, , , CompareMethod.Text)
					args = Replace(args, "$CONTACTEMAIL", acontact.EmailAddress, , , CompareMethod.Text)
					subject = Replace(subject, "$ALT1", acontact.Alternate1, , , CompareMethod.Text)
					body = Replace(body, "$ALT1", acontact.Alternate1, , , CompareMethod.Text)
					command = Replace(command, "$ALT1", acontact.Alternate1, , , CompareMethod.Text)
					args = Replace(args, "$ALT1", acontact.Alternate1, , , CompareMethod.Text)
					subject = Replace(subject, "$ALT2", acontact.Alternate2, , , CompareMethod.Text)
					body = Replace(body, "$ALT2", acontact.Alternate2, , , CompareMethod.Text)
					command = Replace(command, "$ALT2", acontact.Alternate2, , , CompareMethod.Text)
					args = Replace(args, "$ALT2", acontact.Alternate2, , , CompareMethod.Text)
					subject = Replace(subject, "$ALT3", acontact.Alternate3, , , CompareMethod.Text)
					body = Replace(body, "$ALT3", acontact.Alternate3, , , CompareMethod.Text)
					command = Replace(command, "$ALT3", acontact.Alternate3, , , CompareMethod.Text)
					args = Replace(args, "$ALT3", acontact.Alternate3, , , CompareMethod.Text)
					' Only "All Week", "Mon - Fri" and "Sat - Sun" are recognised. Any other
					' AlertDays value leaves adow False, so the rule never fires.
					adays = myreader("AlertDays")
					Select Case adays
						Case "All Week"
							adow = True
						Case "Mon - Fri"
							' The invariant culture gives English abbreviations whatever the
							' machine locale. Uppercasing them lets them match the cases below.
							ah = Now.ToString("ddd", System.Globalization.CultureInfo.InvariantCulture).ToUpperInvariant()
							Select Case ah
								Case "MON"
									adow = True
								Case "TUE"
									adow = True
								Case "WED"
									adow = True
								Case "THU"
									adow = True
								Case "FRI"
									adow = True
							End Select
						Case "Sat - Sun"
							bh = Now.ToString("ddd", System.Globalization.CultureInfo.InvariantCulture).ToUpperInvariant()
							Select Case bh
								Case "SAT"
									adow = True
								Case "SUN"
									adow = True
							End Select
					End Select
					'AlertTime required to ensure that the current time falls between the open and close times
					Dim nhour As String = Format(TimeOfDay, "HH")
					' Hour and minute are two-digit text, and the window parts are compared as
					' text. Text order agrees with numeric order only while both sides have two
					' digits, for example "09" < "17".
					Dim nmin As String = Format(TimeOfDay, "mm")
					' WindowOpens and WindowCloses are split on ":", so element 0 is the hour and
					' element 1 is the minute.
					awindowtime = Split(myreader("WindowOpens"), ":")
					awindowtimeva = Split(myreader("WindowCloses"), ":")
					' A window of 00:00 to 00:00 means the whole day.
					If awindowtime(0) = "00" And awindowtime(1) = "00" And awindowtimeva(0) = "00" And awindowtimeva(1) = "00" Then
						atime = True
					ElseIf awindowtime(0) > awindowtimeva(0) Or (awindowtime(0) = awindowtimeva(0) And awindowtime(1) > awindowtimeva(1)) Then
						' Here the window opens later than it closes, so it spans midnight. The
						' time matches if it is at or after opening, or at or before closing. For
						' 22:00–06:00, both 23:15 and 05:30 match, but 12:00 does not.
						If nhour > awindowtime(0) Or (nhour = awindowtime(0) And nmin >= awindowtime(1)) Or nhour < awindowtimeva(0) Or (nhour = awindowtimeva(0) And nmin <= awindowtimeva(1)) Then
							atime = True
						End If
					ElseIf nhour > awindowtime(0) Or (nhour = awindowtime(0) And nmin >= awindowtime(1)) Then
						' This is a same-day window: the time must be at or after opening and at
						' or before closing. For 09:00–17:30, 17:30 matches and 17:31 does not. A
						' window such as 08:00–08:00 lands here and matches only during minute
						' 08:00.
						If nhour < awindowtimeva(0) Then
							atime = True
						ElseIf nhour = awindowtimeva(0) Then
							If nmin <= awindowtimeva(1) Then
								atime = True
							End If
						End If
					End If
					'Determine the match between the Node Type and the Node Class relating to the alert
					'AlertTypes are All Nodes, Hosts, and IPDevices
					'Hosts include Nodes with Node_Class 0 or 1
					'IPDevices include Nodes with Node_Class 2
					ahosty = myreader("AlertTypes")
					' An unrecognised AlertTypes value, or a Node_Class outside the listed cases,
					' leaves ahost False.
					Select Case ahosty
						Case "All Nodes"
							ahost = True
						Case "Hosts"
							Select Case anode.Node_Class
								Case 0
									ahost = True
								Case 1
									ahost = True
							End Select
						Case "IPDevices"
							Select Case anode.Node_Class
								Case 2
									ahost = True
							End Select
					End Select
					' SendEmail and ExecuteCommand are checked independently, so one matching rule
					' can both email and run a command.
					If adow = True And atime = True And ahost = True Then
						'Notification should be sent
						If ToBin(myreader("SendEmail")) = 1 Then
							'Send notification by email
							submitEmail(acontact.EmailAddress, subject, body, "", myreader("MailServer"))
						End If
						If ToBin(myreader("ExecuteCommand")) = 1 Then
							'Execute the command provided
							Dim ainfo As System.Diagnostics.ProcessStartInfo
							' An empty command skips execution even when ExecuteCommand is set.
							' Arguments are attached only when non-empty. Process.Start does not
							' wait for the program, so the loop moves straight on to the next
							' rule.
							If command <> "" Then
								If args = "" Then
									ainfo = New System.Diagnostics.ProcessStartInfo
									ainfo.WindowStyle = ProcessWindowStyle.Normal
									ainfo.FileName = command
									System.Diagnostics.Process.Start(ainfo)
									SRLog("Executed command: " & command, 0)
								Else
									ainfo = New System.Diagnostics.ProcessStartInfo
									ainfo.WindowStyle = ProcessWindowStyle.Normal
									ainfo.FileName = command
									ainfo.Arguments = args
									System.Diagnostics.Process.Start(ainfo)
									SRLog("Executed command: " & command & " " & args, 0)
								End If
							End If
						End If
					End If
				Loop
			End If
			sqlcommand1.Dispose()
			myreader.Close()
		Catch ex As Exception
			' Any exception raised while handling a rule ends the loop, so later rules for this
			' alert are not processed. The message is logged and the connection is still closed in
			' Finally.
			SRLog(ex.Message, 0)
		Finally
			sqlconnect1.Close()
		End Try
	End Sub
	''' <summary>
	''' Marks open alerts as cleared for this node, class and exact summary text. Only rows with
	''' Cleared = 0 change. Clearing twice therefore touches nothing the second time and keeps the
	''' first ClearedDateTime. Callers must build the summary exactly as it was built when the alert
	''' was raised.
	''' </summary>
	Sub ClearAlert(ByVal NodeID As Long, ByVal AlertClass As Integer, ByVal AlertSummary As String, ByVal ClData As String)
		Dim sqlconnect1 As SqlConnection
		If My.Settings.Connect_Auth = True Then
			sqlconnect1 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
		Else
			sqlconnect1 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
		End If
		Try
			sqlconnect1.Open()
			Dim sqlcommand As New SqlCommand("UPDATE Alerts SET Cleared = 1, ClearedDateTime = @ClearedDateTime, ClearedData = @ClearedData WHERE NodeID = " & NodeID & " AND AlertClass = " & AlertClass & " AND AlertSummary = @AlertSummary AND Cleared = 0", sqlconnect1)
			' Nothing is replaced with an empty string for each parameter.
			sqlcommand.Parameters.AddWithValue("@ClearedDateTime", If(CurrentTime(), ""))
			sqlcommand.Parameters.AddWithValue("@ClearedData", If(ClData, ""))
			sqlcommand.Parameters.AddWithValue("@AlertSummary", If(AlertSummary, ""))
			sqlcommand.ExecuteNonQuery()
			sqlcommand.Dispose()
			' The Finally block closes the connection again, and a second Close on an already
			' closed connection does nothing.
			sqlconnect1.Close()
		Catch ex As Exception
			SRLog(ex.Message, 0)
		Finally
			sqlconnect1.Close()
		End Try
	End Sub
	''' <summary>
	''' Nodes with ThresholdSetID 0 are skipped entirely, including the availability alert. Result 0
	''' raises a class 0 alert, and any other result clears it. The response-time check still runs
	''' when Result is 0.
	''' </summary>
	Sub TestAvailabilityResult(ByVal NodeID As Long, ByVal Result As Integer, ByVal ResponseTime As Integer)
		Try
			Dim anode As New clsNode
			anode.GetRecordByID(NodeID)
			If anode.ThresholdSetID <> 0 Then
				Dim avthresh As New clsThresholdSet
				avthresh.GetRecordByID(anode.ThresholdSetID)
				If Result = 0 Then
					RaiseAlert(anode.NodeID, 0, "Availability Alert on " & anode.Node_DisplayName, anode.Node_DisplayName & " (" & anode.Node_Host & ") has failed to respond to the Availability Worker.")
				Else
					ClearAlert(anode.NodeID, 0, "Availability Alert on " & anode.Node_DisplayName, "Cleared by response.")
				End If
				If avthresh.ResponseInclude = True Then
					If ResponseTime > avthresh.ResponseLimit Then
						' Node_Breach1 counts consecutive readings over the limit, and a reading
						' equal to the limit is not a breach. The count goes 0→1→2→3, and the
						' alert is raised when it reaches 3. Once at 3 it stays there, and no
						' further alerts are raised until a good reading resets it.
						If anode.Node_Breach1 = 3 Then
							'alert already raised
						Else
							' The in-memory count is changed before UpdateBreach is called.
							anode.Node_Breach1 = anode.Node_Breach1 + 1
							If anode.Node_Breach1 = 3 Then
								RaiseAlert(anode.NodeID, 1, "Response Time Alert on " & anode.Node_DisplayName, anode.Node_DisplayName & " (" & anode.Node_Host & ") has breached the Response Time threshold of " & avthresh.ResponseLimit & "ms (defined by the " & avthresh.Name & " threshold set), in consecutive tests. The latest recorded roundtrip time was " & ResponseTime & "ms.")
							End If
							anode.UpdateBreach(1)
						End If
					Else
						' This clear runs on every good reading, even when no alert is open. In
						' that case ClearAlert finds no uncleared row and changes nothing.
						ClearAlert(anode.NodeID, 1, "Response Time Alert on " & anode.Node_DisplayName, "Cleared by reading " & ResponseTime & "ms.")
						anode.Node_Breach1 = 0
						anode.UpdateBreach(1)
					End If
				End If
			End If
		Catch ex As Exception
			SRLog(ex.Message, 1)
		End Try
	End Sub
	''' <summary>
	''' Uses the same three-strike scheme as the response-time check, counting on Node_Breach2.
	''' Processor and response-time alerts both use class 1, so only their summary text tells them
	''' apart when clearing.
	''' </summary>
	Sub TestProcessorResult(ByVal NodeID As Long, ByVal LoadPer As Integer)
		Try
			Dim anode As New clsNode
			anode.GetRecordByID(NodeID)
			If anode.ThresholdSetID <> 0 Then
				Dim pthresh As New clsThresholdSet
				pthresh.GetRecordByID(anode.ThresholdSetID)
				If pthresh.ProcessorInclude = True Then
					' A load equal to ProcessorLimit counts as within the limit and resets the
					' counter.
					If LoadPer > pthresh.ProcessorLimit Then
						If anode.Node_Breach2 = 3 Then
							'alert already raised
						Else
							anode.Node_Breach2 = anode.Node_Breach2 + 1
							If anode.Node_Breach2 = 3 Then
								RaiseAlert(anode.NodeID, 1, "Processor Utilization Alert on " & anode.Node_DisplayName, anode.Node_DisplayName & " (" & anode.Node_Host & ") has breached the Processor Utilization threshold of " & pthresh.ProcessorLimit & "% (defined by the " & pthresh.Name & " threshold set), in consecutive tests. The latest recorded utilization was " & LoadPer & "%.")
							End If
							anode.UpdateBreach(2)
						End If
					Else
						ClearAlert(anode.NodeID, 1, "Processor Utilization Alert on " & anode.Node_DisplayName, "Cleared by reading " & LoadPer & "%.")
						anode.Node_Breach2 = 0
						anode.UpdateBreach(2)
					End If
				End If
			End If
		Catch ex As Exception
			SRLog(ex.Message, 2)
		End Try
	End Sub

End Module
