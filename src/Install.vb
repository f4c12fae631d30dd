''' <summary>
''' Help > Renew / Repair Activation key, and CheckLicense when the product has no key or its
''' licence has expired: sends the product key and the activation key to the licence server.
''' </summary>
Public Class Install
    ''' <summary>
    ''' Whether an installed key is told in a message; CheckLicense sets it False while it shows
    ''' the dialog.
    ''' </summary>
    Public Showmessage As Boolean = True

    Private Sub InstallButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallButton.Click
        Dim Wait As New MsgForm
        Wait.Show()
        Wait.Refresh()
        Dim r As String = License.StartClient(LicenseServer, _License.INSTALL_LICENSE & "," & Product & "," & PrKey.Text & "," & ActivationKey.Text, False)
        Wait.Close()
        If r.IndexOf("Error") <> -1 Then
            MsgBox(r.Replace("Error, ", ""), MsgBoxStyle.Critical, ProductDesc)
        Else
            If Showmessage Then MsgBox("Activation key installed.", MsgBoxStyle.Information, ProductDesc)
            Me.Close()
        End If
    End Sub
End Class
