''' <summary>
''' Parses one string of seven fields separated by ~|~ into a video adapter record.
''' </summary>
Public Class clsVideoAdapter
    Public VideoAdapterID As Long = 0
    Public NodeID As Long = 0
    Public Description As String = ""
    Public Resolution As String = ""
    Public ColorDepth As Integer = 0
    Public RefreshRate As Integer = 0
    Public Memory As Long = 0

    Sub New(ByVal VideoAdapterData As String)
        Try
            Dim VideoAdapterDataSplit() As String = Split(VideoAdapterData, "~|~")
            ' Numeric slots convert implicitly. A short string or a non-numeric piece ends parsing
            ' silently: earlier fields keep their parsed values and later ones keep their
            ' defaults.
            VideoAdapterID = VideoAdapterDataSplit(0)
            NodeID = VideoAdapterDataSplit(1)
            Description = VideoAdapterDataSplit(2)
            Resolution = VideoAdapterDataSplit(3)
            ColorDepth = VideoAdapterDataSplit(4)
            RefreshRate = VideoAdapterDataSplit(5)
            Memory = VideoAdapterDataSplit(6)
        Catch ex As Exception

        End Try
    End Sub


End Class
