' Part of a DevExpress form that checks three server entries (primary, secondary, tertiary) and
' closes on cancel. ValidateForm checks the tiers in that fixed order. Where a server text is
' filled but its from-address text is blank, it adds one bulleted line naming that tier. A blank
' server text is not checked.
Partial Public Class frmMailServers
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Functions"

    ''' <summary>
    ''' Returns "" when every tier passes, otherwise the bulleted lines joined by newlines. For
    ''' example, if primary and tertiary fail, the result is two lines with primary first.
    ''' </summary>
    Public Function ValidateForm() As String

        Dim strError As String = ""

        If txtPrimaryServer.Text <> "" Then
            If txtPrimaryFromAddress.Text = "" Then
                ' Only the first line added skips the newline, so the text never starts with a
                ' blank line.
                If strError = "" Then
                    strError = strError & Chr(modGlobal.StyleBullet) & " Primary Server details"
                Else
                    strError = strError & vbNewLine & Chr(modGlobal.StyleBullet) & " Primary Server details"
                End If
            End If
        End If

        If txtSecondaryServer.Text <> "" Then
            If txtSecondaryFromAddress.Text = "" Then
                If strError = "" Then
                    strError = strError & Chr(modGlobal.StyleBullet) & " Secondary Server details"
                Else
                    strError = strError & vbNewLine & Chr(modGlobal.StyleBullet) & " Secondary Server details"
                End If
            End If
        End If

        If txtTertiaryServer.Text <> "" Then
            If txtTertiaryFromAddress.Text = "" Then
                If strError = "" Then
                    strError = strError & Chr(modGlobal.StyleBullet) & " Tertiary Server details"
                Else
                    strError = strError & vbNewLine & Chr(modGlobal.StyleBullet) & " Tertiary Server details"
                End If
            End If
        End If

        Return strError
    End Function

#End Region

    ''' <summary>
    ''' Closes the form without calling ValidateForm.
    ''' </summary>
    Public Sub CancelButtonPressed()
        Me.Close()
    End Sub

End Class
