' Settings kept between runs, and the trial decision.
Public Class SettingsTests

    <Fact>
    Public Sub AChangedSettingSurvivesARestart()
        InitializeSettings()
        Dim saved As Integer = ApplicationSettings.NbrParallelProcesses
        Try
            ApplicationSettings.NbrParallelProcesses = saved + 3
            SaveSettings()
            ' The value is set to zero before reloading, so the assertion can pass only if the
            ' value came back from the saved settings.
            ApplicationSettings.NbrParallelProcesses = 0
            InitializeSettings()
            Assert.Equal(saved + 3, ApplicationSettings.NbrParallelProcesses)
        Finally
            ' The old value is restored and saved even when the assertion fails, so later runs
            ' start from it.
            ApplicationSettings.NbrParallelProcesses = saved
            SaveSettings()
        End Try
    End Sub

    <Fact>
    Public Sub AnUnregisteredCopyIsTheTrial()
        InitializeSettings()
        DetermineIfTrialVersion()
        Assert.False(ApplicationSettings.Registered)
        Assert.True(IsTrialVersion)
        Assert.True(TrialLines > 0)
    End Sub

End Class
