' Discovers one host and saves it as a node record. It copies the settings of the add-nodes group
' onto this node, pings the host, and then tries a WMI connection with the given credentials; if
' the domain contains a dot and the first attempt fails, it retries once with only the first
' domain label. A host that answers neither is dropped. A host that answers only ping is saved as
' class 2 unless the form says to discard it. A host reachable by WMI is inventoried section by
' section into this node's properties, each section in its own Try so a failing query does not
' stop the later ones, and is then saved as class 0 or 1.
Imports System.IO
Partial Public Class clsNode

    ''' <summary>
    ''' Fills this node from the four inputs and from WMI queries, logging each step to
    ''' frmAddNodes.lstResults, and calls PutRecord at most once. The Exit Function points are: a
    ''' failed ping while the dependency setting is on, no ping and no WMI, a discarded pingable
    ''' device, a discarded workstation or server, and the end of the pingable-device save. HostIn
    ''' equal to "localhost" in any letter case is connected without credentials.
    ''' </summary>
    Public Function DiscoverNode_frmAddNodes(ByVal HostIn As String, ByVal DomainIn As String, ByVal UsernameIn As String, ByVal PasswordIn As String) As Boolean

        ' Set only by a successful NodeUp; together with fblnWMIConnected it picks one of the
        ' three outcome branches further down.
        Dim fblnPingableDevice As Boolean = False
        ' Becomes True after whichever ConnectServer attempt succeeds, the first one or the retry
        ' with the shortened domain.
        Dim fblnWMIConnected As Boolean = False
        ' Counts the properties that threw within one inventory section. It is reset to 0 before
        ' each section that reports it, so each "(n skipped)" figure covers only that section, not
        ' only the BIOS.
        Dim fintBIOSErrorCount As Integer = 0
        ' Set only when the first connection fails and the domain contains a dot; it is the sole
        ' trigger for the retry with the shortened domain.
        Dim fblnDomainFail As Boolean = False

        Dim fclsMyGroup As New clsGroup
        ' SWBL starts as the WMI locator and is later reused to hold each ExecQuery result set.
        ' After the first query the locator is gone, which is why the installed-applications step
        ' creates a fresh locator.
        Dim SWBL As Object, oWMIService As Object, oWMIItem As Object

        'Setting group attributes...
        fclsMyGroup.GetRecordByID(fidAddNodesGroupID)
        ' The group's GroupID, AlertProfileID and ThresholdSetID are copied before any branch can
        ' call PutRecord, so every saved record (pingable device, server or workstation) carries
        ' the group loaded from fidAddNodesGroupID.
        Me.GroupID = fclsMyGroup.GroupID
        Me.AlertProfileID = fclsMyGroup.AlertProfileID
        Me.ThresholdSetID = fclsMyGroup.ThresholdSetID

        Me.Node_Host = HostIn
        Me.Node_Domain = DomainIn
        Me.Node_Username = UsernameIn
        Me.Node_Password = PasswordIn
        ' Added and Updated get the same CurrentTime value here; both are set on every run,
        ' whether PutRecord later reports a new record or an update.
        Me.Node_Added = CurrentTime()
        Me.Node_Updated = CurrentTime()

        'instantiating the WMI component...
        Try
            ' If the locator cannot be created, the empty Catch leaves SWBL as Nothing. The
            ' ConnectServer call below then throws inside its own Try, and the host ends up logged
            ' with that exception message.
            SWBL = CreateObject("WbemScripting.SWbemLocator")
        Catch ex As Exception
        End Try

        ' Every log line goes through lstResults.Items.Add(text, imageIndex). Throughout this
        ' method, index 1 marks a step being attempted, 2 a success, 3 a failure, 7 a save result
        ' and 8 a discard or no response.
        frmAddNodes.lstResults.Items.Add(Me.Node_Host, 6)
        ScrollDisc()

        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Performing ping test.", 1)
        ScrollDisc()

        ' A failed ping does not end discovery by itself. WMI is still attempted unless the
        ' dependency setting below is on.
        If NodeUp() = True Then

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Responded to ping test.", 2)
            ScrollDisc()

            fblnPingableDevice = True
        Else

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Failed ping test.", 3)
            ScrollDisc()

            ' With Monitoring_Dependency on, a host that fails ping is abandoned before any WMI
            ' attempt and nothing is saved.
            If My.Settings.Monitoring_Dependency = True Then
                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Exit for dependency flag.", 0)
                ScrollDisc()
                Exit Function

            End If
        End If


        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Attempting with domain '" & Me.Node_Domain.ToLower & "'.", 1)
        ScrollDisc()

        ' The first connection uses the domain exactly as typed; any exception is caught and
        ' decides whether the shortened-domain retry runs.
        Try
            ' StrComp with vbTextCompare makes "LOCALHOST" and "localhost" equal. For the local
            ' machine, WMI does not accept user credentials, so only the host and namespace are
            ' passed.
            If StrComp(Me.Node_Host, "localhost", vbTextCompare) = 0 Then
                oWMIService = SWBL.ConnectServer(Me.Node_Host, "root\cimv2")
            Else
                ' The arguments are host, namespace root\cimv2, user, password, an empty locale,
                ' and an authority of "ntlmdomain:" followed by the domain, so NTLM authentication
                ' is done against that domain.
                oWMIService = SWBL.ConnectServer(Me.Node_Host, "root\cimv2", Me.Node_Username, Me.Node_Password, , "ntlmdomain:" & Me.Node_Domain)
            End If

            fblnWMIConnected = True

        Catch ex As Exception

            ' InStr returns the 1-based position of the first "." or 0, and a nonzero result
            ' counts as True. Only dotted domains get the retry flag; a plain domain just logs the
            ' error.
            If InStr(Me.Node_Domain, ".", vbBinaryCompare) Then

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": " & ex.Message, 3)
                ScrollDisc()

                fblnDomainFail = True
            Else

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": " & ex.Message, 3)
                ScrollDisc()

            End If
        End Try


        If fblnDomainFail = True Then

            ' Keeps the text before the first dot. For example, "corp.example.local" gives InStr =
            ' 5 and Mid(…, 1, 4) = "corp". Node_Domain itself is overwritten, so the display
            ' names, the registry connection and the saved record all use the short form from here
            ' on.
            Me.Node_Domain = Mid(Me.Node_Domain, 1, InStr(Me.Node_Domain, ".", vbBinaryCompare) - 1)

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Attempting with domain '" & Me.Node_Domain.ToLower & "'.", 1)
            ScrollDisc()

            ' The retry repeats the same localhost/credential split as the first attempt. Only its
            ' success changes fblnWMIConnected; its failure is just logged.
            Try
                If StrComp(Me.Node_Host, "localhost", vbTextCompare) = 0 Then
                    oWMIService = SWBL.ConnectServer(Me.Node_Host, "root\cimv2")
                Else
                    oWMIService = SWBL.ConnectServer(Me.Node_Host, "root\cimv2", Me.Node_Username, Me.Node_Password, , "ntlmdomain:" & Me.Node_Domain)
                End If

                fblnWMIConnected = True

            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": " & ex.Message, 3)
                ScrollDisc()

            End Try

        End If


        ' The three branches are exhaustive. No ping and no WMI drops the host. Ping without WMI
        ' saves a pingable device. WMI, with or without ping, runs the full inventory.
        If fblnPingableDevice = False And fblnWMIConnected = False Then

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": No response.", 8)
            ScrollDisc()

            Exit Function

        ElseIf fblnPingableDevice = True And fblnWMIConnected = False Then

            ' The form's checkbox is read at the moment this host is processed, so changing it
            ' during a run affects only the hosts not yet reached.
            If frmAddNodes.chkDiscardPingableDevices.Checked = True Then

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Pingable Device discarded.", 8)
                ScrollDisc()
                Exit Function

            Else

                ' Class 2 is the value this method uses for ping-only devices, against 0 for
                ' servers and 1 for workstations below. Pingable devices are always marked
                ' monitored.
                Me.Node_Class = 2
                Me.Node_Monitored = True
                Me.Node_DisplayName = Me.Node_Host & "_" & Me.Node_Domain
                Me.SetPingableDeviceDefaults()

                Dim fstrPutResult As String = Me.PutRecord

                ' PutRecord answers with a status string. "New", "Update" and "Cancel" get fixed
                ' messages; any other string is logged verbatim, so whatever it reports is still
                ' shown to the user.
                Select Case fstrPutResult
                    Case "New"
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Pingable Device " & Me.Node_DisplayName & " created.", 7)
                        ScrollDisc()

                    Case "Update"
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Pingable Device " & Me.Node_DisplayName & " updated.", 7)
                        ScrollDisc()

                    Case "Cancel"
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Pingable Device " & Me.Node_DisplayName & " cancelled.", 7)
                        ScrollDisc()

                    Case Else
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": " & fstrPutResult, 7)
                        ScrollDisc()

                End Select


            End If


            Exit Function

        ElseIf fblnWMIConnected = True Then

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Connected to host.", 2)
            ScrollDisc()

            ' DoEvents lets the form process pending messages between the slow WMI queries, so the
            ' result list repaints while discovery runs. It is repeated before each section.
            My.Application.DoEvents()


            'ROLE   ---------------------------------------------------------------------------------------------------------------------------------------------------------
            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Roles.", 1)
            ScrollDisc()

            Try

                ' Win32_ComputerSystem normally returns one row, but the loop accepts any number
                ' and appends the roles of each row.
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_ComputerSystem")

                ' Roles are rebuilt from scratch as an HTML-style list of "<LI>" entries. The
                ' workstation and server tests below search this text.
                Me.Node_Roles = ""

                For Each oWMIItem In SWBL

                    ' The DomainRole codes 0 to 5 map to standalone or member workstation,
                    ' standalone or member server, and backup or primary domain controller. Any
                    ' other value adds nothing.
                    Select Case oWMIItem.DomainRole

                        Case 0
                            Me.Node_Roles &= "<LI>Standalone Workstation"

                        Case 1
                            Me.Node_Roles &= "<LI>Member Workstation"

                        Case 2
                            Me.Node_Roles &= "<LI>Standalone Server"

                        Case 3
                            Me.Node_Roles &= "<LI>Member Server"

                        Case 4
                            Me.Node_Roles &= "<LI>Backup Domain Controller"

                        Case 5
                            Me.Node_Roles &= "<LI>Primary Domain Controller"

                    End Select

                    ' Looks through the Roles string array for an entry equal to "sqlserver" in
                    ' any case. If Roles is null, UBound throws, the outer Catch sets Node_Roles
                    ' to "Unavailable", and the host is later treated as a server because that
                    ' text contains no "workstation".
                    For fintLCV As Integer = 0 To UBound(oWMIItem.Roles)
                        If StrComp(oWMIItem.Roles(fintLCV).ToString, "sqlserver", vbTextCompare) = 0 Then
                            Me.Node_Roles &= "<LI>SQL Database Server"
                        End If
                    Next

                Next
                ' The second pass matches every Win32_Service caption against the patterns in
                ' Resources\roles.pat beside the program, adding roles that are inferred from
                ' installed services.
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_Service")

                For Each oWMIItem In SWBL

                    ' The file is checked and reopened for every service row. If it is absent, the
                    ' roles come only from DomainRole and the SQL check.
                    If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\roles.pat") Then

                        Dim fstrMyRole As String
                        Dim fastrMyRoles() As String
                        Using FStream As New System.IO.FileStream(My.Application.Info.DirectoryPath & "\Resources\roles.pat", IO.FileMode.Open, IO.FileAccess.Read)
                            Using FReader As New System.IO.StreamReader(FStream)

                                'read a line from the stream
                                While FReader.EndOfStream = False

                                    fstrMyRole = FReader.ReadLine()
                                    ' Each line is "pattern,label". A service whose caption
                                    ' contains the pattern in any case adds "<LI>label". A line
                                    ' with no comma has no element 1, so it throws and ends the
                                    ' whole roles section in the Catch.
                                    fastrMyRoles = Split(fstrMyRole, ",")

                                    If (Not InStr(oWMIItem.Caption.ToString, fastrMyRoles(0), vbTextCompare) = 0) Then
                                        ' Duplicates are suppressed by a case-insensitive
                                        ' substring test on the whole roles text. For example, a
                                        ' label "Server" is skipped once "Member Server" is
                                        ' present, because "Server" already appears inside it.
                                        If InStr(Me.Node_Roles, fastrMyRoles(1), vbTextCompare) = 0 Then

                                            Me.Node_Roles &= "<LI>" & fastrMyRoles(1)

                                        End If
                                    End If

                                End While

                                FReader.Close()
                                FStream.Close()
                            End Using
                        End Using

                    End If

                Next

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Roles succeeded.", 2)
                ScrollDisc()


            Catch ex As Exception

                ' When the roles section fails, "Unavailable" replaces any partial list. The
                ' discard test below then sees no "workstation" and takes the server path.
                Me.Node_Roles = "Unavailable"

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Roles failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            ' The If and ElseIf are exact complements. Roles text containing "workstation" (either
            ' workstation DomainRole) is checked against the discard-workstations box, and all
            ' other text against the discard-servers box. The final class decision uses the same
            ' test.
            If InStr(Me.Node_Roles, "workstation", vbTextCompare) Then
                If frmAddNodes.chkDiscardWorkstations.Checked = True Then

                    frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Workstation discarded.", 8)
                    ScrollDisc()
                    Exit Function
                End If
            ElseIf InStr(Me.Node_Roles, "workstation", vbTextCompare) = 0 Then
                If frmAddNodes.chkDiscardServers.Checked = True Then

                    frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Server discarded.", 8)
                    ScrollDisc()
                    Exit Function
                End If
            End If

            My.Application.DoEvents()


            'NODE DISPLAYNAME---------------------------------------------------------------------------------------------------------------------------------------------------------
            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Naming.", 1)
            ScrollDisc()

            Try

                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_ComputerSystem")

                ' The display name is cleared first. If the query returns no rows it stays empty,
                ' since only an exception sets the fallback name.
                Me.Node_DisplayName = ""


                For Each oWMIItem In SWBL
                    ' Builds "computername.domainlabel" in lower case with apostrophes removed,
                    ' using only the first label of a dotted domain. For example, Name "SRV01"
                    ' with domain "Corp.Example" gives "srv01.corp". With several rows, the last
                    ' one wins.
                    If InStr(Me.Node_Domain, ".", vbBinaryCompare) Then

                        Me.Node_DisplayName = Replace(StrConv(Trim(oWMIItem.Name.ToString()) & "." & Mid(Me.Node_Domain, 1, InStr(Me.Node_Domain, ".", vbBinaryCompare) - 1), VbStrConv.Lowercase), "'", "")

                    Else

                        Me.Node_DisplayName = Replace(StrConv(Trim(oWMIItem.Name.ToString()) & "." & Me.Node_Domain, VbStrConv.Lowercase), "'", "")

                    End If
                Next

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Naming succeeded.", 2)
                ScrollDisc()


            Catch ex As Exception

                ' Rnd with a positive argument returns the next value in its sequence, between 0
                ' and 1, so failed hosts get names such as "Unavailable" followed by a fraction
                ' instead of all sharing one name.
                Me.Node_DisplayName = "Unavailable" & Rnd(1000000).ToString

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Naming failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try

            'SYSTEM!!!
            'BIOS---------------------------------------------------------------------------------------------------------------------------------------------------------------
            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query BIOS.", 1)
            ScrollDisc()

            fintBIOSErrorCount = 0

            Try

                ' Each property has its own Try. A null property makes ToString throw, and that
                ' one field falls back to "Unavailable" and adds to the skip count while the
                ' others are still read.
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_BIOS")

                For Each oWMIItem In SWBL

                    Try
                        Me.System_BIOSCaption = (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString())))
                    Catch ex As Exception
                        Me.System_BIOSCaption = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        ' Both System_BIOSSerialNumber and System_SerialNumber are read from the
                        ' SerialNumber property of Win32_BIOS, so a successful read gives them the
                        ' same value and each failure counts separately.
                        Me.System_BIOSSerialNumber = (IIf(Trim(oWMIItem.SerialNumber.ToString()) = "", "Unavailable", Trim(oWMIItem.SerialNumber.ToString())))
                    Catch ex As Exception
                        Me.System_BIOSSerialNumber = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.System_SerialNumber = (IIf(Trim(oWMIItem.SerialNumber.ToString()) = "", "Unavailable", Trim(oWMIItem.SerialNumber.ToString())))
                    Catch ex As Exception
                        Me.System_SerialNumber = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                Next


                ' The skip figure counts failed properties across all BIOS rows. For example, one
                ' row with a null SerialNumber logs "(2 skipped)", because both serial fields
                ' fail.
                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": BIOS succeeded (" & fintBIOSErrorCount.ToString & " skipped).", 2)
                ScrollDisc()


            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": BIOS failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            'Computer System etc-----------------------------------------------------------------------------------------------------------------------------------------------------

            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Computer System.", 1)
            ScrollDisc()

            fintBIOSErrorCount = 0

            Try

                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_ComputerSystem")

                For Each oWMIItem In SWBL

                    Try
                        ' The same per-property pattern is used: trimmed text, "Unavailable" when
                        ' blank or when reading throws, and 0 for the numeric fields further down.
                        Me.System_Manufacturer = (IIf(Trim(oWMIItem.Manufacturer.ToString()) = "", "Unavailable", Trim(oWMIItem.Manufacturer.ToString())))
                    Catch ex As Exception
                        Me.System_Manufacturer = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.System_Model = (IIf(Trim(oWMIItem.Model.ToString()) = "", "Unavailable", Trim(oWMIItem.Model.ToString())))
                    Catch ex As Exception
                        Me.System_Model = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        ' PCSystemTypeConv turns the PCSystemType value into text. An empty result
                        ' is stored as "Unavailable"; IIf evaluates both arguments, so the
                        ' conversion runs twice on success.
                        Me.System_SystemForm = IIf(PCSystemTypeConv(oWMIItem.PCSystemType) = "", "Unavailable", PCSystemTypeConv(oWMIItem.PCSystemType))
                    Catch ex As Exception
                        Me.System_SystemForm = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.System_MachineType = (IIf(Trim(oWMIItem.SystemType.ToString()) = "", "Unavailable", Trim(oWMIItem.SystemType.ToString())))
                    Catch ex As Exception
                        Me.System_MachineType = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        ' The blank test works on the string form, but the stored value is the raw
                        ' WMI property, so these numeric fields keep the type WMI returned rather
                        ' than a trimmed string.
                        Me.System_NumberOfLogicalProcessors = IIf(Trim(oWMIItem.NumberOfLogicalProcessors.ToString()) = "", 0, oWMIItem.NumberOfLogicalProcessors)
                    Catch ex As Exception
                        Me.System_NumberOfLogicalProcessors = 0
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.System_NumberOfProcessors = IIf(Trim(oWMIItem.NumberOfProcessors.ToString()) = "", 0, oWMIItem.NumberOfProcessors)
                    Catch ex As Exception
                        Me.System_NumberOfProcessors = 0
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        ' TotalPhysicalMemory is stored unconverted, in the units
                        ' Win32_ComputerSystem reports. Any failure stores 0.
                        Me.System_TotalPhysicalMemory = IIf(Trim(oWMIItem.TotalPhysicalMemory.ToString()) = "", 0, oWMIItem.TotalPhysicalMemory)
                    Catch ex As Exception
                        Me.System_TotalPhysicalMemory = 0
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                Next

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Computer System succeeded (" & fintBIOSErrorCount.ToString & " skipped).", 2)
                ScrollDisc()

            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Computer System failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try

            My.Application.DoEvents()


            'Processors etc-----------------------------------------------------------------------------------------------------------------------------------------------------
            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Processors.", 1)
            ScrollDisc()

            fintBIOSErrorCount = 0

            Try

                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_Processor")

                For Each oWMIItem In SWBL

                    Try

                        ' The processor name is trimmed at both ends here, and the loop below
                        ' squeezes runs of spaces inside it.
                        Me.System_ProcessorName = (IIf(Trim(oWMIItem.Name.ToString()) = "", "Unavailable", Trim(oWMIItem.Name.ToString())))

                        Dim fintIntegerToRemove As Integer = 0
                        fintIntegerToRemove = 10

                        ' Replaces runs of 10, 9, … 2 spaces with one space, longest first. For
                        ' example, a run of 12 spaces becomes 1 + 2 = 3 spaces at step 10, then 1
                        ' space at step 3. Any longer run also ends as a single space by step 2.
                        For fintIntegerToRemove = fintIntegerToRemove To 2 Step -1
                            Me.System_ProcessorName = Replace(Me.System_ProcessorName, StrDup(fintIntegerToRemove, " "), " ")
                        Next

                    Catch ex As Exception
                        Me.System_ProcessorName = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try

                    Try
                        Me.System_ProcessorDescription = (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString())))
                    Catch ex As Exception
                        Me.System_ProcessorDescription = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.System_ProcessorManufacturer = (IIf(Trim(oWMIItem.Manufacturer.ToString()) = "", "Unavailable", Trim(oWMIItem.Manufacturer.ToString())))
                    Catch ex As Exception
                        Me.System_ProcessorManufacturer = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        ' The data width is read from DataWidth. As with every field in this
                        ' loop, a host with several processors keeps the values of the last row
                        ' returned.
                        Me.System_ProcessorDataWidth = IIf(Trim(oWMIItem.DataWidth.ToString()) = "", 0, oWMIItem.DataWidth)
                    Catch ex As Exception
                        Me.System_ProcessorDataWidth = 0
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.System_ProcessorSpeed = IIf(Trim(oWMIItem.MaxClockSpeed.ToString()) = "", 0, oWMIItem.MaxClockSpeed)
                    Catch ex As Exception
                        Me.System_ProcessorSpeed = 0
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try

                Next


                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Processors succeeded (" & fintBIOSErrorCount.ToString & " skipped).", 2)
                ScrollDisc()


            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Processors failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            'Memory Configuration------------------------------------------------------------------------------------------------
            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Memory Configuration.", 1)
            ScrollDisc()

            Try

                ' Both memory strings are reset inside the Try. An exception in either loop logs a
                ' failure but keeps the entries already built up to that row.
                Me.System_MemoryArrays = ""


                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_PhysicalMemoryArray")

                For Each oWMIItem In SWBL

                    If Me.System_MemoryArrays = "" Then
                        ' Each physical memory array is written as "<Tag> has <MemoryDevices>
                        ' slots/sockets.", and entries after the first are prefixed with "<BR>".
                        Me.System_MemoryArrays = Trim(oWMIItem.Tag) & " has " & Trim(oWMIItem.MemoryDevices) & " slots/sockets."
                    Else
                        Me.System_MemoryArrays &= "<BR>" & Trim(oWMIItem.Tag) & " has " & Trim(oWMIItem.MemoryDevices) & " slots/sockets."
                    End If

                Next

                Me.System_MemorySockets = ""

                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_PhysicalMemory")

                For Each oWMIItem In SWBL

                    ' Each module is written as "DeviceLocator (ConvertMemory of Capacity)",
                    ' followed by " <Speed>Mhz" only when Speed is not blank. The first entry has
                    ' no leading "<BR>".
                    If Me.System_MemorySockets = "" Then
                        If Not (Trim(oWMIItem.Speed.ToString()) = "") Then
                            Me.System_MemorySockets = Trim(oWMIItem.DeviceLocator.ToString()) & " (" & ConvertMemory(Trim(oWMIItem.Capacity.ToString())) & ") " & Trim(oWMIItem.Speed.ToString()) & "Mhz"
                        Else
                            Me.System_MemorySockets = Trim(oWMIItem.DeviceLocator.ToString()) & " (" & ConvertMemory(Trim(oWMIItem.Capacity.ToString())) & ")"
                        End If
                    Else
                        If Not (Trim(oWMIItem.Speed.ToString()) = "") Then
                            Me.System_MemorySockets &= "<BR>" & Trim(oWMIItem.DeviceLocator.ToString()) & " (" & ConvertMemory(Trim(oWMIItem.Capacity.ToString())) & ") " & Trim(oWMIItem.Speed.ToString()) & "Mhz"
                        Else
                            Me.System_MemorySockets &= "<BR>" & Trim(oWMIItem.DeviceLocator.ToString()) & " (" & ConvertMemory(Trim(oWMIItem.Capacity.ToString())) & ")"
                        End If
                    End If

                Next


                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Memory Configuration succeeded.", 2)
                ScrollDisc()


            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Memory Configuration failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try

            '---serial devices------------------------------------------------------------------------------------------------------------------------------------
            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Serial Devices.", 1)
            ScrollDisc()

            ' This string is cleared outside the Try, so a failed query leaves it empty. Each port
            ' adds "<LI>Caption~|~DeviceID", with no separator between entries other than the
            ' "<LI>" itself.
            Me.System_SerialPorts = ""

            Try

                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_SerialPort")

                For Each oWMIItem In SWBL
                    Me.System_SerialPorts += "<LI>" & IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString())) & "~|~" & IIf(Trim(oWMIItem.DeviceID.ToString()) = "", "Unavailable", Trim(oWMIItem.DeviceID.ToString()))
                Next


                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Serial Devices succeeded.", 2)
                ScrollDisc()


            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Serial Devices failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try

            'Operating system and date time------------------------------------------------------------------------------------------------------------------------------------
            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Operating System.", 1)
            ScrollDisc()

            fintBIOSErrorCount = 0

            Try

                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_OperatingSystem")

                For Each oWMIItem In SWBL

                    Try
                        ' The Operating System section follows the same per-property fallback.
                        ' Date fields fall back to the current time and CountryCode falls back to
                        ' 0.
                        Me.OS_Description = (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString())))
                    Catch ex As Exception
                        Me.OS_Description = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.OS_Version = (IIf(Trim(oWMIItem.Version.ToString()) = "", "Unavailable", Trim(oWMIItem.Version.ToString())))
                    Catch ex As Exception
                        Me.OS_Version = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        ' Major and minor service pack numbers are joined with a dot. For example,
                        ' 2 and 0 give "2.0"; a blank part becomes "Unavailable", as in
                        ' "Unavailable.0".
                        Me.OS_ServicePackVersion = (IIf(Trim(oWMIItem.ServicePackMajorVersion.ToString()) = "", "Unavailable", Trim(oWMIItem.ServicePackMajorVersion.ToString())) & "." & IIf(Trim(oWMIItem.ServicePackMinorVersion.ToString()) = "", "Unavailable", Trim(oWMIItem.ServicePackMinorVersion.ToString())))
                    Catch ex As Exception
                        Me.OS_ServicePackVersion = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        ' ConvertDateTime turns the WMI datetime property into a date. If it
                        ' throws, the install date becomes the moment of discovery and the skip
                        ' count rises.
                        Me.OS_InstallDate = ConvertDateTime(oWMIItem.InstallDate)
                    Catch ex As Exception
                        Me.OS_InstallDate = Now()
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.OS_BootUpTime = ConvertDateTime(oWMIItem.LastBootUpTime)
                    Catch ex As Exception
                        Me.OS_BootUpTime = Now()
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.OS_RegisteredUser = (IIf(Trim(oWMIItem.RegisteredUser.ToString()) = "", "Unavailable", Trim(oWMIItem.RegisteredUser.ToString())))
                    Catch ex As Exception
                        Me.OS_RegisteredUser = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.OS_ProductCode = (IIf(Trim(oWMIItem.SerialNumber.ToString()) = "", "Unavailable", Trim(oWMIItem.SerialNumber.ToString())))
                    Catch ex As Exception
                        Me.OS_ProductCode = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        ' The country code is parsed with CInt, so a non-numeric string throws and
                        ' stores 0.
                        Me.OS_CountryCode = IIf(Trim(oWMIItem.CountryCode.ToString()) = "", 0, CInt(oWMIItem.CountryCode.ToString()))
                    Catch ex As Exception
                        Me.OS_CountryCode = 0
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        ' CurrentTimezone from Win32_OperatingSystem is the offset in minutes from
                        ' UTC. The time-zone step below appends the zone caption to this same
                        ' field.
                        Me.OS_CurrentTimezone = (IIf(Trim(oWMIItem.CurrentTimezone.ToString()) = "", "Unavailable", Trim(oWMIItem.CurrentTimezone.ToString())))
                    Catch ex As Exception
                        Me.OS_CurrentTimezone = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.OS_SystemDevice = (IIf(Trim(oWMIItem.SystemDevice.ToString()) = "", "Unavailable", Trim(oWMIItem.SystemDevice.ToString())))
                    Catch ex As Exception
                        Me.OS_SystemDevice = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                    Try
                        Me.OS_WindowsDirectory = (IIf(Trim(oWMIItem.WindowsDirectory.ToString()) = "", "Unavailable", Trim(oWMIItem.WindowsDirectory.ToString())))
                    Catch ex As Exception
                        Me.OS_WindowsDirectory = "Unavailable"
                        fintBIOSErrorCount = fintBIOSErrorCount + 1
                    End Try


                Next


                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Operating System succeeded (" & fintBIOSErrorCount.ToString & " skipped).", 2)
                ScrollDisc()


            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Operating System failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            'Time zones--------------------------------------------------------------------------------------------------------------------------------------------------------
            My.Application.DoEvents()


            Try

                ' This step writes no log line and ignores all errors. Each Win32_TimeZone row
                ' appends ", <Caption>", giving for example "-300, <caption>". If the OS section
                ' failed, the captions are appended to whatever the field already held.
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_TimeZone")

                For Each oWMIItem In SWBL

                    Me.OS_CurrentTimezone &= ", " & Trim(oWMIItem.Caption.ToString())

                Next


            Catch ex As Exception

            End Try


            'INTERFACES!!!
            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Interfaces.", 1)
            ScrollDisc()

            Me.Interfaces = ""

            Try

                ' Only adapters with IPEnabled = TRUE are returned, so disabled or non-IP adapters
                ' never appear in Interfaces.
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled=TRUE")

                For Each oWMIItem In SWBL

                    ' The DNS and IP lists start empty for each adapter. If the array property is
                    ' null, LBound throws, the empty Catch keeps "", and the record shows
                    ' "Unavailable".
                    Dim fstrDNSServerSearchOrder As String = ""

                    'GETTING DNS SERVER SEARCH ORDER
                    Try

                        Dim fintLoopCounter As Integer = 0

                        For fintLoopCounter = LBound(oWMIItem.DNSServerSearchOrder, 1) To UBound(oWMIItem.DNSServerSearchOrder, 1)
                            If fstrDNSServerSearchOrder = "" Then
                                fstrDNSServerSearchOrder = oWMIItem.DNSServerSearchOrder(fintLoopCounter)
                            Else
                                fstrDNSServerSearchOrder += ", " & oWMIItem.DNSServerSearchOrder(fintLoopCounter)
                            End If
                        Next

                    Catch ex As Exception

                    End Try

                    'GETTING IPADDRESS
                    Dim fstrIPAddress As String = ""
                    Try

                        Dim fintLoopCounter As Integer = 0

                        For fintLoopCounter = LBound(oWMIItem.IPAddress, 1) To UBound(oWMIItem.IPAddress, 1)
                            If fstrIPAddress = "" Then
                                fstrIPAddress = oWMIItem.IPAddress(fintLoopCounter)
                            Else
                                fstrIPAddress += ", " & oWMIItem.IPAddress(fintLoopCounter)
                            End If
                        Next

                    Catch ex As Exception

                    End Try

                    ' Each adapter record has 11 fields joined by "~|~": two literal "0" fields,
                    ' Description, IP list, MAC, DHCPEnabled through ToBin, DHCPServer, DNS list,
                    ' WINS primary, WINS secondary and ServiceName. Records are separated by
                    ' "<BR>".
                    If Me.Interfaces = "" Then

                        Try
                            ' The whole record is built in one expression inside its own Try. If
                            ' any single property is null, the entire adapter is silently left
                            ' out, and the next adapter becomes the first entry with no leading
                            ' "<BR>".
                            Me.Interfaces = "0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Description.ToString()) = "", "Unavailable", Trim(oWMIItem.Description.ToString()))) & "~|~" & IIf(fstrIPAddress = "", "Unavailable", fstrIPAddress) & "~|~" & IIf(Trim(oWMIItem.MACAddress.ToString()) = "", "Unavailable", Trim(oWMIItem.MACAddress.ToString())) & "~|~" & ToBin(oWMIItem.DHCPEnabled) & "~|~" & (IIf(Trim(oWMIItem.DHCPServer.ToString()) = "", "Unavailable", Trim(oWMIItem.DHCPServer.ToString()))) & "~|~" & IIf(fstrDNSServerSearchOrder = "", "Unavailable", fstrDNSServerSearchOrder) & "~|~" & (IIf(Trim(oWMIItem.WINSPrimaryServer.ToString()) = "", "Unavailable", Trim(oWMIItem.WINSPrimaryServer.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.WINSSecondaryServer.ToString()) = "", "Unavailable", Trim(oWMIItem.WINSSecondaryServer.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.ServiceName.ToString()) = "", "Unavailable", Trim(oWMIItem.ServiceName.ToString())))
                        Catch ex As Exception

                        End Try
                    Else
                        Try
                            Me.Interfaces += "<BR>0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Description.ToString()) = "", "Unavailable", Trim(oWMIItem.Description.ToString()))) & "~|~" & IIf(fstrIPAddress = "", "Unavailable", fstrIPAddress) & "~|~" & IIf(Trim(oWMIItem.MACAddress.ToString()) = "", "Unavailable", Trim(oWMIItem.MACAddress.ToString())) & "~|~" & ToBin(oWMIItem.DHCPEnabled) & "~|~" & (IIf(Trim(oWMIItem.DHCPServer.ToString()) = "", "Unavailable", Trim(oWMIItem.DHCPServer.ToString()))) & "~|~" & IIf(fstrDNSServerSearchOrder = "", "Unavailable", fstrDNSServerSearchOrder) & "~|~" & (IIf(Trim(oWMIItem.WINSPrimaryServer.ToString()) = "", "Unavailable", Trim(oWMIItem.WINSPrimaryServer.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.WINSSecondaryServer.ToString()) = "", "Unavailable", Trim(oWMIItem.WINSSecondaryServer.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.ServiceName.ToString()) = "", "Unavailable", Trim(oWMIItem.ServiceName.ToString())))
                        Catch ex As Exception

                        End Try

                    End If

                Next


                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Interfaces succeeded.", 2)
                ScrollDisc()

            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Interfaces failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            'INSTALLED PRINTERS

            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Installed Printers.", 1)
            ScrollDisc()

            ' Printer records also have 11 "~|~" fields: two literal "0" fields, Caption, Comment,
            ' Default, DriverName, Local, PortName, ServerName, Shared and ShareName. Default,
            ' Local and Shared go through ToBin.
            Me.InstalledPrinters = ""

            Try

                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_Printer")

                ' There is no per-printer Try here. A null property in any printer row throws to
                ' the section Catch, which logs a failure and keeps the printers already appended.
                For Each oWMIItem In SWBL

                    If Me.InstalledPrinters = "" Then

                        Me.InstalledPrinters = "0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.Comment.ToString()) = "", "Unavailable", Trim(oWMIItem.Comment.ToString()))) & "~|~" & ToBin(oWMIItem.Default) & "~|~" & (IIf(Trim(oWMIItem.DriverName.ToString()) = "", "Unavailable", Trim(oWMIItem.DriverName.ToString()))) & "~|~" & ToBin(oWMIItem.Local) & "~|~" & (IIf(Trim(oWMIItem.PortName.ToString()) = "", "Unavailable", Trim(oWMIItem.PortName.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.ServerName.ToString()) = "", "Unavailable", Trim(oWMIItem.ServerName.ToString()))) & "~|~" & ToBin(oWMIItem.Shared) & "~|~" & (IIf(Trim(oWMIItem.ShareName.ToString()) = "", "Unavailable", Trim(oWMIItem.ShareName.ToString())))
                    Else
                        Me.InstalledPrinters += "<BR>0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.Comment.ToString()) = "", "Unavailable", Trim(oWMIItem.Comment.ToString()))) & "~|~" & ToBin(oWMIItem.Default) & "~|~" & (IIf(Trim(oWMIItem.DriverName.ToString()) = "", "Unavailable", Trim(oWMIItem.DriverName.ToString()))) & "~|~" & ToBin(oWMIItem.Local) & "~|~" & (IIf(Trim(oWMIItem.PortName.ToString()) = "", "Unavailable", Trim(oWMIItem.PortName.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.ServerName.ToString()) = "", "Unavailable", Trim(oWMIItem.ServerName.ToString()))) & "~|~" & ToBin(oWMIItem.Shared) & "~|~" & (IIf(Trim(oWMIItem.ShareName.ToString()) = "", "Unavailable", Trim(oWMIItem.ShareName.ToString())))

                    End If
                Next


                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Installed Printers succeeded.", 2)
                ScrollDisc()

            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Installed Printers failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            'MULTIMEDIA!!!
            'Logical Disks

            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Logical Disks.", 1)
            ScrollDisc()

            Me.LogicalDisks = ""

            Try

                ' DriveType 3 selects local fixed disks. Removable disks (DriveType 2) are
                ' gathered separately below into RemoveableDisks, with the same record layout.
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_LogicalDisk WHERE DriveType = '3'")

                For Each oWMIItem In SWBL

                    ' Rows with a blank caption are skipped entirely and do not affect the "<BR>"
                    ' separator logic.
                    If Not (Trim(oWMIItem.Caption.ToString) = "") Then

                        If Me.LogicalDisks = "" Then

                            ' Record fields: two literal "0" fields, the drive letter (the first
                            ' character of a caption such as "C:"), FileSystem in upper case,
                            ' VolumeName, VolumeSerialNumber, and Size in bytes as WMI reports it,
                            ' or 0 if blank.
                            Me.LogicalDisks = "0" & "~|~" & "0" & "~|~" & (IIf(Left(Trim(oWMIItem.Caption.ToString), 1) = "", "?", Left(Trim(oWMIItem.Caption.ToString), 1))) & "~|~" & (IIf(Trim(oWMIItem.FileSystem.ToString.ToUpper()) = "", "Unavailable", Trim(oWMIItem.FileSystem.ToString.ToUpper()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeName.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeName.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeSerialNumber.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeSerialNumber.ToString()))) & "~|~" & IIf(oWMIItem.Size.ToString() = "", 0, oWMIItem.Size)
                        Else

                            Me.LogicalDisks += "<BR>0" & "~|~" & "0" & "~|~" & (IIf(Left(Trim(oWMIItem.Caption.ToString), 1) = "", "?", Left(Trim(oWMIItem.Caption.ToString), 1))) & "~|~" & (IIf(Trim(oWMIItem.FileSystem.ToString.ToUpper()) = "", "Unavailable", Trim(oWMIItem.FileSystem.ToString.ToUpper()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeName.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeName.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeSerialNumber.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeSerialNumber.ToString()))) & "~|~" & IIf(oWMIItem.Size.ToString() = "", 0, oWMIItem.Size)

                        End If

                    End If

                Next


                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Logical Disks succeeded.", 2)
                ScrollDisc()

            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Logical Disks failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            My.Application.DoEvents()

            'Removeable Disks

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Removeable Disks.", 1)
            ScrollDisc()

            Me.RemoveableDisks = ""

            Try

                ' This step uses the same skip rule and record layout as the logical disks, but
                ' with removable drives. A null property in any row ends the section through the
                ' outer Catch.
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_LogicalDisk WHERE DriveType = '2'")

                For Each oWMIItem In SWBL

                    If Not (Trim(oWMIItem.Caption.ToString) = "") Then

                        If Me.RemoveableDisks = "" Then

                            Me.RemoveableDisks = "0" & "~|~" & "0" & "~|~" & (IIf(Left(Trim(oWMIItem.Caption.ToString), 1) = "", "?", Left(Trim(oWMIItem.Caption.ToString), 1))) & "~|~" & (IIf(Trim(oWMIItem.FileSystem.ToString.ToUpper()) = "", "Unavailable", Trim(oWMIItem.FileSystem.ToString.ToUpper()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeName.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeName.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeSerialNumber.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeSerialNumber.ToString()))) & "~|~" & IIf(oWMIItem.Size.ToString() = "", 0, oWMIItem.Size)
                        Else

                            Me.RemoveableDisks += "<BR>0" & "~|~" & "0" & "~|~" & (IIf(Left(Trim(oWMIItem.Caption.ToString), 1) = "", "?", Left(Trim(oWMIItem.Caption.ToString), 1))) & "~|~" & (IIf(Trim(oWMIItem.FileSystem.ToString.ToUpper()) = "", "Unavailable", Trim(oWMIItem.FileSystem.ToString.ToUpper()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeName.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeName.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeSerialNumber.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeSerialNumber.ToString()))) & "~|~" & IIf(oWMIItem.Size.ToString() = "", 0, oWMIItem.Size)

                        End If
                    End If

                Next


                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Removeable Disks succeeded.", 2)
                ScrollDisc()

            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Removeable Disks failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            My.Application.DoEvents()

            'Optical Drives

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Optical Drives.", 1)
            ScrollDisc()

            Me.OpticalDrives = ""

            Try

                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_CDROMDrive")

                For Each oWMIItem In SWBL

                    ' Drives with a blank Drive property are skipped. Each record holds two
                    ' literal "0" fields, Caption, the drive letter, MediaType, MediaLoaded
                    ' through ToBin (0 if blank), VolumeName and VolumeSerialNumber.
                    If Not (Trim(oWMIItem.Drive.ToString) = "") Then

                        If Me.OpticalDrives = "" Then

                            Me.OpticalDrives = "0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString()))) & "~|~" & (IIf(Left(Trim(oWMIItem.Drive.ToString), 1) = "", "?", Left(Trim(oWMIItem.Drive.ToString), 1))) & "~|~" & (IIf(Trim(oWMIItem.MediaType.ToString()) = "", "Unavailable", Trim(oWMIItem.MediaType.ToString()))) & "~|~" & IIf(oWMIItem.MediaLoaded.ToString() = "", 0, ToBin(oWMIItem.MediaLoaded)) & "~|~" & (IIf(Trim(oWMIItem.VolumeName.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeName.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeSerialNumber.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeSerialNumber.ToString())))
                        Else

                            Me.OpticalDrives += "<BR>0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString()))) & "~|~" & (IIf(Left(Trim(oWMIItem.Drive.ToString), 1) = "", "?", Left(Trim(oWMIItem.Drive.ToString), 1))) & "~|~" & (IIf(Trim(oWMIItem.MediaType.ToString()) = "", "Unavailable", Trim(oWMIItem.MediaType.ToString()))) & "~|~" & IIf(oWMIItem.MediaLoaded.ToString() = "", 0, ToBin(oWMIItem.MediaLoaded)) & "~|~" & (IIf(Trim(oWMIItem.VolumeName.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeName.ToString()))) & "~|~" & (IIf(Trim(oWMIItem.VolumeSerialNumber.ToString()) = "", "Unavailable", Trim(oWMIItem.VolumeSerialNumber.ToString())))

                        End If
                    End If
                Next


                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Optical Drives succeeded.", 2)
                ScrollDisc()


            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Optical Drives failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            'Video Adapters
            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Video Adapters.", 1)
            ScrollDisc()

            Me.VideoAdapters = ""

            Try

                ' Display records hold two literal "0" fields, then Caption, the resolution as
                ' "WidthxHeight" (for example 1920 and 1080 give "1920x1080", with "0" for a blank
                ' side), BitsPerPel and DisplayFrequency.
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_DisplayConfiguration")

                For Each oWMIItem In SWBL

                    If Me.VideoAdapters = "" Then

                        'VideoAdapters =  Caption Resolution Colour Hz
                        Me.VideoAdapters = "0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString()))) & "~|~" & IIf(Trim(oWMIItem.PelsWidth.ToString()) = "", "0", Trim(oWMIItem.PelsWidth.ToString())) & "x" & IIf(Trim(oWMIItem.PelsHeight.ToString()) = "", "0", Trim(oWMIItem.PelsHeight.ToString())) & "~|~" & IIf(Trim(oWMIItem.BitsPerPel.ToString()) = "", 0, oWMIItem.BitsPerPel) & "~|~" & IIf(Trim(oWMIItem.DisplayFrequency.ToString()) = "", 0, oWMIItem.DisplayFrequency)

                    Else
                        Me.VideoAdapters += "<BR>0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString()))) & "~|~" & IIf(Trim(oWMIItem.PelsWidth.ToString()) = "", "0", Trim(oWMIItem.PelsWidth.ToString())) & "x" & IIf(Trim(oWMIItem.PelsHeight.ToString()) = "", "0", Trim(oWMIItem.PelsHeight.ToString())) & "~|~" & IIf(Trim(oWMIItem.BitsPerPel.ToString()) = "", 0, oWMIItem.BitsPerPel) & "~|~" & IIf(Trim(oWMIItem.DisplayFrequency.ToString()) = "", 0, oWMIItem.DisplayFrequency)

                    End If
                Next

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Video Adapters succeeded.", 2)
                ScrollDisc()

            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Video Adapters failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            'Audio Adapters
            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Audio Adapters.", 1)
            ScrollDisc()

            Me.AudioAdapters = ""

            Try

                ' Each sound device is written as only two literal "0" fields and its Caption,
                ' joined by "~|~".
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_SoundDevice")

                For Each oWMIItem In SWBL

                    If Me.AudioAdapters = "" Then

                        Me.AudioAdapters = ("0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString()))))

                    Else

                        Me.AudioAdapters += ("<BR>0" & "~|~" & "0" & "~|~" & (IIf(Trim(oWMIItem.Caption.ToString()) = "", "Unavailable", Trim(oWMIItem.Caption.ToString()))))

                    End If

                Next

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Audio Adapters succeeded.", 2)
                ScrollDisc()

            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Audio Adapters failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try


            'Installed Applications-----------------------------------------------------------------------------------------------------------------------------------------
            My.Application.DoEvents()

            frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Query Installed Applications.", 1)
            ScrollDisc()

            Try
                'Installed  Applications
                Dim RegPath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
                Dim SubKeyRef As String = ""
                Dim arrSubKeys() As Object
                Dim strDisplayName As String = ""
                Dim oRegService As Object


                ' A new locator is needed because SWBL has been holding query results since the
                ' roles step. The registry is read through the StdRegProv class in root\default,
                ' so a second connection is made to that namespace.
                SWBL = CreateObject("WbemScripting.SWbemLocator")

                If StrComp(Me.Node_Host, "localhost", vbTextCompare) = 0 Then
                    oRegService = SWBL.ConnectServer(Me.Node_Host, "root\default")
                Else

                    ' This connection uses the same credentials and NTLM authority as the cimv2
                    ' connection, and the same domain, which may already be shortened by the
                    ' retry.
                    oRegService = SWBL.ConnectServer(Me.Node_Host, "root\default", Me.Node_Username, Me.Node_Password, , "ntlmdomain:" & Me.Node_Domain)
                End If


                Dim oReg As Object = oRegService.Get("StdRegProv")
                ' &H80000002 is HKEY_LOCAL_MACHINE. EnumKey fills arrSubKeys through its
                ' by-reference argument with the names of the subkeys under the Uninstall key.
                oReg.EnumKey(&H80000002, RegPath, arrSubKeys)


                ' Each subkey is read in its own Try, so an error on one entry only leaves that
                ' application out.
                For Each SubKeyRef In arrSubKeys

                    Try
                        ' GetStringValue writes the DisplayName value into strDisplayName through
                        ' its by-reference argument.
                        oReg.GetStringValue(&H80000002, RegPath & "\" & SubKeyRef, "DisplayName", strDisplayName)


                        ' New entries are appended to the current value of InstalledApplications,
                        ' which this step does not clear. Only an empty value drops the "<BR>"
                        ' prefix. Each entry is "0~|~" followed by the trimmed display name.
                        If Me.InstalledApplications = "" Then
                            Me.InstalledApplications = "0" & "~|~" & Trim(strDisplayName)
                        Else

                            Me.InstalledApplications &= "<BR>0" & "~|~" & Trim(strDisplayName)
                        End If

                    Catch ex As Exception

                    End Try

                Next

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Installed Applications succeeded.", 2)
                ScrollDisc()


            Catch ex As Exception

                frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Installed Applications failed (" & ex.Message & ").", 3)
                ScrollDisc()

            End Try

            'SYSTEM UPTIME
            Try
                ' This step writes no log line. SystemUpTime is read in seconds; with several rows
                ' the last one wins.
                SWBL = oWMIService.ExecQuery("SELECT * FROM Win32_PerfFormattedData_PerfOS_System")

                Me.System_Uptime = 0

                For Each oWMIItem In SWBL
                    Me.System_Uptime = (oWMIItem.SystemUpTime)
                Next

                'calculated in seconds

                If Me.System_Uptime = 0 Then
                    ' When the counter gives 0, uptime is recomputed as the seconds between the
                    ' boot time converted by WMIDateStringToDate and now. Any failure in this step
                    ' leaves System_Uptime at 0.
                    Me.System_Uptime = DateDiff("s", WMIDateStringToDate(Me.OS_BootUpTime), DateTime.Now)
                End If

            Catch ex As Exception
                Me.System_Uptime = 0
            End Try


            'DETERMINES WHETHER A NODE IS A SERVER OR WORKSTATION

            If InStr(Me.Node_Roles, "workstation", vbTextCompare) = 0 Then

                Me.Node_Class = 0
                Me.Node_Monitored = True

                Dim fstrServerResult As String = Me.PutRecord

                ' The server save reports its result the same way as the pingable-device save:
                ' fixed messages for "New", "Update" and "Cancel", and any other result from
                ' PutRecord logged as is.
                Select Case fstrServerResult
                    Case "New"
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Server " & Me.Node_DisplayName & " created.", 7)
                        ScrollDisc()

                    Case "Update"
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Server " & Me.Node_DisplayName & " updated.", 7)
                        ScrollDisc()

                    Case "Cancel"
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Server " & Me.Node_DisplayName & " cancelled.", 7)
                        ScrollDisc()

                    Case Else
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": " & fstrServerResult, 7)
                        ScrollDisc()

                End Select

            Else

                Me.Node_Class = 1
                ' Workstations are class 1. Whether they are monitored comes from the
                ' Monitoring_WorkstationsDefault setting, unlike servers and pingable devices,
                ' which are always monitored.
                Me.Node_Monitored = My.Settings.Monitoring_WorkstationsDefault

                Dim fstrWorkstationResult As String = Me.PutRecord

                ' The workstation save result is reported with the same mapping as the server
                ' save; any unrecognised status string from PutRecord is shown verbatim.
                Select Case fstrWorkstationResult
                    Case "New"
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Workstation " & Me.Node_DisplayName & " created.", 7)
                        ScrollDisc()

                    Case "Update"
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Workstation " & Me.Node_DisplayName & " updated.", 7)
                        ScrollDisc()

                    Case "Cancel"
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": Workstation " & Me.Node_DisplayName & " cancelled.", 7)
                        ScrollDisc()

                    Case Else
                        frmAddNodes.lstResults.Items.Add(vbTab & Me.Node_Host & ": " & fstrWorkstationResult, 7)
                        ScrollDisc()

                End Select
            End If


        End If


    End Function

End Class
