Public NotInheritable Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lbCopyright.Text = "Copyright " & Chr(169) & " 2012 Fabrikam Labs"
        lbVersion.Text = "Version " & My.Application.Info.Version.ToString.Substring(0, 8)

        If Not My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\SymMover\settings.ini") Then
            lbFirstStartup.Text = "First startup might take some time." & vbCrLf & "Please wait..."
        End If
    End Sub

End Class
