Public Class clsInstalledPrinter
    'Governs the data that we work with to characterize the printers a specific Dordalin HTTP node says it has on it.
    Public PrinterID As Long = 0
    Public NodeID As Long = 0
    Public Name As String = ""
    Public Comment As String = ""
    Public IsDefault As Boolean = False
    Public DriverName As String = ""
    Public IsLocal As Boolean = False
    Public PortName As String = ""
    Public ServerName As String = ""
    Public IsShared As Boolean = False
    Public ShareName As String = ""

    ''' <summary>
    ''' Expects eleven fields separated by "~|~" in the order assigned below. Boolean fields
    ''' need convertible text such as "True" or "False". The first failing field stops parsing
    ''' silently, so it and every later field keep their defaults.
    ''' </summary>
    Public Sub New(ByVal PrinterData As String)
        Try
            Dim Data As Array = Split(PrinterData, "~|~")
            Me.PrinterID = Data(0)
            Me.NodeID = Data(1)
            Me.Name = Data(2)
            Me.Comment = Data(3)
            Me.IsDefault = Data(4)
            Me.DriverName = Data(5)
            Me.IsLocal = Data(6)
            Me.PortName = Data(7)
            Me.ServerName = Data(8)
            Me.IsShared = Data(9)
            Me.ShareName = Data(10)
        Catch ex As Exception

        End Try
    End Sub

End Class
