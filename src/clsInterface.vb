''' <summary>
''' Holds one network interface reported by a node, parsed from a '~|~'-delimited record in a fixed
''' field order, and can test whether it is reachable by pinging its IP address. Fields are filled
''' in order, and any conversion or index error stops parsing silently, leaving the remaining fields
''' at their defaults.
''' </summary>
Public Class clsInterface
    'Governs the data that we work with to characterize the interfaces a specific Dordalin HTTP node says it has on it.
    Public InterfaceID As Long = 0
    Public NodeID As Long = 0
    Public Description As String = ""
    Public IPAddress As String = ""
    Public MACAddress As String = ""
    Public DHCPEnabled As Boolean = False
    Public DHCPServer As String = ""
    Public DNSServers As String = ""
    Public WINSPrimary As String = ""
    Public WINSSecondary As String = ""
    Public ServiceName As String = ""

    Public Sub New(ByVal InterfaceData As String)
        Try
            Dim Data As Array = Split(InterfaceData, "~|~")
            Me.InterfaceID = Data(0)
            Me.NodeID = Data(1)
            Me.Description = Data(2)
            Me.IPAddress = Data(3)
            Me.MACAddress = Data(4)
            Me.DHCPEnabled = Data(5)
            Me.DHCPServer = Data(6)
            Me.DNSServers = Data(7)
            Me.WINSPrimary = Data(8)
            Me.WINSSecondary = Data(9)
            Me.ServiceName = Data(10)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The first ping uses Ping_PingTimeout; only if it fails, and only when
    ''' Ping_SecondKnockEnabled is set, is a second ping with Ping_SecondKnockTimeout tried. A
    ''' failed second ping leaves the function's implicit result at False, and exceptions from Send
    ''' are not caught here, so they reach the caller.
    ''' </summary>
    Public Function InterfaceUp() As Boolean
        'Use ICMP ping to ascertain that the interface is at least up.
        Using objPing As New System.Net.NetworkInformation.Ping
            Dim objReply As System.Net.NetworkInformation.PingReply
            objReply = objPing.Send(Me.IPAddress, My.Settings.Ping_PingTimeout)
            If objReply.Status.ToString = "Success" Then
                InterfaceUp = True
            Else
                If My.Settings.Ping_SecondKnockEnabled = True Then
                    objReply = objPing.Send(Me.IPAddress, My.Settings.Ping_SecondKnockTimeout)
                    If objReply.Status.ToString = "Success" Then
                        InterfaceUp = True
                    End If
                Else
                    InterfaceUp = False
                End If
            End If
        End Using
    End Function


End Class
