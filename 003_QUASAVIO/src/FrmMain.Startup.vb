' Starts up, configures and shuts down the main recording window. A splash form calls BeginInit
' first, which stores the progress delegate and then loads skins, settings, output types, media
' and grid bindings. The Load event then initialises the recorder, the two editors and the
' playback system. Shown runs a validity check, and FormClosing stops recording and persists
' settings and grid layout. Device, channel and format properties keep their backing fields in
' step with MySettings and restart the silent recording that feeds the VU meters.
Imports System.ComponentModel
Imports QUASAVIO.Objects.Core
Imports QUASAVIO.Objects.MySettings
Imports QUASAVIO.Objects.SharedElements
Imports Infragistics.Win

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Form Events"

    ''' <summary>
    ''' Runs after BeginInit, so UpdLoadProgress already has its delegate; any failure in audio
    ''' setup or the version check is reported and the splash is told the Error stage.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Set the app state to loading
            UpdLoadProgress("Configuring your soundcard ...")

            'Init the Audio Controls & set some values)
            InitAudioControls()

            ' Reached only when InitAudioControls returns without throwing; an exception jumps
            ' straight to the Catch and skips this.
            Me.Enabled = True
            UpdLoadProgress("Configuring your soundcard ... Complete!", eUpdateLoadStage.Completed)

            'Check for an update
            CheckForNewVersion()
            ' A non-empty m_sNewVersion after CheckForNewVersion is taken as a finished update and
            ' announced as a success.
            If m_sNewVersion <> String.Empty Then
                PublicUpdMessage("Updated to version " & m_sNewVersion & " successfully!", Objects.Updates.UpdateUserItem.eUpdateUserType.Success, Objects.Updates.UpdateUserItem.eAction.NoAction)
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
            UpdLoadProgress("ERROR: " & ex.Message, eUpdateLoadStage.Error)
        End Try
    End Sub

    Private Sub FrmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' When Manager.Process returns False the user gets a warning whose action opens the
            ' settings tray, and the settings view is opened right away.
            If Manager.Process("IsValid", 1) = False Then
                PublicUpdMessage("WARNING: Your trial period has expired", Objects.Updates.UpdateUserItem.eUpdateUserType.Warning, Objects.Updates.UpdateUserItem.eAction.OpenSettingsTray)
                ViewSettings(True)
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Setting m_bIgnoreFormCloseEvent skips all shutdown work; otherwise any active
            ' recording is stopped before settings and the grid layout are written out.
            If m_bIgnoreFormCloseEvent = False Then
                StopRecording(Objects.AudioInfo.StopRecordingArgs.GetArgs(Objects.AudioInfo.StopRecordingArgs.eSourceOfStop.Default))
                MySettings.Update()
                Grid_RecentlyRecorded.SaveLayoutToDisk()
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub FrmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Resizes the waveform only when the window state changes, such as maximise or restore,
        ' not on every drag; the last state is seeded in BeginInit.
        If WindowState <> m_eLastWindowStateChecked Then
            Waveform_ResizeToFit()
            m_eLastWindowStateChecked = WindowState
        End If
    End Sub

#End Region

#Region "Properties"

    Public Property SelectedDeviceID() As Int32
        Get
            Return m_iSelectedDeviceID
        End Get
        Set(ByVal value As Int32)
            ' Assigning the current value does nothing, so no logging, messages, format refresh or
            ' settings write happen.
            If m_iSelectedDeviceID <> value Then
                m_iSelectedDeviceID = value

                LogToFile("")
                LogToFile("SelectedDeviceID init")
                LogToFile("   SelectedDeviceID = " & m_iSelectedDeviceID)

                'If the value is blank - Then just say so
                Dim sInputDevicesDescription As String = String.Empty
                ' -1 means no device: the description becomes "No Device Selected", no message is
                ' posted, but the format refresh and the saved setting still receive -1.
                If m_iSelectedDeviceID = -1 Then
                    sInputDevicesDescription = "No Device Selected"

                Else 'Get from AURecorder
                    sInputDevicesDescription = AURecorder.GetInputDeviceDesc(value)

                End If

                'Write a message
                If m_iSelectedDeviceID > -1 Then
                    PublicUpdMessage("Recording Device: " & sInputDevicesDescription, Objects.Updates.UpdateUserItem.eUpdateUserType.Information, Objects.Updates.UpdateUserItem.eAction.NoAction)
                End If

                'Refresh the Format and Channels 
                DeviceChanged_RefreshFormatAndChannels(m_iSelectedDeviceID)

                'Set the value
                MySettings.SelectedSoundCardDeviceID = value

            End If
        End Set
    End Property

    Public Property SelectedChannelID() As Int32
        Get
            Return m_iSelectedChannelID
        End Get
        Set(ByVal value As Int32)
            ' A new channel stops any recording and restarts silent capture so the VU meter
            ' follows the new input, then the volume control is tested before the choice is saved.
            If m_iSelectedChannelID <> value Then
                m_iSelectedChannelID = value

                StopRecording(Objects.AudioInfo.StopRecordingArgs.GetArgs(Objects.AudioInfo.StopRecordingArgs.eSourceOfStop.Default))
                StartSilentlyRecording() 'This will show the VU meter
                TestVolumeControl()

                MySettings.SelectedSoundCardChannelID = value
            End If
        End Set
    End Property

    Public Property SelectedFormatID() As Int32
        Get
            Return m_iSelectedFormatID
        End Get
        Set(ByVal value As Int32)
            ' Same restart sequence as the channel setter, without the volume test; an unchanged
            ' value skips it.
            If m_iSelectedFormatID <> value Then
                m_iSelectedFormatID = value

                StopRecording(Objects.AudioInfo.StopRecordingArgs.GetArgs(Objects.AudioInfo.StopRecordingArgs.eSourceOfStop.Default))
                StartSilentlyRecording() 'This will show the VU meter

                MySettings.SelectedSoundCardFormatID = value
            End If
        End Set
    End Property

    'Don't save this setting in settings - It resets each time
    Private Property DeviceAutoGainLinear As Int16
        Get
            ' Only the gain value is held here; the quiet level and adjustment rate come from
            ' their own fields on each set.
            Return m_iAmplificationGain
        End Get
        Set(ByVal value As Int16)

            'Define a maximum gain linear value
            If value > m_cMaxGainAllowed Then
                ' Clamps rather than rejects, e.g. if m_cMaxGainAllowed were 300, a request of 450
                ' is applied as 300.
                value = m_cMaxGainAllowed
            End If

            ' The field is updated only after the recorder accepts the settings; on failure it
            ' throws and m_iAmplificationGain keeps its previous value.
            If AURecorder.SetAutoGainControllerSettings(100, m_iAmplificationQuietLevel, m_iAmplificationAdjustmentRate, value) <> AudioSoundRecorder.enumErrorCodes.NO_ERROR Then
                Throw New Exception("Setting the Software Gain Failed (DeviceAutoGainLinear/Set) - " & GetLastAURecordedError)
            Else
                m_iAmplificationGain = value
            End If
        End Set
    End Property

#Region "Shiny Buttons"

    Private Property FadeInEnabled As Boolean
        Get
            Return m_bFadeInIsEnabled
        End Get
        Set(ByVal value As Boolean)
            ' Skipping equal values avoids reassigning the button style on every call.
            If m_bFadeInIsEnabled = value Then
                Exit Property
            End If

            m_bFadeInIsEnabled = value
            ' An enabled fade shows the "Orange" style set; disabling reverts to the empty style
            ' name.
            Cmd_StartRecordingFadeIn.StyleSetName = IIf(m_bFadeInIsEnabled, "Orange", String.Empty)
        End Set
    End Property

    Private Property FadeOutEnabled As Boolean
        Get
            Return m_bFadeOutIsEnabled
        End Get
        Set(ByVal value As Boolean)
            If m_bFadeOutIsEnabled = value Then
                Exit Property
            End If

            m_bFadeOutIsEnabled = value
            ' Mirrors FadeInEnabled for the stop button.
            Cmd_StopRecordingFadeOut.StyleSetName = IIf(m_bFadeOutIsEnabled, "Orange", String.Empty)
        End Set

    End Property

#End Region

#End Region

#Region "Functions"

    Private Sub UpdLoadProgress(ByVal s As String, Optional ByVal Stage As eUpdateLoadStage = eUpdateLoadStage.Loading)
        ' Marshals progress text and stage through MDIForm onto the delegate stored in BeginInit;
        ' calling it before BeginInit has set m_oUpdateLoadProgressDel has no delegate to invoke.
        MDIForm.Invoke(m_oUpdateLoadProgressDel, s, Stage)
    End Sub

    ''' <summary>
    ''' Invoked from the Splash form
    ''' will set all the form elements on load
    ''' </summary>
    ''' <param name="UpdateLoadProgress"></param>
    ''' <remarks></remarks>
    Friend Sub BeginInit(ByVal UpdateLoadProgress As del_UpdateLoadProgress)
        ' Must be stored before anything else, because every UpdLoadProgress call below depends on
        ' it.
        m_oUpdateLoadProgressDel = UpdateLoadProgress
        Try
            UpdLoadProgress("Loading ...")
            LogToFile("")
            LogToFile("OS Platform: " & System.Environment.OSVersion.Platform.ToString)
            LogToFile("OS Version: " & System.Environment.OSVersion.VersionString)
            LogToFile("OS Service Pack: " & System.Environment.OSVersion.ServicePack.ToString)
            LogToFile("BeginInitializing Started")


            'Define the Updates Pool
            InitPublicUpdates()

            'Set the application "starting" 
            Cmd_StartRecording.EnabledRestrictionIncrement()

            'Now skin the application
            UpdLoadProgress("Skinning application ...")
            ' The skin and banners are applied before settings are bound, so the controls are
            ' styled before data reaches them.
            ApplySkinOnLoad()
            RefreshBanners()

            'Apply Settings (Do not trigger events)
            UpdLoadProgress("Loading your settings ...")
            ' Binding MySettings here, while m_bIsLoading is still set, is what the "do not
            ' trigger events" step relies on; the flag is cleared only near the end.
            BindingSource_Settings.DataSource = MySettings
            AsyncEventStatus = Objects.Core.AsyncEditorEventColl.GetBlankColl

            'Setup Output types
            RefreshOutputTypes()

            'Setup the Fade In and Fade Out buttons
            FadeInEnabled = MySettings.AllowFadeIn
            ' Button captions show the configured seconds, e.g. FadeInSeconds of 3 gives "3s Fade
            ' In".
            FadeOutEnabled = MySettings.AllowFadeOut
            Cmd_StartRecordingFadeIn.Text = MySettings.FadeInSeconds & "s Fade In"
            Cmd_StopRecordingFadeOut.Text = MySettings.FadeOutSeconds & "s Fade Out"

            'Setup tabs
            Tab_SoundLevels.Tab.Visible = IsInIDE
            ' The sound-levels tab is visible only inside the IDE, and the recently-recorded tab
            ' is selected first.
            TabControl_Main.SelectedTab = Tab_RecentlyRecorded.Tab

            'Make the Tooltip manager public
            Objects.SharedElements.Objects.ToolTipManager = Me.ToolTipManager

            'Delete the Temp files
            UpdLoadProgress("Clearing cache ...")
            ' Temporary files are cleared before media is loaded, so the recordings list is built
            ' after the cache is emptied.
            DeleteTemporaryFiles()

            'Load Media from disk
            UpdLoadProgress("Loading Media ...")
            ' The recordings collection is deserialised from its XML config and is bound to the
            ' grid further down; the processing queue always starts empty.
            RecentlyRecorded = Objects.Miscellaneous.XMLToClassConfig.LoadClass(GetType(Objects.AudioInfo.RecordedColl))
            ProcessingQue = Objects.Core.RecordedJobQueColl.GetBlankColl

            'Make sure these controls have no borders
            HTFRVUMeterSkinIN.BorderStyle = BorderStyle.None
            ' Both meter skins get the same treatment, and their silence-detection indicators
            ' follow the start and end settings separately.
            HTFRVUMeterSkinOUT.BorderStyle = BorderStyle.None

            'Init Meunonic indicators (modes)
            HTFRVUMeterSkinIN.IsSilenceDetectionActive = MySettings.SilenceDetectionActive_Starting
            HTFRVUMeterSkinOUT.IsSilenceDetectionActive = MySettings.SilenceDetectionActive_Ending

            'Draw the clipping and make sure they are all hidden
            Lbl_ClipCountIN.Text = "-"
            ' Clip counters show "-" until clipping is counted, and the stop button's original
            ' caption is kept so it can be restored later.
            Lbl_ClipCountOUT.Text = "-"
            m_sCmd_StopRecording_OriginalText = Cmd_StopRecording.Text

            'Set the definite state of the Window state
            m_eLastWindowStateChecked = WindowState

            'Debug snippet
            Pic_Debug.Visible = IsInIDE

            'Set the source of information for the Recently Recorded List
            UpdLoadProgress("Loading your Recordings ...")
            ' Binding happens after RecentlyRecorded is loaded; reordering these would bind the
            ' grid to a null or stale collection.
            Grid_RecentlyRecorded.DataSource = RecentlyRecorded

            'Set the control ready for recording
            Cmd_StartRecording.EnabledRestrictionDecrement()
            ' Runs after the start button's restriction is lowered, checking the loaded list
            ' against tracks that no longer exist on disk.
            RecentlyRecorded_FindDeletedTracks()

            'Allow events to trigger
            m_bIsLoading = False

            ' Goes through the property setter, so averages are cleared and FakeClipping is set
            ' only if the stored type was not already Recording.
            VUMeterOutputType = eVUMeterOutputType.Recording

            UpdLoadProgress("Completed Initializing ...")
        Finally
            ' Posted from Finally, so "Application Started" appears even when initialisation
            ' throws; the exception still propagates to the splash caller.
            PublicUpdMessage("Application Started", Objects.Updates.UpdateUserItem.eUpdateUserType.Information, Objects.Updates.UpdateUserItem.eAction.NoAction)
        End Try
    End Sub

    ''' <summary>
    ''' Make sure that there are output types that we can use
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshOutputTypes()
        Try
            LogToFile("Refreshing Output Types")

            'Only do it if it is empty
            If MySettings.OutputTypesColl Is Nothing OrElse MySettings.OutputTypesColl.Count = 0 Then
                If MySettings.OutputTypesColl Is Nothing Then
                    MySettings.OutputTypesColl = New Objects.MySettings.OutputTypesColl
                    LogToFile("   Creating QUASAVIO.Objects.MySettings.OutputTypesColl")
                End If

                'Setup some defaults
                Dim sDefaultFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
                LogToFile("   Default: " & sDefaultFolder)

                With MySettings.OutputTypesColl
                    ' Five defaults are added with ids 1, 2, 3, 4 and 6, all using 44100, 2 and
                    ' the user's Music folder; only WAV and MP3 get True, and only WAV gets 16 as
                    ' its last argument.
                    .Add(New Objects.MySettings.OutputTypesItem(1, "Microsoft WAV", True, sDefaultFolder, 44100, 2, 16))
                    .Add(New Objects.MySettings.OutputTypesItem(2, "MP3", True, sDefaultFolder, 44100, 2, -1))
                    .Add(New Objects.MySettings.OutputTypesItem(3, "Windows Media Audio (WMA)", False, sDefaultFolder, 44100, 2, -1))
                    .Add(New Objects.MySettings.OutputTypesItem(4, "OGG File", False, sDefaultFolder, 44100, 2, -1))
                    .Add(New Objects.MySettings.OutputTypesItem(6, "AAC/ MP4", False, sDefaultFolder, 44100, 2, -1))
                End With

                LogToFile("   " & MySettings.OutputTypesColl.Count & " output types created")
            End If

            LogToFile("Refreshing Output Types - Finished")
            LogToFile("")
        Catch ex As Exception
            ' Errors are reported but not rethrown, so BeginInit carries on with whatever
            ' collection exists.
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub AURecorder_InputFormatsAvailable(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AURecorder.InputFormatsAvailable

        Try
            ' With zero input devices nothing is selected and m_oDevices is left unchanged.
            If AURecorder.GetInputDevicesCount > 0 Then
                m_oDevices = GetSoundDevices()

                'Find the matching list
                Dim oItem As Objects.ComboCollection.ComboItem = m_oDevices.Find(MySettings.SelectedSoundCardDeviceID)
                ' A saved device id missing from the list falls back to the first device found.
                If oItem Is Nothing Then
                    oItem = m_oDevices.Item(0)
                End If

                'Select the current guy
                SelectedDeviceID = oItem.ID

            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub InitAudioControls()
        Try
            LogToFile("InitAudioControls Started")

            'Get the number of devices available to us
            Dim iInputDevices As Int16 = AURecorder.GetInputDevicesCount()
            ' CoreException is used so the message reaches the user unwrapped through the
            ' CoreException catch below.
            If iInputDevices = 0 Then
                Throw New Objects.Core.CoreException("No input devices were detected and/or connected;" & vbNewLine & "Try connecting a microphone into the soundcard or connecting an external audio device into the Line-In before trying again")
            Else
                LogToFile("   Devices: " & CInt(iInputDevices))
            End If

            'Initialize the Audio system
            If AURecorder.InitRecordingSystem() <> AudioSoundRecorder.enumErrorCodes.NO_ERROR Then
                Throw New Exception("The Audio controls failed to initialize properly (InitAudioControls/InitRecordingSystem) - " & GetLastAURecordedError())
            Else
                LogToFile("   InitRecordingSystem Initialized")
            End If

            'Call DisplayVUMeter.Create and Show on Audio Recorder
            If AURecorder.DisplayVUMeter.Create(IntPtr.Zero) <> AudioSoundRecorder.enumErrorCodes.NO_ERROR Then
                Throw New Exception("The Audio controls failed to initialize properly (InitAudioControls/DisplayVUMeter.Create) - " & GetLastAURecordedError())
            Else
                LogToFile("   DisplayVUMeter.Create success")
            End If

            'Draw the Vu Meter
            If AURecorder.DisplayVUMeter.Show(True) <> AudioSoundRecorder.enumErrorCodes.NO_ERROR Then
                Throw New Exception("The Audio controls failed to initialize properly (InitAudioControls/DisplayVUMeter.Show) - " & GetLastAURecordedError())
            Else
                LogToFile("   DisplayVUMeter.Show success")
            End If

            'Check the last error of the Audio Recorder
            If AURecorder.LastError <> AudioSoundRecorder.enumErrorCodes.NO_ERROR Then
                ' A final check on the recorder's last error catches failures that the individual
                ' calls did not report.
                Throw New Exception("The Audio controls failed to initialize properly")
            End If

            'Initialize Audio editor control
            If AuSoundEditor_Recording.InitEditor() <> AudioSoundEditor.enumErrorCodes.ERROR_NO_ERROR Then
                Throw New Exception("The Audio Editor failed to initialize properly (InitAudioControls/AuSoundEditor.InitEditor) - " & GetLastAURecordedError())
            Else
                LogToFile("   AuSoundEditor.InitEditor success")
            End If
            ' Both editors are initialised the same way: one backs recording and the other
            ' editing, and either failing aborts startup.
            If AuSoundEditor_Editing.InitEditor() <> AudioSoundEditor.enumErrorCodes.ERROR_NO_ERROR Then
                Throw New Exception("The Audio Editor failed to initialize properly (InitAudioControls/AuSoundEditor.InitEditor2) - " & GetLastAURecordedError())
            Else
                LogToFile("   AuSoundEditor.InitEditor2 success")
            End If

            'Set Graphic settings for AuSoundEditor control
            Dim oSettings As New AudioSoundEditor.WAVEFORM_ANALYZER_SETTINGS_2
            With oSettings
                ' Current settings are read into the structure first, so fields not overridden
                ' below keep their existing values when written back.
                AuSoundEditor_Editing.DisplayWaveformAnalyzer.GetGraphicalSettings2(oSettings)
                .bScrollbarVisibleBottom = False
                .bAppearance3d = False
                .colorWaveLine = Color.FromArgb(0, 128, 255)
                .colorWaveBackground = Color.White
                .colorScrollbarsThumb = Color.FromArgb(0, 64, 127)
                .colorScrollbarsBackground = Color.White
                .colorRulersBackground = Color.White
                .colorRulersText = Color.Black
                .colorRulersLines = Color.Black
                .colorWavePlaybackLine = Color.Black
                .colorWavePositionLine = Color.Red
                ' The stored resolution number is cast directly to the analyzer resolution enum,
                ' so it must be a value that enum defines.
                .nResolution = CType(MySettings.WaveformResolution, AudioSoundEditor.enumAnalyzerResolutions)
                .nWavePositionLineType = AudioSoundEditor.enumWaveformLineModes.LINE_MODE_WIDE
                .nScaleType = AudioSoundEditor.enumVolumeScales.SCALE_TYPE_PERCENTAGE
                AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetGraphicalSettings2(oSettings)
            End With

            'Set Sound store mode for AuSoundEditor control
            If AuSoundEditor_Recording.SetStoreMode(AudioSoundEditor.enumStoreModes.SOUND_MODE_COMPRESSED_WAV) <> AudioSoundEditor.enumErrorCodes.ERROR_NO_ERROR Then
                Throw New Exception("The Audio Editor failed to initialize properly (InitAudioControls/AuSoundEditor.SetStoreMode)")
            Else
                LogToFile("   SetStoreMode success")
            End If
            If AuSoundEditor_Editing.SetStoreMode(AudioSoundEditor.enumStoreModes.SOUND_MODE_COMPRESSED_WAV) <> AudioSoundEditor.enumErrorCodes.ERROR_NO_ERROR Then
                Throw New Exception("The Audio Editor failed to initialize properly (InitAudioControls2/AuSoundEditor.SetStoreMode)")
            Else
                LogToFile("   SetStoreMode2 success")
            End If


            'Get the number of devices available for playback
            Dim iOutputDevices As Int32 = AuDjStudio.GetOutputDevicesCount()
            ' Zero playback outputs raise a CoreException with guidance for the user instead of a
            ' wrapped error.
            If iOutputDevices = 0 Then
                Throw New Objects.Core.CoreException("No output device detected and/or connected: If you are running under Windows Vista or higher, jack-sensing could disable an existing sound card if no speaker is physically connected so, if you are sure that a sound card is installed, try to plug a couple of speakers into the sound card before launching again this program.")
            Else
                LogToFile("   DjStudio Outputs found: " & iOutputDevices)
            End If

            'Initialize the Audio DJ Studio sound system
            Try
                ' The retry on device 0 runs when this call returns an error or throws. If the
                ' retry throws, the exception is wrapped by the outer handler.
                If AuDjStudio.InitSoundSystem(1, MySettings.SelectedPlaybackDeviceID, 0, 0, 0, -1) <> AudioDjStudio.enumErrorCodes.ERROR_NO_ERROR Then
                    ' Device 0 is used as the fallback playback device.
                    AuDjStudio.InitSoundSystem(1, 0, 0, 0, 0, -1)
                End If
            Catch ex As Exception
                'try to use default sound card if defined one cannot be found.
                AuDjStudio.InitSoundSystem(1, 0, 0, 0, 0, -1)
            End Try

            'Set smoothing time length for Audio DJ Studio sound system
            If AuDjStudio.SetSmoothingTimeLength(0, 0) <> AudioDjStudio.enumErrorCodes.ERROR_NO_ERROR Then
                Throw New Exception("The Audio DJStudio failed to initialize properly (InitAudioControls/SetSmoothingTimeLength)")
            End If

            'Create Vu-meter control
            If AuDjStudio.DisplayVUMeter.Create(0, IntPtr.Zero) <> AudioDjStudio.enumErrorCodes.ERROR_NO_ERROR Then
                Throw New Exception("Could not create the Display VU Meter for Playback")
            End If

            'Loop all the devices
            Dim oColl As Objects.ComboCollection.ComboItemColl = Objects.ComboCollection.ComboItemColl.GetBlankColl
            ' Combo item ids are device indexes, e.g. three outputs give items 0, 1 and 2 with
            ' their descriptions.
            For iCount As Int32 = 0 To iOutputDevices - 1
                oColl.Add(New Objects.ComboCollection.ComboItem(iCount, AuDjStudio.GetOutputDeviceDesc(iCount)))
            Next
            m_oPlaybackDevices = oColl

            'Must do this after
            If MySettings.LastGainPerc_Linear = Track_SoftwareGain.Value Then
                AutoGainDB_ValueChanged()
            Else
                Track_SoftwareGain.Value = MySettings.LastGainPerc_Linear 'Triggers the event
            End If

            'Matches the sound card/ in windows control volume with our latest setting in the software
            'Not relevant in Windows Vista
            PresetGain_MatchVolume()

        Catch ex As Objects.Core.CoreException
            ' User-facing CoreExceptions pass through as they are; every other failure is wrapped
            ' with the original as the inner exception.
            Throw ex
        Catch ex As Exception
            Throw New Exception("A Problem occured when trying to initialize your audio device", ex)
        End Try

    End Sub

    Private Property VUMeterOutputType() As eVUMeterOutputType
        Get
            Return m_eVUMeterOutputType
        End Get
        Set(ByVal value As eVUMeterOutputType)
            ' An unchanged type returns early, so the averages are not cleared needlessly.
            If m_eVUMeterOutputType = value Then
                Return
            End If

            'Set the var
            m_eVUMeterOutputType = value

            'Clear the Averages on DBs
            ClearDecibelAverages_Output()

            ' FakeClipping is True only in Recording mode and False for every other output type.
            FakeClipping = value = eVUMeterOutputType.Recording
        End Set
    End Property

#End Region

#Region "AU Recorder Events"

    Private Sub AURecorder_VUMeterValueChange(ByVal sender As Object, ByVal e As AudioSoundRecorder.VUMeterValueChangeEventArgs) Handles AURecorder.VUMeterValueChange
        Try
            ' Throttles meter updates to roughly one per 75 ms; for events at 0, 30, 60 and 90 ms,
            ' only those at 0 and 90 ms update the display.
            If (Me.Visible AndAlso m_dtVUMeterValueChangeEvent_LastInvoked = Date.MinValue) OrElse (Now - m_dtVUMeterValueChangeEvent_LastInvoked).TotalMilliseconds > 75 Then

                m_dtVUMeterValueChangeEvent_LastInvoked = Now

                'Update the info on the form
                InputVUMeterValuesChanged(e.nPeakRight, e.nPeakLeft)

                'Indicate the type of record/ play
                If VUMeterOutputType = eVUMeterOutputType.Recording Then
                    ' In Recording mode the output meter shows the input volume info peaks instead
                    ' of playback levels.
                    OutputVUMeterValuesChanged(CInt(m_oVolumeInfo_Input.Volume_Peak_Right), CInt(m_oVolumeInfo_Input.Volume_Peak_Left))
                End If
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region


End Class
