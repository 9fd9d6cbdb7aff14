Public NotInheritable Class SplashScreenSL

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Replace the build and revision numbers
        Version.Text = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
    End Sub

End Class
