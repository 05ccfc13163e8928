' The check for a new version (FrmMain.15.vb) against the update folder on this machine that the
' settings' UpdateAddress names (MainWindowFixture.UpdateFolder).
<Collection("Main window")>
Public Class UpdateTests
    Implements IDisposable

    Private ReadOnly m_oApp As MainWindowFixture
    Private ReadOnly m_sPackage As String = MainWindowFixture.AppDir & "Settings/VersionInfo/1.2.0/"

    Public Sub New(oApp As MainWindowFixture)
        m_oApp = oApp
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllText(MainWindowFixture.UpdateFolder & "VersionInfo/versioninfo.txt", "1.0.0.0")
        MySettings.UpdateAddress = New Uri(MainWindowFixture.UpdateFolder).AbsoluteUri
        If Directory.Exists(MainWindowFixture.AppDir & "Settings/VersionInfo") Then Directory.Delete(MainWindowFixture.AppDir & "Settings/VersionInfo", True)
        File.Delete(MainWindowFixture.AppDir & "MP3PreApp.exe")
    End Sub

    Private m_lLogStart As Long

    ' Runs the check as the main window's Load does.
    Private Sub CheckForNewVersion()
        m_lLogStart = If(File.Exists(LogPath), New FileInfo(LogPath).Length, 0)
        m_oApp.Ui(Sub() GetType(QUASAVIO.FrmMain).GetMethod("CheckForNewVersion", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m_oApp.Form, Nothing))
    End Sub

    Private ReadOnly Property LogPath As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "QUASAVIOLog.txt")
        End Get
    End Property

    ' What the program logged since the check started, read without blocking its writes.
    Private Function LogSinceCheck() As String
        Using oStream As New FileStream(LogPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            oStream.Seek(m_lLogStart, SeekOrigin.Begin)
            Return New StreamReader(oStream).ReadToEnd()
        End Using
    End Function

    Private Sub Publish(sVersion As String)
        Dim sPackage As String = Path.Combine(MainWindowFixture.UpdateFolder, "package")
        Directory.CreateDirectory(sPackage)
        File.WriteAllText(Path.Combine(sPackage, "MP3PreApp.exe"), "launcher " & sVersion)
        File.WriteAllText(Path.Combine(sPackage, "new.txt"), sVersion)
        Dim oZip As New ICSharpCode.SharpZipLib.Zip.FastZip()
        oZip.CreateZip(MainWindowFixture.UpdateFolder & sVersion & ".zip", sPackage, True, Nothing)
        Directory.Delete(sPackage, True)
        File.WriteAllText(MainWindowFixture.UpdateFolder & "VersionInfo/versioninfo.txt", sVersion)
    End Sub

    <Fact>
    Public Sub NewerVersionIsDownloadedForTheLauncherWhichGetsItsOwnFileNow()
        Publish("1.2.0")
        CheckForNewVersion()

        Dim sPrompt As String = Nothing
        MainWindowFixture.AnswerDialog(Of QUASAVIO.Objects.UserControls.Msgbox.Form.MsgboxForm)(
            Sub(f)
                sPrompt = f.Controls("Lbl_Prompt").Text
                f.AcceptButton.PerformClick()
            End Sub)
        Assert.StartsWith("Version 1.2.0 has been downloaded", sPrompt)
        ' Unpacked where the launcher installs from at the next start; only the launcher is replaced now.
        Assert.Equal("1.2.0", File.ReadAllText(m_sPackage & "new.txt"))
        Assert.Equal("launcher 1.2.0", File.ReadAllText(MainWindowFixture.AppDir & "MP3PreApp.exe"))
        Assert.False(File.Exists(MainWindowFixture.AppDir & "new.txt"))
    End Sub

    <Fact>
    Public Sub EqualOrOlderVersionDoesNothing()
        For Each sVersion As String In New String() {"1.0", "0.9.9.9.9"}
            Publish(sVersion)
            CheckForNewVersion()
            m_oApp.WaitFor(Function() LogSinceCheck().Contains("Current Version: " & sVersion))
            Threading.Thread.Sleep(500)
            Assert.DoesNotContain("Upgrading", LogSinceCheck())
            Assert.False(Directory.Exists(MainWindowFixture.AppDir & "Settings/VersionInfo/" & sVersion))
        Next
    End Sub

    <Fact>
    Public Sub UnreachableServiceIsReportedAsAFirewallWarning()
        MySettings.UpdateAddress = "http://127.0.0.1:9/"
        CheckForNewVersion()
        m_oApp.WaitFor(Function() PublicUpdateColl.Count > 0 AndAlso PublicUpdateColl(0).Body.EndsWith("Checking for a new version failed - Firewall?"))
    End Sub
End Class
