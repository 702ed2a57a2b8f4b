' Stands in for the WMI scripting API of a Windows host (WbemScripting.SWbemLocator, SWbemServices); the host is this machine.

Namespace WbemScripting

    ''' <summary>
    ''' Interaction.CreateObject("WbemScripting.SWbemLocator") under Mono makes this class: it looks through the
    ''' .dll and .exe files of the program's folder for a class whose ProgId (or, without one, full name) fits.
    ''' </summary>
    <ProgId("WbemScripting.SWbemLocator")>
    Public Class SWbemLocator

        ''' <summary>
        ''' Only this machine answers (an empty name, ".", localhost, its host name, a loopback or own address, or a
        ''' name /etc/hosts gives one of those). Any other host fails at once as an unreachable Windows host does.
        ''' User, password, locale and authority are taken and not checked.
        ''' </summary>
        Public Function ConnectServer(Optional ByVal strServer As String = "", Optional ByVal strNamespace As String = "root\cimv2", Optional ByVal strUser As String = "", Optional ByVal strPassword As String = "", Optional ByVal strLocale As String = "", Optional ByVal strAuthority As String = "") As SWbemServices
            If Not IsThisMachine(strServer) Then Throw New COMException("The RPC server is unavailable. (Exception from HRESULT: 0x800706BA)", &H800706BA)
            Dim name As String = If(strNamespace, "").Replace("/", "\").Trim("\"c)
            If Not {"root\cimv2", "root\default"}.Contains(name, StringComparer.OrdinalIgnoreCase) Then Throw New COMException("Invalid namespace ", &H8004100E)
            Return New SWbemServices(name)
        End Function

        Private Shared Function IsThisMachine(ByVal host As String) As Boolean
            host = If(host, "").Trim().TrimStart("\"c)
            If {"", ".", "localhost", Dns.GetHostName(), Environment.MachineName}.Contains(host, StringComparer.OrdinalIgnoreCase) Then Return True
            Dim address As IPAddress = Nothing
            If IPAddress.TryParse(host, address) Then Return IsOwnAddress(address)
            ' Names are looked up in /etc/hosts only, so no name server is asked and an answer comes at once.
            For Each line As String In If(File.Exists("/etc/hosts"), File.ReadAllLines("/etc/hosts"), New String() {})
                Dim fields As String() = line.Split("#"c)(0).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If fields.Length > 1 AndAlso fields.Skip(1).Contains(host, StringComparer.OrdinalIgnoreCase) AndAlso IPAddress.TryParse(fields(0), address) AndAlso IsOwnAddress(address) Then Return True
            Next
            Return False
        End Function

        Private Shared Function IsOwnAddress(ByVal address As IPAddress) As Boolean
            Return IPAddress.IsLoopback(address) OrElse NetworkInterface.GetAllNetworkInterfaces().Any(Function(adapter) adapter.GetIPProperties().UnicastAddresses.Any(Function(unicast) unicast.Address.Equals(address)))
        End Function

    End Class

    ''' <summary>A connection to root\cimv2 or root\default of this host.</summary>
    Public Class SWbemServices

        Private ReadOnly NamespaceName As String

        Friend Sub New(ByVal namespaceName As String)
            Me.NamespaceName = namespaceName
        End Sub

        ''' <summary>Runs a WQL query; the result is a list, enumerated with For Each as often as wanted.</summary>
        Public Function ExecQuery(ByVal strQuery As String) As List(Of SWbemObject)
            Return Wql.Run(strQuery, NamespaceName)
        End Function

        ''' <summary>Only the registry provider StdRegProv is fetched by path.</summary>
        Public Function [Get](ByVal strObjectPath As String) As SWbemObject
            If Not "StdRegProv".Equals(strObjectPath, StringComparison.OrdinalIgnoreCase) Then Throw New COMException("Not found ", &H80041002)
            Return New SWbemObject("StdRegProv")
        End Function

    End Class

End Namespace
