''' <summary>
''' Start-up window shown modally by mMain.Main. Loading it creates EpCom (database, settings,
''' texts), whose ActivationTimer closes this window on its fifth tick and then runs
''' CheckActivation, which writes the licence state into SerialNumber.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The first use of EpCom builds it and starts its ActivationTimer, so the timer ticks
            ' while this dialog runs its message loop.
            ApplicationTitle.Text = EpCom.MUI.UiText(1549)
            ' Minor is padded to two digits and Build is appended without a separator, as in About.
            Version.Text = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00") & My.Application.Info.Version.Build
            Copyright.Text = My.Application.Info.Copyright
        Catch ex As Exception
            iLog.SaveErrLog("SplashScreen1.vb", "SplashScreen1_Load", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

End Class
