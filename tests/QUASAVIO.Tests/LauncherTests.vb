' The launcher (001, MP3PreApp.exe) run as a user runs it: mono in an app folder of its own,
' with a stand-in main program that writes the arguments it was started with to args.txt, joined by '|'.
Public Class LauncherTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh folder, since xUnit builds a new instance of the class for every
    ''' test.
    ''' </summary>
    Private ReadOnly m_sApp As String = Path.Combine(Path.GetTempPath(), "preapp_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(m_sApp, "Settings"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MP3PreApp.exe"), Path.Combine(m_sApp, "MP3PreApp.exe"))
        ' The shell script sets IFS to '|', so "$*" joins the arguments with '|' and keeps spaces
        ' inside an argument. echo ends the file with a newline, which RunLauncher waits for.
        File.WriteAllText(Path.Combine(m_sApp, "MP3StudioV3.exe"), "#!/bin/sh" & vbLf & "IFS='|'; echo ""$*"" > ""$(dirname ""$0"")/args.txt""" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(m_sApp, "MP3StudioV3.exe") & """").WaitForExit()
        WriteVersion("1.0.0.0")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_sApp, True)
    End Sub

    Private Sub WriteVersion(sVersion As String)
        File.WriteAllText(Path.Combine(m_sApp, "Settings", "version.htf"), "<Version><VersionInfo>" & sVersion & "</VersionInfo></Version>")
    End Sub

    ''' <summary>
    ''' Lays out an update package as Settings/VersionInfo/&lt;version&gt;, with a launcher copy and
    ''' a skin file holding the version text, so a test can tell which package was installed.
    ''' </summary>
    Private Function Package(sVersion As String) As String
        Dim sDir As String = Path.Combine(m_sApp, "Settings", "VersionInfo", sVersion)
        Directory.CreateDirectory(Path.Combine(sDir, "Skins"))
        File.WriteAllText(Path.Combine(sDir, "MP3PreApp.exe"), "new launcher")
        File.WriteAllText(Path.Combine(sDir, "Skins", "skin.txt"), sVersion)
        Return sDir
    End Function

    ' Runs the launcher and returns the arguments the main program got (Nothing if it never started).
    Private Function RunLauncher(sArgs As String, Optional iWaitMs As Integer = 30000) As String
        ' UseShellExecute must be off for EnvironmentVariables to apply. HOME points into the app
        ' folder, and MONO_IOMAP=all lets mono match paths case-insensitively and with
        ' backslashes.
        Dim oInfo As New ProcessStartInfo("mono", "MP3PreApp.exe " & sArgs) With {.WorkingDirectory = m_sApp, .UseShellExecute = False}
        oInfo.EnvironmentVariables("HOME") = m_sApp
        oInfo.EnvironmentVariables("MONO_IOMAP") = "all"
        Using oProcess As Process = Process.Start(oInfo)
            Assert.True(oProcess.WaitForExit(iWaitMs), "the launcher did not finish")
        End Using
        ' The main program can finish after the launcher exits, so args.txt is polled for about 5
        ' seconds (50 × 100 ms). It counts only once it ends with echo's newline, so a
        ' half-written file is not read.
        Dim sArgsFile As String = Path.Combine(m_sApp, "args.txt")
        For i As Integer = 1 To 50
            If File.Exists(sArgsFile) AndAlso File.ReadAllText(sArgsFile).EndsWith(vbLf) Then Return File.ReadAllText(sArgsFile).Trim()
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    Private ReadOnly Property Log As String
        Get
            Return File.ReadAllText(Path.Combine(m_sApp, "QUASAVIOLog_PA.txt"))
        End Get
    End Property

    <Fact>
    Public Sub StartsMainProgramWithItsArgumentsAndLogsEachStep()
        ' The quoted "my song.mp3" stays one argument and arrives unsplit as the first '|' field.
        Assert.Equal("my song.mp3|/x", RunLauncher("""my song.mp3"" /x"))
        Assert.Contains("QUASAVIO PreApp Started", Log)
        Assert.Contains("RunApplication Started", Log)
    End Sub

    <Fact>
    Public Sub InstallsTheHighestNewerPackageAndPassesNewVer()
        Dim sNew As String = Package("1.2.0")
        Package("1.1.5")
        ' A folder that is no version must be ignored, yet it is gone afterwards, as the empty
        ' VersionInfo check shows.
        Directory.CreateDirectory(Path.Combine(m_sApp, "Settings", "VersionInfo", "junk"))

        ' Both 1.2.0 and 1.1.5 are above 1.0.0.0. Only the highest is installed and passed on as
        ' /NewVer 1.2.0, and both folders are removed.
        Assert.Equal("a|/NewVer|1.2.0", RunLauncher("a"))
        Assert.Equal("1.2.0", File.ReadAllText(Path.Combine(m_sApp, "Skins", "skin.txt")))
        ' The package's launcher copy is not installed over the running launcher.
        Assert.NotEqual("new launcher", File.ReadAllText(Path.Combine(m_sApp, "MP3PreApp.exe")))
        Assert.Contains("<VersionInfo>1.2.0</VersionInfo>", File.ReadAllText(Path.Combine(m_sApp, "Settings", "version.htf")))
        Assert.Empty(Directory.GetDirectories(Path.Combine(m_sApp, "Settings", "VersionInfo")))
    End Sub

    <Fact>
    Public Sub EqualPackageIsOnlyDeletedAndMissingVersionFileStillStarts()
        Package("1.0")
        Assert.Equal("", RunLauncher(""))
        Assert.False(Directory.Exists(Path.Combine(m_sApp, "Skins")))
        Assert.Empty(Directory.GetDirectories(Path.Combine(m_sApp, "Settings", "VersionInfo")))

        ' The file is cleared so that the second run's result comes only from that run.
        File.Delete(Path.Combine(m_sApp, "args.txt"))
        File.Delete(Path.Combine(m_sApp, "Settings", "version.htf"))
        ' Without version.htf, the launcher logs the missing file, still starts the main program
        ' and leaves the 2.0 package in place.
        Dim sKept As String = Package("2.0")
        Assert.Equal("", RunLauncher(""))
        Assert.Contains("version.htf is missing", Log)
        Assert.True(Directory.Exists(sKept))
    End Sub

    <Fact>
    Public Sub LogOlderThanTwelveHoursIsReplaced()
        Dim sLog As String = Path.Combine(m_sApp, "QUASAVIOLog_PA.txt")
        File.WriteAllText(sLog, "old line" & vbLf)
        ' Backdates the log's modification time past 12 hours, so the next run starts a new log.
        Process.Start("touch", "-d ""13 hours ago"" """ & sLog & """").WaitForExit()
        RunLauncher("")
        Assert.DoesNotContain("old line", Log)

        ' A freshly written log is under 12 hours old and is kept.
        File.WriteAllText(sLog, "recent line" & vbLf)
        RunLauncher("")
        Assert.Contains("recent line", Log)
    End Sub

    <Fact>
    Public Sub WaitsWhileTheMainProgramStillRuns()
        ' An exe named like the main program, run by mono as the launcher runs it, for 3 seconds.
        Dim sRunning As String = Path.Combine(m_sApp, "Running", "MP3StudioV3.exe")
        Directory.CreateDirectory(Path.GetDirectoryName(sRunning))
        ' mono's csharp.exe, copied under the main program's name, runs a 3-second sleep. This
        ' gives a mono process with MP3StudioV3.exe on its command line while the launcher starts.
        File.Copy("/usr/lib/mono/4.5/csharp.exe", sRunning)
        Dim oRunning As Process = Process.Start("mono", """" & sRunning & """ -e ""System.Threading.Thread.Sleep(3000);""")
        Dim dStart As Date = Now
        Assert.Equal("", RunLauncher(""))
        Assert.True(oRunning.HasExited)
        ' The launcher must have waited for that process to end. The 2.5-second floor leaves slack
        ' for start-up within the 3 seconds.
        Assert.True((Now - dStart).TotalSeconds >= 2.5)
    End Sub
End Class
