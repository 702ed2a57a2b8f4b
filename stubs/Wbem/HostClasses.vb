' Stands in for the Win32 classes of a Windows host's WMI, read live from this Linux machine (/proc, /sys, /etc, dpkg).

Namespace WbemScripting

    Friend Module HostClasses

        Private Declare Ansi Function readlink Lib "libc" (ByVal path As String, ByVal buffer() As Byte, ByVal size As IntPtr) As IntPtr
        Private ReadOnly PackageLock As New Object
        Private Packages As SortedSet(Of String)
        Private PackagesStamp As Date

        ''' <summary>The instances of a class, or Nothing when the host has no such class.</summary>
        Friend Function Instances(ByVal className As String) As List(Of SWbemObject)
            Dim list As New List(Of SWbemObject)
            Select Case className.ToLowerInvariant()
                Case "win32_operatingsystem"
                    ' No service packs on Linux (0, as Windows gives without one); the system's programs live in /usr.
                    list.Add(New SWbemObject("Win32_OperatingSystem", "Caption", Entry("/etc/os-release", "PRETTY_NAME", "="c), "Version", ReadText("/proc/sys/kernel/osrelease"),
                        "ServicePackMajorVersion", 0, "ServicePackMinorVersion", 0, "InstallDate", Cim(InstallDate()), "LastBootUpTime", Cim(BootTime()),
                        "RegisteredUser", Environment.UserName, "SerialNumber", ReadText("/etc/machine-id"), "CountryCode", CountryCode(),
                        "CurrentTimeZone", CInt(TimeZoneInfo.Local.GetUtcOffset(Date.Now).TotalMinutes), "SystemDevice", Mounts().Where(Function(mount) mount(1) = "/").Select(Function(mount) mount(0)).LastOrDefault(),
                        "WindowsDirectory", "/usr", "FreePhysicalMemory", MemoryKb("MemAvailable").ToString()))
                Case "win32_computersystem"
                    ' DomainRole: 0/1 standalone/member workstation when the machine boots to a desktop, 2/3 server otherwise; member when it holds a Kerberos keytab.
                    Dim roles As New List(Of Object) From {"LM_Workstation", "LM_Server", "NT"}
                    If Processes().Any(Function(process) CStr(process.Values("Name")).StartsWith("sqlservr")) Then roles.Add("SQLServer")
                    Dim cpus As List(Of Dictionary(Of String, String)) = CpuInfo()
                    list.Add(New SWbemObject("Win32_ComputerSystem", "DomainRole", If(If(LinkTarget("/etc/systemd/system/default.target"), "").EndsWith("graphical.target"), 0, 2) + If(File.Exists("/etc/krb5.keytab"), 1, 0),
                        "Roles", roles.ToArray(), "Name", Environment.MachineName.ToUpperInvariant(), "Manufacturer", ReadText("/sys/class/dmi/id/sys_vendor"), "Model", ReadText("/sys/class/dmi/id/product_name"),
                        "PCSystemType", SystemType(ReadText("/sys/class/dmi/id/chassis_type")), "SystemType", If(Environment.Is64BitOperatingSystem, "x64-based PC", "X86-based PC"),
                        "NumberOfLogicalProcessors", cpus.Count, "NumberOfProcessors", cpus.Select(Function(cpu) Field(cpu, "physical id")).Distinct().Count(),
                        "TotalPhysicalMemory", (MemoryKb("MemTotal") * 1024).ToString()))
                Case "win32_bios"
                    list.Add(New SWbemObject("Win32_BIOS", "Caption", ReadText("/sys/class/dmi/id/bios_version"), "SerialNumber", ReadText("/sys/class/dmi/id/product_serial")))
                Case "win32_processor"
                    ' One instance a socket, each with the whole machine's load over a quarter second.
                    Dim load As Integer = CpuLoad()
                    For Each socket In CpuInfo().GroupBy(Function(cpu) Field(cpu, "physical id"))
                        Dim cpu As Dictionary(Of String, String) = socket.First()
                        ' Every socket reports cpu0's maximum frequency. Without cpufreq, the
                        ' fallback is the current clock from "cpu MHz", not a maximum as Windows
                        ' gives for MaxClockSpeed.
                        Dim maxKHz As String = ReadText("/sys/devices/system/cpu/cpu0/cpufreq/cpuinfo_max_freq")
                        list.Add(New SWbemObject("Win32_Processor", "DeviceID", "CPU" & list.Count, "Name", Field(cpu, "model name"),
                            "Caption", If(Field(cpu, "vendor_id") = "AuthenticAMD", "AMD64", "Intel64") & " Family " & Field(cpu, "cpu family") & " Model " & Field(cpu, "model") & " Stepping " & Field(cpu, "stepping"),
                            "Manufacturer", Field(cpu, "vendor_id"), "DataWidth", If((" " & Field(cpu, "flags") & " ").Contains(" lm "), 64, 32),
                            "MaxClockSpeed", CInt(If(maxKHz Is Nothing, Val(Field(cpu, "cpu MHz")), Val(maxKHz) / 1000)), "LoadPercentage", load))
                    Next
                Case "win32_perfrawdata_perfos_memory", "win32_perfformatteddata_perfos_memory"
                    list.Add(New SWbemObject(If(className.ToLowerInvariant().Contains("raw"), "Win32_PerfRawData_PerfOS_Memory", "Win32_PerfFormattedData_PerfOS_Memory"), "AvailableBytes", (MemoryKb("MemAvailable") * 1024).ToString()))
                Case "win32_perfformatteddata_perfos_system"
                    list.Add(New SWbemObject("Win32_PerfFormattedData_PerfOS_System", "SystemUpTime", CLng((Date.Now - BootTime()).TotalSeconds).ToString()))
                Case "win32_pagefileusage"
                    ' Swap areas stand for page files; sizes in MB.
                    For Each line As String In File.ReadAllLines("/proc/swaps").Skip(1)
                        Dim fields As String() = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                        If fields.Length > 3 Then list.Add(New SWbemObject("Win32_PageFileUsage", "Name", fields(0), "AllocatedBaseSize", CInt(CLng(fields(2)) \ 1024), "CurrentUsage", CInt(CLng(fields(3)) \ 1024)))
                    Next
                Case "win32_logicaldisk"
                    ' The file's drives first; then each mounted block device, the root first, gets the next free letter from C:
                    ' (its mount point is the volume name, the start of its UUID the serial number).
                    list = HostFiles.Instances("Win32_LogicalDisk")
                    Dim taken As New HashSet(Of Char)(list.Select(Function(disk) CStr(disk.Values("Caption"))).Concat(HostFiles.Instances("Win32_CDROMDrive").Select(Function(drive) CStr(drive.Values("Drive")))).Where(Function(name) name <> "").Select(Function(name) Char.ToUpperInvariant(name(0))))
                    Dim letter As Char = "C"c
                    ' Only 2 (removable) or 3 (local disk) come out of this loop. A network share
                    ' whose device is not under /dev/ gets no letter unless it is mounted at the
                    ' root, whereas Windows lists mapped network drives with DriveType 4.
                    For Each mount As String() In Mounts().Where(Function(item) item(0).StartsWith("/dev/") OrElse item(1) = "/").GroupBy(Function(item) item(0)).Select(Function(device) device.OrderBy(Function(item) item(1).Length).First()).OrderBy(Function(item) item(1) <> "/")
                        Do While taken.Contains(letter)
                            letter = ChrW(AscW(letter) + 1)
                        Loop
                        taken.Add(letter)
                        Dim drive As New DriveInfo(mount(1))
                        Dim block As String = Text.RegularExpressions.Regex.Replace(Path.GetFileName(mount(0)), "p?\d+$", "")
                        Dim uuid As String = If(Directory.Exists("/dev/disk/by-uuid"), Directory.GetFiles("/dev/disk/by-uuid"), New String() {}).FirstOrDefault(Function(link) Path.GetFileName(If(LinkTarget(link), "")) = Path.GetFileName(mount(0)))
                        list.Add(New SWbemObject("Win32_LogicalDisk", "Caption", letter & ":", "DriveType", If(ReadText("/sys/block/" & block & "/removable") = "1", 2, 3), "FileSystem", mount(2), "VolumeName", mount(1),
                            "VolumeSerialNumber", If(uuid Is Nothing, "", Strings.Left(Path.GetFileName(uuid).Replace("-", "").ToUpperInvariant(), 8)),
                            "Size", drive.TotalSize.ToString(), "FreeSpace", drive.TotalFreeSpace.ToString()))
                    Next
                Case "win32_networkadapterconfiguration"
                    ' Each interface but loopback; Linux has no WINS, so those are null.
                    For Each adapter As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces().Where(Function(item) item.NetworkInterfaceType <> NetworkInterfaceType.Loopback)
                        Dim properties As IPInterfaceProperties = adapter.GetIPProperties()
                        Dim addresses As Object() = properties.UnicastAddresses.Select(Function(unicast) CObj(unicast.Address.ToString().Split("%"c)(0))).ToArray()
                        Dim dns As Object() = properties.DnsAddresses.Select(Function(address) CObj(address.ToString())).ToArray()
                        ' Description is the interface name, such as eth0, where Windows gives the
                        ' adapter's product description.
                        list.Add(New SWbemObject("Win32_NetworkAdapterConfiguration", "IPEnabled", addresses.Length > 0, "Description", adapter.Name, "IPAddress", If(addresses.Length > 0, addresses, Nothing),
                            "MACAddress", If(adapter.GetPhysicalAddress().GetAddressBytes().Length = 0, Nothing, String.Join(":", adapter.GetPhysicalAddress().GetAddressBytes().Select(Function(octet) octet.ToString("X2")))),
                            "DHCPEnabled", properties.GetIPv4Properties().IsDhcpEnabled, "DHCPServer", properties.DhcpServerAddresses.Select(Function(address) address.ToString()).FirstOrDefault(),
                            "DNSServerSearchOrder", If(dns.Length > 0, dns, Nothing), "WINSPrimaryServer", Nothing, "WINSSecondaryServer", Nothing,
                            "ServiceName", Path.GetFileName(LinkTarget("/sys/class/net/" & adapter.Name & "/device/driver"))))
                    Next
                Case "win32_process"
                    list = Processes()
                Case "win32_timezone"
                    Dim offset As TimeSpan = TimeZoneInfo.Local.BaseUtcOffset
                    ' Caption joins the standard offset with the local zone's id as the runtime
                    ' reports it. Windows shows its own display name for the zone instead. The
                    ' hh\:mm pattern drops the sign, which the "-" or "+" prefix adds back.
                    list.Add(New SWbemObject("Win32_TimeZone", "Caption", "(UTC" & If(offset < TimeSpan.Zero, "-", "+") & offset.ToString("hh\:mm") & ") " & TimeZoneInfo.Local.Id))
                Case Else
                    Return HostFiles.Instances(className)
            End Select
            Return list
        End Function

        ''' <summary>A CIM_DATETIME text, yyyyMMddHHmmss.ffffff and the offset from UTC in minutes, e.g. 20261215010000.000000+060.</summary>
        Friend Function Cim(ByVal time As Date) As String
            Dim minutes As Integer = CInt(TimeZoneInfo.Local.GetUtcOffset(time).TotalMinutes)
            Return time.ToString("yyyyMMddHHmmss.ffffff", CultureInfo.InvariantCulture) & If(minutes < 0, "-", "+") & Math.Abs(minutes).ToString("000")
        End Function

        ''' <summary>The names of the installed Debian packages (dpkg's status file), read again when the file changes.</summary>
        Friend Function InstalledPackages() As SortedSet(Of String)
            Const status As String = "/var/lib/dpkg/status"
            SyncLock PackageLock
                If Packages Is Nothing OrElse File.GetLastWriteTimeUtc(status) <> PackagesStamp Then
                    Packages = New SortedSet(Of String)(StringComparer.OrdinalIgnoreCase)
                    PackagesStamp = File.GetLastWriteTimeUtc(status)
                    Dim name As String = Nothing
                    For Each line As String In If(File.Exists(status), File.ReadLines(status), New String() {})
                        If line.StartsWith("Package: ") Then name = line.Substring(9).Trim()
                        If line.StartsWith("Status: ") AndAlso line.EndsWith(" installed") AndAlso name IsNot Nothing Then Packages.Add(name)
                    Next
                End If
                Return Packages
            End SyncLock
        End Function

        ' Processes from /proc, leaving out kernel threads and exited (zombie) ones, which Windows would not list.
        Private Function Processes() As List(Of SWbemObject)
            Dim list As New List(Of SWbemObject)
            ' Windows also lists the System Idle Process with id 0. It has no /proc entry, so it
            ' never appears here.
            For Each folder As String In Directory.GetDirectories("/proc").Where(Function(item) Path.GetFileName(item).All(AddressOf Char.IsDigit))
                Try
                    Dim stat As String = File.ReadAllText(folder & "/stat")
                    Dim name As String = stat.Substring(stat.IndexOf("("c) + 1, stat.LastIndexOf(")"c) - stat.IndexOf("("c) - 1)
                    Dim fields As String() = stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)
                    Dim id As Integer = CInt(Path.GetFileName(folder))
                    If fields(0) = "Z" OrElse fields(1) = "2" OrElse id = 2 Then Continue For
                    Dim commandLine As String = File.ReadAllText(folder & "/cmdline").Replace(ChrW(0), " ").Trim()
                    ' Name and Caption are the kernel's command name from the stat file, which
                    ' Linux cuts to 15 characters and which carries no ".exe". Windows gives the
                    ' executable's file name in both.
                    list.Add(New SWbemObject("Win32_Process", "Caption", name, "Name", name, "ProcessId", id, "ParentProcessId", CInt(fields(1)),
                        "ExecutablePath", LinkTarget(folder & "/exe"), "CommandLine", If(commandLine = "", Nothing, commandLine),
                        "WorkingSetSize", (CLng(Val(If(Entry(folder & "/status", "VmRSS", ":"c), "0"))) * 1024).ToString()))
                Catch ex As Exception
                    ' The process ended while it was read.
                End Try
            Next
            Return list
        End Function

        ' The boot time, or the time Reboot() recorded when that is later.
        Private Function BootTime() As Date
            Dim boot As Date = Date.Now.AddSeconds(-Val(ReadText("/proc/uptime").Split(" "c)(0)))
            Dim btime As String = Entry("/proc/stat", "btime", " "c)
            If btime IsNot Nothing Then boot = DateTimeOffset.FromUnixTimeSeconds(CLng(btime)).LocalDateTime
            Dim recorded As Date = HostFiles.RecordedBootTime()
            Return If(recorded > boot, recorded, boot)
        End Function

        ' When the system was put on the disk: the oldest of the installer's log, the machine id and the base-files package.
        Private Function InstallDate() As Date
            Return {"/var/log/installer", "/etc/machine-id", "/var/lib/dpkg/info/base-files.list"}.Where(Function(item) File.Exists(item) OrElse Directory.Exists(item)).Select(Function(item) File.GetLastWriteTime(item)).DefaultIfEmpty(Date.Now).Min()
        End Function

        ' The telephone country code of the machine's region, as Windows gives it (1 when no region is set).
        Private Function CountryCode() As String
            Dim codes As Dictionary(Of String, String) = "US=1,CA=1,GB=44,IE=353,DE=49,AT=43,CH=41,FR=33,BE=32,NL=31,LU=352,IT=39,ES=34,PT=351,DK=45,SE=46,NO=47,FI=358,PL=48,CZ=420,RU=7,TR=90,GR=30,ZA=27,IN=91,CN=86,JP=81,KR=82,AU=61,NZ=64,BR=55,MX=52,AR=54".Split(","c).ToDictionary(Function(pair) pair.Split("="c)(0), Function(pair) pair.Split("="c)(1))
            Dim region As String = CultureInfo.CurrentCulture.Name
            region = If(region.Contains("-"), region.Substring(region.LastIndexOf("-"c) + 1).ToUpperInvariant(), "")
            Return If(codes.ContainsKey(region), codes(region), "1")
        End Function

        ' SMBIOS chassis type to PCSystemType: 1 desktop, 2 mobile, 4 enterprise server; null without DMI.
        Private Function SystemType(ByVal chassis As String) As Object
            If chassis Is Nothing Then Return Nothing
            Select Case CInt(Val(chassis))
                Case 3 To 7, 13, 15, 16, 24, 35, 36 : Return 1
                Case 8 To 12, 14, 30 To 32 : Return 2
                Case 17, 23, 28, 29 : Return 4
            End Select
            Return 0
        End Function

        ' Busy share of all processors between two readings of /proc/stat a quarter second apart.
        Private Function CpuLoad() As Integer
            Dim before As Long() = CpuTimes()
            Threading.Thread.Sleep(250)
            Dim after As Long() = CpuTimes()
            Dim total As Long = after(0) - before(0)
            Return If(total <= 0, 0, CInt((total - (after(1) - before(1))) * 100 / total))
        End Function

        Private Function CpuTimes() As Long()
            Dim times As Long() = File.ReadLines("/proc/stat").First().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Take(8).Select(Function(item) CLng(item)).ToArray()
            Return {times.Sum(), times(3) + times(4)}
        End Function

        Private Function CpuInfo() As List(Of Dictionary(Of String, String))
            Dim list As New List(Of Dictionary(Of String, String))
            For Each block As String In File.ReadAllText("/proc/cpuinfo").Split(New String() {vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim cpu As Dictionary(Of String, String) = block.Split(ChrW(10)).Where(Function(line) line.Contains(":")).GroupBy(Function(line) line.Split(":"c)(0).Trim()).ToDictionary(Function(group) group.Key, Function(group) group.First().Substring(group.First().IndexOf(":"c) + 1).Trim())
                If cpu.ContainsKey("processor") Then list.Add(cpu)
            Next
            Return list
        End Function

        Private Function Field(ByVal cpu As Dictionary(Of String, String), ByVal name As String) As String
            Return If(cpu.ContainsKey(name), cpu(name), If(name = "physical id", "0", Nothing))
        End Function

        Private Function MemoryKb(ByVal name As String) As Long
            Return CLng(Val(Entry("/proc/meminfo", name, ":"c)))
        End Function

        ' Mounted file systems from /proc/mounts: device, mount point, type.
        Private Function Mounts() As List(Of String())
            Return File.ReadAllLines("/proc/mounts").Select(Function(line) line.Split(" "c).Take(3).Select(Function(item) item.Replace("\040", " ")).ToArray()).Where(Function(item) item.Length = 3).ToList()
        End Function

        ' The value after "name" and the separator on a line of a key/value file, without quotes; Nothing when absent.
        Private Function Entry(ByVal file As String, ByVal name As String, ByVal separator As Char) As String
            If Not IO.File.Exists(file) Then Return Nothing
            Dim line As String = IO.File.ReadLines(file).FirstOrDefault(Function(item) item.StartsWith(name & separator))
            Return If(line Is Nothing, Nothing, line.Substring(name.Length + 1).Trim().Trim(""""c))
        End Function

        Private Function ReadText(ByVal file As String) As String
            Try
                Return If(IO.File.Exists(file), IO.File.ReadAllText(file).Trim(), Nothing)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Function LinkTarget(ByVal link As String) As String
            Dim buffer(4095) As Byte
            Dim length As Long = readlink(link, buffer, New IntPtr(buffer.Length)).ToInt64()
            Return If(length <= 0, Nothing, Text.Encoding.UTF8.GetString(buffer, 0, CInt(length)))
        End Function

    End Module

End Namespace
