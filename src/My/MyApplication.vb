' Before base startup runs, sets a minimum splash-screen display time and registers the report
' font resolver.
Namespace My

    Partial Class MyApplication
        Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            ' The value is in milliseconds, so 1000 keeps the splash screen up for at least one
            ' second.
            Me.MinimumSplashScreenDisplayTime = 1000
            ReportFontResolver.Register()
            Return MyBase.OnInitialize(commandLineArgs)
        End Function


    End Class

End Namespace
