''' <summary>
''' Edits the shared default material name through a combo box filled from MatList.
''' </summary>
Public Class DefaultMat

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Clearing first stops repeated loads from duplicating the entries.
        Material.Items.Clear()
        Material.Items.AddRange(MatList)
        Material.Text = DefaultMatName
    End Sub

    Private Sub Material_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Material.SelectedIndexChanged
        DefaultMatName = Material.SelectedItem
    End Sub
End Class
