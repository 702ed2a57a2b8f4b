' Builds monitoring reports as HTML pages with chart images, and can email them afterwards.
' RunReport turns the report's Period code into a Starting/Ending text pair, then picks one
' generator by the report's Type. If emailing is on, it reads back the index.htm that generator
' wrote and sends it to each listed contact. Every generator follows one pattern: it makes a
' timestamped folder, stores it in ThisReport.FinalPath, opens an HTML writer on index.htm,
' appends sections and registers each written file through AddAttachment. The two inventory
' generators also query the Nodes table directly through SqlClient. FinalPath and the attachment
' list on the shared clsReport object carry state from the generator to the email step, so the
' generator has to run first.
Imports System.Data.SqlClient

''' <summary>
''' All members are module-level, so the generators can be called directly by name. Each one takes
''' the same report object and the bound strings that RunReport computes.
''' </summary>
Module modReports
    ''' <summary>
    ''' Runs one report. Period chooses the time window, Type chooses the generator and Email
    ''' decides whether a notice follows. A Period outside 0 to 10 leaves Starting and Ending as
    ''' empty strings, and they are passed on unchanged. A Type outside 0 to 7 calls no generator.
    ''' Both bounds are inclusive text in yyyy-MM-dd HH:mm:ss form, so closed windows end at
    ''' 23:59:59 rather than at the next midnight.
    ''' </summary>
    Sub RunReport(ByVal ThisReport As clsReport)

        'Compute Reporting Interval
        Dim Starting As String = ""
        Dim Ending As String = ""
        ' Every case builds text rather than DateTime values. The fixed time parts, such as
        ' 00:00:00 and 23:59:59, are written into the format pattern itself, and only the date
        ' part comes from the value being formatted.
        Select Case ThisReport.Period
            Case 0  'Today Only
                ' Both ends use today's date with the fixed start and end times. The window
                ' therefore covers the whole calendar day, even though part of it has not happened
                ' yet.
                Starting = Format(Date.Today, "yyyy-MM-dd 00:00:00")
                Ending = Format(Date.Today, "yyyy-MM-dd 23:59:59")
            Case 1  'Yesterday Only
                ' Yesterday is today minus one day, with the same fixed start and end times as the
                ' today case. The window always spans exactly one full calendar day.
                Starting = Format(Date.Today.AddDays(-1), "yyyy-MM-dd 00:00:00")
                Ending = Format(Date.Today.AddDays(-1), "yyyy-MM-dd 23:59:59")
            Case 2  'This Week To Date
                ' The weeks run Monday to Sunday. The day names are the invariant culture's
                ' English three-letter names, lower-cased. Each step back from Monday adds one more
                ' day, so Wednesday starts two days back.
                Select Case Date.Today.ToString("ddd", Globalization.CultureInfo.InvariantCulture).ToLower
                    ' Monday needs no shift, because the current week starts today. Only Starting
                    ' depends on the weekday, and Ending is set once after this Select.
                    Case "mon"
                        Starting = Format(Date.Today, "yyyy-MM-dd 00:00:00")
                    Case "tue"
                        Starting = Format(Date.Today.AddDays(-1), "yyyy-MM-dd 00:00:00")
                    Case "wed"
                        Starting = Format(Date.Today.AddDays(-2), "yyyy-MM-dd 00:00:00")
                    Case "thu"
                        Starting = Format(Date.Today.AddDays(-3), "yyyy-MM-dd 00:00:00")
                    Case "fri"
                        Starting = Format(Date.Today.AddDays(-4), "yyyy-MM-dd 00:00:00")
                    Case "sat"
                        Starting = Format(Date.Today.AddDays(-5), "yyyy-MM-dd 00:00:00")
                    Case "sun"
                        Starting = Format(Date.Today.AddDays(-6), "yyyy-MM-dd 00:00:00")
                End Select
                ' Week to date ends at the current moment. The date comes from Date.Now and the
                ' clock time from TimeOfDay, joined with a space. For example, on a Thursday
                ' afternoon Starting is Monday 00:00:00, three days back, and Ending is today at
                ' the current time.
                Ending = Format(Date.Now, "yyyy-MM-dd") & " " & Format(TimeOfDay, "HH:mm:ss")
            ' Previous week is the whole Monday-to-Sunday week before the current one. With d as
            ' the weekday offset used in case 2 (Monday 0 up to Sunday 6), Starting goes back d+7
            ' days and Ending goes back d+1 days. For example, on a Wednesday (d=2) Starting is 9
            ' days back, last week's Monday, and Ending is 3 days back, last Sunday, at 23:59:59.
            Case 3  'Previous Week
                Select Case Date.Today.ToString("ddd", Globalization.CultureInfo.InvariantCulture).ToLower
                    ' On a Monday the previous week ends yesterday, so the offsets are at their
                    ' smallest, 7 and 1. Each later weekday adds one day to both offsets.
                    Case "mon"
                        Starting = Format(Date.Today.AddDays(-7), "yyyy-MM-dd 00:00:00")
                        Ending = Format(Date.Today.AddDays(-1), "yyyy-MM-dd 23:59:59")
                    Case "tue"
                        Starting = Format(Date.Today.AddDays(-8), "yyyy-MM-dd 00:00:00")
                        Ending = Format(Date.Today.AddDays(-2), "yyyy-MM-dd 23:59:59")
                    Case "wed"
                        Starting = Format(Date.Today.AddDays(-9), "yyyy-MM-dd 00:00:00")
                        Ending = Format(Date.Today.AddDays(-3), "yyyy-MM-dd 23:59:59")
                    Case "thu"
                        Starting = Format(Date.Today.AddDays(-10), "yyyy-MM-dd 00:00:00")
                        Ending = Format(Date.Today.AddDays(-4), "yyyy-MM-dd 23:59:59")
                    Case "fri"
                        Starting = Format(Date.Today.AddDays(-11), "yyyy-MM-dd 00:00:00")
                        Ending = Format(Date.Today.AddDays(-5), "yyyy-MM-dd 23:59:59")
                    Case "sat"
                        Starting = Format(Date.Today.AddDays(-12), "yyyy-MM-dd 00:00:00")
                        Ending = Format(Date.Today.AddDays(-6), "yyyy-MM-dd 23:59:59")
                    ' Sunday is still part of the current week, so the previous week ends seven
                    ' days back and starts thirteen days back.
                    Case "sun"
                        Starting = Format(Date.Today.AddDays(-13), "yyyy-MM-dd 00:00:00")
                        Ending = Format(Date.Today.AddDays(-7), "yyyy-MM-dd 23:59:59")
                End Select
            ' The literal 01 in the pattern pins the day to the first of the current month, while
            ' the year and month come from now. Ending is the current moment, built the same way
            ' as for week to date.
            Case 4  'This Month To Date
                Starting = Format(Date.Now, "yyyy-MM-01") & " 00:00:00"
                Ending = Format(Date.Now, "yyyy-MM-dd") & " " & Format(TimeOfDay, "HH:mm:ss")
            ' Previous month covers one whole calendar month. DOM is that month's length, so the
            ' end day can be written as a number.
            Case 5  'Previous Month
                Dim DOM As Integer = 0
                ' Last month is formatted as yyyy-MM and split on the dash, so the year and month
                ' text can be passed to Date.DaysInMonth. The two array elements are converted to
                ' numbers implicitly in that call.
                Dim TmpString As String = Format(Date.Today.AddMonths(-1), "yyyy-MM")
                Dim TmpArray As Array = Split(TmpString, "-")
                ' Example: run in month 3 of a leap year, last month is 2 and DaysInMonth gives
                ' 29. Run in month 1, AddMonths(-1) gives month 12 of the year before, and DOM is
                ' 31.
                DOM = Date.DaysInMonth(TmpArray(0), TmpArray(1))
                Starting = Format(Date.Today.AddMonths(-1), "yyyy-MM-01 00:00:00")
                ' DOM is joined into the format pattern, so its digits become fixed text in the
                ' day position, while the year and month still come from last month's date. With
                ' DOM 29 the pattern is yyyy-MM-29 23:59:59.
                Ending = Format(Date.Today.AddMonths(-1), "yyyy-MM-" & DOM & " 23:59:59")
            ' Last 3 months means three whole calendar months ending with last month, and the
            ' current month is excluded. The end of the window is computed exactly as in case 5.
            Case 6  'Last 3 Months
                Dim DOM As Integer = 0
                Dim TmpString As String = Format(Date.Today.AddMonths(-1), "yyyy-MM")
                Dim TmpArray As Array = Split(TmpString, "-")
                DOM = Date.DaysInMonth(TmpArray(0), TmpArray(1))
                ' Starting is day 01 of the month three back. For example, run in month 7, the
                ' window starts on month 4, day 01, and ends on the last day of month 6. Run in
                ' month 2, it starts in month 11 of the year before.
                Starting = Format(Date.Today.AddMonths(-3), "yyyy-MM-01 00:00:00")
                Ending = Format(Date.Today.AddMonths(-1), "yyyy-MM-" & DOM & " 23:59:59")
            ' Same construction as case 6 with a six-month start. Run in month 7, the window
            ' covers months 1 through 6.
            Case 7  'Last 6 Months
                Dim DOM As Integer = 0
                Dim TmpString As String = Format(Date.Today.AddMonths(-1), "yyyy-MM")
                Dim TmpArray As Array = Split(TmpString, "-")
                DOM = Date.DaysInMonth(TmpArray(0), TmpArray(1))
                ' The only difference from case 6 is AddMonths(-6) here. The end stays the last
                ' day of the previous month.
                Starting = Format(Date.Today.AddMonths(-6), "yyyy-MM-01 00:00:00")
                Ending = Format(Date.Today.AddMonths(-1), "yyyy-MM-" & DOM & " 23:59:59")
            ' Year to date runs from the first of January of the current year, fixed as -01-01 in
            ' the pattern, up to the current moment.
            Case 8  'This Year To Date
                Starting = Format(Date.Now, "yyyy-01-01") & " 00:00:00"
                Ending = Format(Date.Now, "yyyy-MM-dd") & " " & Format(TimeOfDay, "HH:mm:ss")
            ' Full Year means the whole previous calendar year, not the last twelve months. The
            ' year number of today minus one year is taken, and both bounds are built from it as
            ' plain text.
            Case 9  'Full Year
                Dim TmpYear As Integer = CInt(Format(Date.Today.AddYears(-1), "yyyy"))
                ' Joining the Integer year with text gives a string such as the year followed by
                ' -01-01 00:00:00. The end bound uses the same year with -12-31 23:59:59, so the
                ' window spans that full year.
                Starting = TmpYear & "-01-01 00:00:00"
                Ending = TmpYear & "-12-31 23:59:59"
            ' Custom bounds are copied from the report as stored. No format check is done here, so
            ' they reach the charts and the page headings in whatever form they were saved.
            Case 10 'Customized Range
                Starting = ThisReport.Starting
                Ending = ThisReport.Ending
        End Select

        'Run Report 
        Select Case ThisReport.Type
            Case 0  'Group Health Report
                GroupHealthReport(ThisReport, Starting, Ending)
            Case 1  'Node Health Report
                NodeHealthReport(ThisReport, Starting, Ending)
            Case 2  'Server Inventory Report
                ServerInventoryReport(ThisReport, Starting, Ending)
            Case 3  'Workstation Inventory Report
                WorkstationInventoryReport(ThisReport, Starting, Ending)
            Case 4  'Group CPU Utilization Report
                GroupCPUUtilReport(ThisReport, Starting, Ending)
            Case 5  'Group Memory Utilization Report
                GroupMemoryUtilReport(ThisReport, Starting, Ending)
            Case 6  'Group Pagefile Utilization Report
                GroupPagefileUtilReport(ThisReport, Starting, Ending)
            Case 7  'Group Availability Report
                GroupAvailabilityReport(ThisReport, Starting, Ending)
        End Select

        ' The email step runs after the generator whatever it produced. It reads the page from the
        ' FinalPath set during this run, so a different file name or folder layout in a generator
        ' would have to be matched here.
        If ToBin(ThisReport.Email) = 1 Then

            'Prepare & Send A Notice
            If ThisReport.Subject = "" Then ThisReport.Subject = "Dordalin Rex Report - " & ThisReport.Name

            ' EmailContacts holds contact IDs separated by commas. Each entry is looked up as its
            ' own contact record and gets a separate message. For example, three IDs send three
            ' emails with the same subject, body and attachments.
            Dim ArrContacts As Array = Split(ThisReport.EmailContacts, ",")
            Dim NotifyContact As clsContact
            ' UBound of the split array is its last index, so a list with no commas gives one
            ' pass, for the single entry.
            For ContactIndex As Integer = 0 To UBound(ArrContacts)
                NotifyContact = New clsContact
                NotifyContact.GetRecordByID(ArrContacts(ContactIndex))
                ' The body is the whole text of index.htm with every single quote removed, read
                ' again from disk for each contact. AttachmentList carries the page and the chart
                ' images that the generator registered.
                submitEmail(NotifyContact.EmailAddress, ThisReport.Subject, Replace(My.Computer.FileSystem.ReadAllText(ThisReport.FinalPath & "index.htm"), "'", ""), ThisReport.AttachmentList, "Any")
            Next

        End If

    End Sub
    ''' <summary>
    ''' Escapes a value for HTML element content and quoted attributes. The &amp; is replaced first,
    ''' so the entities made by the later replacements are not escaped again; then &lt;, &gt; and
    ''' the double quote follow. For example, A&amp;B &lt;x&gt; becomes A&amp;amp;B
    ''' &amp;lt;x&amp;gt;. Single quotes are left unchanged. The value goes through CStr, so numbers
    ''' and dates appear in the current culture's text form. If CStr yields no string, an empty
    ''' string is returned.
    ''' </summary>
    Private Function HtmlText(ByVal Value As Object) As String
        Dim Text As String = CStr(Value)
        If Text Is Nothing Then Return ""
        Return Text.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function
    ''' <summary>
    ''' Writes the group dashboard for the group in ThisReport.GroupID. It has seven chart sections,
    ''' each under a small heading: availability, round trip, CPU, memory, pagefile, alerts raised
    ''' and stress index. Each chart routine gets the group ID, the output folder and the two bound
    ''' strings, and its Boolean result decides between an embedded image and a "No result" line. An
    ''' exception stops the page where it happens, is logged, and the sub returns normally to
    ''' RunReport.
    ''' </summary>
    Sub GroupHealthReport(ByVal ThisReport As clsReport, ByVal Starting As String, ByVal Ending As String)

        'Build Destination Folder
        Try

            'Build Path
            Dim fldName As String = IIf(ThisReport.Name = "", "SR Report", ThisReport.Name) & " " & Format(Date.Now, "yyyyMMdd") & Format(TimeOfDay, "HHmmss")
            ' The group record supplies GroupID for the chart calls and Name for the image file
            ' names used below.
            Dim tmpGroup As New clsGroup
            tmpGroup.GetRecordByID(ThisReport.GroupID)
            Dim tmpBranding As New clsBranding
            ' The branding record is handed to the HTML writer, which uses it for the page's look.
            ' Nothing else here reads it.
            tmpBranding.GetRecordByID(ThisReport.BrandingID)

            'Should We Save It To Perminent?
            If ToBin(ThisReport.SaveAs) = 1 Then
                ' The folder name built above is the report name, or a default label when the name
                ' is blank, followed by a yyyyMMddHHmmss stamp. Runs one second or more apart
                ' therefore get separate folders. SaveTo is joined with no separator added, so it
                ' has to end with a backslash, and FinalPath always ends with one.
                ThisReport.FinalPath = ThisReport.SaveTo & fldName & "\"
            Else
                ' Without permanent saving, the folder goes under fldWork, with a backslash added
                ' between the two parts.
                ThisReport.FinalPath = fldWork & "\" & fldName & "\"
            End If

            'Create Directory
            If My.Computer.FileSystem.DirectoryExists(ThisReport.FinalPath) = False Then My.Computer.FileSystem.CreateDirectory(ThisReport.FinalPath)

            'Get Report
            Dim tmpHTML As New clsHTMLOutput(ThisReport.FinalPath & "index.htm", tmpBranding, False)
            ' index.htm is registered before any image, in the same folder as the charts.
            ' RunReport later reads this same path back as the mail body.
            ThisReport.AddAttachment(ThisReport.FinalPath & "index.htm")
            With tmpHTML

                ' The header opens the page and CreateHTMLFooter at the end closes it, and every
                ' section is written between the two. An exception in between skips the footer.
                .CreateHTMLHeader()

                ' The report comment, when one is set, is written above the title, and it is left
                ' out entirely when it is empty.
                If ThisReport.Comment <> "" Then .NormalText(ThisReport.Comment)
                ' A blank report name falls back to the same default label used for the folder, so
                ' the heading and the folder agree.
                .LargeHeading(IIf(ThisReport.Name = "", "SR Report", ThisReport.Name))
                ' The range line shows the two bound strings exactly as RunReport produced them,
                ' joined by " - ".
                .MediumHeading(Starting & " - " & Ending)

                'Availability
                .SmallHeading("Availability")
                ' A True result from the chart routine embeds the image and attaches its file.
                ' False writes "No result" under the heading and attaches nothing for this
                ' section.
                If ChartGroupAvailability(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    ' An HTMLImageFormat of 0 selects .png and any other value selects .jpg. The
                    ' image tag and the attachment use the same suffix and extension, because the
                    ' page links the image by a relative name inside the same folder.
                    If My.Settings.HTMLImageFormat = 0 Then
                        ' Spaces in the group name become %20 in the src, so the relative link
                        ' survives in the page. The attachment path keeps the plain name, since it
                        ' is a file system path rather than a link.
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Availability.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Availability.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Availability.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Availability.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                'RTT
                .SmallHeading("Average Ping Roundtrip Time")
                ' Round trip follows the same pattern with the _Roundtrip suffix. The extension
                ' again depends on the image setting, and a False result writes "No result".
                If ChartGroupRoundtrip(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Roundtrip.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Roundtrip.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Roundtrip.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Roundtrip.jpg")
                    End If

                Else
                    .NormalText("No result")
                End If

                'CPU Utilization
                .SmallHeading("Average CPU Utilization")
                ' CPU section, with the image named after the group plus _CPU.
                If ChartGroupCPUUtil(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_CPU.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_CPU.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_CPU.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_CPU.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                'Memory Utilization
                .SmallHeading("Average Memory Utilization")
                ' Memory section, with the _Memory suffix.
                If ChartGroupMemoryUtil(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Memory.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Memory.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Memory.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Memory.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                'Pagefile Utilization
                .SmallHeading("Average Pagefile Utilization")
                ' Pagefile section, with the _Pagefile suffix.
                If ChartGroupPagefileUtil(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Pagefile.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Pagefile.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Pagefile.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Pagefile.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                'Alerts
                .SmallHeading("Alerts Raised")
                ' Alerts section, with the _Alerts suffix. Like the others, it shows an image only
                ' when the chart routine returns True.
                If ChartGroupAlertsRaised(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Alerts.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Alerts.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Alerts.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Alerts.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                'Stress
                .SmallHeading("Host Stress Index")
                ' Stress index section, with the _Stress suffix. It is the last chart before the
                ' footer.
                If ChartGroupStressIndex(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Stress.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Stress.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Stress.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Stress.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                ' The footer is written only when all seven sections complete without an
                ' exception.
                .CreateHTMLFooter()

            End With

        Catch ex As Exception
            ' Any failure, from record loading to folder creation to chart drawing, is logged here
            ' with its message and the level value 6. The sub then returns, so RunReport still
            ' reaches its email step.
            SRLog(ex.Message, 6)
        End Try

    End Sub
    ''' <summary>
    ''' Writes a page for the single node in ThisReport.NodeID. The node's class chooses between a
    ''' detailed page with eight charts and a short page with only availability and round trip.
    ''' Unlike the group charts, the node chart routines also receive the report's Period code along
    ''' with the node ID, folder and bounds. Images are named after Node_DisplayName. Failures are
    ''' logged and the sub returns normally.
    ''' </summary>
    Sub NodeHealthReport(ByVal ThisReport As clsReport, ByVal Starting As String, ByVal Ending As String)

        'Build Destination Folder
        Try

            'Build Path
            Dim fldName As String = IIf(ThisReport.Name = "", "SR Report", ThisReport.Name) & " " & Format(Date.Now, "yyyyMMdd") & Format(TimeOfDay, "HHmmss")
            Dim tmpNode As New clsNode
            ' The node record supplies NodeID for the chart calls, Node_DisplayName for the image
            ' names and Node_Class for the choice of page layout.
            tmpNode.GetRecordByID(ThisReport.NodeID)
            Dim tmpGroup As New clsGroup
            tmpGroup.GetRecordByID(tmpNode.GroupID)
            Dim tmpBranding As New clsBranding
            tmpBranding.GetRecordByID(ThisReport.BrandingID)

            'Should We Save It To Perminent?
            If ToBin(ThisReport.SaveAs) = 1 Then
                ' Folder placement follows the same rule as the group report: SaveTo joined
                ' directly with the timestamped name when saving permanently, otherwise a folder
                ' under fldWork.
                ThisReport.FinalPath = ThisReport.SaveTo & fldName & "\"
            Else
                ThisReport.FinalPath = fldWork & "\" & fldName & "\"
            End If

            'Create Directory
            If My.Computer.FileSystem.DirectoryExists(ThisReport.FinalPath) = False Then My.Computer.FileSystem.CreateDirectory(ThisReport.FinalPath)

            'Get Report
            Dim tmpHTML As New clsHTMLOutput(ThisReport.FinalPath & "index.htm", tmpBranding, False)
            ' index.htm is registered as an attachment before anything is written. RunReport later
            ' reads it back as the mail body.
            ThisReport.AddAttachment(ThisReport.FinalPath & "index.htm")

            ' A Node_Class below 2 gets the detailed page. The inventory queries in this module
            ' select class 0 and class 1 nodes, so both of those take this branch, and any class
            ' of 2 or more gets the short page below.
            If tmpNode.Node_Class < 2 Then

                'Less Info View
                With tmpHTML

                    .CreateHTMLHeader()

                    ' In the detailed view, the report comment, when set, goes above the title, as
                    ' in the group reports.
                    If ThisReport.Comment <> "" Then .NormalText(ThisReport.Comment)
                    .LargeHeading(IIf(ThisReport.Name = "", "SR Report", ThisReport.Name))
                    .MediumHeading(Starting & " - " & Ending)

                    'Availability
                    .SmallHeading("Availability")
                    ' The Period code is passed through unchanged alongside the bound strings. A
                    ' True result embeds the availability image and attaches it, and False writes
                    ' "No result".
                    If ChartNodeAvailability(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            ' Node images are named after the display name plus a suffix, with
                            ' only spaces turned into %20 in the link. The attachment uses the
                            ' plain name under FinalPath.
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Availability.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Availability.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Availability.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Availability.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    'RTT
                    .SmallHeading("Ping Roundtrip Time")
                    ' Round trip section, with the _Roundtrip suffix.
                    If ChartNodeRoundtrip(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Roundtrip.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Roundtrip.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Roundtrip.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Roundtrip.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    'CPU
                    .SmallHeading("CPU Utilization")
                    ' CPU utilization section, with the _CPU suffix.
                    If ChartNodeCPUUtil(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_CPU.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_CPU.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_CPU.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_CPU.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    'Instances
                    .SmallHeading("CPU Utilization (Instance)")
                    ' Per-instance CPU section, with the _CPUInst suffix. It is kept separate from
                    ' the _CPU image, so both can exist in the same folder.
                    If ChartNodeCPUInstUtil(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_CPUInst.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_CPUInst.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_CPUInst.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_CPUInst.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    'Memory
                    .SmallHeading("Memory Utilization")
                    ' Memory section, with the _Memory suffix.
                    If ChartNodeMemoryUtil(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Memory.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Memory.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Memory.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Memory.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    'Pagefile Utilization
                    .SmallHeading("Pagefile Utilization")
                    ' Pagefile section, with the _Pagefile suffix.
                    If ChartNodePagefileUtil(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Pagefile.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Pagefile.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Pagefile.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Pagefile.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    'Disk Summary
                    .SmallHeading("Disk Summary")
                    ' Disk summary section, with the _Disks suffix.
                    If ChartNodeDiskSummary(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Disks.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Disks.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Disks.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Disks.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    'Disk Utilization
                    .SmallHeading("Disk Freespace Trending")
                    ' Disk free space trend section, with the _DiskTrend suffix. It is the last
                    ' chart of the detailed page.
                    If ChartNodeDiskUtil(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_DiskTrend.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_DiskTrend.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_DiskTrend.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_DiskTrend.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    ' The footer closes the detailed page after all eight sections.
                    .CreateHTMLFooter()

                End With

            Else

                ' Short page for a class of 2 or more: title, range, availability and round trip
                ' only.
                With tmpHTML

                    .CreateHTMLHeader()

                    ' This branch writes no report comment, even when one is set.
                    .LargeHeading(IIf(ThisReport.Name = "", "SR Report", ThisReport.Name))
                    .MediumHeading(Starting & " - " & Ending)

                    'Availability
                    .SmallHeading("Availability")
                    ' Same availability call and file naming as in the detailed branch, so the
                    ' image file names match for both kinds of node.
                    If ChartNodeAvailability(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Availability.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Availability.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Availability.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Availability.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    'RTT
                    .SmallHeading("Ping Roundtrip Time")
                    If ChartNodeRoundtrip(ThisReport.Period, tmpNode.NodeID, ThisReport.FinalPath, Starting, Ending) = True Then
                        If My.Settings.HTMLImageFormat = 0 Then
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Roundtrip.png></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Roundtrip.png")
                        Else
                            .PlainText("<center><img src=" & Replace(tmpNode.Node_DisplayName, " ", "%20") & "_Roundtrip.jpg></center>")
                            ThisReport.AddAttachment(ThisReport.FinalPath & tmpNode.Node_DisplayName & "_Roundtrip.jpg")
                        End If
                    Else
                        .NormalText("No result")
                    End If

                    ' The footer closes the short page after its two sections.
                    .CreateHTMLFooter()

                End With

            End If

        Catch ex As Exception
            ' Errors anywhere in this sub are logged and swallowed, so RunReport carries on to its
            ' email step.
            SRLog(ex.Message, 6)
        End Try

    End Sub
    ''' <summary>
    ''' Writes one inventory page listing every class 0 node in the report's group, one block per
    ''' node, with its collection, connection, system, OS, processor and memory details. Optional
    ''' sections for roles, serial devices, interfaces, disks, drives, adapters, printers and
    ''' applications appear only when their stored text is not empty. Multi-item fields are stored
    ''' as one string with &lt;BR&gt; between items, and each item is parsed by its own class. An
    ''' outer Try covers the setup steps and an inner Try covers the database work and rendering.
    ''' The inner Finally releases the reader, the command and the connection on every path.
    ''' </summary>
    Sub ServerInventoryReport(ByVal ThisReport As clsReport, ByVal Starting As String, ByVal Ending As String)

        'Build Destination Folder
        Try

            'Build Path
            Dim fldName As String = IIf(ThisReport.Name = "", "SR Report", ThisReport.Name) & " " & Format(Date.Now, "yyyyMMdd") & Format(TimeOfDay, "HHmmss")
            Dim tmpGroup As New clsGroup
            ' The group record supplies GroupID for the node query. The Starting and Ending bounds
            ' are not used by this report.
            tmpGroup.GetRecordByID(ThisReport.GroupID)
            Dim tmpBranding As New clsBranding
            tmpBranding.GetRecordByID(ThisReport.BrandingID)

            'Should We Save It To Perminent?
            If ToBin(ThisReport.SaveAs) = 1 Then
                ThisReport.FinalPath = ThisReport.SaveTo & fldName & "\"
            Else
                ThisReport.FinalPath = fldWork & "\" & fldName & "\"
            End If

            'Create Directory
            If My.Computer.FileSystem.DirectoryExists(ThisReport.FinalPath) = False Then My.Computer.FileSystem.CreateDirectory(ThisReport.FinalPath)

            'Get Report
            Dim tmpHTML As New clsHTMLOutput(ThisReport.FinalPath & "index.htm", tmpBranding, False)
            ' index.htm is attached even if no server is found later, in which case the sub
            ' returns before writing any header.
            ThisReport.AddAttachment(ThisReport.FinalPath & "index.htm")

            'Pull All Servers Within
            Dim ConnString As String
            Dim cmd As SqlCommand
            ' With Connect_Auth True, the string carries the configured SQL user name and
            ' password; otherwise it uses Windows integrated security. Both forms name the same
            ' server and instance and attach the database file from the Data folder beside the
            ' application as a user instance.
            If My.Settings.Connect_Auth = True Then
                ConnString = "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & _
                    "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                    "User ID=" & My.Settings.Connect_Username & ";" & _
                    "Password=" & My.Settings.Connect_Password & ";" & _
                    "User Instance=True;Initial Catalog=srdb2;"
            Else
                ConnString = "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & _
                   "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                   "Integrated Security=True;User Instance=True;Initial Catalog=srdb2;"
            End If
            ' The connection is created before the inner Try, so that its Finally can always close
            ' it.
            Dim conn As New SqlConnection(ConnString)
            Dim drSQL As SqlDataReader = Nothing
            Try

                conn.Open()
                ' Only class 0 nodes of the report's group are listed, sorted by display name; the
                ' Node_Class sort key is the same for every row under this filter. The group ID is
                ' passed as a parameter rather than placed in the SQL text. Only NodeID is used
                ' from each row, because each node is reloaded in full below.
                cmd = New SqlCommand("SELECT * FROM Nodes WHERE GroupID=@GroupID AND Node_Class=0 ORDER BY Node_Class,Node_DisplayName", conn)
                cmd.Parameters.AddWithValue("@GroupID", tmpGroup.GroupID)
                ' With CloseConnection, closing the reader also closes conn. conn is also closed
                ' on its own at the end, in case the reader was never opened.
                drSQL = cmd.ExecuteReader(CommandBehavior.CloseConnection)

                ' HasRows decides whether a page is produced at all. With no matching servers,
                ' Exit Sub leaves without writing any HTML, and the Finally block below still
                ' closes the reader, the command and the connection.
                If drSQL.HasRows = True Then

                    ' The page header and the title are written once, before the first server
                    ' block.
                    tmpHTML.CreateHTMLHeader()

                    If ThisReport.Comment <> "" Then tmpHTML.NormalText(ThisReport.Comment)
                    ' The name heading uses the same blank-name fallback as the folder.
                    tmpHTML.LargeHeading(IIf(ThisReport.Name = "", "SR Report", ThisReport.Name))

                    ' Each row produces one server block. The loop ends when Read returns False
                    ' after the last row.
                    While drSQL.Read()

                        Dim SingleNode As New clsNode
                        ' The row's NodeID is converted with CLng and used to load the full node
                        ' record, whose fields fill the sections below.
                        SingleNode.GetRecordByID(CLng(drSQL("NodeID")))

                        With tmpHTML

                            'Add Server
                            .CreateHTMLHeader()

                            ' Each server block starts with the display name as a medium heading.
                            .MediumHeading(SingleNode.Node_DisplayName)

                            'Node Information
                            .StartTable(90, 0, 5, 0)

                            'Collection Information
                            .PlainText("<tr>")
                            ' The outer table has one row per section. Each row pairs a 30%
                            ' heading cell with a 70% cell holding its own nested table, so every
                            ' section opens and closes its own table inside that cell. The outer
                            ' table is closed once, after the last section of the node.
                            .PlainText("<td width='30%' class='tableHeadingSection'>Collection Information</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            ' Stored values are passed through HtmlText before being placed in a
                            ' cell, so markup characters in the data show as text.
                            .TableRecord("<td width='35%' class='smallTextBold'>Node Added:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Added) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Node Last Discovered:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Updated) & "</td>")
                            ' A Node_Monitored of 0 shows No, and any other value shows Yes.
                            .TableRecord("<td width='35%' class='smallTextBold'>Monitored:</td><td width='65%' class='smallText'>" & IIf(SingleNode.Node_Monitored = 0, "No", "Yes") & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Connection
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Connection Details</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            ' The connection details show the host string, domain and user name as
                            ' stored, each escaped.
                            .TableRecord("<td width='35%' class='smallTextBold'>Host Connection String:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Host) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Domain:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Domain) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Username:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Username) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Only Addd Roles If Role Is Defined
                            If SingleNode.Node_Roles <> "" Then

                                ' The roles row appears only when Node_Roles is not empty, so
                                ' nodes without roles get no empty section.
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Node Roles</td>")
                                .PlainText("<td width='70%'>")
                                .StartTable(100, 0, 1, 0)
                                ' Node_Roles is escaped first, so each "<LI>" marker becomes
                                ' "&lt;LI&gt;" and is then turned into a line break. The marker
                                ' match is exact: only upper-case "<LI>" is converted. Mid(...,5)
                                ' drops the first four characters, the "<br>" made from the
                                ' leading marker. For example, "<LI>DNS<LI>DHCP" becomes
                                ' "<br>DNS<br>DHCP" and is shown as "DNS<br>DHCP". A value that
                                ' does not start with the marker loses its first four real
                                ' characters.
                                .TableRecord("<td width='35%' class='smallTextBold'>Node Roles:</td><td width='65%' class='smallText'>" & Mid(Replace(HtmlText(SingleNode.Node_Roles), "&lt;LI&gt;", "<br>"), 5) & "</td>")
                                .EndTable()
                                .PlainText("</td>")
                                .PlainText("</tr>")

                            End If

                            'System Information
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>System Information</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            ' System information is always written, even when fields are blank,
                            ' and each value is escaped separately.
                            .TableRecord("<td width='35%' class='smallTextBold'>BIOS:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_BIOSCaption) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>BIOS Serial Number:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_BIOSSerialNumber) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Manufacturer:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_Manufacturer) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Model:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_Model) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>System Form:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_SystemForm) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Serial Number:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_SerialNumber) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Serial Devices
                            If SingleNode.System_SerialPorts <> "" Then
                                ' The serial devices row is skipped entirely when the stored text
                                ' is empty.
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Serial Devices</td>")
                                .PlainText("<td width='70%'>")
                                .StartTable(100, 0, 1, 0)
                                ' The serial text is escaped first, then each ~|~ becomes " on "
                                ' and each escaped <LI> marker becomes a line break. Mid(...,5)
                                ' then drops the leading break, as with roles. For example,
                                ' <LI>A~|~B<LI>C~|~D shows as A on B<br>C on D. Escaping leaves ~
                                ' and | unchanged, so the ~|~ replacement still finds them.
                                .TableRecord("<td width='35%' class='smallTextBold'>Serial Devices:</td><td width='65%' class='smallText'>" & Mid(Replace(Replace(HtmlText(SingleNode.System_SerialPorts), "~|~", " on "), "&lt;LI&gt;", "<br>"), 5) & "</td>")
                                .EndTable()
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'OS
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Operating System</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            .TableRecord("<td width='35%' class='smallTextBold'>Description:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_Description) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Version:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_Version) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Service Pack Version:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_ServicePackVersion) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Install Date/Time:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_InstallDate) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Bootup Date/Time:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_BootUpTime) & "</td>")
                            ' System_Uptime is divided by 60 twice and labelled hours, which
                            ' treats it as seconds. It is shown with two decimals in the current
                            ' culture. For example, 90000 shows as 25.00 hours.
                            .TableRecord("<td width='35%' class='smallTextBold'>System Uptime:</td><td width='65%' class='smallText'>" & FormatNumber(SingleNode.System_Uptime / 60 / 60, 2) & " hours</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Product Code:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_ProductCode) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Registered User:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_RegisteredUser) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>System Device:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_SystemDevice) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Windows Folder:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_WindowsDirectory) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Current Timezone:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_CurrentTimezone) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Country Code:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_CountryCode) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Interfaces 
                            If SingleNode.Interfaces <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Network Interfaces</td>")
                                .PlainText("<td width='70%'>")
                                ' Interfaces are split on the exact upper-case <BR>. Each piece is
                                ' parsed by the clsInterface constructor and gets its own nested
                                ' table, with a <br /> spacer, all inside one cell. A trailing
                                ' <BR> would yield an empty last piece, which is still parsed and
                                ' shown.
                                Dim InterfIndex As Array = Split(SingleNode.Interfaces, "<BR>")
                                For A As Integer = 0 To UBound(InterfIndex)
                                    Dim TmpInterface As New clsInterface(InterfIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.Description) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>IP Addresses:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.IPAddress) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>MAC Address:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.MACAddress) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Service Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.ServiceName) & "</td>")
                                    ' DHCPEnabled of 0 shows No, and any other value shows Yes,
                                    ' the same convention as the other flags here.
                                    .TableRecord("<td class='smallTextBold' width='35%'>DHCP Enabled:</td><td class='smallText' width='65%'>" & IIf(TmpInterface.DHCPEnabled = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>DHCP Server:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.DHCPServer) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>DNS Servers:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.DNSServers) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>WINS Primary:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.WINSPrimary) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>WINS Secondary:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.WINSSecondary) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Processors
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Processors</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            .TableRecord("<td width='35%' class='smallTextBold'>Description:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_ProcessorDescription) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Manufacturer:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_ProcessorManufacturer) & "</td>")
                            ' The data width is followed by "bit" with no space between them.
                            .TableRecord("<td width='35%' class='smallTextBold'>Data Width:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_ProcessorDataWidth) & "bit</td>")
                            ' FormatNumber with 0 decimals rounds the speed and adds the culture's
                            ' group separators, and Mhz follows without a space.
                            .TableRecord("<td width='35%' class='smallTextBold'>Maximum Speed:</td><td width='65%' class='smallText'>" & FormatNumber(SingleNode.System_ProcessorSpeed, 0) & "Mhz</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Number Of Processors:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_NumberOfProcessors) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Memory Config
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Memory Configuration</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            ' The total memory is shown as a whole number of bytes with group
                            ' separators, for example 8,589,934,592 bytes in an English culture.
                            .TableRecord("<td width='35%' class='smallTextBold'>Total Physical Memory:</td><td width='65%' class='smallText'>" & FormatNumber(SingleNode.System_TotalPhysicalMemory, 0) & " bytes</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Memory Arrays:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_MemoryArrays) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Memory Sockets:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_MemorySockets) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Logical Disks
                            If SingleNode.LogicalDisks <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Logical Disks</td>")
                                .PlainText("<td width='70%'>")
                                ' Logical disks use the same split-and-parse pattern as
                                ' interfaces, with one nested table per disk.
                                Dim LogDiskIndex As Array = Split(SingleNode.LogicalDisks, "<BR>")
                                For A As Integer = 0 To UBound(LogDiskIndex)
                                    Dim TmpLD As New clsLogicalDisk(LogDiskIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.DriveLetter) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Filesystem:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.FileSystem) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeLabel) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeSerialNumber) & "</td>")
                                    ' Capacity is formatted with no decimals and group separators
                                    ' and labelled bytes, like total memory.
                                    .TableRecord("<td class='smallTextBold' width='35%'>Capacity:</td><td class='smallText' width='65%'>" & FormatNumber(TmpLD.Capacity, 0) & " bytes</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Removeable Disks
                            If SingleNode.RemoveableDisks <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Removeable Disks</td>")
                                .PlainText("<td width='70%'>")
                                ' Removable disks show the same five fields as logical disks but
                                ' are parsed by their own class.
                                Dim RemDiskIndex As Array = Split(SingleNode.RemoveableDisks, "<BR>")
                                For A As Integer = 0 To UBound(RemDiskIndex)
                                    Dim TmpLD As New clsRemoveableDisk(RemDiskIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.DriveLetter) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Filesystem:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.FileSystem) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeLabel) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeSerialNumber) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Capacity:</td><td class='smallText' width='65%'>" & FormatNumber(TmpLD.Capacity, 0) & " bytes</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Optical Drives
                            If SingleNode.OpticalDrives <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Optical Drives</td>")
                                .PlainText("<td width='70%'>")
                                ' Each optical drive item is parsed by clsOpticalDrive and shown
                                ' in its own table followed by a spacer.
                                Dim OptDriveIndex As Array = Split(SingleNode.OpticalDrives, "<BR>")
                                For A As Integer = 0 To UBound(OptDriveIndex)
                                    Dim TmpLD As New clsOpticalDrive(OptDriveIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.DriveLetter) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.Description) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Media Type:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.MediaType) & "</td>")
                                    ' MediaLoaded of 0 shows No, and any other value shows Yes.
                                    .TableRecord("<td class='smallTextBold' width='35%'>Media Loaded:</td><td class='smallText' width='65%'>" & IIf(TmpLD.MediaLoaded = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeLabel) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeSerialNumber) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Video Adapters
                            If SingleNode.VideoAdapters <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Video Adapters</td>")
                                .PlainText("<td width='70%'>")
                                ' Video adapters follow the same pattern, with four escaped fields
                                ' per adapter.
                                Dim VidAdapIndex As Array = Split(SingleNode.VideoAdapters, "<BR>")
                                For A As Integer = 0 To UBound(VidAdapIndex)
                                    Dim tmpVA As New clsVideoAdapter(VidAdapIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(tmpVA.Description) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Resolution:</td><td class='smallText' width='65%'>" & HtmlText(tmpVA.Resolution) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Color Depth:</td><td class='smallText' width='65%'>" & HtmlText(tmpVA.ColorDepth) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Refresh Rate:</td><td class='smallText' width='65%'>" & HtmlText(tmpVA.RefreshRate) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Audio Adapters
                            If SingleNode.AudioAdapters <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Audio Adapters</td>")
                                .PlainText("<td width='70%'>")
                                ' Each audio adapter gets a one-row table holding only its
                                ' description.
                                Dim AudAdapIndex As Array = Split(SingleNode.AudioAdapters, "<BR>")
                                For A As Integer = 0 To UBound(AudAdapIndex)
                                    Dim tmpAA As New clsAudioAdapter(AudAdapIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(tmpAA.Description) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Printers
                            If SingleNode.InstalledPrinters <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Installed Printers</td>")
                                .PlainText("<td width='70%'>")
                                ' Printers follow the same pattern. The three flag fields use the
                                ' 0 is No, other is Yes convention.
                                Dim PrinterIndex As Array = Split(SingleNode.InstalledPrinters, "<BR>")
                                For A As Integer = 0 To UBound(PrinterIndex)
                                    Dim TmpPrinter As New clsInstalledPrinter(PrinterIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.Name) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Comment:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.Comment) & "</td>")
                                    ' IsDefault, IsLocal and IsShared are each tested against 0 in
                                    ' the same way, so any non-zero value shows Yes.
                                    .TableRecord("<td class='smallTextBold' width='35%'>Default Printer:</td><td class='smallText' width='65%'>" & IIf(TmpPrinter.IsDefault = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Driver Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.DriverName) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Local Printer:</td><td class='smallText' width='65%'>" & IIf(TmpPrinter.IsLocal = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Port Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.PortName) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Server Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.ServerName) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Shared:</td><td class='smallText' width='65%'>" & IIf(TmpPrinter.IsShared = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Share Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.ShareName) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Installed Applications
                            If SingleNode.InstalledApplications <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Installed Applications</td>")
                                .PlainText("<td width='70%'>")
                                ' Installed applications are laid out two per row in a single
                                ' nested table, rather than one table per item as in the other
                                ' lists.
                                Dim AppIndex As Array = Split(SingleNode.InstalledApplications, "<BR>")
                                ' LoopSingle holds an application that is waiting for a partner,
                                ' and LoopDouble holds its partner while the row is written.
                                Dim LoopSingle As String = ""
                                Dim LoopDouble As String = ""
                                .StartTable(100, 0, 1, 0)

                                'Loop Through Index
                                For A As Integer = 0 To UBound(AppIndex)
                                    Dim tmpApp As New clsInstalledApplication(AppIndex(A))
                                    If LoopSingle = "" Then
                                        LoopSingle = HtmlText(tmpApp.Application)
                                    Else
                                        LoopDouble = HtmlText(tmpApp.Application)
                                        ' Once both cells are filled, the row is written and both
                                        ' holders are reset, so the next application starts a new
                                        ' row.
                                        .TableRecord("<td class='extraSmallText' width='50%'>" & LoopSingle & "</td><td class='extraSmallText' width='50%'>" & LoopDouble & "</td>")
                                        LoopSingle = ""
                                        LoopDouble = ""
                                    End If
                                Next

                                'Catch Last Item
                                If LoopSingle <> "" Then
                                    ' An odd count leaves one application pending. It is written
                                    ' with an empty second cell, so the row still has two columns.
                                    .TableRecord("<td class='extraSmallText' width='50%'>" & LoopSingle & "</td><td class='smallText' width='50%'> </td>")
                                End If

                                .EndTable()
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            ' Closes the outer section table for this node. Each section above
                            ' closed its own nested tables, so this EndTable matches the outer
                            ' StartTable.
                            .EndTable()

                        End With

                    End While

                    'Cap End
                    tmpHTML.CreateHTMLFooter()

                Else

                    'No Servers
                    Exit Sub

                End If

            Catch ex As Exception
                ' Errors from the query, node loading or rendering are logged here. The footer is
                ' then not written, and Finally still cleans up.
                SRLog(ex.Message, 6)
            Finally
                ' The reader was opened with CloseConnection, so closing it also closes the
                ' connection. Each object is checked for Nothing first, because an earlier failure
                ' may have left it unset.
                If drSQL IsNot Nothing Then drSQL.Close()
                If cmd IsNot Nothing Then cmd.Dispose()
                ' Closing the connection again is harmless when the reader has already closed it,
                ' and it also covers the case where the reader was never opened.
                conn.Close()
            End Try
        Catch ex As Exception
            ' The outer catch covers the setup steps, such as loading records, building the folder
            ' and opening the writer, that run before the database Try.
            SRLog(ex.Message, 6)
        End Try

    End Sub
    ''' <summary>
    ''' Writes an inventory page for every class 1 node in the report's group. The page uses the
    ''' same section layout, optional rows and split-and-parse handling as the server inventory
    ''' above; only the Node_Class value in the query differs. The two Try levels and the Finally
    ''' cleanup work the same way, and a group with no class 1 nodes returns before any HTML is
    ''' written.
    ''' </summary>
    Sub WorkstationInventoryReport(ByVal ThisReport As clsReport, ByVal Starting As String, ByVal Ending As String)

        'Build Destination Folder
        Try

            'Build Path
            Dim fldName As String = IIf(ThisReport.Name = "", "SR Report", ThisReport.Name) & " " & Format(Date.Now, "yyyyMMdd") & Format(TimeOfDay, "HHmmss")
            Dim tmpGroup As New clsGroup
            ' The group ID selects which workstations are listed. The bound strings are passed in
            ' but not used here.
            tmpGroup.GetRecordByID(ThisReport.GroupID)
            Dim tmpBranding As New clsBranding
            tmpBranding.GetRecordByID(ThisReport.BrandingID)

            'Should We Save It To Perminent?
            If ToBin(ThisReport.SaveAs) = 1 Then
                ThisReport.FinalPath = ThisReport.SaveTo & fldName & "\"
            Else
                ThisReport.FinalPath = fldWork & "\" & fldName & "\"
            End If

            'Create Directory
            If My.Computer.FileSystem.DirectoryExists(ThisReport.FinalPath) = False Then My.Computer.FileSystem.CreateDirectory(ThisReport.FinalPath)

            'Get Report
            Dim tmpHTML As New clsHTMLOutput(ThisReport.FinalPath & "index.htm", tmpBranding, False)
            ' index.htm is attached before the query, so it stays on the list even when no
            ' workstation is found.
            ThisReport.AddAttachment(ThisReport.FinalPath & "index.htm")

            'Pull All Workstations Within
            Dim ConnString As String
            Dim cmd As SqlCommand
            ' The connection string is built the same way as in the server report: SQL credentials
            ' when Connect_Auth is True, integrated security otherwise, with the database file
            ' attached from the Data folder.
            If My.Settings.Connect_Auth = True Then
                ConnString = "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & _
                    "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                    "User ID=" & My.Settings.Connect_Username & ";" & _
                    "Password=" & My.Settings.Connect_Password & ";" & _
                    "User Instance=True;Initial Catalog=srdb2;"
            Else
                ConnString = "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & _
                   "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                   "Integrated Security=True;User Instance=True;Initial Catalog=srdb2;"
            End If
            ' Created outside the inner Try so that the Finally block can close it.
            Dim conn As New SqlConnection(ConnString)
            Dim drSQL As SqlDataReader = Nothing
            Try

                conn.Open()
                ' Class 1 nodes of the group, sorted by display name, with the group ID passed as
                ' a parameter. Each row's NodeID is used to reload the full record.
                cmd = New SqlCommand("SELECT * FROM Nodes WHERE GroupID=@GroupID AND Node_Class=1 ORDER BY Node_Class,Node_DisplayName", conn)
                cmd.Parameters.AddWithValue("@GroupID", tmpGroup.GroupID)
                ' CloseConnection ties the connection's lifetime to the reader, so closing the
                ' reader in Finally also closes the connection.
                drSQL = cmd.ExecuteReader(CommandBehavior.CloseConnection)

                ' With no workstations, Exit Sub below leaves without a header or footer, and
                ' Finally still releases the database objects.
                If drSQL.HasRows = True Then

                    tmpHTML.CreateHTMLHeader()

                    If ThisReport.Comment <> "" Then tmpHTML.NormalText(ThisReport.Comment)
                    tmpHTML.LargeHeading(IIf(ThisReport.Name = "", "SR Report", ThisReport.Name))

                    ' One workstation block per row, in display-name order.
                    While drSQL.Read()

                        Dim SingleNode As New clsNode
                        ' The full node record is loaded by the row's NodeID, converted with CLng.
                        SingleNode.GetRecordByID(CLng(drSQL("NodeID")))

                        With tmpHTML

                            'Add Workstation
                            .CreateHTMLHeader()

                            ' Each block opens with the workstation's display name.
                            .MediumHeading(SingleNode.Node_DisplayName)

                            'Node Information
                            .StartTable(90, 0, 5, 0)

                            'Collection Information
                            .PlainText("<tr>")
                            ' The same two-column layout as the server report: a 30% heading cell
                            ' and a 70% cell holding that section's own nested table.
                            .PlainText("<td width='30%' class='tableHeadingSection'>Collection Information</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            .TableRecord("<td width='35%' class='smallTextBold'>Node Added:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Added) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Node Last Discovered:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Updated) & "</td>")
                            ' Node_Monitored of 0 shows No, and anything else shows Yes.
                            .TableRecord("<td width='35%' class='smallTextBold'>Monitored:</td><td width='65%' class='smallText'>" & IIf(SingleNode.Node_Monitored = 0, "No", "Yes") & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Connection
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Connection Details</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            ' Host, domain and user name are shown escaped through HtmlText.
                            .TableRecord("<td width='35%' class='smallTextBold'>Host Connection String:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Host) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Domain:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Domain) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Username:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.Node_Username) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Only Addd Roles If Role Is Defined
                            If SingleNode.Node_Roles <> "" Then

                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Node Roles</td>")
                                .PlainText("<td width='70%'>")
                                .StartTable(100, 0, 1, 0)
                                ' Same role handling as the server report. Escaping turns "<LI>"
                                ' into "&lt;LI&gt;", that becomes "<br>", and Mid(...,5) removes
                                ' the leading break. So "<LI>A<LI>B" is shown as "A<br>B".
                                .TableRecord("<td width='35%' class='smallTextBold'>Node Roles:</td><td width='65%' class='smallText'>" & Mid(Replace(HtmlText(SingleNode.Node_Roles), "&lt;LI&gt;", "<br>"), 5) & "</td>")
                                .EndTable()
                                .PlainText("</td>")
                                .PlainText("</tr>")

                            End If

                            'System Information
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>System Information</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            ' The system information fields are escaped one by one and written
                            ' even when blank.
                            .TableRecord("<td width='35%' class='smallTextBold'>BIOS:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_BIOSCaption) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>BIOS Serial Number:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_BIOSSerialNumber) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Manufacturer:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_Manufacturer) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Model:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_Model) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>System Form:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_SystemForm) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Serial Number:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_SerialNumber) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Serial Devices
                            If SingleNode.System_SerialPorts <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Serial Devices</td>")
                                .PlainText("<td width='70%'>")
                                .StartTable(100, 0, 1, 0)
                                ' Escaped serial text has ~|~ turned into " on " and each escaped
                                ' <LI> turned into a break, and the leading break is dropped by
                                ' Mid(...,5). For example, <LI>A~|~B shows as A on B.
                                .TableRecord("<td width='35%' class='smallTextBold'>Serial Devices:</td><td width='65%' class='smallText'>" & Mid(Replace(Replace(HtmlText(SingleNode.System_SerialPorts), "~|~", " on "), "&lt;LI&gt;", "<br>"), 5) & "</td>")
                                .EndTable()
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'OS
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Operating System</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            .TableRecord("<td width='35%' class='smallTextBold'>Description:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_Description) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Version:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_Version) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Service Pack Version:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_ServicePackVersion) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Install Date/Time:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_InstallDate) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Bootup Date/Time:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_BootUpTime) & "</td>")
                            ' Uptime is divided by 3600 and shown with two decimals as hours. For
                            ' example, 7200 shows as 2.00 hours.
                            .TableRecord("<td width='35%' class='smallTextBold'>System Uptime:</td><td width='65%' class='smallText'>" & FormatNumber(SingleNode.System_Uptime / 60 / 60, 2) & " hours</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Product Code:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_ProductCode) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Registered User:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_RegisteredUser) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>System Device:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_SystemDevice) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Windows Folder:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_WindowsDirectory) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Current Timezone:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_CurrentTimezone) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Country Code:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.OS_CountryCode) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Interfaces 
                            If SingleNode.Interfaces <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Network Interfaces</td>")
                                .PlainText("<td width='70%'>")
                                ' Interfaces are split on the exact text <BR>, with one
                                ' clsInterface per piece and one nested table per interface inside
                                ' the same cell.
                                Dim InterfIndex As Array = Split(SingleNode.Interfaces, "<BR>")
                                For A As Integer = 0 To UBound(InterfIndex)
                                    Dim TmpInterface As New clsInterface(InterfIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.Description) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>IP Addresses:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.IPAddress) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>MAC Address:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.MACAddress) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Service Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.ServiceName) & "</td>")
                                    ' DHCPEnabled of 0 shows No, and other values show Yes.
                                    .TableRecord("<td class='smallTextBold' width='35%'>DHCP Enabled:</td><td class='smallText' width='65%'>" & IIf(TmpInterface.DHCPEnabled = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>DHCP Server:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.DHCPServer) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>DNS Servers:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.DNSServers) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>WINS Primary:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.WINSPrimary) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>WINS Secondary:</td><td class='smallText' width='65%'>" & HtmlText(TmpInterface.WINSSecondary) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Processors
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Processors</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            ' The processor fields are escaped, except the speed, which goes
                            ' through FormatNumber below.
                            .TableRecord("<td width='35%' class='smallTextBold'>Description:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_ProcessorDescription) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Manufacturer:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_ProcessorManufacturer) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Data Width:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_ProcessorDataWidth) & "bit</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Maximum Speed:</td><td width='65%' class='smallText'>" & FormatNumber(SingleNode.System_ProcessorSpeed, 0) & "Mhz</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Number Of Processors:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_NumberOfProcessors) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Memory Config
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Memory Configuration</td>")
                            .PlainText("<td width='70%'>")
                            .StartTable(100, 0, 1, 0)
                            ' Total physical memory is formatted with no decimals and group
                            ' separators and labelled bytes.
                            .TableRecord("<td width='35%' class='smallTextBold'>Total Physical Memory:</td><td width='65%' class='smallText'>" & FormatNumber(SingleNode.System_TotalPhysicalMemory, 0) & " bytes</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Memory Arrays:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_MemoryArrays) & "</td>")
                            .TableRecord("<td width='35%' class='smallTextBold'>Memory Sockets:</td><td width='65%' class='smallText'>" & HtmlText(SingleNode.System_MemorySockets) & "</td>")
                            .EndTable()
                            .PlainText("</td>")
                            .PlainText("</tr>")

                            'Logical Disks
                            If SingleNode.LogicalDisks <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Logical Disks</td>")
                                .PlainText("<td width='70%'>")
                                ' Each logical disk item is parsed by clsLogicalDisk and gets its
                                ' own table and spacer.
                                Dim LogDiskIndex As Array = Split(SingleNode.LogicalDisks, "<BR>")
                                For A As Integer = 0 To UBound(LogDiskIndex)
                                    Dim TmpLD As New clsLogicalDisk(LogDiskIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.DriveLetter) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Filesystem:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.FileSystem) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeLabel) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeSerialNumber) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Capacity:</td><td class='smallText' width='65%'>" & FormatNumber(TmpLD.Capacity, 0) & " bytes</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Removeable Disks
                            If SingleNode.RemoveableDisks <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Removeable Disks</td>")
                                .PlainText("<td width='70%'>")
                                ' Removable disks show the same fields as logical disks, through
                                ' their own parsing class.
                                Dim RemDiskIndex As Array = Split(SingleNode.RemoveableDisks, "<BR>")
                                For A As Integer = 0 To UBound(RemDiskIndex)
                                    Dim TmpLD As New clsRemoveableDisk(RemDiskIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.DriveLetter) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Filesystem:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.FileSystem) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeLabel) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeSerialNumber) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Capacity:</td><td class='smallText' width='65%'>" & FormatNumber(TmpLD.Capacity, 0) & " bytes</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Optical Drives
                            If SingleNode.OpticalDrives <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Optical Drives</td>")
                                .PlainText("<td width='70%'>")
                                ' Each optical drive shows six fields, with MediaLoaded mapped
                                ' from 0 to No and anything else to Yes.
                                Dim OptDriveIndex As Array = Split(SingleNode.OpticalDrives, "<BR>")
                                For A As Integer = 0 To UBound(OptDriveIndex)
                                    Dim TmpLD As New clsOpticalDrive(OptDriveIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.DriveLetter) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.Description) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Media Type:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.MediaType) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Media Loaded:</td><td class='smallText' width='65%'>" & IIf(TmpLD.MediaLoaded = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeLabel) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & HtmlText(TmpLD.VolumeSerialNumber) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Video Adapters
                            If SingleNode.VideoAdapters <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Video Adapters</td>")
                                .PlainText("<td width='70%'>")
                                ' Each video adapter gets one table with four escaped fields.
                                Dim VidAdapIndex As Array = Split(SingleNode.VideoAdapters, "<BR>")
                                For A As Integer = 0 To UBound(VidAdapIndex)
                                    Dim tmpVA As New clsVideoAdapter(VidAdapIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(tmpVA.Description) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Resolution:</td><td class='smallText' width='65%'>" & HtmlText(tmpVA.Resolution) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Color Depth:</td><td class='smallText' width='65%'>" & HtmlText(tmpVA.ColorDepth) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Refresh Rate:</td><td class='smallText' width='65%'>" & HtmlText(tmpVA.RefreshRate) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Audio Adapters
                            If SingleNode.AudioAdapters <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Audio Adapters</td>")
                                .PlainText("<td width='70%'>")
                                ' Each audio adapter gets a one-row table with its description.
                                Dim AudAdapIndex As Array = Split(SingleNode.AudioAdapters, "<BR>")
                                For A As Integer = 0 To UBound(AudAdapIndex)
                                    Dim tmpAA As New clsAudioAdapter(AudAdapIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(tmpAA.Description) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Printers
                            If SingleNode.InstalledPrinters <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Installed Printers</td>")
                                .PlainText("<td width='70%'>")
                                ' Each printer gets one table. Its three flags follow the 0 is No
                                ' convention.
                                Dim PrinterIndex As Array = Split(SingleNode.InstalledPrinters, "<BR>")
                                For A As Integer = 0 To UBound(PrinterIndex)
                                    Dim TmpPrinter As New clsInstalledPrinter(PrinterIndex(A))
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td class='smallTextBold' width='35%'>Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.Name) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Comment:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.Comment) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Default Printer:</td><td class='smallText' width='65%'>" & IIf(TmpPrinter.IsDefault = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Driver Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.DriverName) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Local Printer:</td><td class='smallText' width='65%'>" & IIf(TmpPrinter.IsLocal = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Port Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.PortName) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Server Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.ServerName) & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Shared:</td><td class='smallText' width='65%'>" & IIf(TmpPrinter.IsShared = 0, "No", "Yes") & "</td>")
                                    .TableRecord("<td class='smallTextBold' width='35%'>Share Name:</td><td class='smallText' width='65%'>" & HtmlText(TmpPrinter.ShareName) & "</td>")
                                    .EndTable()
                                    .PlainText("<br />")
                                Next
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            'Installed Applications
                            If SingleNode.InstalledApplications <> "" Then
                                .PlainText("<tr>")
                                .PlainText("<td width='30%' class='tableHeadingSection'>Installed Applications</td>")
                                .PlainText("<td width='70%'>")
                                ' Applications are shown two per row in one shared table, paired
                                ' by the LoopSingle and LoopDouble holders below.
                                Dim AppIndex As Array = Split(SingleNode.InstalledApplications, "<BR>")
                                Dim LoopSingle As String = ""
                                Dim LoopDouble As String = ""
                                .StartTable(100, 0, 1, 0)

                                'Loop Through Index
                                For A As Integer = 0 To UBound(AppIndex)
                                    Dim tmpApp As New clsInstalledApplication(AppIndex(A))
                                    ' An empty holder takes the next name; otherwise the pair is
                                    ' written as a row and both holders are cleared. With three
                                    ' applications this gives the row (1,2), and the third is
                                    ' written after the loop.
                                    If LoopSingle = "" Then
                                        LoopSingle = HtmlText(tmpApp.Application)
                                    Else
                                        LoopDouble = HtmlText(tmpApp.Application)
                                        .TableRecord("<td class='extraSmallText' width='50%'>" & LoopSingle & "</td><td class='extraSmallText' width='50%'>" & LoopDouble & "</td>")
                                        LoopSingle = ""
                                        LoopDouble = ""
                                    End If
                                Next

                                'Catch Last Item
                                If LoopSingle <> "" Then
                                    ' A leftover odd application gets a row with an empty second
                                    ' cell.
                                    .TableRecord("<td class='extraSmallText' width='50%'>" & LoopSingle & "</td><td class='smallText' width='50%'> </td>")
                                End If

                                .EndTable()
                                .PlainText("</td>")
                                .PlainText("</tr>")
                            End If

                            ' Closes the outer section table opened for this workstation.
                            .EndTable()

                        End With

                    End While

                    'Cap End
                    tmpHTML.CreateHTMLFooter()

                Else

                    'No Workstations
                    Exit Sub

                End If

            Catch ex As Exception
                ' Query or rendering errors are logged. The page is left without a footer, and
                ' cleanup still runs.
                SRLog(ex.Message, 6)
            Finally
                ' Closing the reader also closes the connection, because of CloseConnection. The
                ' Nothing checks cover failures that happened before these objects were set.
                If drSQL IsNot Nothing Then drSQL.Close()
                If cmd IsNot Nothing Then cmd.Dispose()
                conn.Close()
            End Try
        Catch ex As Exception
            ' Setup failures before the database work are logged here, and the sub returns to
            ' RunReport.
            SRLog(ex.Message, 6)
        End Try

    End Sub
    ''' <summary>
    ''' Writes a one-chart page with the group's average CPU utilization for the window. It uses the
    ''' same folder, writer, heading and image-naming steps as the group dashboard, and its single
    ''' section matches the dashboard's CPU section.
    ''' </summary>
    Sub GroupCPUUtilReport(ByVal ThisReport As clsReport, ByVal Starting As String, ByVal Ending As String)

        'Build Destination Folder
        Try

            'Build Path
            Dim fldName As String = IIf(ThisReport.Name = "", "SR Report", ThisReport.Name) & " " & Format(Date.Now, "yyyyMMdd") & Format(TimeOfDay, "HHmmss")
            Dim tmpGroup As New clsGroup
            ' The group record supplies the ID for the chart routine and the name for the image
            ' file.
            tmpGroup.GetRecordByID(ThisReport.GroupID)
            Dim tmpBranding As New clsBranding
            tmpBranding.GetRecordByID(ThisReport.BrandingID)

            'Should We Save It To Perminent?
            If ToBin(ThisReport.SaveAs) = 1 Then
                ThisReport.FinalPath = ThisReport.SaveTo & fldName & "\"
            Else
                ThisReport.FinalPath = fldWork & "\" & fldName & "\"
            End If

            'Create Directory
            If My.Computer.FileSystem.DirectoryExists(ThisReport.FinalPath) = False Then My.Computer.FileSystem.CreateDirectory(ThisReport.FinalPath)

            'Get Report
            Dim tmpHTML As New clsHTMLOutput(ThisReport.FinalPath & "index.htm", tmpBranding, False)
            ' index.htm is attached first. RunReport reads it back as the mail body.
            ThisReport.AddAttachment(ThisReport.FinalPath & "index.htm")
            With tmpHTML

                .CreateHTMLHeader()

                If ThisReport.Comment <> "" Then .NormalText(ThisReport.Comment)
                .LargeHeading(IIf(ThisReport.Name = "", "SR Report", ThisReport.Name))
                ' The range heading shows the bounds exactly as RunReport passed them.
                .MediumHeading(Starting & " - " & Ending)

                'CPU Utilization
                .SmallHeading("Average CPU Utilization")
                ' A True result embeds and attaches the _CPU image, in the extension chosen by
                ' HTMLImageFormat: 0 for .png, otherwise .jpg. False writes "No result".
                If ChartGroupCPUUtil(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_CPU.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_CPU.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_CPU.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_CPU.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                ' The footer closes the page; an exception before this point leaves it out.
                .CreateHTMLFooter()

            End With

        Catch ex As Exception
            ' Failures are logged and the sub returns normally, so emailing still proceeds.
            SRLog(ex.Message, 6)
        End Try

    End Sub
    ''' <summary>
    ''' Writes a one-chart page with the group's average memory utilization. It follows the same
    ''' steps as the CPU page, with the _Memory image name.
    ''' </summary>
    Sub GroupMemoryUtilReport(ByVal ThisReport As clsReport, ByVal Starting As String, ByVal Ending As String)

        'Build Destination Folder
        Try

            'Build Path
            Dim fldName As String = IIf(ThisReport.Name = "", "SR Report", ThisReport.Name) & " " & Format(Date.Now, "yyyyMMdd") & Format(TimeOfDay, "HHmmss")
            Dim tmpGroup As New clsGroup
            ' The group ID goes to the chart routine, and the group name is used to build the
            ' image name.
            tmpGroup.GetRecordByID(ThisReport.GroupID)
            Dim tmpBranding As New clsBranding
            tmpBranding.GetRecordByID(ThisReport.BrandingID)

            'Should We Save It To Perminent?
            If ToBin(ThisReport.SaveAs) = 1 Then
                ThisReport.FinalPath = ThisReport.SaveTo & fldName & "\"
            Else
                ThisReport.FinalPath = fldWork & "\" & fldName & "\"
            End If

            'Create Directory
            If My.Computer.FileSystem.DirectoryExists(ThisReport.FinalPath) = False Then My.Computer.FileSystem.CreateDirectory(ThisReport.FinalPath)

            'Get Report
            Dim tmpHTML As New clsHTMLOutput(ThisReport.FinalPath & "index.htm", tmpBranding, False)
            ' The page file is attached before anything is written into it.
            ThisReport.AddAttachment(ThisReport.FinalPath & "index.htm")
            With tmpHTML

                .CreateHTMLHeader()

                If ThisReport.Comment <> "" Then .NormalText(ThisReport.Comment)
                .LargeHeading(IIf(ThisReport.Name = "", "SR Report", ThisReport.Name))
                .MediumHeading(Starting & " - " & Ending)

                'Memory Utilization
                .SmallHeading("Average Memory Utilization")
                ' A True result embeds and attaches the _Memory image, and False writes "No
                ' result". The extension follows HTMLImageFormat.
                If ChartGroupMemoryUtil(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Memory.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Memory.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Memory.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Memory.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                .CreateHTMLFooter()

            End With

        Catch ex As Exception
            ' Errors are logged and swallowed, as in the other generators.
            SRLog(ex.Message, 6)
        End Try

    End Sub
    ''' <summary>
    ''' Writes a one-chart page with the group's average pagefile utilization. It uses the same
    ''' steps as the other single-chart group pages, with the _Pagefile image name.
    ''' </summary>
    Sub GroupPagefileUtilReport(ByVal ThisReport As clsReport, ByVal Starting As String, ByVal Ending As String)

        'Build Destination Folder
        Try

            'Build Path
            Dim fldName As String = IIf(ThisReport.Name = "", "SR Report", ThisReport.Name) & " " & Format(Date.Now, "yyyyMMdd") & Format(TimeOfDay, "HHmmss")
            Dim tmpGroup As New clsGroup
            ' The group record supplies the ID and the name used for the chart and its file.
            tmpGroup.GetRecordByID(ThisReport.GroupID)
            Dim tmpBranding As New clsBranding
            tmpBranding.GetRecordByID(ThisReport.BrandingID)

            'Should We Save It To Perminent?
            If ToBin(ThisReport.SaveAs) = 1 Then
                ThisReport.FinalPath = ThisReport.SaveTo & fldName & "\"
            Else
                ThisReport.FinalPath = fldWork & "\" & fldName & "\"
            End If

            'Create Directory
            If My.Computer.FileSystem.DirectoryExists(ThisReport.FinalPath) = False Then My.Computer.FileSystem.CreateDirectory(ThisReport.FinalPath)

            'Get Report
            Dim tmpHTML As New clsHTMLOutput(ThisReport.FinalPath & "index.htm", tmpBranding, False)
            ' index.htm is registered as the first attachment.
            ThisReport.AddAttachment(ThisReport.FinalPath & "index.htm")
            With tmpHTML

                .CreateHTMLHeader()

                If ThisReport.Comment <> "" Then .NormalText(ThisReport.Comment)
                .LargeHeading(IIf(ThisReport.Name = "", "SR Report", ThisReport.Name))
                .MediumHeading(Starting & " - " & Ending)

                'Pagefile Utilization
                .SmallHeading("Average Pagefile Utilization")
                ' A True result embeds and attaches the _Pagefile image in the configured
                ' extension, and False writes "No result".
                If ChartGroupPagefileUtil(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Pagefile.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Pagefile.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Pagefile.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Pagefile.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                .CreateHTMLFooter()

            End With

        Catch ex As Exception
            ' Failures are logged, and RunReport continues with its email step.
            SRLog(ex.Message, 6)
        End Try

    End Sub
    ''' <summary>
    ''' Writes a two-chart page with the group's availability and average ping round trip. It
    ''' matches the first two sections of the group dashboard, with the same file names, so images
    ''' from either report share a naming scheme within their own folders.
    ''' </summary>
    Sub GroupAvailabilityReport(ByVal ThisReport As clsReport, ByVal Starting As String, ByVal Ending As String)

        'Build Destination Folder
        Try

            'Build Path
            Dim fldName As String = IIf(ThisReport.Name = "", "SR Report", ThisReport.Name) & " " & Format(Date.Now, "yyyyMMdd") & Format(TimeOfDay, "HHmmss")
            Dim tmpGroup As New clsGroup
            ' The group ID is passed to both chart routines, and the group name builds both image
            ' names.
            tmpGroup.GetRecordByID(ThisReport.GroupID)
            Dim tmpBranding As New clsBranding
            tmpBranding.GetRecordByID(ThisReport.BrandingID)

            'Should We Save It To Perminent?
            If ToBin(ThisReport.SaveAs) = 1 Then
                ThisReport.FinalPath = ThisReport.SaveTo & fldName & "\"
            Else
                ThisReport.FinalPath = fldWork & "\" & fldName & "\"
            End If

            'Create Directory
            If My.Computer.FileSystem.DirectoryExists(ThisReport.FinalPath) = False Then My.Computer.FileSystem.CreateDirectory(ThisReport.FinalPath)

            'Get Report
            Dim tmpHTML As New clsHTMLOutput(ThisReport.FinalPath & "index.htm", tmpBranding, False)
            ' index.htm is attached before the sections are written.
            ThisReport.AddAttachment(ThisReport.FinalPath & "index.htm")
            With tmpHTML

                .CreateHTMLHeader()

                If ThisReport.Comment <> "" Then .NormalText(ThisReport.Comment)
                .LargeHeading(IIf(ThisReport.Name = "", "SR Report", ThisReport.Name))
                .MediumHeading(Starting & " - " & Ending)

                'Availability
                .SmallHeading("Availability")
                ' The availability image is embedded and attached only on a True result, and False
                ' writes "No result".
                If ChartGroupAvailability(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Availability.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Availability.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Availability.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Availability.jpg")
                    End If
                Else
                    .NormalText("No result")
                End If

                'RTT
                .SmallHeading("Average Ping Roundtrip Time")
                ' The round trip section follows the same pattern with the _Roundtrip suffix. The
                ' extension comes from HTMLImageFormat.
                If ChartGroupRoundtrip(tmpGroup.GroupID, ThisReport.FinalPath, Starting, Ending) = True Then
                    If My.Settings.HTMLImageFormat = 0 Then
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Roundtrip.png></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Roundtrip.png")
                    Else
                        .PlainText("<center><img src=" & Replace(tmpGroup.Name, " ", "%20") & "_Roundtrip.jpg></center>")
                        ThisReport.AddAttachment(ThisReport.FinalPath & tmpGroup.Name & "_Roundtrip.jpg")
                    End If

                Else
                    .NormalText("No result")
                End If

                ' The footer closes the page after both sections.
                .CreateHTMLFooter()

            End With

        Catch ex As Exception
            ' Errors are logged and the sub returns normally to RunReport.
            SRLog(ex.Message, 6)
        End Try

    End Sub

End Module
