Namespace My

    ''' <summary>
    ''' The half of MyApplication that names the main form and opens the databases at start.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PD2STPRO._MainForm
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            OpenDatabases()
        End Sub
    End Class

End Namespace
