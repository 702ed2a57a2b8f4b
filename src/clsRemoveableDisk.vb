''' <summary>
''' Builds one removable-disk record by splitting a single string on "~|~" into seven fields: ID,
''' node ID, drive letter, file system, volume label, serial number and capacity.
''' </summary>
Public Class clsRemoveableDisk
    Public RemoveableDiskID As Long = 0
    Public NodeID As Long = 0
    Public DriveLetter As String = ""
    Public FileSystem As String = ""
    Public VolumeLabel As String = ""
    Public VolumeSerialNumber As String = ""
    Public Capacity As Long = 0

    Public Sub New(ByVal RemoveableDiskData As String)
        Dim mySplitString As Array
        ' Any error, such as too few fields or a non-numeric ID, is caught and ignored. Fields set
        ' before the error keep their parsed values and the rest keep their defaults, so
        ' "5~|~2~|~E:" sets the first three fields and then stops.
        Try
            mySplitString = Split(RemoveableDiskData, "~|~")
            RemoveableDiskID = mySplitString(0)
            NodeID = mySplitString(1)
            DriveLetter = mySplitString(2)
            FileSystem = mySplitString(3)
            VolumeLabel = mySplitString(4)
            VolumeSerialNumber = mySplitString(5)
            Capacity = mySplitString(6)
        Catch ex As Exception

        End Try
    End Sub
End Class
