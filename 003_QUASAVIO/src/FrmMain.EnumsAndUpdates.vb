Imports System.IO
Imports System.Math
Imports QUASAVIO.Objects.SharedElements.Objects
Imports QUASAVIO.Objects.SharedElements.Methods
Imports QUASAVIO.Objects.UserControls
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Threading
Imports QUASAVIO.Objects.AudioInfo
Imports QUASAVIO.Objects.Core
Imports QUASAVIO.Objects.My.Resources
Imports Infragistics.Win.UltraWinGrid
Imports QUASAVIO.Objects.Updates
Imports Infragistics.Win.UltraWinEditors
Imports System.Net.NetworkInformation

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Enum ePlaybackShowDurationType As Integer
        ShowRemaining = 0
        ShowTotalDuration = 1
    End Enum
    Private Enum ePlaybackTarget As Integer
        DJStudio_LoadedSong = 0
        Editor_LoadedWaveform = 1
    End Enum
    Private Enum ePlayerStatus As Integer
        Playing = 0
        Paused = 1
        Stopped = 2
        None = 3
    End Enum
    Private Enum ePreviewStatus As Integer
        Off = 0
        PlayingStart = 1
        PlayingEnd = 2
    End Enum
    Private Enum eRecordingStatus As Integer
        Stopped = 0
        ShowVUMetersOnly = 1
        LiveRecording = 2
    End Enum
    Private Enum eSilenceDetectionDuration As Integer
        SilenceEnabled_WaitingForSound = -5
        SilenceEnabled_SoundDetected = -4
        SilenceDisabled = -10
    End Enum
    Private Enum eVUMeterOutputType As Integer
        Recording = 0
        Playback = 1
        None = 2
    End Enum

    Private Delegate Sub del_BeginInitPlayback_Callback(ByVal success As Boolean)
    Private Delegate Sub del_LoadWaveform_Callback(ByVal success As Boolean)
    Private Delegate Sub del_TestVolumeControl_Completed(ByVal DeviceID As Integer, ByVal ChannelID As Integer, ByVal Failures As Integer, ByVal OriginalVolume As Integer)
    Private Delegate Sub del_WaveForm_SaveAs_Callback(ByVal success As Boolean, ByVal Child As RecordedItem)
    Private Delegate Sub del_Waveform_Normalize_Callback(ByVal success As Boolean)

#Region "Updates Initialisation"
    ''' <summary>
    ''' Binds the updates grid to a new blank collection and keeps both in shared fields, so later
    ''' messages added to PublicUpdateColl show up in Grid_Updates and the clear link empties that
    ''' same bound collection.
    ''' </summary>
    Private Sub InitPublicUpdates()
        PublicUpdateColl = UpdateUserColl.GetBlankColl
        PublicUpdateGrid = Grid_Updates
        PublicUpdateGrid.DataSource = PublicUpdateColl
    End Sub
    Private Sub Link_Updates_Clear_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_Updates_Clear.LinkClicked
        Try
            PublicUpdateColl.Clear()
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Only row indexes 10 down to 0 are searched, so a child bound to a row further down the grid
    ''' is not refreshed. Each match is refreshed with FireInitializeRow so that
    ''' Grid_Updates_InitializeRow runs again and reapplies its icon.
    ''' </summary>
    Private Sub PublicUpdMessage_RefreshChild(ByVal Child As Objects.Updates.UpdateUserItem)
        Try
            Dim lRow As UltraGridRow
            For i As Integer = 10 To 0 Step -1
                If i <= Grid_Updates.Rows.Count - 1 Then
                    lRow = Grid_Updates.Rows(i)
                    If lRow.ListObject Is Child Then
                        lRow.Refresh(RefreshRow.FireInitializeRow)
                    End If
                End If
            Next
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub
    Private Sub Grid_Updates_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles Grid_Updates.DoubleClickRow
        Try
            Dim oUpdate As UpdateUserItem
            oUpdate = e.Row.ListObject
            ' Only the OpenSettingsTray action does anything on a double-click, and rows with any
            ' other action are ignored.
            Select Case oUpdate.Action
                Case UpdateUserItem.eAction.OpenSettingsTray
                    ViewSettings(True)
            End Select
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    Private Sub Grid_Updates_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles Grid_Updates.InitializeRow
        Try
            ' ReInitialize is False only on a row's first initialization, so each newly added row
            ' is scrolled to the top of the view, while refreshes of existing rows leave the
            ' scroll position alone.
            If e.ReInitialize = False Then
                Grid_Updates.ActiveRowScrollRegion.FirstRow = e.Row
            End If

            ' The icon is set only when InitializeLayout has added the ICON column. A type outside
            ' the four cases leaves oIcon as Nothing, and the cell keeps whatever image it had.
            If Grid_Updates.DisplayLayout.Bands(0).Columns.Exists("ICON") Then
                Dim oUpdate As UpdateUserItem = e.Row.ListObject
                Dim oIcon As Image = Nothing
                Select Case oUpdate.UpdateUserType
                    Case UpdateUserItem.eUpdateUserType.Normal
                        oIcon = Pic_Updates_Normal.Image
                    Case UpdateUserItem.eUpdateUserType.Information
                        oIcon = Pic_Updates_Info.Image
                    Case UpdateUserItem.eUpdateUserType.Warning
                        oIcon = Pic_Updates_Warning.Image
                    Case UpdateUserItem.eUpdateUserType.Success
                        oIcon = Pic_Updates_Success.Image
                End Select

                If oIcon IsNot Nothing Then
                    e.Row.Cells("ICON").Appearance.Image = oIcon
                End If
            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    Private Sub Grid_Updates_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles Grid_Updates.InitializeLayout
        Try
            Dim lColumn As UltraGridColumn

            With Grid_Updates.DisplayLayout
                ' The column is removed before it is added so that running the layout again does
                ' not leave a duplicate ICON column. It shows only an image, so it is 18 pixels
                ' wide, has no caption and sits at position 0.
                If .Bands(0).Columns.Exists("ICON") Then
                    .Bands(0).Columns.Remove("ICON")
                End If
                lColumn = .Bands(0).Columns.Add("ICON")
                With lColumn
                    .Width = 18
                    .Header.VisiblePosition = 0
                    .Header.Caption = String.Empty
                    .Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
                    .Header.Appearance.ImageVAlign = Infragistics.Win.VAlign.Top
                End With
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Carries the outcome of the version check from the worker thread back to the UI thread
    ''' through MDIForm.Invoke, in the order success, extracted folder path, new version.
    ''' </summary>
    Private Delegate Sub del_CheckForNewVersion_Callback(ByVal Success As Boolean, ByVal Path As String, ByVal version As String)
    Friend Delegate Sub del_formInitCompleted(ByVal success As Boolean, ByVal oUpdateLoadProgress As ModMain.del_UpdateLoadProgress)

    Private Sub CheckForNewVersion()
        Try

            LogToFile("CheckForNewVersion Started")

            ' The check runs on a background thread at the lowest priority, so it does not block
            ' the UI, and an unfinished check does not keep the process alive after the form
            ' closes.
            Dim oThread As New Thread(AddressOf CheckForNewVersion_Threaded)
            With oThread
                .Priority = ThreadPriority.Lowest
                .Name = "CheckForNewVersion_Threaded"
                .IsBackground = True
                .Start()
            End With

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Takes the Id of the first adapter returned, reduced to letters and numbers, and ignores the
    ''' rest. With no adapters at all, the loop ends and an exception is thrown, which
    ''' CheckForNewVersion_Threaded catches as a failed check.
    ''' </summary>
    Private Function GetUniqID() As String
        Dim uniqid As String = String.Empty
        For Each adapter In NetworkInterface.GetAllNetworkInterfaces()
            If Not adapter Is Nothing Then
                uniqid = adapter.Id
                uniqid = StripSpecialCharacters(uniqid, eStripSpecialCharacters.LettersAndNumbers, Nothing)
                Return uniqid
            End If

        Next
        Throw New Exception("Version info Failed")
    End Function
    Private Sub CheckForNewVersion_Threaded()
        Dim success As Boolean = False
        Dim cNewVersionPath As String = String.Empty
        Dim cNewVersion As String = String.Empty
        Dim cLicenseInfo As LicenseInfo
        Dim oWebReq As HTFRCOM.WebReq.getMp3VersionInfo
        Dim sError As String
        Try
            LogToFile("CheckForNewVersion_Threaded Started")
            ' The license data is gathered first because the version request sends it as a string
            ' alongside the identifier.
            cLicenseInfo = Manager.Process("LicInfo", 1)

            LogToFile("Gathered License info completed")
            LogToFile("Connecting to version server")
            oWebReq = New HTFRCOM.WebReq.getMp3VersionInfo
            oWebReq.Url = MySettings.UpdateAddress
            sError = String.Empty
            ' sError is read back after the call. Any text in it, or an empty version string,
            ' aborts the check through the catch and Finally blocks, so success stays False.
            cNewVersion = oWebReq.CallgetMp3VersionInfo("753" & GetUniqID(), cLicenseInfo.ToWebReqstring, sError)
            If sError <> String.Empty Then Throw New Exception("Error from Web: " & sError)
            If cNewVersion = String.Empty Then Throw New Exception("Version info was not returned!")

            LogToFile("Current Version: " & cNewVersion)

            ' An update is downloaded only when the server's version is strictly higher than
            ' CurrentVersion. An equal version, or one with a non-numeric part, gives False and
            ' nothing is downloaded.
            If cNewVersion <> String.Empty AndAlso IsVersionHigher(CurrentVersion, cNewVersion) Then
                LogToFile("Version is higher (Current Ver: " & CurrentVersion & ") - Upgrading")

                Dim cLocalFile As String
                Dim cZipFileName As String
                Dim cZipFile As String

                cZipFileName = cNewVersion & ".zip"
                cLocalFile = GetTempFolder()
                ' A backslash is appended only when the folder path does not already end in one,
                ' so the file name is never joined with a doubled separator or with none.
                cLocalFile &= IIf(Strings.Right(cLocalFile, 1) = "\", "", "\")
                cLocalFile &= cZipFileName

                ' The zip address is UpdateAddress followed directly by the file name. For
                ' example, a returned version 2.1 gives UpdateAddress & "2.1.zip".
                cZipFile = MySettings.UpdateAddress & cZipFileName

                LogToFile("Version is higher (Current Ver: " & CurrentVersion & ") - Upgrading")


                ' The arguments are no credentials, no progress UI, a 100 ms connection timeout
                ' and overwrite set to True, so a zip left over from an earlier attempt is
                ' replaced.
                My.Computer.Network.DownloadFile(cZipFile, cLocalFile, String.Empty, String.Empty, False, 100, True)

                Dim oZipFile As New System.IO.FileInfo(cLocalFile)
                ' If the download did not produce the file, success stays False and the Finally
                ' block still reports back.
                If oZipFile.Exists Then
                    cNewVersionPath = ApplicationDirectory(eAppPathType.SettingsFolder)
                    cNewVersionPath &= IIf(Strings.Right(cNewVersionPath, 1) = "\", "", "\")
                    ' The package is extracted to a per-version folder under the settings folder,
                    ' for example VersionInfo\2.1\.
                    cNewVersionPath &= "VersionInfo\" & cNewVersion & "\"

                    Dim oDir As New System.IO.DirectoryInfo(cNewVersionPath)
                    ' Any earlier extraction of the same version is deleted first, so files from a
                    ' partial or older unzip do not mix with the new ones.
                    If oDir.Exists Then
                        LogToFile("Version Directory Exists - Deleting")
                        Directory.Delete(oDir.FullName, True)
                    End If
                    Objects.SharedElements.Methods.CreateDirectory(cNewVersionPath)
                    LogToFile("Unzipping new version: " & cNewVersionPath)
                    UnZipFiles(cLocalFile, cNewVersionPath)
                    ' Files are copied from the extracted folder into the application directory.
                    ' success is set only after the extraction and the copy both return without
                    ' throwing.
                    InstallVersion(cNewVersionPath, ApplicationDirectory)
                    success = True
                End If
            End If

        Catch ex As System.Net.WebException
            ' A WebException also posts a warning row to the updates grid before the error is
            ' raised. Other exceptions only raise the error.
            PublicUpdMessage("Checking for a new version failed - Firewall?", UpdateUserItem.eUpdateUserType.Warning, UpdateUserItem.eAction.NoAction)
            RaiseQuickError(ex)
        Catch ex As Exception
            RaiseQuickError(ex)
        Finally
            ' The callback is invoked on every path, whether the check succeeded, failed or threw.
            ' It runs on MDIForm's thread through Invoke, because it shows a dialog.
            MDIForm.Invoke(New del_CheckForNewVersion_Callback(AddressOf CheckForNewVersion_Callback), success, cNewVersionPath, cNewVersion)
        End Try
    End Sub
    Private Sub CheckForNewVersion_Threaded_OLD()
        LogToFile("CheckForNewVersion_Threaded Started")

        Dim success As Boolean = False
        Dim cNewVersion As String = String.Empty
        Dim cNewVersionPath As String = String.Empty
        Try
            Dim WebRequest As System.Net.HttpWebRequest

            WebRequest = System.Net.WebRequest.Create("https://www.recorder-updates.example/Recorder/VersionInfo/versioninfo.txt")
            With WebRequest
                .Accept = "*/*"
                .AllowAutoRedirect = True
                .UserAgent = "http_requester/0.1"
                .Timeout = 60000
                .Method = "GET"
            End With

            LogToFile("Getting HttpWebResponse via GetResponse")

            Dim WebResponse As System.Net.HttpWebResponse
            WebResponse = WebRequest.GetResponse

            LogToFile("Completed - Status: " & WebResponse.StatusDescription)

            With WebResponse
                If .StatusCode = System.Net.HttpStatusCode.OK Then
                    Dim sr As New System.IO.StreamReader(WebResponse.GetResponseStream())
                    cNewVersion = sr.ReadToEnd

                    LogToFile("Version found: " & cNewVersion)

                End If
                WebResponse.Close()
            End With

            If cNewVersion <> String.Empty AndAlso IsVersionHigher(CurrentVersion, cNewVersion) Then
                LogToFile("Version is higher (Current Ver: " & CurrentVersion & ") - Upgrading")

                Dim cLocalFile As String
                Dim cZipFileName As String
                Dim cZipFile As String

                cZipFileName = cNewVersion & ".zip"
                cLocalFile = GetTempFolder()
                cLocalFile &= IIf(Strings.Right(cLocalFile, 1) = "\", "", "\")
                cLocalFile &= cZipFileName

                cZipFile = "https://www.recorder-updates.example/Recorder/" & cZipFileName

                LogToFile("Version is higher (Current Ver: " & CurrentVersion & ") - Upgrading")


                My.Computer.Network.DownloadFile(cZipFile, cLocalFile, String.Empty, String.Empty, False, 100, True)

                Dim oZipFile As New System.IO.FileInfo(cLocalFile)
                If oZipFile.Exists Then
                    cNewVersionPath = ApplicationDirectory(eAppPathType.None)
                    cNewVersionPath &= IIf(Strings.Right(cNewVersionPath, 1) = "\", "", "\")
                    cNewVersionPath &= "VersionInfo\" & cNewVersion & "\"

                    Dim oDir As New System.IO.DirectoryInfo(cNewVersionPath)
                    If oDir.Exists Then
                        LogToFile("Version Directory Exists - Deleting")
                        Directory.Delete(oDir.FullName, True)
                    End If
                    Objects.SharedElements.Methods.CreateDirectory(cNewVersionPath)
                    LogToFile("Unzipping new version: " & cNewVersionPath)
                    UnZipFiles(cLocalFile, cNewVersionPath)
                    InstallVersion(cNewVersionPath, ApplicationDirectory)
                    success = True
                End If
            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        Finally
            MDIForm.Invoke(New del_CheckForNewVersion_Callback(AddressOf CheckForNewVersion_Callback), success, cNewVersionPath, cNewVersion)
        End Try

    End Sub
    ''' <summary>
    ''' Walks the extracted tree recursively and copies, with overwrite, only files whose name
    ''' matches m_cPreAppFilename regardless of case. Every subfolder is still mirrored under
    ''' DestPath, because CreateDirectory runs at each level even when no file there matches.
    ''' </summary>
    Private Sub InstallVersion(ByVal SourcePath As String, ByVal DestPath As String)
        Dim oSourceDir As New System.IO.DirectoryInfo(SourcePath)

        DestPath &= IIf(Strings.Right(DestPath, 1) = "\", "", "\")

        Objects.SharedElements.Methods.CreateDirectory(DestPath)

        For Each oFile In oSourceDir.GetFiles("*.*")
            If UCase(oFile.Name) = UCase(m_cPreAppFilename) Then
                LogToFile("InstallVersion - Copying " & oFile.FullName & " to " & DestPath)
                oFile.CopyTo(DestPath & oFile.Name, True)
            End If
        Next
        For Each oFolder In oSourceDir.GetDirectories
            InstallVersion(oFolder.FullName, DestPath & oFolder.Name)
        Next
    End Sub
    Private Function IsVersionHigher(ByVal sVersion As String, ByVal sNew As String) As Boolean
        Dim aVS() As String
        Dim aNS() As String
        Dim sV As String
        Dim sN As String

        ' Both strings are split on dots, and the shorter one is padded with ".0" until they have
        ' the same number of parts. For example, "1.2" against "1.2.1" becomes "1.2.0" against
        ' "1.2.1".
        aVS = Split(sVersion, ".")
        aNS = Split(sNew, ".")

        While aVS.Length <> aNS.Length
            If aVS.Length < aNS.Length Then
                sVersion = sVersion & ".0"
                aVS = Split(sVersion, ".")
            ElseIf aNS.Length < aVS.Length Then
                sNew = sNew & ".0"
                aNS = Split(sNew, ".")
            End If
        End While

        ' Parts are compared as integers from left to right, and the first part that differs
        ' decides the result. "1.2.0" against "1.2.1" returns True at the third part, while "2.0"
        ' against "1.9" returns False at the first.
        For i As Integer = 0 To aVS.Length - 1
            sV = aVS(i)
            sN = aNS(i)
            If IsNumeric(sV) AndAlso IsNumeric(sN) Then
                If CInt(sN) > CInt(sV) Then
                    Return True
                ElseIf CInt(sV) > CInt(sN) Then
                    Return False
                End If
            Else
                ' A non-numeric part on either side stops the comparison with False, so such a
                ' version is never treated as higher.
                Return False
            End If
        Next
        ' Versions that are equal in every part are not higher.
        Return False
    End Function
    Private Sub CheckForNewVersion_Callback(ByVal Success As Boolean, ByVal Path As String, ByVal version As String)
        Try
            ' Nothing is shown on failure. The errors were already raised on the worker thread.
            If Success = True Then
                LogToFile("CheckForNewVersion_Callback - New version available")
                LogToFile("CheckForNewVersion_Callback - Path: " & Path)
                LogToFile("CheckForNewVersion_Callback - Version: " & version)
                Msgbox.Core.ShowDialog("Version " & version & " has been downloaded" & ControlChars.CrLf & "Please restart the application to install it", Msgbox.Core.eButtons.OKOnly, Msgbox.Core.eImages.None, "v" & version)
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub
    Public Sub RefreshBanners()
        ' Loads a fixed file name from the banners folder. When that file is absent, the advert
        ' picture keeps its current image.
        Dim cPath As String = ApplicationDirectory(eAppPathType.Banners)
        cPath &= IIf(Strings.Right(cPath, 1) = "\", "", "\")
        cPath &= "QUASAVIO.jpg"

        Dim oBannerFile As New FileInfo(cPath)
        If oBannerFile.Exists Then
            ' Read through a stream, since GDI+ under Mono does not map the path's backslashes
            Pic_Advert.Image = New Bitmap(New MemoryStream(File.ReadAllBytes(cPath)))
        End If
    End Sub

    Private Sub Pic_Advert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_Advert.Click
        Try
            Process.Start("www.recorder-updates.example")
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub


End Class
