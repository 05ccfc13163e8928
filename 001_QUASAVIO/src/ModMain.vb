''' <summary>
''' Runs before the main application: it clears an old log, shows FrmAppRunning when that form
''' reports a running process, installs the highest-numbered update folder from
''' Settings\VersionInfo, and then starts the main executable. Main sets this order, and its Finally
''' block starts the application even when the update step throws. The installed version is read
''' from and written back to the XML file Settings\version.htf through CurrentVersion, which caches
''' the value it first reads. When an update is installed, m_sNewVersion carries its number to
''' RunApplication, which passes it on as /NewVer after the launcher's own arguments. Progress and
''' errors go to a log file in the user's documents folder.
''' </summary>
Module ModMain
    ''' <summary>
    ''' Executable file name in the application directory that RunApplication starts once the update
    ''' check is done.
    ''' </summary>
    Private Const m_cMainAppname = "MP3StudioV3.exe"

    ''' <summary>
    ''' Filled by the first read of CurrentVersion; while it is empty, the getter rereads the
    ''' version file.
    ''' </summary>
    Private m_sCurrentVersion As String = String.Empty
    ''' <summary>
    ''' Set only when CheckForNewVersion installs a newer folder; a non-empty value makes
    ''' RunApplication add /NewVer with it.
    ''' </summary>
    Private m_sNewVersion As String = String.Empty
    Public Sub Main()
        Dim bRunApp As Boolean = True
        Try
            ' Clearing comes before the first log line, so a file older than 12 hours is replaced
            ' by a fresh one rather than appended to.
            ClearLogFile()
            LogToFile("QUASAVIO PreApp Started")


            If FrmAppRunning.IsProcessRunning Then
                Dim oFrmAppRunning As New FrmAppRunning()

                If oFrmAppRunning.ShowDialog() <> DialogResult.OK Then
                    ' bRunApp is cleared before Exit Sub because the Finally block still runs on
                    ' exit and would otherwise start the application anyway.
                    bRunApp = False
                    LogToFile("Another Instance of the preapp was running. User cancelled")
                    Exit Sub
                End If
            End If


            ' Any exception here, including a missing version file or an empty version node, is
            ' only logged; bRunApp stays True, so Finally still starts the application.
            CheckForNewVersion()
        Catch ex As Exception
            LogToFile("Exception: " & ex.ToString)
        Finally
            If bRunApp Then
                RunApplication()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reads and writes the VersionInfo text in Settings\version.htf under the application
    ''' directory; both the getter and the setter throw if the file or a non-empty
    ''' Version/VersionInfo node is missing.
    ''' </summary>
    Public Property CurrentVersion() As String
        Get
            If m_sCurrentVersion = String.Empty Then
                Dim sVersionFileLocation As String = ApplicationDirectory()
                sVersionFileLocation += IIf(Right(sVersionFileLocation, 1) <> "\", "\", "")
                sVersionFileLocation += "Settings\version.htf"

                Dim oFileInfo As New IO.FileInfo(sVersionFileLocation)
                If Not oFileInfo.Exists Then
                    Throw New Exception("version.htf is missing")
                End If


                Dim oXMLDoc As New Xml.XmlDocument
                oXMLDoc.Load(oFileInfo.FullName)
                ' The search starts at the document's top-level children, so Version must be the
                ' root element, matched ignoring case.
                Dim oXMLNode As Xml.XmlNode = GetXMLNodeByPath(oXMLDoc.ChildNodes, "Version/VersionInfo")
                If oXMLNode Is Nothing Then
                    Throw New Exception("There is no version inside VersionInfo - Node does not exist")
                ElseIf oXMLNode.InnerText = String.Empty Then
                    Throw New Exception("There is no version inside VersionInfo")
                End If
                m_sCurrentVersion = oXMLNode.InnerText
            End If

            Return m_sCurrentVersion
        End Get
        Set(ByVal Value As String)
            Dim sVersionFileLocation As String = ApplicationDirectory()
            sVersionFileLocation += IIf(Right(sVersionFileLocation, 1) <> "\", "\", "")
            sVersionFileLocation += "Settings\version.htf"

            Dim oFileInfo As New IO.FileInfo(sVersionFileLocation)
            If Not oFileInfo.Exists Then
                Throw New Exception("version.htf is missing")
            End If


            Dim oXMLDoc As New Xml.XmlDocument
            oXMLDoc.Load(oFileInfo.FullName)
            Dim oXMLNode As Xml.XmlNode = GetXMLNodeByPath(oXMLDoc.ChildNodes, "Version/VersionInfo")
            If oXMLNode Is Nothing Then
                Throw New Exception("There is no version inside VersionInfo - Node does not exist")
            ElseIf oXMLNode.InnerText = String.Empty Then
                Throw New Exception("There is no version inside VersionInfo")
            End If
            ' The setter only replaces existing non-empty text, saves the whole document and
            ' leaves the cached m_sCurrentVersion unchanged.
            oXMLNode.InnerText = Value
            oXMLDoc.Save(oFileInfo.FullName)
        End Set
    End Property
    ''' <summary>
    ''' Returns the first node whose trimmed name equals Name, ignoring case; only the node name is
    ''' trimmed, not Name, and Nothing comes back when no node matches.
    ''' </summary>
    Private Function GetXMLNodeByName(ByVal Nodes As Xml.XmlNodeList, ByVal Name As String) As Xml.XmlNode
        For Each xmlNode As Xml.XmlNode In Nodes
            If Trim(UCase(xmlNode.Name)) = UCase(Name) Then
                Return xmlNode
            End If
        Next

        Return Nothing
    End Function
    ''' <summary>
    ''' Walks one level per slash-separated segment, each lookup searching only the children of the
    ''' previous match; for Version/VersionInfo it finds Version among Nodes, then VersionInfo among
    ''' its children. Empty segments are dropped, and an empty path or a missing segment gives
    ''' Nothing.
    ''' </summary>
    Private Function GetXMLNodeByPath(ByVal Nodes As Xml.XmlNodeList, ByVal Path As String) As Xml.XmlNode
        Dim aPath() As String = Path.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
        Dim oXMLNode As Xml.XmlNode = Nothing
        Dim oXMLNodes As Xml.XmlNodeList = Nodes

        For Each Name As String In aPath
            oXMLNode = GetXMLNodeByName(oXMLNodes, Name)
            If oXMLNode IsNot Nothing Then
                oXMLNodes = oXMLNode.ChildNodes
            Else
                Return Nothing
            End If
        Next

        Return oXMLNode
    End Function

    ''' <summary>
    ''' Each subfolder whose name is made of numeric dot-separated parts is a candidate, and the
    ''' highest by IsVersionHigher wins; with folders 3.9 and 3.10, the parts compare as integers,
    ''' so 3.10 wins.
    ''' </summary>
    Private Sub CheckForNewVersion()
        Dim sVersionFolder As String = ApplicationDirectory()
        sVersionFolder += IIf(Right(sVersionFolder, 1) <> "\", "\", "")
        sVersionFolder += "Settings\VersionInfo\"

        Dim oDir As New IO.DirectoryInfo(sVersionFolder)
        If oDir.Exists Then
            Dim sHighestVersion As String = String.Empty
            Dim oHighestDir As IO.DirectoryInfo = Nothing
            For Each oSubDir As IO.DirectoryInfo In oDir.GetDirectories
                If IsVersion(oSubDir.Name) Then
                    If sHighestVersion = String.Empty OrElse IsVersionHigher(sHighestVersion, oSubDir.Name) Then
                        sHighestVersion = oSubDir.Name
                        oHighestDir = oSubDir
                    End If
                End If
            Next

            If sHighestVersion <> String.Empty Then
                'Delete Every Older Version
                For Each oSubDir As IO.DirectoryInfo In oDir.GetDirectories
                    If oSubDir.Name <> sHighestVersion Then
                        IO.Directory.Delete(oSubDir.FullName, True)
                    End If
                Next

                ' Installs only when the folder beats the installed version; an equal or lower one
                ' is not copied but is still deleted below.
                If IsVersionHigher(CurrentVersion, sHighestVersion) Then
                    InstallVersion(oHighestDir.FullName, ApplicationDirectory)
                    ' The version file is written only after the copy succeeds, so a copy that
                    ' throws leaves the old version recorded and the folder in place for the next
                    ' start.
                    CurrentVersion = sHighestVersion
                    m_sNewVersion = sHighestVersion
                End If
                IO.Directory.Delete(oHighestDir.FullName, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recursively copies every file of SourcePath into DestPath, overwriting existing files and
    ''' creating missing folders; a file with the same name as the running executable is skipped at
    ''' every depth, so the launcher itself is never replaced.
    ''' </summary>
    Private Sub InstallVersion(ByVal SourcePath As String, ByVal DestPath As String)
        Dim oSourceDirInfo As New IO.DirectoryInfo(SourcePath)

        DestPath += IIf(Right(DestPath, 1) <> "\", "\", "")
        CreateDirectory(DestPath)

        For Each oFileInfo As IO.FileInfo In oSourceDirInfo.GetFiles("*.*")
            If UCase(oFileInfo.Name) <> UCase(IO.Path.GetFileName(Application.ExecutablePath)) Then
                oFileInfo.CopyTo(DestPath & oFileInfo.Name, True)
            End If
        Next


        For Each oSubDirectory As IO.DirectoryInfo In oSourceDirInfo.GetDirectories
            InstallVersion(oSubDirectory.FullName, DestPath & oSubDirectory.Name)
        Next
    End Sub

    Private Sub ClearLogFile()
        'Delete logfile after 12 hours
        Dim oFileInfo As New IO.FileInfo(GetLogToFilePath)
        If oFileInfo.Exists Then
            ' Age is measured from the file's creation time, not its last write, so a log that is
            ' written to constantly is still deleted once it is more than 12 hours old.
            If (Now - oFileInfo.CreationTime).TotalHours > 12 Then
                oFileInfo.Delete()
            End If
        End If
    End Sub
    Private ReadOnly Property GetLogToFilePath() As String
        Get
            ' The log lives in the user's Personal (Documents) folder, not beside the application.
            Dim sLogFile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            sLogFile += IIf(Right(sLogFile, 1) <> "\", "\", String.Empty)
            sLogFile += "QUASAVIOLog_PA.txt"
            Return sLogFile
        End Get
    End Property
    Private Sub LogToFile(ByVal Message As String)
        Try
            Console.WriteLine("Log: " & Message)

            Dim sLogFile As String = GetLogToFilePath
            Dim oFileInfo As New IO.FileInfo(sLogFile)
            If Not oFileInfo.Exists Then
                Using oStream As IO.FileStream = oFileInfo.Create()
                    oStream.Close()
                End Using

                ' A fresh FileInfo is checked after creation; if the file still does not exist,
                ' the call ends without writing.
                oFileInfo = New IO.FileInfo(sLogFile)
                If Not oFileInfo.Exists Then
                    'File could not be created
                    Exit Sub
                End If
            End If
            Dim sw As IO.StreamWriter = oFileInfo.AppendText
            ' An empty message writes a blank line with no timestamp prefix.
            sw.WriteLine(IIf(Message = String.Empty, "", Format(Now, "dd/MM HH:mm:ss") & ": ") & Message)
            sw.Close()
        Catch ex As Exception
            ' Logging failures show in a message box instead of propagating, so the Catch blocks
            ' that call LogToFile are not interrupted.
            MsgBox("Log To File Exception: " & ex.ToString)
        End Try
    End Sub

    Private Sub CreateDirectory(ByVal sDirectoryPath As String)
        Dim oDirInfo As New IO.DirectoryInfo(sDirectoryPath)
        If Not oDirInfo.Exists Then
            oDirInfo.Create()
        End If
    End Sub
    ''' <summary>
    ''' True when every dot-separated part passes IsNumeric; an empty name, or one such as 1..2, has
    ''' an empty part and fails.
    ''' </summary>
    Private Function IsVersion(ByVal sVersion As String) As Boolean
        Dim aValues() As String = Split(sVersion, ".")
        For Each sValue As String In aValues
            If Not IsNumeric(sValue) Then
                Return False
            End If
        Next
        Return True
    End Function
    'sVersion ... 4.3.2.1
    'sNew ....... 4.3.5
    'Return if (new:4.3.5) is higher than (installed:4.3.2.1)
    Private Function IsVersionHigher(ByVal sVersion As String, ByVal sNew As String) As Boolean
        Dim aInstalledVersion() As String = Split(sVersion, ".")
        Dim aNewVersion() As String = Split(sNew, ".")


        'Make arrays same size
        While aInstalledVersion.Length <> aNewVersion.Length
            If aInstalledVersion.Length < aNewVersion.Length Then
                sVersion = sVersion & ".0"
                aInstalledVersion = Split(sVersion, ".")
            ElseIf aNewVersion.Length < aInstalledVersion.Length Then
                sNew = sNew & ".0"
                aNewVersion = Split(sNew, ".")
            End If
        End While

        For i As Integer = 0 To aInstalledVersion.Length - 1
            Dim sInsVer As String = aInstalledVersion(i)
            Dim sNewVer As String = aNewVersion(i)

            If Not IsNumeric(sInsVer) OrElse Not IsNumeric(sNewVer) Then
                Return False
            ElseIf CInt(sNewVer) > CInt(sInsVer) Then
                Return True
            ElseIf CInt(sInsVer) > CInt(sNewVer) Then
                Return False
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Always ends in a backslash, so the trailing-slash checks in callers append nothing.
    ''' </summary>
    Public Function ApplicationDirectory() As String
        Dim sAppDirectory As String = Application.StartupPath
        If Right(sAppDirectory, 1) <> "\" Then
            sAppDirectory = sAppDirectory & "\"
        End If

        Return sAppDirectory
    End Function

    ''' <summary>
    ''' Starts the main executable through the shell and returns without waiting for it.
    ''' </summary>
    Private Sub RunApplication()
        Try
            LogToFile("RunApplication Started")
            Dim sAppPath As String = ApplicationDirectory()
            sAppPath += IIf(Right(sAppPath, 1) <> "\", "\", "")
            sAppPath += m_cMainAppname
            ' Mono finds the program's assemblies beside it only when the path uses its own separator.
            sAppPath = sAppPath.Replace("\", IO.Path.DirectorySeparatorChar)
            LogToFile("Path: " & sAppPath)

            Dim oStartInfo As New ProcessStartInfo(sAppPath)
            With oStartInfo
                .WindowStyle = ProcessWindowStyle.Normal
                .UseShellExecute = True
            End With

            Dim sArguments As String = String.Empty
            ' Arguments given to this launcher are forwarded in their original order.
            For Each sArg As String In My.Application.CommandLineArgs
                ' Each argument is quoted, so one that holds spaces stays one argument.
                sArguments += IIf(sArguments = String.Empty, "", " ") & """" & sArg & """"
            Next

            If m_sNewVersion <> String.Empty Then
                ' /NewVer and the version go unquoted after the forwarded arguments, for example
                ' /NewVer 3.10.
                sArguments += IIf(sArguments = String.Empty, "", " ") & "/NewVer " & m_sNewVersion
            End If
            oStartInfo.Arguments = sArguments

            Process.Start(oStartInfo)
        Catch ex As Exception
            ' A failed start is logged and reported to the user; nothing retries it.
            LogToFile("Exception: " & ex.ToString)
            MsgBox("There was a problem running the main application:" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
End Module
