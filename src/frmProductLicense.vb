' Lets the user enter a product code, checks it with IsValidProductCode, and on success stores it
' in the shared ProductCode value and saves it through WriteProductCode. Both the Load and Shown
' handlers lock the text box and Accept button when the stored ProductCode already passes
' validation, so an already licensed copy only displays its code.
Imports DevExpress.XtraEditors

Public Class frmProductLicense

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        'Close form
        Me.Close()
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        'If user hasn't entered a product code
        If txtProductCode.Text = "" Then

            'Error, return
            SRError("You have not entered a product code.")
            ' An empty entry is rejected before validation, so IsValidProductCode is never called
            ' with an empty string from this button.
            Exit Sub
        End If

        'If product code is valid
        If IsValidProductCode(txtProductCode.Text) = True Then

            'Thank, save, notify, unload
            SRInfo("Thank you for purchasing Dordalin Rex. Please restart this product for changes to take effect.")
            ' ProductCode is replaced only after the entry validates, so an invalid entry never
            ' overwrites a stored code.
            ProductCode = txtProductCode.Text
            WriteProductCode()
            SRLog("Dordalin Rex product code approved.", 0)
            Me.Close()
            Exit Sub
        Else

            'Error
            SRError("You have entered an invalid product code.")
            ' After an invalid code the form stays open and ProductCode is unchanged, so the user
            ' can retry.
            Exit Sub
        End If
    End Sub

    Private Sub frmProductLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Check if already licensed
        If IsValidProductCode(ProductCode) = True Then
            txtProductCode.Text = ProductCode
            txtProductCode.Enabled = False
            cmdAccept.Enabled = False
            labInfo.Text = "Dordalin Rex has been successfully licensed"
        End If

    End Sub

    Private Sub frmProductLicense_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        'Check if already licensed
        If IsValidProductCode(ProductCode) = True Then
            ' Repeats the Load check once the form is first displayed, making the same field,
            ' button and label changes.
            txtProductCode.Text = ProductCode
            txtProductCode.Enabled = False
            cmdAccept.Enabled = False
            labInfo.Text = "Dordalin Rex has been successfully licensed"
        End If

    End Sub

End Class
