''' <summary>
''' Fills the splash screen's title and version labels from the application's assembly information
''' when the form loads.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Title_Label.Text = My.Application.Info.ProductName
        Version_Label.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

End Class
