' Stands in for SWbemObject of a Windows host's WMI: one instance, its properties read late-bound by name, and the methods the program calls.

Namespace WbemScripting

    ''' <summary>
    ''' Properties are reached through the VB late binder's dynamic path (obj.Caption, obj.Roles(0)); the methods
    ''' are plain members, so ByRef out values come back to the caller. Values are typed as the scripting API
    ''' gives them through COM: uint64 and datetime as strings, other numbers as Integer, arrays as Object(), and
    ''' a null property (a VT_NULL variant) as DBNull.Value, whose ToString is "".
    ''' </summary>
    Public Class SWbemObject
        Inherits DynamicObject

        Friend ReadOnly ClassName As String
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal className As String, ParamArray namesAndValues() As Object)
            Me.ClassName = className
            For index As Integer = 0 To namesAndValues.Length - 2 Step 2
                Values(CStr(namesAndValues(index))) = If(namesAndValues(index + 1), DBNull.Value)
            Next
        End Sub

        ''' <summary>A property the class has but this host lacks is null (DBNull.Value); any other name is a missing member.</summary>
        Public Overrides Function TryGetMember(ByVal binder As GetMemberBinder, ByRef result As Object) As Boolean
            Return Values.TryGetValue(binder.Name, result)
        End Function

        ''' <summary>Win32_Service. 0 started, 10 already running, 14 disabled, 8 the service is gone from its file.</summary>
        Public Function StartService() As Integer
            Need("Win32_Service")
            If Has("State", "Running") Then Return 10
            If Has("StartMode", "Disabled") Then Return 14
            Return SetService("State", "Running")
        End Function

        ''' <summary>Win32_Service. 0 stopped, 5 not running so it cannot take the control.</summary>
        Public Function StopService() As Integer
            Need("Win32_Service")
            If Has("State", "Stopped") Then Return 5
            Return SetService("State", "Stopped")
        End Function

        ''' <summary>Win32_Service. "Automatic" is kept as StartMode "Auto"; 21 for a mode other than Automatic, Manual, Disabled.</summary>
        Public Function ChangeStartMode(ByVal StartMode As String) As Integer
            Need("Win32_Service")
            Dim mode As String = {"Automatic", "Manual", "Disabled"}.FirstOrDefault(Function(known) known.Equals(StartMode, StringComparison.OrdinalIgnoreCase))
            If mode Is Nothing Then Return 21
            Return SetService("StartMode", If(mode = "Automatic", "Auto", mode))
        End Function

        ''' <summary>Win32_Process. Ends the process: 0 done, 2 access denied, 8 it could not be ended (e.g. already gone).</summary>
        Public Function Terminate(Optional ByVal Reason As Integer = 0) As Integer
            Need("Win32_Process")
            Try
                Process.GetProcessById(CInt(Values("ProcessId"))).Kill()
                Return 0
            Catch ex As ComponentModel.Win32Exception
                Return 2
            Catch ex As Exception
                Return 8
            End Try
        End Function

        ''' <summary>Win32_OperatingSystem. The host "restarts": the time is recorded and LastBootUpTime counts from it.</summary>
        Public Function Reboot() As Integer
            Need("Win32_OperatingSystem")
            HostFiles.WriteBootTime(Date.Now)
            Return 0
        End Function

        ''' <summary>StdRegProv. Under HKLM\...\Uninstall the subkeys are the installed Debian packages; 2 for any other key.</summary>
        Public Function EnumKey(ByVal hDefKey As Object, ByVal sSubKeyName As String, ByRef sNames As Object) As Integer
            Need("StdRegProv")
            sNames = Nothing
            If Not IsUninstallKey(hDefKey, sSubKeyName) Then Return 2
            sNames = HostClasses.InstalledPackages().Cast(Of Object)().ToArray()
            Return 0
        End Function

        ''' <summary>StdRegProv. An Uninstall subkey's DisplayName is the package's name; 1 for another value, 2 for no such key.</summary>
        Public Function GetStringValue(ByVal hDefKey As Object, ByVal sSubKeyName As String, ByVal sValueName As String, ByRef sValue As Object) As Integer
            Need("StdRegProv")
            sValue = Nothing
            Dim cut As Integer = If(sSubKeyName, "").LastIndexOf("\"c)
            Dim package As String = Nothing
            If cut < 0 OrElse Not IsUninstallKey(hDefKey, sSubKeyName.Substring(0, cut)) OrElse Not HostClasses.InstalledPackages().TryGetValue(sSubKeyName.Substring(cut + 1), package) Then Return 2
            If Not "DisplayName".Equals(sValueName, StringComparison.OrdinalIgnoreCase) Then Return 1
            sValue = package
            Return 0
        End Function

        Private Shared Function IsUninstallKey(ByVal hDefKey As Object, ByVal key As String) As Boolean
            Return (CLng(hDefKey) And &HFFFFFFFFL) = &H80000002L AndAlso "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall".Equals(If(key, "").Trim("\"c), StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function Has(ByVal name As String, ByVal value As String) As Boolean
            Return value.Equals(Convert.ToString(Values(name)), StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function SetService(ByVal column As String, ByVal value As String) As Integer
            If Not HostFiles.SetField(ClassName, CStr(Values("Name")), column, value) Then Return 8
            Values(column) = value
            Return 0
        End Function

        Private Sub Need(ByVal className As String, <CallerMemberName> Optional ByVal member As String = "")
            If Not className.Equals(Me.ClassName, StringComparison.OrdinalIgnoreCase) Then Throw New MissingMemberException(Me.ClassName, member)
        End Sub

    End Class

End Namespace
