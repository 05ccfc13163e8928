' The start through ModMain.Main, as MainWindowFixture runs it: the licence agreement, the saved
' settings, /NewVer, the trial warning and the closing save.
<Collection("Main window")>
Public Class StartTests
    ''' <summary>
    ''' The fixture is shared by the "Main window" collection, so this test only reads what the
    ''' fixture recorded during its start.
    ''' </summary>
    Private ReadOnly m_oApp As MainWindowFixture

    Public Sub New(oApp As MainWindowFixture)
        m_oApp = oApp
    End Sub

    <Fact>
    Public Sub StartShowsTheAgreementThenTheWindowWithTheTrialWarningAndTheSettings()
        Assert.False(m_oApp.RefusedStartOpenedMainWindow)
        ' The saved address must be the AbsoluteUri form of the local update folder.
        Assert.Equal(New Uri(MainWindowFixture.UpdateFolder).AbsoluteUri, MySettings.UpdateAddress)
        Assert.Equal(#12/15/2026#, MySettings.EULAModifiedDate)
        ' Checks that the date reached the saved settings file on disk in ISO form, not only the
        ' in-memory setting.
        Assert.Contains("<EULAModifiedDate>2026-12-15", File.ReadAllText(MainWindowFixture.AppDir & "Settings/QUASAVIO.Objects.MySettings.SavedSettings.config"))

        ' The settings tab that was selected at start, as the fixture recorded it.
        Assert.Equal("About Us / Register", m_oApp.SettingsTabAtStart)
        Assert.Contains(m_oApp.MessagesAtStart, Function(s) s.EndsWith("WARNING: Your trial period has expired"))
        Assert.Contains(m_oApp.MessagesAtStart, Function(s) s.EndsWith("Application Started"))
        Assert.Contains(m_oApp.MessagesAtStart, Function(s) s.EndsWith("Updated to version 9.9 successfully!"))
    End Sub
End Class
