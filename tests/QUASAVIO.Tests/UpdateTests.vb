' The check for a new version (FrmMain.EnumsAndUpdates.vb) against the update folder on this machine that the
' settings' UpdateAddress names (MainWindowFixture.UpdateFolder).
<Collection("Main window")>
Public Class UpdateTests
    Inherits MainWindowTestBase
    Implements IDisposable

    ''' <summary>
    ''' The folder under the app's Settings where the 1.2.0 package is expected to be unpacked.
    ''' </summary>
    Private ReadOnly m_sPackage As String = MainWindowFixture.AppDir & "Settings/VersionInfo/1.2.0/"
    'What the check puts in the app folder, when it was not there before
    Private ReadOnly m_bNewVersionInfo As Boolean = Not Directory.Exists(MainWindowFixture.AppDir & "Settings/VersionInfo")
    ''' <summary>
    ''' These flags are read when the test instance is built, before its check runs, so Dispose
    ''' deletes the VersionInfo folder and launcher only when the check created them.
    ''' </summary>
    Private ReadOnly m_bNewLauncher As Boolean = Not File.Exists(MainWindowFixture.AppDir & "MP3PreApp.exe")

    Public Sub New(oApp As MainWindowFixture)
        MyBase.New(oApp)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllText(MainWindowFixture.UpdateFolder & "VersionInfo/versioninfo.txt", "1.0.0.0")
        MySettings.UpdateAddress = New Uri(MainWindowFixture.UpdateFolder).AbsoluteUri
        If m_bNewVersionInfo AndAlso Directory.Exists(MainWindowFixture.AppDir & "Settings/VersionInfo") Then Directory.Delete(MainWindowFixture.AppDir & "Settings/VersionInfo", True)
        If m_bNewLauncher Then File.Delete(MainWindowFixture.AppDir & "MP3PreApp.exe")
    End Sub

    ''' <summary>
    ''' The log length before the check, so LogSince reads only lines the check appends.
    ''' </summary>
    Private m_lLogStart As Long

    ' Runs the check as the main window's Load does.
    Private Sub CheckForNewVersion()
        ' With no log yet, 0 makes the whole file count as new.
        m_lLogStart = If(File.Exists(LogPath), New FileInfo(LogPath).Length, 0)
        ' The check is non-public, so it is found by reflection and invoked on the form through
        ' Ui.
        m_oApp.Ui(Sub() GetType(QUASAVIO.FrmMain).GetMethod("CheckForNewVersion", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m_oApp.Form, Nothing))
    End Sub

    ''' <summary>
    ''' Publishes a version to the local update folder: a zip named after the version, holding a
    ''' launcher and new.txt, and versioninfo.txt naming that version.
    ''' </summary>
    Private Sub Publish(sVersion As String)
        Dim sPackage As String = Path.Combine(MainWindowFixture.UpdateFolder, "package")
        Directory.CreateDirectory(sPackage)
        File.WriteAllText(Path.Combine(sPackage, "MP3PreApp.exe"), "launcher " & sVersion)
        File.WriteAllText(Path.Combine(sPackage, "new.txt"), sVersion)
        Dim oZip As New ICSharpCode.SharpZipLib.Zip.FastZip()
        ' FastZip takes the zip name, the source folder, recurse and a file filter; Nothing means
        ' no filter.
        oZip.CreateZip(MainWindowFixture.UpdateFolder & sVersion & ".zip", sPackage, True, Nothing)
        ' Only the zip is left in the update folder.
        Directory.Delete(sPackage, True)
        File.WriteAllText(MainWindowFixture.UpdateFolder & "VersionInfo/versioninfo.txt", sVersion)
    End Sub

    <Fact>
    Public Sub NewerVersionIsDownloadedForTheLauncherWhichGetsItsOwnFileNow()
        Publish("1.2.0")
        CheckForNewVersion()

        Dim sPrompt As String = AnswerMessageBox()
        Assert.StartsWith("Version 1.2.0 has been downloaded", sPrompt)
        ' Unpacked where the launcher installs from at the next start; only the launcher is replaced now.
        Assert.Equal("1.2.0", File.ReadAllText(m_sPackage & "new.txt"))
        Assert.Equal("launcher 1.2.0", File.ReadAllText(MainWindowFixture.AppDir & "MP3PreApp.exe"))
        ' new.txt must stay in the unpacked package and not be copied beside the program.
        Assert.False(File.Exists(MainWindowFixture.AppDir & "new.txt"))
    End Sub

    <Fact>
    Public Sub EqualOrOlderVersionDoesNothing()
        ' Both a short version string and a five-part one are tried, and neither may start an
        ' upgrade.
        For Each sVersion As String In New String() {"1.0", "0.9.9.9.9"}
            Publish(sVersion)
            CheckForNewVersion()
            ' The logged current version shows that the check read the published file.
            m_oApp.WaitFor(Function() LogSince(m_lLogStart).Contains("Current Version: " & sVersion))
            ' Gives an upgrade time to begin, so the absence of "Upgrading" below is meaningful.
            Threading.Thread.Sleep(500)
            Assert.DoesNotContain("Upgrading", LogSince(m_lLogStart))
            Assert.False(Directory.Exists(MainWindowFixture.AppDir & "Settings/VersionInfo/" & sVersion))
        Next
    End Sub

    <Fact>
    Public Sub UnreachableServiceIsReportedAsAFirewallWarning()
        ' Points the check at port 9 on this machine so that the connection fails.
        MySettings.UpdateAddress = "http://127.0.0.1:9/"
        CheckForNewVersion()
        ' The failure is read from the first entry of PublicUpdateColl.
        m_oApp.WaitFor(Function() PublicUpdateColl.Count > 0 AndAlso PublicUpdateColl(0).Body.EndsWith("Checking for a new version failed - Firewall?"))
    End Sub
End Class
