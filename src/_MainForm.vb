' Main menu window: on load it sets the default units and the title, and its menu items open the
' product, units, material, about and install dialogs. The product item opens its dialog only
' after a license check passes. Exiting, by closing the window or by the Close item, releases the
' license and closes the three shared connections.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Public Class _MainForm
    Public App As String = VB6.GetPath
    Public password As String

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        remove_license()

        MatConnection.Close()
        StConnection.Close()
        UserConnection.Close()
    End Sub

    Private Sub MPD2STPRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MPD2STPRO.Click
        Dim LicenseStatus As String = License.CheckLicense(Product, pcode) 'CHECK LICENSE KEY
        ' A status containing "Error" is shown with that prefix removed; otherwise DecodeRetVal
        ' decides whether the dialog opens.
        If Not (LicenseStatus.IndexOf("Error") = -1) Then
            MsgBox(LicenseStatus.Replace("Error, ", ""), MsgBoxStyle.Critical, ProductDesc)
        Else
            If License.DecodeRetVal(LicenseStatus) Then
                pd2stpro_Ins.ShowDialog()
            End If
        End If
    End Sub

    Private Sub MUnits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MUnits.Click
        units_ins.ShowDialog()
    End Sub

    Private Sub MClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MClose.Click
        ' End stops the process at once without raising OnClosing, so this handler repeats the
        ' same cleanup itself.
        remove_license()
        MatConnection.Close()
        StConnection.Close()
        UserConnection.Close()
        End
    End Sub

    Private Sub MDefaultMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDefaultMat.Click
        material_ins.ShowDialog()
    End Sub

    Private Sub MAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MAbout.Click
        frmabout_ins.ShowDialog()
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Unit.Length = "MMS"
        Unit.Force = "NEWTON"
        Me.Text = ProductDesc
    End Sub

    Private Sub MPD2STPROHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MPD2STPROHelp.Click
        ' The manual path is built from the application folder.
        Process.Start(VB6.GetPath() + "\manuals\PD2STPRO.pdf")
    End Sub

    Private Sub MRenew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MRenew.Click
        Install.ShowDialog()
    End Sub
End Class
