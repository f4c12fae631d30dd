''' <summary>
''' Shows the shared length and force units in two selectors on load, and writes each new selection
''' straight back to those settings.
''' </summary>
Public Class Units

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Lunits.Text = General.Unit.Length
        Funits.Text = General.Unit.Force
    End Sub

    Private Sub Funits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Funits.SelectedIndexChanged
        ' The choice is stored as text, which load puts back into the selector.
        General.Unit.Force = CStr(Funits.SelectedItem)
    End Sub

    Private Sub Lunits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lunits.SelectedIndexChanged
        General.Unit.Length = CStr(Lunits.SelectedItem)
    End Sub
End Class
