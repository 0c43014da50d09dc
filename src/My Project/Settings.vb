Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider reads application settings only from applicationSettings, not from
        ' the connectionStrings entry where a connection string setting lives, so take it from there.
        Private Sub MySettings_SettingsLoaded(sender As Object, e As Global.System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            Dim entry = Global.System.Configuration.ConfigurationManager.ConnectionStrings("LIS.My.MySettings.LISConnectionString")
            If entry IsNot Nothing Then Me("LISConnectionString") = entry.ConnectionString
        End Sub
    End Class
End Namespace
