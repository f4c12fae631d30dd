''' <summary>
''' Help > About: the product's name and version.
''' </summary>
Public Class frmAbout

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        LProduct.Text = ProductDesc
        LVersion.Text = "Version " & GetType(frmAbout).Assembly.GetName().Version.ToString()
        MyBase.OnLoad(e)
    End Sub
End Class
