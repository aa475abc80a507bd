Public NotInheritable Class SplashScreenCPHAD

    Private Sub SplashScreenCPHAD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The title, version and copyright come from the assembly, as in the About box.
        ApplicationTitle.Text = My.Application.Info.Title
        Version.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Copyright.Text = My.Application.Info.Copyright
    End Sub

End Class
