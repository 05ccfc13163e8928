' Handles the recorded-files grid, the recorder's hardware-gain controls and the playback
' transport of the main form. Deleting a recording either removes its grid row or also deletes the
' file, as the saved setting or the user's answer in a three-button dialog decides. The
' hardware-gain test starts on the UI thread and probes the input channel volume on a background
' thread. It then marshals the result back through MDIForm.Invoke to TestVolumeControl_Completed,
' which increments and decrements the record button's enable restriction in pairs with the start.
' Player events from both audio components funnel into ChangePlaybackStatus, which acts only for
' the component matching PlaybackTarget and keeps button states, VU meter mode, the playback timer
' and the saved recording gain in step.
Imports System.IO
Imports AudioDjStudio
Imports QUASAVIO.Objects
Imports QUASAVIO.Objects.SharedElements
Imports QUASAVIO.Objects.UserControls
Imports QUASAVIO.Objects.UserControls.Msgbox
Imports QUASAVIO.Objects.UserControls.Msgbox.Core
Imports QUASAVIO.Objects.Core
Imports Infragistics.Win
Imports System.Threading
Imports System.Timers
Imports Infragistics.Win.UltraWinGrid
Imports System.Runtime.InteropServices

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Recorded Files Grid"

    ''' <summary>
    ''' Takes a grid row whose ListObject is a RecordedItem. Any exception, including one from
    ''' deleting the file, is reported through RaiseQuickError and not thrown to the caller.
    ''' </summary>
    Private Sub DeleteSelectedRow(ByVal Row As UltraGridRow)
        Try
            '--- This section processes the selected record and deletes it if necessary

            Dim oRI As Objects.AudioInfo.RecordedItem = Row.ListObject
            ' Local copy of the saved setting. The dialog answer overwrites only this variable, so
            ' the stored preference is unchanged and the prompt appears again next time.
            Dim eRecordItemsDeletedAction As MySettings.SavedSettings.eRecordItemsDeletedAction = SharedElements.Objects.MySettings.RecordItemsDeleteAction
            Dim Args As MsgboxArgs
            Dim Report As QUASAVIO.Objects.UserControls.Msgbox.Core.cDialogResult

            If eRecordItemsDeletedAction = QUASAVIO.Objects.MySettings.SavedSettings.eRecordItemsDeletedAction.PromptForAnswer Then
                Args = New MsgboxArgs
                With Args
                    .ButtonCaptions.YesCaption = "Remove from List"
                    .ButtonCaptions.NoCaption = "Delete File"
                    .ButtonCaptions.CancelCaption = "Cancel"
                    .Buttons = QUASAVIO.Objects.UserControls.Msgbox.Core.eButtons.YesNoCancel
                    .Images = QUASAVIO.Objects.UserControls.Msgbox.Core.eImages.QuestionMark
                    .Prompt = UCase(oRI.SaveAsFilename) & "" & vbNewLine & vbNewLine & "You can either remove the song from the list or recordings or delete the file" & vbNewLine & "from your computer" & vbNewLine & vbNewLine & "Please choose from the buttons below:"
                    .Title = "Remove Recording"
                End With

                Report = QUASAVIO.Objects.UserControls.Msgbox.Core.ShowDialog(Args)
                ' Yes maps to removing the row only and No to deleting the file as well. Cancel,
                ' or any other result, leaves the method without touching the row.
                Select Case Report.Button
                    Case QUASAVIO.Objects.UserControls.Msgbox.Core.eDialogResult.Yes
                        eRecordItemsDeletedAction = QUASAVIO.Objects.MySettings.SavedSettings.eRecordItemsDeletedAction.RemoveFromList
                    Case QUASAVIO.Objects.UserControls.Msgbox.Core.eDialogResult.No
                        eRecordItemsDeletedAction = QUASAVIO.Objects.MySettings.SavedSettings.eRecordItemsDeletedAction.DeleteFile
                    Case Else
                        Exit Sub
                End Select
            End If

            Select Case eRecordItemsDeletedAction
                Case QUASAVIO.Objects.MySettings.SavedSettings.eRecordItemsDeletedAction.RemoveFromList
                    ' Player 0 is closed and the playback panel and details tab are hidden before
                    ' the row goes, so the UI no longer shows a recording that has just left the
                    ' list.
                    AuDjStudio.CloseSound(0)
                    Panel_Playback.Visible = False
                    Tab_FileDetails.Tab.Visible = False
                    ' False suppresses the grid's own delete confirmation, since the choice was
                    ' already made above.
                    Row.Delete(False)
                    RecentlyRecorded.Update()

                Case QUASAVIO.Objects.MySettings.SavedSettings.eRecordItemsDeletedAction.DeleteFile
                    AuDjStudio.CloseSound(0)
                    Panel_Playback.Visible = False
                    Tab_FileDetails.Tab.Visible = False
                    ' The file is deleted before the row. If DeleteFile throws, execution jumps to
                    ' the Catch and the row stays in the grid.
                    oRI.DeleteFile()
                    Row.Delete(False)
                    RecentlyRecorded.Update()

            End Select
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region "Recorder's Pre-sets"
    ''' <summary>
    ''' Write-only switch for all six gain preset buttons at once. TestVolumeControl turns them off
    ''' while the test runs, and TestVolumeControl_Completed turns them back on.
    ''' </summary>
    Private WriteOnly Property PresetButtonsEnabled As Boolean
        Set(ByVal value As Boolean)
            Cmd_PresetGain_1.Enabled = value
            Cmd_PresetGain_2.Enabled = value
            Cmd_PresetGain_3.Enabled = value
            Cmd_PresetGain_4.Enabled = value
            Cmd_PresetGain_5.Enabled = value
            Cmd_PresetGain_Custom.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Locks the gain UI, then runs the probe on a below-normal background thread so the form stays
    ''' responsive while volumes are set with 100 ms pauses between them.
    ''' </summary>
    Private Sub TestVolumeControl()
        Try
            'UI Change
            Cmd_StartRecording.EnabledRestrictionIncrement()
            ' The restriction increment just above on Cmd_StartRecording is matched by the
            ' decrement in TestVolumeControl_Completed's Finally block. Removing either side
            ' leaves the counts unbalanced.
            Track_HardwareGain.Enabled = False
            Me.PresetButtonsEnabled = False

            Dim vTest As New Thread(AddressOf TestVolumeControl_Threaded)
            With vTest
                .IsBackground = True
                .Name = "TestVolumeControl_Threaded"
                .Priority = ThreadPriority.BelowNormal
                ' The device and channel IDs are captured now and passed as a two-element array,
                ' so the test keeps using the selection made at click time. The thread reads them
                ' back by position, device first.
                .Start(New Object() {SelectedDeviceID, SelectedChannelID})
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The Finally block hands the outcome to the UI thread even after
    ''' an exception in the body, so the UI lock is released either way.
    ''' </summary>
    Private Sub TestVolumeControl_Threaded(ByVal o As Object)
        Dim iDeviceID As Integer = o(0)
        Dim iChannelID As Integer = o(1)
        Dim iFailures As Integer = 0
        Dim CurrVolume As Integer = 0

        Try
            ' Raised for the whole test and cleared only after the synchronous Invoke in Finally
            ' has returned, so it is still True while TestVolumeControl_Completed runs.
            m_bTestingHardwareGainVolume = True


            LogToFile("")
            LogToFile("TestVolumeControl_Threaded Init")

            ' CurrVolume is also the level restored at the end and the slider position reported
            ' back if the test passes.
            CurrVolume = AURecorder.GetInputDeviceChannelVolume(iDeviceID, iChannelID)

            LogToFile("   Orig Volume: " & CurrVolume)

            '--- Now we go through the different options...
            Dim iOptions() As Short = Nothing
            ' Builds five consecutive volumes around the current one, kept within 0..99. Example:
            ' 40 gives 38..42. A volume of 1 gives -1, which is raised to 0, so 0..4. A volume of
            ' 99 gives 97, and since 97+5 exceeds 100 the start becomes 95, giving 95..99.
            Dim iVolSelect As Integer = CurrVolume - 2
            If iVolSelect < 0 Then iVolSelect = 0
            If iVolSelect + 5 > 100 Then iVolSelect = 95
            ' Grows the array by one element per step with ReDim Preserve; the first pass
            ' allocates a single slot.
            For iVol As Integer = iVolSelect To iVolSelect + 4
                If iOptions Is Nothing Then
                    ReDim iOptions(0)
                Else
                    ReDim Preserve iOptions(iOptions.Length)
                End If
                iOptions(iOptions.Length - 1) = iVol
            Next

            For Each iVol As Integer In iOptions
                ' A failed set or an out-of-tolerance read-back counts as one failure. The loop
                ' stops once failures pass 3, so at most four are counted, and the fifth volume is
                ' skipped when the first four all fail.
                If Not TestVolumeControl_SetVolume(iVol, iDeviceID, iChannelID) Then iFailures += 1
                If iFailures > 3 Then Exit For
                System.Threading.Thread.Sleep(100)
            Next

            ' Puts the channel back to its original level; the result of this last set is not
            ' counted as a failure.
            TestVolumeControl_SetVolume(CurrVolume, iDeviceID, iChannelID)

            LogToFile("   Failures: " & iFailures)
            LogToFile("TestVolumeControl_Threaded Completed")
        Catch ex As Exception
            RaiseQuickError(ex)
        Finally
            Dim Completed As New del_TestVolumeControl_Completed(AddressOf TestVolumeControl_Completed)
            ' Invoke blocks this worker thread until the UI thread finishes
            ' TestVolumeControl_Completed. That method receives the device, channel, failure count
            ' and original volume in that order.
            MDIForm.Invoke(Completed, New Object() {iDeviceID, iChannelID, iFailures, CurrVolume})
            m_bTestingHardwareGainVolume = False
        End Try
    End Sub

    ''' <summary>
    ''' Quick subroutine to set the volume and check that it's been set
    ''' </summary>
    ''' <param name = "Volume"></param>
    ''' <param name = "iDeviceID"></param>
    ''' <param name = "iChannelID"></param>
    ''' <remarks></remarks>
    Private Function TestVolumeControl_SetVolume(ByVal Volume As Integer, ByVal iDeviceID As Integer, ByVal iChannelID As Integer) As Boolean
        Try
            LogToFile(" -")
            LogToFile("   TestVolumeControl_SetVolume - Volume: " & Volume)
            ' A nonzero result from SetInputDeviceChannelVolume is treated as an error and logged
            ' with the last recorder error.
            If AURecorder.SetInputDeviceChannelVolume(iDeviceID, iChannelID, Volume) Then
                LogToFile("   SetInputDeviceChannelVolume failed: " & GetLastAURecordedError())
                Return False
            Else
                LogToFile("   SetInputDeviceChannelVolume No Error")

                Dim iCurrVol As Integer = AURecorder.GetInputDeviceChannelVolume(iDeviceID, iChannelID)

                LogToFile("   iCurrVol = " & iCurrVol)
                LogToFile("   Volume = " & Volume)

                ' The read-back must land within 4 of the request. Asking for 50 accepts 46
                ' through 54 and rejects 45 or 55.
                If iCurrVol <= Volume - 5 OrElse iCurrVol >= Volume + 5 Then
                    LogToFile("   Return fail")
                    Return False
                Else
                    LogToFile("   Return Success!")
                    Return True
                End If
            End If
        Catch ex As Exception
            ' After a caught exception the function falls through and returns the default False,
            ' which the caller counts as a failure.
            RaiseQuickError(ex)
        End Try
    End Function

    ''' <summary>
    ''' The test has just completed
    ''' </summary>
    ''' <param name = "DeviceID"></param>
    ''' <param name = "ChannelID"></param>
    ''' <param name = "iFailures"></param>
    ''' <param name = "OriginalVolume"></param>
    ''' <remarks></remarks>
    Private Sub TestVolumeControl_Completed(ByVal DeviceID As Integer, ByVal ChannelID As Integer, ByVal iFailures As Integer, ByVal OriginalVolume As Integer)
        ' Called on the UI thread through Invoke. Only a failure count of zero marks hardware
        ' volume as usable. A single failed probe disables the slider and its two arrow buttons
        ' and shows 0.
        Try
            If iFailures = 0 Then
                m_bHardwareVolumeIsActive = True
                ' A change to the slider value here goes through Track_HardwareGain_ValueChanged,
                ' which writes it to the currently selected device unless
                ' m_bHardwareGain_IgnoreValChanging is set.
                Track_HardwareGain.Value = OriginalVolume
            Else
                m_bHardwareVolumeIsActive = False
                Track_HardwareGain.Value = 0
            End If

            Track_HardwareGain.Enabled = m_bHardwareVolumeIsActive
            Pic_Track_ChannelVol_Down.Enabled = m_bHardwareVolumeIsActive
            Pic_Track_ChannelVol_Up.Enabled = m_bHardwareVolumeIsActive
            If Not m_bHardwareVolumeIsActive Then
                m_bHardwareVolumeIsActive = m_bHardwareVolumeIsActive
            End If
            ' Presets are re-enabled whatever the result, then the preset matching the slider's
            ' volume is selected.
            Me.PresetButtonsEnabled = True

            '--- Now choose the default preset
            Me.PresetGain_MatchVolume()
        Catch ex As Exception
            RaiseQuickError(ex)
        Finally
            'UI Change
            Cmd_StartRecording.EnabledRestrictionDecrement()
        End Try
    End Sub

    ''' <summary>
    ''' Track the channel volume change
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Track_HardwareGain_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Track_HardwareGain.ValueChanged
        ' Pushes each slider change straight to the selected input channel and reselects the
        ' matching preset. While m_bHardwareGain_IgnoreValChanging is True, slider changes leave
        ' the device and preset untouched.
        Try
            If Not m_bHardwareGain_IgnoreValChanging Then
                AURecorder.SetInputDeviceChannelVolume(SelectedDeviceID, SelectedChannelID, Track_HardwareGain.Value)
                PresetGain_MatchVolume()
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Pic_Track_AutoGainDB_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_Track_AutoGainDB_Down.Click
        Try
            ' Steps the software gain down by one only when the result stays at or above MinValue,
            ' so clicking at the limit does nothing.
            If Track_SoftwareGain.Value - 1 >= Track_SoftwareGain.MinValue Then
                Track_SoftwareGain.Value -= 1
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Pic_Track_ChannelVol_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_Track_ChannelVol_Down.Click
        Try

            ' One-step change of the hardware gain slider, bounded by MinValue. The new value
            ' reaches the device through Track_HardwareGain_ValueChanged.
            If Track_HardwareGain.Value - 1 >= Track_HardwareGain.MinValue Then
                Track_HardwareGain.Value -= 1
            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Pic_Track_AutoGainDB_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_Track_AutoGainDB_Up.Click
        Try
            ' Same bounded one-step change as the down arrow, capped at MaxValue.
            If Track_SoftwareGain.Value + 1 <= Track_SoftwareGain.MaxValue Then
                Track_SoftwareGain.Value += 1
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Pic_Track_ChannelVol_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_Track_ChannelVol_Up.Click
        Try
            ' Bounded by MaxValue. As with the down arrow, the device is updated by the slider's
            ' ValueChanged handler.
            If Track_HardwareGain.Value + 1 <= Track_HardwareGain.MaxValue Then
                Track_HardwareGain.Value += 1
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region


#Region "Playback Control"

#End Region

    ''' <summary>
    ''' Switching target stops both the editor and player 0. The field is assigned first, so
    ''' ChangePlaybackStatus already compares incoming player events against the new target.
    ''' </summary>
    Private Property PlaybackTarget As ePlaybackTarget
        Get
            Return m_ePlaybackTarget
        End Get
        Set(value As ePlaybackTarget)
            m_ePlaybackTarget = value
            AuSoundEditor_Editing.StopSound()
            AuDjStudio.StopSound(0)
        End Set
    End Property

    ''' <summary>
    ''' Opens Windows Explorer at the defined output types
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cmd_OpenFileDirectory_Click(sender As Object, e As EventArgs) Handles Cmd_OpenFileDirectory.Click
        ' Opens one Explorer window for each distinct existing folder among the active output
        ' types. Folders are compared by full path ignoring case, so "C:\Rec" and "c:\REC" open a
        ' single window. Missing folders and inactive outputs are skipped.
        Try
            Dim colOD As New Collection
            If SharedElements.Objects.MySettings.OutputTypesColl.Count > 0 Then
                For Each oOutput As MySettings.OutputTypesItem In SharedElements.Objects.MySettings.OutputTypesColl
                    If oOutput.IsActive Then
                        Dim oDI As New DirectoryInfo(oOutput.FolderPath)
                        If oDI.Exists Then
                            'Is it already added?
                            Dim bAlreadyAdded As Boolean = False
                            For Each sPath As String In colOD
                                If UCase(Trim(sPath)) = UCase(oDI.FullName) Then
                                    bAlreadyAdded = True
                                    Exit For
                                End If
                            Next

                            If Not bAlreadyAdded Then colOD.Add(oDI.FullName)
                        End If
                    End If
                Next

                For Each sPath As String In colOD
                    ' The path is wrapped in double quotes so a folder containing spaces reaches
                    ' Explorer as one argument.
                    Process.Start("explorer.exe", ChrW(34) & sPath & ChrW(34))
                Next
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Lbl_Playback_TotalLen_Click(sender As Object, e As EventArgs) Handles Lbl_Playback_TotalLen.Click
        ' Toggles the duration label mode; any value other than ShowRemaining becomes
        ' ShowRemaining.
        m_ePlaybackShowDurationType = IIf(m_ePlaybackShowDurationType = ePlaybackShowDurationType.ShowRemaining, ePlaybackShowDurationType.ShowTotalDuration, ePlaybackShowDurationType.ShowRemaining)
    End Sub

    ''' <summary>
    ''' Forwards peaks from player 0 only while the meters are in playback mode, throttled to one
    ''' update per 75 ms. With events at 0, 40 and 80 ms, the 40 ms one is dropped and the 80 ms one
    ''' passes. The right peak is passed first.
    ''' </summary>
    Private Sub AuDjStudio_VUMeterValueChange(sender As Object, e As VUMeterValueChangeEventArgs) Handles AuDjStudio.VUMeterValueChange
        If Me.VUMeterOutputType = eVUMeterOutputType.Playback AndAlso e.nPlayerIndex = 0 Then
            ' The first event passes on either branch, because its gap from Date.MinValue far
            ' exceeds 75 ms.
            If Me.Visible AndAlso m_dtVUMeterValueChangeEvent_LastInvoked = Date.MinValue Then
                'do nothing
            ElseIf (Now - m_dtVUMeterValueChangeEvent_LastInvoked).TotalMilliseconds <= 75 Then
                Exit Sub
            End If
            m_dtVUMeterValueChangeEvent_LastInvoked = Now
            Me.OutputVUMeterValuesChanged(e.nPeakRight, e.nPeakLeft)
        End If
    End Sub



    ''' <summary>
    ''' The sound has successfully loaded
    ''' </summary>
    ''' <param name="sender">The starting thread</param>
    ''' <param name="e">Provides the soundID loaded</param>
    ''' <remarks></remarks>
    Private Sub AuDjStudio_SoundLoaded(ByVal sender As Object, ByVal e As AudioDjStudio.SoundLoadedEventArgs) Handles AuDjStudio.SoundLoaded
        ' Marks the AudioDjs_SoundLoaded entry in AsyncEventStatus as stopped once the player
        ' reports the load.
        AsyncEventStatus(Objects.Core.AsyncEditorEventItem.eEventType.AudioDjs_SoundLoaded).Stopped()
    End Sub

    ''' <summary>
    ''' When the sound has ended
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AuDjStudio_SoundDone(ByVal sender As Object, ByVal e As AudioDjStudio.PlayerEventArgs) Handles AuDjStudio.SoundDone
        ' Reaching the end of the sound is handled exactly like a manual stop, so the transport
        ' resets and any saved recording gain is restored.
        ChangePlaybackStatus(sender, ePlayerStatus.Stopped)
    End Sub

    ''' <summary>
    ''' When the sound has been paused
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AuDjStudio_SoundPaused(ByVal sender As Object, ByVal e As AudioDjStudio.PlayerEventArgs) Handles AuDjStudio.SoundPaused
        ' The sender is passed on so ChangePlaybackStatus can ignore a component that is not the
        ' current playback target.
        ChangePlaybackStatus(sender, ePlayerStatus.Paused)
    End Sub

    ''' <summary>
    ''' When the sound has begun playing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AuDjStudio_SoundPlaying(ByVal sender As Object, ByVal e As AudioDjStudio.PlayerEventArgs) Handles AuDjStudio.SoundPlaying
        ' Through ChangePlaybackStatus, starting playback also saves and zeroes the hardware gain
        ' and switches the VU meters to playback.
        ChangePlaybackStatus(sender, ePlayerStatus.Playing)
    End Sub

    ''' <summary>
    ''' When the sound has been stopped
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AuDjStudio_SoundStopped(ByVal sender As Object, ByVal e As AudioDjStudio.PlayerEventArgs) Handles AuDjStudio.SoundStopped
        ' Same Stopped path as SoundDone.
        ChangePlaybackStatus(sender, ePlayerStatus.Stopped)
    End Sub
    ''' <summary>
    ''' Changes the Play/Pause/Stop status
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangePlaybackStatus(ByVal sender As Object, ByVal state As ePlayerStatus)
        Try
            LogToFile("ChangePlaybackStatus Started")
            LogToFile("   Status: " & state.ToString)

            LogToFile("   Applying changes")

            ' Events are ignored unless the sender matches PlaybackTarget: the DJ player for
            ' DJStudio_LoadedSong and the editor for Editor_LoadedWaveform. Ignored events do not
            ' update m_ePlayerStatus.
            If (sender Is AuDjStudio AndAlso PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong) OrElse
                (sender Is AuSoundEditor_Editing AndAlso PlaybackTarget = ePlaybackTarget.Editor_LoadedWaveform) Then

                ' The duration decides whether Play and Preview stay available after a stop; a
                ' zero length leaves both disabled.
                Dim iSoundLen As Integer = 0

                If sender Is AuDjStudio Then
                    iSoundLen = AuDjStudio.GetSoundDuration(0)
                ElseIf sender Is AuSoundEditor_Editing Then
                    iSoundLen = AuSoundEditor_Editing.GetSoundDuration
                End If

                Select Case state
                    Case ePlayerStatus.Stopped
                        Cmd_Playback_Play.Enabled = iSoundLen > 0
                        Cmd_Playback_StepBack30.Enabled = False
                        Cmd_Playback_StepBack5.Enabled = False
                        Cmd_Playback_StepForw5.Enabled = False
                        Cmd_Playback_StepForw30.Enabled = False
                        Cmd_Playback_Stop.Enabled = False
                        ' Preview is offered only for the DJ player target.
                        Cmd_Playback_Preview.Enabled = iSoundLen > 0 AndAlso PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong
                        Cmd_Playback_Pause.Enabled = False
                        Cmd_Playback_Pause.Visible = False
                        Cmd_Playback_Play.Visible = True

                        'Set the trackbar constraings back to normal.
                        Try
                            ' The flag is raised around the programmatic reset and cleared in
                            ' Finally, so it cannot stay True if the assignment throws.
                            m_bTrackbarChangingAuto = True
                            TrackBar_Playback.Value = TrackBar_Playback.MinValue
                        Finally
                            m_bTrackbarChangingAuto = False
                        End Try
                        TrackBar_Playback.Enabled = False
                        Lbl_Playback_Position.Text = "00:00:00"

                        'VU Meters back to normal
                        Me.VUMeterOutputType = eVUMeterOutputType.Recording
                        'Reset the preview
                        m_eIsPlaybackPreviewing = ePreviewStatus.Off
                        ' Stopping ends any preview and then removes volume automation on player
                        ' 0.
                        Cmd_Playback_Preview.IsSelected = False

                        'Remove any Volume Automation
                        AuDjStudio.VolumeAutomation.Reset(0)

                        'If there was a previous input recording device gain before playing; set it back to the volume before playing
                        If m_iPlayback_RecordLevelOnPlayback > -1 Then
                            ' Restores the gain saved when playback started and puts back the -1
                            ' sentinel meaning nothing is saved. Example: a gain of 60 at Play
                            ' becomes 0 during playback and returns to 60 here, while a pause
                            ' keeps it at 0.
                            Track_HardwareGain.Value = m_iPlayback_RecordLevelOnPlayback
                            m_iPlayback_RecordLevelOnPlayback = -1
                        End If

                    Case ePlayerStatus.Paused
                        Cmd_Playback_Play.Enabled = True
                        Cmd_Playback_StepBack30.Enabled = True
                        Cmd_Playback_StepBack5.Enabled = True
                        Cmd_Playback_StepForw5.Enabled = True
                        Cmd_Playback_StepForw30.Enabled = True
                        Cmd_Playback_Stop.Enabled = True
                        Cmd_Playback_Preview.Enabled = PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong
                        Cmd_Playback_Pause.Enabled = False
                        ' While previewing, the step buttons stay disabled even when paused or
                        ' playing.
                        If m_eIsPlaybackPreviewing <> ePreviewStatus.Off Then
                            Cmd_Playback_StepBack30.Enabled = False
                            Cmd_Playback_StepBack5.Enabled = False
                            Cmd_Playback_StepForw5.Enabled = False
                            Cmd_Playback_StepForw30.Enabled = False
                        End If
                        Cmd_Playback_Pause.Visible = False
                        Cmd_Playback_Play.Visible = True
                        TrackBar_Playback.Enabled = True

                        'VU Meters back to normal
                        Me.VUMeterOutputType = eVUMeterOutputType.Recording

                    Case ePlayerStatus.Playing
                        Cmd_Playback_Play.Enabled = True
                        Cmd_Playback_StepBack30.Enabled = True
                        Cmd_Playback_StepBack5.Enabled = True
                        Cmd_Playback_StepForw5.Enabled = True
                        Cmd_Playback_StepForw30.Enabled = True
                        Cmd_Playback_Stop.Enabled = True
                        Cmd_Playback_Preview.Enabled = PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong
                        Cmd_Playback_Pause.Enabled = True

                        'If there is no device gain volume set then store it
                        If m_iPlayback_RecordLevelOnPlayback = -1 Then
                            ' Saved only if nothing is saved yet. A pause followed by a resume
                            ' therefore does not overwrite the original level with the zeroed one.
                            m_iPlayback_RecordLevelOnPlayback = Track_HardwareGain.Value
                            Track_HardwareGain.Value = 0
                        End If

                        'Reset the clip counters so that clipping can be detected properly
                        ClipCounter_Input = 0
                        ' Both clip counters restart on every play event.
                        ClipCounter_Output = 0

                        If m_eIsPlaybackPreviewing <> ePreviewStatus.Off Then
                            Cmd_Playback_StepBack30.Enabled = False
                            Cmd_Playback_StepBack5.Enabled = False
                            Cmd_Playback_StepForw5.Enabled = False
                            Cmd_Playback_StepForw30.Enabled = False
                        End If

                        Cmd_Playback_Pause.Visible = True
                        Cmd_Playback_Play.Visible = False
                        TrackBar_Playback.Enabled = True

                        'VU Meters over to play mode
                        Me.VUMeterOutputType = eVUMeterOutputType.Playback
                End Select

                If Not m_oTimer_PlaybackInfo Is Nothing Then
                    ' The playback info timer runs only while playing; the null check covers a
                    ' timer that has not been created.
                    m_oTimer_PlaybackInfo.Enabled = state = ePlayerStatus.Playing
                End If

                ' m_ePlayerStatus still holds the previous state while RefreshPlaybackPosition
                ' runs, because it is assigned only afterwards.
                RefreshPlaybackPosition()

                'Store the new state
                m_ePlayerStatus = state
                LogToFile("ChangePlaybackStatus Finished")
            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

End Class
