Public Class clsLogicalDisk
    'Governs the data that we work with to characterize the logical disks a specific Dordalin HTTP node says it has on it.
    Public LogicalDiskID As Long = 0
    Public NodeID As Long = 0
    Public DriveLetter As String = ""
    Public FileSystem As String = ""
    Public VolumeLabel As String = ""
    Public VolumeSerialNumber As String = ""
    Public Capacity As Long = 0

    ''' <summary>
    ''' Expects seven fields separated by "~|~". Capacity must be numeric text that fits a Long.
    ''' A failure stops parsing silently and leaves later fields at their defaults.
    ''' </summary>
    Public Sub New(ByVal LogicalDiskData As String)
        Try
            Dim Data As Array = Split(LogicalDiskData, "~|~")
            Me.LogicalDiskID = Data(0)
            Me.NodeID = Data(1)
            Me.DriveLetter = Data(2)
            Me.FileSystem = Data(3)
            Me.VolumeLabel = Data(4)
            Me.VolumeSerialNumber = Data(5)
            Me.Capacity = Data(6)
        Catch ex As Exception

        End Try
    End Sub

End Class
