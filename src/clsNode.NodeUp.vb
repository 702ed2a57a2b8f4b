' Checks whether the node's host answers a ping, using the configured timeout, and optionally
' tries once more with a second timeout before calling the node down.
Partial Public Class clsNode

#Region "Data Methods"
    Public Sub ToTXT()

    End Sub
    Public Function NodeUp() As Boolean
        Using pngMachine As New System.Net.NetworkInformation.Ping
            Dim pngReply As System.Net.NetworkInformation.PingReply

            Try
                ' An unresolvable host throws PingException here rather than returning a failed
                ' status, and counts as down.
                pngReply = pngMachine.Send(Node_Host, My.Settings.Ping_PingTimeout)
                ' Only a Success status counts as up; any other status goes to the retry branch.
                If pngReply.Status.ToString() = "Success" Then
                    Return True
                Else
                    If My.Settings.Ping_SecondKnockEnabled = True Then

                        ' If this retry also fails, no Return runs, so Visual Basic returns the
                        ' default False.
                        pngReply = pngMachine.Send(Node_Host, My.Settings.Ping_SecondKnockTimeout)
                        If pngReply.Status.ToString = "Success" Then
                            Return True
                        Else
                        End If
                    Else
                        Return False
                    End If
                End If
            Catch ex As System.Net.NetworkInformation.PingException
                Return False
            End Try
        End Using

    End Function
#End Region

End Class
