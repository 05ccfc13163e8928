' Main-form code that runs waveform edits (delete a selection, fade in, fade out) off the UI
' thread, reacts to VU meter clip and silence events, loads the skin at startup and keeps the
' input and output clip counters. Each edit has the same three steps. A UI-thread method resets
' and shows the progress bar, then starts a background worker with its arguments boxed in an
' Object array. The worker starts the editor operation, waits on its async event, re-analyses the
' whole sound for display, and then marshals a callback back through MDIForm.Invoke to hide the
' progress bar. For silence detection, meter events move shared state fields from WaitingForSound
' to SoundDetected, and the next recorder duration event turns that state into a millisecond
' position.
Imports System.Threading
Imports System.IO
Imports System.Security.Cryptography


Imports QUASAVIO.Objects.Core
Imports QUASAVIO.Objects.Updates
Imports QUASAVIO.Objects.Skinning
Imports QUASAVIO.Objects.SharedElements.Methods
Imports QUASAVIO.Objects.SharedElements.Objects
Imports QUASAVIO.Objects.AudioInfo

Partial Public Class FrmMain
    Inherits Form

#Region "Waveform & Clipboard lib"

    ''' <summary>
    ''' Its signature matches Waveform_DeleteSelection_Callback, so the worker can hand its result
    ''' to the UI thread through Invoke.
    ''' </summary>
    Private Delegate Sub del_Waveform_DelSelection_Callback(ByVal success As Boolean)
    ''' <summary>
    ''' Runs on the UI thread. The progress bar is prepared here because the worker must not touch
    ''' controls directly. The start and end of the range are in milliseconds.
    ''' </summary>
    Private Sub Waveform_DeleteSelection(ByVal iStartMs As Integer, ByVal iEndMs As Integer)
        Try

            Prog_WaveFormAnalysis.Value = 0
            Prog_WaveFormAnalysis.Maximum = 200
            Prog_WaveFormAnalysis.Visible = True

            Dim oThread As New Thread(AddressOf Waveform_DeleteSelection_Threaded)
            With oThread
                .IsBackground = True
                .Name = "Waveform_DeleteSelection_Threaded"
                .Priority = ThreadPriority.BelowNormal
                ' Thread.Start accepts a single Object, so both bounds are boxed into an array
                ' that the worker reads back by index 0 and 1.
                .Start(New Object() {iStartMs, iEndMs})
            End With

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Worker body. The editor's edit event is marked started before DeleteRange is issued, so the
    ''' following BlockforAsyncEventStatus call has that event to wait on. The same start-then-block
    ''' pattern is then repeated for the full-sound analysis. bSuccess becomes True only when every
    ''' step has passed.
    ''' </summary>
    Private Sub Waveform_DeleteSelection_Threaded(ByVal o As Object)
        Dim bSuccess As Boolean
        Try
            With AuSoundEditor_Editing
                LogToFile("")
                LogToFile("Deleting Waveform selection")
                AsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_EditInProgress).Started()

                ' o arrives as Object, so o(0) and o(1) are late-bound reads of the array built by
                ' Waveform_DeleteSelection. Any result other than ERR_NOERROR becomes an
                ' exception, which skips the analysis and leaves bSuccess False.
                If .DeleteRange(o(0), o(1)) <> AudioSoundEditor.enumErrorCodes.ERR_NOERROR Then Throw New Exception("Could not delete the selection: " & .LastError)

                LogToFile("   Blocking for AuEditor_SoundEdit")

                BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_EditInProgress)
                LogToFile("   Delete Selection Completed!")
                LogToFile("")

                ' After the deletion the displayed waveform no longer matches the sound, so the
                ' whole sound is analysed again. The thread waits for that analysis before it
                ' reports back.
                AsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_AnalyzeInProgress).Started()
                Console.WriteLine(AuSoundEditor_Editing.GetSoundDuration())
                If .DisplayWaveformAnalyzer.AnalyzeFullSound() <> AudioSoundEditor.enumErrorCodes.ERR_NOERROR Then
                    Throw New Exception("Could not load a recording into the waveform editor (LoadWaveform_Threaded/AnalyzeFullSound) - " & GetLastAUEditorError(AuSoundEditor_Editing))
                End If
                BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_AnalyzeInProgress)
                LogToFile("    Loading Waveform - Finished")

                bSuccess = True
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        Finally

            ' This runs in Finally, so the callback fires after failures as well as after success.
            ' It is skipped when the object owning the delegate has been disposed. Invoke is
            ' synchronous, so the worker waits until the callback has run on the UI thread.
            Dim oDel As New del_Waveform_DelSelection_Callback(AddressOf Waveform_DeleteSelection_Callback)
            If oDel.Target.isdisposed = False Then
                MDIForm.Invoke(oDel, New Object() {bSuccess})
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The selection is cleared because the deleted range no longer exists
    ''' in the sound. The display range is reset to 0. The same steps run whether or not the delete
    ''' succeeded.
    ''' </summary>
    Private Sub Waveform_DeleteSelection_Callback(ByVal success As Boolean)
        Try
            Prog_WaveFormAnalysis.Visible = False
            AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetSelection(False)
            AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetDisplayRange(0)

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fade-in entry point. RefreshCurveEditorEditing runs on the UI thread before the worker
    ''' starts, so the fade designer state is current when ConvertWAV_ApplyFadeIn reads it. The
    ''' curve type and extra silence travel to the worker in the Object array.
    ''' </summary>
    Private Sub Waveform_ApplyVolumeFadeIn(ByVal eFadeInCurveType As AudioSoundEditor.enumVolumeCurves, ByVal AddSilenceMs As Integer)
        Try
            Prog_WaveFormAnalysis.Value = 0
            Prog_WaveFormAnalysis.Visible = True
            Prog_WaveFormAnalysis.Maximum = 200

            RefreshCurveEditorEditing()

            Dim oThread As New Thread(AddressOf Waveform_ApplyVolumeFadeIn_Threaded)
            With oThread
                .IsBackground = True
                .Name = "Waveform_ApplyVolumeFadeIn_Threaded"
                .Priority = ThreadPriority.BelowNormal
                .Start(New Object() {eFadeInCurveType, AddSilenceMs})
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any earlier automation is reset first, so points from a previous fade do not mix with this
    ''' one. The automation and re-analysis run only when ConvertWAV_ApplyFadeIn returns True. If it
    ''' returns False, nothing is applied, no exception is raised and the callback receives False.
    ''' </summary>
    Private Sub Waveform_ApplyVolumeFadeIn_Threaded(ByVal o As Object)

        Dim bSuccess As Boolean
        Dim eFadeInCurveType As AudioSoundEditor.enumVolumeCurves
        Dim iAddSilenceMs As Integer
        Dim fVolume As Single

        Try

            With AuSoundEditor_Editing

                .Effects.VolumeAutomationReset()
                fVolume = 0

                ' CType is needed because the array element arrives as Object.
                eFadeInCurveType = CType(o(0), AudioSoundEditor.enumVolumeCurves)
                iAddSilenceMs = o(1)

                ' The fade-in designer id from ModMain selects which fade shape
                ' ConvertWAV_ApplyFadeIn uses for the editing session.
                If ConvertWAV_ApplyFadeIn(AuSoundEditor_Editing, eFadeInCurveType, iAddSilenceMs, ModMain.m_iFadeScaleDesigner_FadeIn_Editing_Id) = True Then

                    LogToFile("")
                    LogToFile("   Applying volume automation")
                    AsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_EditInProgress).Started()

                    ' Applies the automation points set up by ConvertWAV_ApplyFadeIn as one editor
                    ' operation. An error code becomes an exception, which skips the re-analysis.
                    If .Effects.VolumeAutomationApply(0, -1) <> AudioSoundEditor.enumErrorCodes.ERR_NOERROR Then Throw New Exception("An error has occured when trying fade the recording (ConvertWAVIntoOutputTypes_Threaded / VolumeAutomationApply) - " & GetLastAUEditorError(AuSoundEditor_Editing))

                    LogToFile("   Blocking for AuEditor_SoundEdit")
                    BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_EditInProgress)
                    LogToFile("   Volume Automation Completed!")
                    LogToFile("")

                    ' The fade changes the amplitudes, so the waveform is analysed again and
                    ' awaited before the thread reports back.
                    AsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_AnalyzeInProgress).Started()
                    If .DisplayWaveformAnalyzer.AnalyzeFullSound() <> AudioSoundEditor.enumErrorCodes.ERR_NOERROR Then
                        Throw New Exception("Could not load a recording into the waveform editor (LoadWaveform_Threaded/AnalyzeFullSound) - " & GetLastAUEditorError(AuSoundEditor_Editing))
                    End If
                    BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_AnalyzeInProgress)
                    LogToFile("    Loading Waveform - Finished")

                    bSuccess = True

                End If
            End With

        Catch ex As Exception
            RaiseQuickError(ex)
        Finally
            ' The callback is marshalled through MDIForm.Invoke in Finally, so the progress bar is
            ' hidden on every path unless the delegate target is disposed.
            Dim oDel As New del_Waveform_ApplyVolumeFadeIn_Callback(AddressOf Waveform_ApplyVolumeFadeIn_Callback)
            If oDel.Target.isdisposed = False Then
                MDIForm.Invoke(oDel, New Object() {bSuccess})
            End If
        End Try
    End Sub

    Private Delegate Sub del_Waveform_ApplyVolumeFadeIn_Callback(ByVal success As Boolean)
    ''' <summary>
    ''' UI-thread completion for the fade-in. Unlike the delete callback, it leaves the selection
    ''' untouched and only resets the display range.
    ''' </summary>
    Private Sub Waveform_ApplyVolumeFadeIn_Callback(ByVal success As Boolean)
        Try
            Prog_WaveFormAnalysis.Visible = False
            AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetDisplayRange(0)
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fade-out entry point. It mirrors the fade-in, so the curve editor is refreshed before the
    ''' worker reads the designer state.
    ''' </summary>
    Private Sub Waveform_ApplyVolumeFadeOut(ByVal eFadeOutCurveType As AudioSoundEditor.enumVolumeCurves, ByVal AddSilenceMs As Integer)
        Try
            Prog_WaveFormAnalysis.Value = 0
            Prog_WaveFormAnalysis.Maximum = 200
            Prog_WaveFormAnalysis.Visible = True

            RefreshCurveEditorEditing()

            Dim oThread As New Thread(AddressOf Waveform_ApplyVolumeFadeOut_Threaded)
            With oThread
                .IsBackground = True
                .Name = "Waveform_ApplyVolumeFadeIn_Threaded"
                .Priority = ThreadPriority.BelowNormal
                .Start(New Object() {eFadeOutCurveType, AddSilenceMs})
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as the fade-in worker. The differences are that ConvertWAV_ApplyFadeOut and
    ''' the fade-out designer id build the automation points.
    ''' </summary>
    Private Sub Waveform_ApplyVolumeFadeOut_Threaded(ByVal o As Object)
        Dim bSuccess As Boolean
        Dim eFadeOutCurveType As AudioSoundEditor.enumVolumeCurves
        Dim iAddSilenceMs As Integer
        Dim fVolume As Single

        Try

            With AuSoundEditor_Editing

                ' The reset keeps any automation left over from an earlier fade out of this one.
                .Effects.VolumeAutomationReset()
                fVolume = 0

                eFadeOutCurveType = CType(o(0), AudioSoundEditor.enumVolumeCurves)
                iAddSilenceMs = o(1)

                ' When this returns False, nothing is applied and bSuccess stays False without an
                ' exception.
                If ConvertWAV_ApplyFadeOut(AuSoundEditor_Editing, eFadeOutCurveType, iAddSilenceMs, ModMain.m_iFadeScaleDesigner_FadeOut_Editing_Id) = True Then

                    LogToFile("")
                    LogToFile("   Applying volume automation")
                    AsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_EditInProgress).Started()

                    ' Applies the prepared automation points in one editor operation and waits for
                    ' it below.
                    If .Effects.VolumeAutomationApply(0, -1) <> AudioSoundEditor.enumErrorCodes.ERR_NOERROR Then Throw New Exception("An error has occured when trying fade the recording (ConvertWAVIntoOutputTypes_Threaded / VolumeAutomationApply) - " & GetLastAUEditorError(AuSoundEditor_Editing))

                    LogToFile("   Blocking for AuEditor_SoundEdit")
                    BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_EditInProgress)
                    LogToFile("   Volume Automation Completed!")
                    LogToFile("")

                    AsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_AnalyzeInProgress).Started()
                    If .DisplayWaveformAnalyzer.AnalyzeFullSound() <> AudioSoundEditor.enumErrorCodes.ERR_NOERROR Then
                        Throw New Exception("Could not load a recording into the waveform editor (LoadWaveform_Threaded/AnalyzeFullSound) - " & GetLastAUEditorError(AuSoundEditor_Editing))
                    End If
                    BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.AsyncEditor_AnalyzeInProgress)
                    LogToFile("    Loading Waveform - Finished")

                    bSuccess = True

                End If
            End With

        Catch ex As Exception
            RaiseQuickError(ex)
        Finally
            ' This runs in Finally, so the UI is restored after failures too.
            Dim oDel As New del_Waveform_ApplyVolumeFadeOut_Callback(AddressOf Waveform_ApplyVolumeFadeOut_Callback)
            If oDel.Target.isdisposed = False Then
                MDIForm.Invoke(oDel, New Object() {bSuccess})
            End If
        End Try
    End Sub

    Private Delegate Sub del_Waveform_ApplyVolumeFadeOut_Callback(ByVal success As Boolean)
    ''' <summary>
    ''' Hides the progress bar and resets the display range, leaving any selection as it was.
    ''' </summary>
    Private Sub Waveform_ApplyVolumeFadeOut_Callback(ByVal success As Boolean)
        Try
            Prog_WaveFormAnalysis.Visible = False
            AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetDisplayRange(0)
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

#End Region

#Region "Vu Meters skins + Silence detection"

    ''' <summary>
    ''' Ending silence detection. Only the first sound-detected event while the ending state is
    ''' WaitingForSound is kept, and later events are ignored. The stored delay is turned into a
    ''' stop position by AURecorder_RecordingDuration.
    ''' </summary>
    Private Sub HTFRVUMeterSkinOUT_SilentDetection_SoundDetected(ByVal sender As Object, ByVal DelayMilliSecs As Integer) Handles HTFRVUMeterSkinOUT.SilentDetection_SoundDetected
        If MySettings.SilenceDetectionActive_Ending = True Then
            If m_iSilenceDetectionDurationEnding = eSilenceDetectionDuration.SilenceEnabled_WaitingForSound Then
                m_iSilenceDetectionDurationEnding = eSilenceDetectionDuration.SilenceEnabled_SoundDetected
                m_iSilenceDetectionDelayMillisecs_Ending = DelayMilliSecs
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clip events are forwarded to FlashClipCounterInput, which debounces them before counting.
    ''' </summary>
    Private Sub HTFRVUMeterSkinIN_ClipCounter_SoundHasClipped(ByVal sender As Object) Handles HTFRVUMeterSkinIN.ClipCounter_SoundHasClipped
        Try
            Me.FlashClipCounterInput()
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same forwarding for the output meter, debounced by FlashClipCounterOutput.
    ''' </summary>
    Private Sub HTFRVUMeterSkinOUT_ClipCounter_SoundHasClipped(ByVal sender As Object) Handles HTFRVUMeterSkinOUT.ClipCounter_SoundHasClipped
        Try
            Me.FlashClipCounterOutput()
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Starting silence detection. On the first sound while waiting, the delay is kept and the
    ''' recording timestamp is backdated by it. For example, a 1500 ms delay sets Recorded to 1.5 s
    ''' before now.
    ''' </summary>
    Private Sub HTFRVUMeterSkinIN_SilentDetection_SoundDetected(ByVal sender As Object, ByVal DelayMilliSecs As Integer) Handles HTFRVUMeterSkinIN.SilentDetection_SoundDetected
        Try
            If MySettings.SilenceDetectionActive_Starting Then
                If m_iSilenceDetectionDuration = eSilenceDetectionDuration.SilenceEnabled_WaitingForSound Then
                    m_iSilenceDetectionDuration = eSilenceDetectionDuration.SilenceEnabled_SoundDetected
                    m_iSilenceDetectionDelayMillisecs_Starting = DelayMilliSecs
                    m_oCurrentRecording.Recorded = Now.AddMilliseconds(0 - DelayMilliSecs)

                    ' Ending detection is armed only here, so it starts waiting for sound only
                    ' after the start of the recording has been detected.
                    If m_iSilenceDetectionDurationEnding = eSilenceDetectionDuration.SilenceDisabled Then m_iSilenceDetectionDurationEnding = eSilenceDetectionDuration.SilenceEnabled_WaitingForSound

                End If
            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' On the next duration tick a pending SoundDetected state becomes a position. For the start,
    ''' with nDuration 10000, a delay of 1500 and Silence_KeepMilliseconds_Start 500, the position
    ''' is 10000-1500=8500, then 8500-500=8000 ms. Each step is clamped at 0. The start branch takes
    ''' precedence over the ending branch on the same tick.
    ''' </summary>
    Private Sub AURecorder_RecordingDuration(sender As Object, e As AudioSoundRecorder.RecordingDurationEventArgs) Handles AURecorder.RecordingDuration
        Try
            If m_iSilenceDetectionDuration = eSilenceDetectionDuration.SilenceEnabled_SoundDetected Then
                ' From here on the field holds a millisecond position rather than the
                ' SoundDetected state.
                m_iSilenceDetectionDuration = e.nDuration - m_iSilenceDetectionDelayMillisecs_Starting
                If m_iSilenceDetectionDuration < 0 Then m_iSilenceDetectionDuration = 0
                m_iSilenceDetectionDuration = m_iSilenceDetectionDuration - MySettings.Silence_KeepMilliseconds_Start
                If m_iSilenceDetectionDuration < 0 Then m_iSilenceDetectionDuration = 0
                LogToFile("")
                LogToFile("   Sound detected: " & m_iSilenceDetectionDuration)
                PublicUpdMessage("Silence detection was activated at " & AURecorder.GetFormattedTime(m_iSilenceDetectionDuration), UpdateUserItem.eUpdateUserType.Normal, UpdateUserItem.eAction.NoAction)

            ElseIf m_iSilenceDetectionDurationEnding = eSilenceDetectionDuration.SilenceEnabled_SoundDetected Then
                ' For the end, with nDuration 60000, a delay of 2000 and
                ' Silence_KeepMilliseconds_End 1000, the position is 58000+1000=59000 ms. Only the
                ' subtraction is clamped at 0.
                m_iSilenceDetectionDurationEnding = e.nDuration - m_iSilenceDetectionDelayMillisecs_Ending
                If m_iSilenceDetectionDurationEnding < 0 Then m_iSilenceDetectionDurationEnding = 0
                m_iSilenceDetectionDurationEnding = m_iSilenceDetectionDurationEnding + MySettings.Silence_KeepMilliseconds_End

                LogToFile("")
                LogToFile("   Silence detected: " & m_iSilenceDetectionDurationEnding)
                PublicUpdMessage("Silence detection stopped the recording at " & AURecorder.GetFormattedTime(m_iSilenceDetectionDurationEnding), UpdateUserItem.eUpdateUserType.Normal, UpdateUserItem.eAction.NoAction)
                ' Ends the recording and tags the stop as caused by silence detection.
                StopRecording(True, StopRecordingArgs.GetArgs(StopRecordingArgs.eSourceOfStop.SilenceDetected))
            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

#End Region

#Region "Skin Refresh"

    ''' <summary>
    ''' Falls back to QUASAVIODefault when no skin is set or the chosen folder is missing, and saves
    ''' that fallback into settings. It throws only if the default is missing too.
    ''' </summary>
    Private Sub ApplySkinOnLoad()
        ' An empty setting falls back to the default folder name without saving it. Only a missing
        ' folder writes the default back into MySettings.
        Dim sSkinFolder As String
        Dim oDirInfo As DirectoryInfo

        sSkinFolder = MySettings.SkinFolder
        If sSkinFolder = String.Empty Then sSkinFolder = "QUASAVIODefault"

        '   Determining the path
        Dim Path As String
        Path = ApplicationDirectory(eAppPathType.SkinFolder)
        ' Ensures a trailing backslash so that appending a folder name gives a valid path, for
        ' example Skins becomes Skins\.
        Path += IIf(Strings.Right(Path, 1) <> "\", "\", String.Empty)

        ' Zip skins are unpacked before the existence check, so a skin delivered only as a zip can
        ' still be found.
        UnpackZipSkins(Path)

        oDirInfo = New DirectoryInfo(Path & sSkinFolder)
        If oDirInfo.Exists = False Then
            MySettings.SkinFolder = "QUASAVIODefault"
            oDirInfo = New DirectoryInfo(Path & MySettings.SkinFolder)
        End If

        If oDirInfo.Exists = False Then Throw New Exception("Could not find any skins to load")

        ' ApplySkin returns the skin description, which is kept in CurrentSkin. Its layout name is
        ' optional.
        CurrentSkin = SkinningManager.ApplySkin(oDirInfo.FullName, Me)

        If Trim(CurrentSkin.InfrLayoutName) <> String.Empty Then

            Dim sLayoutPath As String
            sLayoutPath = oDirInfo.FullName
            ' These lines build <skin folder>\Layout\<InfrLayoutName>, adding a separator only
            ' where one is missing. If that file does not exist, the layout step is skipped
            ' silently.
            sLayoutPath += IIf(Strings.Right(sLayoutPath, 1) <> "\", "\", "")
            sLayoutPath &= "Layout"
            sLayoutPath += IIf(Strings.Right(sLayoutPath, 1) <> "\", "\", "")
            sLayoutPath &= CurrentSkin.InfrLayoutName

            Dim oFile = New FileInfo(sLayoutPath)
            If oFile.Exists Then
                ApplyInfragisticsStyleLibrary(sLayoutPath)

            End If
        End If

        ' The base label colours are captured after the skin is applied. The clip counter setters
        ' restore these skin colours whenever a count is below 999.
        m_oClipCounterColor_Input = Lbl_ClipCountIN.Appearance.ForeColor
        m_oClipCounterColor_Output = Lbl_ClipCountOUT.Appearance.ForeColor

        ' Forces the two fade buttons to repaint with the newly applied skin.
        Cmd_StartRecordingFadeIn.Invalidate()
        Cmd_StopRecordingFadeOut.Invalidate()

    End Sub

    ''' <summary>
    ''' Loads the skin's style library (Layout\<InfrLayoutName>) into the controls' styling.
    ''' </summary>
    Private Sub ApplyInfragisticsStyleLibrary(ByVal Path As String)
        Infragistics.Win.AppStyling.StyleManager.Load(Path)
    End Sub

    ''' <summary>
    ''' Extracts each zip into the skin root only when no folder named after the zip (without
    ''' extension) exists. For example, Dark.zip is skipped when Dark\ is present. The archive
    ''' itself decides what folders extraction creates.
    ''' </summary>
    Private Sub UnpackZipSkins(ByVal Path As String)
        Path += IIf(Strings.Right(Path, 1) <> "\", "\", "")
        Dim dir As New DirectoryInfo(Path)
        If dir.Exists = False Then Exit Sub

        Dim oFiles As FileInfo() = dir.GetFiles("*.zip")
        Dim spath As String
        For Each it As FileInfo In oFiles
            spath = Path & System.IO.Path.GetFileNameWithoutExtension(it.Name)
            spath += IIf(Strings.Right(spath, 1) <> "\", "\", String.Empty)
            ' This existence check is what keeps an already unpacked skin from being extracted
            ' again on later loads.
            If Directory.Exists(spath) = False Then
                UnZipFiles(it.FullName, Path)
            End If
        Next it


    End Sub

#End Region

#Region "Clip counter"

    ''' <summary>
    ''' Caps the count at 999. The label shows "-" at 0 and turns red at 999, so setting 1000 stores
    ''' and shows 999 in red. Setting 0 also clears the stored channel collections and sums for both
    ''' input and output.
    ''' </summary>
    Private Property ClipCounter_Input() As Integer
        Get
            Return m_iClipCounter_Input
        End Get
        Set(value As Integer)
            m_iClipCounter_Input = value
            If m_iClipCounter_Input > 999 Then m_iClipCounter_Input = 999

            Lbl_ClipCountIN.Text = IIf(m_iClipCounter_Input = 0, "-", m_iClipCounter_Input)
            Lbl_ClipCountIN.Appearance.ForeColor = IIf(ClipCounter_Input = 999, Color.Red, m_oClipCounterColor_Input)

            If value = 0 Then
                m_oLeftChannelCollInput.Clear()
                m_iLeftChannelSumInput = 0

                m_oRightChannelCollInput.Clear()
                m_iRightChannelSumInput = 0

                m_oLeftChannelCollOutput.Clear()
                m_iLeftChannelSumOutput = 0

                m_oRightChannelCollOutput.Clear()
                m_iRightChannelSumOutput = 0
            End If


        End Set
    End Property

    ''' <summary>
    ''' Uses the same cap and display rules as the input counter, but leaves the channel data alone.
    ''' Resetting is handled through ClipCounter_Input.
    ''' </summary>
    Private Property ClipCounter_Output() As Integer
        Get
            Return m_iClipCounter_Output
        End Get
        Set(value As Integer)
            m_iClipCounter_Output = value
            If m_iClipCounter_Output > 999 Then m_iClipCounter_Output = 999

            Lbl_ClipCountOUT.Text = IIf(m_iClipCounter_Output = 0, "-", m_iClipCounter_Output)
            Lbl_ClipCountOUT.Appearance.ForeColor = IIf(m_iClipCounter_Output = 999, Color.Red, m_oClipCounterColor_Output)
        End Set
    End Property
    ''' <summary>
    ''' Debounces clip events. A clip within 200 ms of the last counted one is ignored, so events at
    ''' 0, 150 and 250 ms count twice (150 is not over 200, but 250 is). The Nothing comparison lets
    ''' the first event count.
    ''' </summary>
    Private Sub FlashClipCounterInput()
        If m_dtClipCounterInput_LastEvent = Nothing OrElse (Now - m_dtClipCounterInput_LastEvent).TotalMilliseconds > 200 Then
            Me.ClipCounter_Input += 1
            m_dtClipCounterInput_LastEvent = Now
        End If
    End Sub

    ''' <summary>
    ''' Same 200 ms debounce for the output counter, tracked with its own timestamp.
    ''' </summary>
    Private Sub FlashClipCounterOutput()
        If m_dtClipCounterOutput_LastEvent = Nothing OrElse (Now - m_dtClipCounterOutput_LastEvent).TotalMilliseconds > 200 Then
            Me.ClipCounter_Output += 1
            m_dtClipCounterOutput_LastEvent = Now
        End If
    End Sub

    ''' <summary>
    ''' Clicking either label resets both counters. Resetting the input counter to 0 also clears the
    ''' channel data for both sides.
    ''' </summary>
    Private Sub Lbl_ClipCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lbl_ClipCountIN.Click, Lbl_ClipCountOUT.Click
        Me.ClipCounter_Input = 0
        Me.ClipCounter_Output = 0
    End Sub

#End Region

End Class
