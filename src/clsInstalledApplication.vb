Public Class clsInstalledApplication
    'Governs the data that we work with to characterize the applications a specific Dordalin HTTP node says it has on it.
    Public NodeID As Long = 0
    Public Application As String = ""

    ''' <summary>
    ''' Expects "NodeID~|~Application". On a missing field or non-numeric ID, parsing stops
    ''' silently and the remaining fields keep their defaults.
    ''' </summary>
    Public Sub New(ByVal ApplicationData As String)
        Try
            Dim Data As Array = Split(ApplicationData, "~|~")
            Me.NodeID = Data(0)
            Me.Application = Data(1)
        Catch ex As Exception

        End Try
    End Sub

End Class
