''' <summary>
''' Parses one optical drive record from a string whose eight fields are separated by "~|~", in the
''' order that the assignments below follow. If a conversion fails or fields are missing, the error
''' is swallowed. Fields assigned before the failure keep their parsed values, and the rest keep
''' their defaults.
''' </summary>
Public Class clsOpticalDrive

    Public OpticalDriveID As Long = 0
    Public NodeID As Long = 0
    Public Description As String = "", DriveLetter As String = "", MediaType As String = ""
    Public MediaLoaded As Boolean = False
    Public VolumeLabel As String = "", VolumeSerialNumber As String = ""

    Public Sub New(ByVal OpticalDriveData As String)

        Dim Data As Array

        Try

            Data = Split(OpticalDriveData, "~|~")

            OpticalDriveID = Data(0)
            NodeID = Data(1)
            Description = Data(2)
            DriveLetter = Data(3)
            MediaType = Data(4)
            MediaLoaded = Data(5)
            VolumeLabel = Data(6)
            VolumeSerialNumber = Data(7)

        Catch ex As Exception

        End Try

    End Sub
End Class
