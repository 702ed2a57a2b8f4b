''' <summary>
''' Splits "~|~"-separated text into ID, node ID and description. "5~|~2~|~Speakers" yields 5, 2,
''' "Speakers". Errors are swallowed, keeping the fields already set.
''' </summary>
Public Class clsAudioAdapter
	Public AudioAdapterID As Long = 0
	Public NodeID As Long = 0
	Public Description As String = ""
	Public Sub New(ByVal AudioAdapterData As String)
		Try
			Dim TempArray As Array = Split(AudioAdapterData, "~|~")
			Me.AudioAdapterID = TempArray(0)
			Me.NodeID = TempArray(1)
			Me.Description = TempArray(2)
		Catch excpt As Exception
		End Try
	End Sub
End Class
