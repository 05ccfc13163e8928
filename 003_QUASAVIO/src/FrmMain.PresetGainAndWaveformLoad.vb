' Handles the gain preset buttons and the waveform editing panel of the main form. Each preset
' button sends its stored value through PresetGain_SetVolume to the hardware or software gain
' trackbar, chosen by the saved gain target setting. PresetGain_MatchVolume works the other way,
' reading the active trackbar back to find and highlight the matching preset. LoadWaveform puts
' the editing panel into a loading state on the UI thread and starts LoadWaveform_Threaded in the
' background. That thread loads and analyzes the sound in AuSoundEditor_Editing, then always
' marshals LoadWaveform_Callback back to the UI thread to restore the controls and show the
' waveform.
Imports System.Threading
Imports QUASAVIO.Objects
Imports QUASAVIO.Objects.SharedElements
Imports QUASAVIO.Objects.AudioInfo
Imports QUASAVIO.Objects.UserControls
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Custom button reads the sixth stored preset, which PresetGain_MatchVolume overwrites
    ''' whenever the current gain matches none of presets one to five.
    ''' </summary>
    Private Sub Cmd_PresetGain_Custom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_PresetGain_Custom.Click
        Try
            PresetGain_SetVolume(CInt(SharedElements.Objects.MySettings.PresetGain_Volume_6))
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Each numbered preset button passes its own stored setting to PresetGain_SetVolume. Errors go
    ''' to RaiseQuickError instead of escaping the click event.
    ''' </summary>
    Private Sub Cmd_PresetGain_5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_PresetGain_5.Click
        Try
            PresetGain_SetVolume(CInt(SharedElements.Objects.MySettings.PresetGain_Volume_5))
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    Private Sub Cmd_PresetGain_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_PresetGain_4.Click
        Try
            PresetGain_SetVolume(CInt(SharedElements.Objects.MySettings.PresetGain_Volume_4))
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    Private Sub Cmd_PresetGain_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_PresetGain_3.Click
        Try
            PresetGain_SetVolume(CInt(SharedElements.Objects.MySettings.PresetGain_Volume_3))
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    Private Sub Cmd_PresetGain_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_PresetGain_2.Click
        Try
            PresetGain_SetVolume(CInt(SharedElements.Objects.MySettings.PresetGain_Volume_2))
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all six preset buttons. The button is identified by control name, and the
    ''' line "Set to: n" is appended to the tooltip text passed ByRef.
    ''' </summary>
    Private Sub Cmd_PresetGain_BeforeTooltipIsShown(ByVal sender As Object, ByRef Text As String) Handles _
        Cmd_PresetGain_1.BeforeTooltipIsShown, _
        Cmd_PresetGain_2.BeforeTooltipIsShown, _
        Cmd_PresetGain_3.BeforeTooltipIsShown, _
        Cmd_PresetGain_4.BeforeTooltipIsShown, _
        Cmd_PresetGain_5.BeforeTooltipIsShown, _
        Cmd_PresetGain_Custom.BeforeTooltipIsShown
        Try
            ' -1 is the "nothing to show" marker. A custom preset stored as -1 by
            ' PresetGain_MatchVolume (hardware-only target with no hardware gain) therefore adds
            ' no line to the tooltip.
            Dim iValue As Integer = -1
            Select Case CType(sender, Control).Name
                Case Cmd_PresetGain_1.Name
                    iValue = CInt(SharedElements.Objects.MySettings.PresetGain_Volume_1)
                Case Cmd_PresetGain_2.Name
                    iValue = CInt(SharedElements.Objects.MySettings.PresetGain_Volume_2)
                Case Cmd_PresetGain_3.Name
                    iValue = CInt(SharedElements.Objects.MySettings.PresetGain_Volume_3)
                Case Cmd_PresetGain_4.Name
                    iValue = CInt(SharedElements.Objects.MySettings.PresetGain_Volume_4)
                Case Cmd_PresetGain_5.Name
                    iValue = CInt(SharedElements.Objects.MySettings.PresetGain_Volume_5)
                Case Cmd_PresetGain_Custom.Name
                    iValue = CInt(SharedElements.Objects.MySettings.PresetGain_Volume_6)
            End Select
            If iValue > -1 Then
                Text &= (ControlChars.CrLf & "Set to: " & iValue)
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    Private Sub Cmd_PresetGain_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_PresetGain_1.Click
        Try
            PresetGain_SetVolume(CInt(SharedElements.Objects.MySettings.PresetGain_Volume_1))
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The preset value is on the hardware trackbar's scale. The software trackbar uses twice that
    ''' scale, so a preset of 40 becomes 80 there; PresetGain_MatchVolume halves it again when
    ''' reading back.
    ''' </summary>
    Private Sub PresetGain_SetVolume(ByVal value As Integer)
        Try
            ' This flag is set only while this method changes a trackbar. The Finally block clears
            ' it even when the hardware-only case throws.
            m_bSaveGainValueToSettings = True
            Select Case SharedElements.Objects.MySettings.GainAdjustmentTarget
                Case MySettings.SavedSettings.eGainAdjustmentTarget.HardwareFirst
                    If m_bHardwareVolumeIsActive Then
                        Track_HardwareGain.Value = value
                    Else
                        ' HardwareFirst falls back to software gain when the soundcard has no
                        ' active hardware volume.
                        Track_SoftwareGain.Value = value * 2
                    End If
                Case MySettings.SavedSettings.eGainAdjustmentTarget.HardwareOnly
                    If m_bHardwareVolumeIsActive Then
                        Track_HardwareGain.Value = value
                    Else
                        ' The CoreException is caught just below and shown as an "Unsupported"
                        ' dialog rather than as a generic error.
                        Throw New Core.CoreException("Hardware gain is not supported by this soundcard")
                    End If
                Case MySettings.SavedSettings.eGainAdjustmentTarget.SoftwareOnly
                    Track_SoftwareGain.Value = value * 2
                ' With no gain adjustment, neither trackbar is touched.
                Case MySettings.SavedSettings.eGainAdjustmentTarget.NoGainAdjustment
            End Select
        Catch ex As Core.CoreException
            Msgbox.Core.ShowDialog(ex.Message, , , "Unsupported")
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        Finally
            m_bSaveGainValueToSettings = False
        End Try
    End Sub
    ''' <summary>
    ''' Works out the current gain on the preset scale, selects the first preset one to five that
    ''' equals it, and otherwise stores it as the custom preset. It then applies the "Orange" style
    ''' set to every button whose preset equals that gain.
    ''' </summary>
    Private Sub PresetGain_MatchVolume()
        Try
            ' Under NoGainAdjustment, iVol keeps its default of 0, so a preset stored as 0 is
            ' matched.
            Dim iVol As Integer
            Select Case SharedElements.Objects.MySettings.GainAdjustmentTarget
                Case MySettings.SavedSettings.eGainAdjustmentTarget.HardwareFirst
                    If m_bHardwareVolumeIsActive Then
                        iVol = Track_HardwareGain.Value
                    Else
                        ' Halving goes through CInt, which rounds half to even: 81 gives 40.5 and
                        ' then 40, while 83 gives 41.5 and then 42.
                        iVol = CInt(Track_SoftwareGain.Value / 2)
                    End If
                Case MySettings.SavedSettings.eGainAdjustmentTarget.HardwareOnly
                    If m_bHardwareVolumeIsActive Then
                        iVol = Track_HardwareGain.Value
                    Else
                        iVol = -1
                    End If
                Case MySettings.SavedSettings.eGainAdjustmentTarget.SoftwareOnly
                    iVol = CInt(Track_SoftwareGain.Value / 2)
                Case MySettings.SavedSettings.eGainAdjustmentTarget.NoGainAdjustment
            End Select
            Dim oBtn As UltraButton = Nothing
            With SharedElements.Objects.MySettings
                ' Presets are checked in order one to five, so when two presets hold the same
                ' value the lower-numbered one decides whether the custom slot is overwritten.
                If .PresetGain_Volume_1 = iVol Then
                    oBtn = Cmd_PresetGain_1
                ElseIf .PresetGain_Volume_2 = iVol Then
                    oBtn = Cmd_PresetGain_2
                ElseIf .PresetGain_Volume_3 = iVol Then
                    oBtn = Cmd_PresetGain_3
                ElseIf .PresetGain_Volume_4 = iVol Then
                    oBtn = Cmd_PresetGain_4
                ElseIf .PresetGain_Volume_5 = iVol Then
                    oBtn = Cmd_PresetGain_5
                Else
                    oBtn = Cmd_PresetGain_Custom
                    ' Overwriting the custom preset here means the Custom button always ends up
                    ' highlighted when no numbered preset matches, and its tooltip then shows this
                    ' value.
                    SharedElements.Objects.MySettings.PresetGain_Volume_6 = iVol
                End If
                Dim sStyleSet As String
                ' Each button is tested on its own rather than through the chosen button, so
                ' duplicate preset values leave several buttons highlighted. The style set name is
                ' assigned only when it differs, and VB string comparison treats Nothing the same
                ' as an empty string.
                sStyleSet = CStr(IIf(.PresetGain_Volume_1 = iVol, "Orange", Nothing))
                If sStyleSet <> Cmd_PresetGain_1.StyleSetName Then Cmd_PresetGain_1.StyleSetName = sStyleSet
                sStyleSet = CStr(IIf(.PresetGain_Volume_2 = iVol, "Orange", Nothing))
                If sStyleSet <> Cmd_PresetGain_2.StyleSetName Then Cmd_PresetGain_2.StyleSetName = sStyleSet
                sStyleSet = CStr(IIf(.PresetGain_Volume_3 = iVol, "Orange", Nothing))
                If sStyleSet <> Cmd_PresetGain_3.StyleSetName Then Cmd_PresetGain_3.StyleSetName = sStyleSet
                sStyleSet = CStr(IIf(.PresetGain_Volume_4 = iVol, "Orange", Nothing))
                If sStyleSet <> Cmd_PresetGain_4.StyleSetName Then Cmd_PresetGain_4.StyleSetName = sStyleSet
                sStyleSet = CStr(IIf(.PresetGain_Volume_5 = iVol, "Orange", Nothing))
                If sStyleSet <> Cmd_PresetGain_5.StyleSetName Then Cmd_PresetGain_5.StyleSetName = sStyleSet
                sStyleSet = CStr(IIf(SharedElements.Objects.MySettings.PresetGain_Volume_6 = iVol, "Orange", Nothing))
                If sStyleSet <> Cmd_PresetGain_Custom.StyleSetName Then Cmd_PresetGain_Custom.StyleSetName = sStyleSet
            End With
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

#Region "  Editing  "

    ''' <summary>
    ''' The trackbar value is a percentage of vertical zoom: 150 gives a zoom factor of 1.5. The
    ''' settings are read first so that only the zoom factor changes, and the update is skipped
    ''' while m_bIsLoading is set.
    ''' </summary>
    Private Sub Trackbar_WaveformHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Trackbar_WaveformHeight.ValueChanged
        Try
            If Not m_bIsLoading Then
                With AuSoundEditor_Editing
                    Dim settings As New AudioSoundEditor.WAVEFORM_ANALYZER_SETTINGS_2
                    .DisplayWaveformAnalyzer.GetGraphicalSettings2(settings)
                    Dim fValue As Single = CSng(Trackbar_WaveformHeight.Value)
                    settings.fVerticalZoomFactor = fValue / 100
                    .DisplayWaveformAnalyzer.SetGraphicalSettings2(settings)
                End With
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Before the user leaves the File Details tab, pending edits in Recording_FileInfo are saved
    ''' for the row being edited. SelectedTab can be Nothing, for example when no tab is selected
    ''' yet.
    ''' </summary>
    Private Sub TabControl_Main_SelectedTabChanging(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangingEventArgs) Handles TabControl_Main.SelectedTabChanging
        Try
            If TabControl_Main.SelectedTab IsNot Nothing Then
                Select Case TabControl_Main.SelectedTab.TabPage.Name
                    Case Tab_FileDetails.Name
                        Recording_FileInfo.SaveChanges(m_oCurrentFileEditing_GridRow)
                End Select
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The editor becomes the playback target only on the File Details tab with the editing panel
    ''' visible. Every other tab plays through the DJ Studio song.
    ''' </summary>
    Private Sub TabControl_Main_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles TabControl_Main.SelectedTabChanged
        Try
            If e.Tab IsNot Nothing Then
                Select Case e.Tab.TabPage.Name
                    Case Tab_FileDetails.Name
                        PlaybackTarget = CType(IIf(Panel_Editing.Visible, ePlaybackTarget.Editor_LoadedWaveform, ePlaybackTarget.DJStudio_LoadedSong), ePlaybackTarget)
                    Case Else
                        PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong
                End Select
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The same button opens and closes the waveform. A visible options panel means a waveform is
    ''' open, so the item is reloaded through LoadItemAndMakeVisible; otherwise the recording's path
    ''' is loaded. The grid row's ListObject must be a RecordedItem, or the cast fails and is
    ''' reported as an error.
    ''' </summary>
    Private Sub Cmd_Editing_StartStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Editing_StartStop.Click
        Try
            If Panel_EditingOptions.Visible Then
                LoadItemAndMakeVisible(m_oCurrentFileEditing_GridRow, False)
            Else
                LoadWaveform(CType(m_oCurrentFileEditing_GridRow.ListObject, AudioInfo.RecordedItem).Path)
            End If
        Catch ex As Core.CoreException
            Msgbox.Core.ShowDialog(ex.Message, , , "Error")
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. The method sets the panels and controls into a disabled loading
    ''' state, which LoadWaveform_Callback undoes, and then hands the work to a background thread.
    ''' </summary>
    Private Sub LoadWaveform(ByVal path As String)
        Try
            ' When Manager.Process reports "IsValid" as false, the method stops before changing
            ' any control and shows the trial message instead.
            If CBool(Manager.Process("IsValid", CInt(1))) = False Then
                Msgbox.Core.ShowDialog("You cannot use this feature after your trial has expired", , , "Trial Expired")
                Exit Sub
            End If
            Panel_EditingOptions.Visible = True
            Panel_EditingOptions.Dock = DockStyle.Top
            Panel_EditingOptions.Enabled = False
            Panel_Editing.Visible = True
            Panel_Editing.Dock = DockStyle.Fill
            Panel_Editing.BringToFront()
            Cmd_Editing_StartStop.BringToFront()
            Recording_FileInfo.Visible = False
            Cmd_Editing_WaveFormFade_DelSelection.Enabled = False
            Trackbar_WaveformHeight.Enabled = False
            Trackbar_WaveformHeight.Visible = True
            Trackbar_WaveformHeight.Dock = DockStyle.Left
            Trackbar_WaveformHeight.BringToFront()
            Dim bIsLoaded As Boolean
            ' A successful GetDisplayWidth is used as the test for whether the analyzer display
            ' already exists. An existing display is hidden while the new sound loads, and the
            ' callback creates it only when this test fails.
            With AuSoundEditor_Editing.DisplayWaveformAnalyzer
                Dim iWidth, iHeight As Integer
                bIsLoaded = .GetDisplayWidth(iWidth, iHeight) = AudioSoundEditor.enumErrorCodes.AS_ERROR_SUCCESS
            End With
            If bIsLoaded Then
                AuSoundEditor_Editing.DisplayWaveformAnalyzer.Show(False)
            End If
            Cmd_Editing_StartStop.Enabled = False
            Prog_WaveFormAnalysis.Value = 0
            Prog_WaveFormAnalysis.Visible = True
            Prog_WaveFormAnalysis.Maximum = 200
            Prog_WaveFormAnalysis.Text = "Loading Sound [Formatted]"
            Cmd_Editing_Zoom1_1.Enabled = False
            Cmd_Editing_ZoomIn.Enabled = False
            Cmd_Editing_ZoomOut.Enabled = False
            Cmd_Playback_Pause.Visible = False
            Cmd_Playback_Play.Visible = True
            Cmd_Playback_Pause.Location = Cmd_Playback_Play.Location
            Cmd_Editing_WaveFormFade_Start.Enabled = False
            Cmd_Editing_WaveFormFade_End.Enabled = False
            Cmd_Editing_WaveFormFade_Normalize.Enabled = False
            ' Playback in AuDjStudio is stopped and the playback panel disabled, so nothing plays
            ' while the editor's sound is replaced.
            AuDjStudio.StopSound(0)
            Panel_Playback.Enabled = False
            ' Background priority keeps the UI responsive during analysis, and IsBackground stops
            ' the thread from keeping the process alive on exit. The path is wrapped in an object
            ' array because the parameterized thread start takes a single Object.
            With New Thread(AddressOf LoadWaveform_Threaded)
                .Priority = ThreadPriority.BelowNormal
                .IsBackground = True
                .Name = "LoadWaveform_Threaded"
                .Start(New Object() {path})
            End With
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Each editor step follows the same order: mark the async event as started, issue the call,
    ''' treat a non-success return as an exception, then block until that event type completes.
    ''' bSuccess becomes True only after both loading and analysis finish.
    ''' </summary>
    Private Sub LoadWaveform_Threaded(ByVal o As Object)
        Dim bSuccess As Boolean = False
        Try
            LogToFile("")
            LogToFile("LoadWaveform_Threaded Started")
            With AuSoundEditor_Editing
                ' o(0) is a late-bound index into the object array passed by LoadWaveform.
                Dim sPath As String = CStr(o(0))
                ' Any sound already in the editor is closed before the new one is loaded.
                .CloseSound()
                SharedElements.Objects.AsyncEventStatus(Core.AsyncEditorEventItem.eEventType.LoadFile).Started()
                LogToFile("    Loading Sound into Editor")
                .SetLoadingMode(AudioSoundEditor.enumLoadingModes.AS_LOADING_MODE_FORMATTED_SOUND)
                If .LoadSound(sPath) <> AudioSoundEditor.enumErrorCodes.AS_ERROR_SUCCESS Then
                    Throw New Exception("Could not load a recording into the waveform editor (LoadWaveform_Threaded/LoadSound) - " & GetLastAUEditorError(AuSoundEditor_Editing))
                End If
                BlockforAsyncEventStatus(Core.AsyncEditorEventItem.eEventType.LoadFile)
                LogToFile("    Loading Sound into Editor - Finished")
                LogToFile("    Loading Waveform")
                ' The duration is read only so it can be included in the analysis error message.
                Dim iDurationMs As Integer = .GetSoundDuration
                SharedElements.Objects.AsyncEventStatus(Core.AsyncEditorEventItem.eEventType.AnalyzeWaveform).Started()
                If .DisplayWaveformAnalyzer.AnalyzeFullSound() <> AudioSoundEditor.enumErrorCodes.AS_ERROR_SUCCESS Then
                    Throw New Exception("Could not load a recording into the waveform editor (LoadWaveform_Threaded/AnalyzeFullSound) Duration: " & CStr(iDurationMs) & " - " & GetLastAUEditorError(AuSoundEditor_Editing))
                End If
                BlockforAsyncEventStatus(Core.AsyncEditorEventItem.eEventType.AnalyzeWaveform)
                LogToFile("    Loading Waveform - Finished")
                bSuccess = True
            End With
            LogToFile("LoadWaveform_Threaded Finished")
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        Finally
            ' The callback runs in Finally, so the UI is restored after failures too. Invoke
            ' marshals it onto the UI thread through the MDI form and blocks this thread until it
            ' returns.
            Dim RaiseFinishedDelegate As New del_LoadWaveform_Callback(AddressOf LoadWaveform_Callback)
            SharedElements.Objects.MDIForm.Invoke(RaiseFinishedDelegate, New Object() {bSuccess})
        End Try
    End Sub
    ''' <summary>
    ''' Always re-enables the start/stop button and the playback panel, and changes its caption to
    ''' "Close Waveform". The editing tools, the height trackbar and m_bWaveformIsLoaded are enabled
    ''' or set only on success; on failure a stop dialog is shown.
    ''' </summary>
    Private Sub LoadWaveform_Callback(ByVal success As Boolean)
        Try
            LogToFile("LoadWaveform_Callback Started")
            Prog_WaveFormAnalysis.Visible = False
            Cmd_Editing_StartStop.Text = "Close Waveform"
            Cmd_Editing_StartStop.Enabled = True
            LogToFile("    Success = " & CStr(success))
            Panel_Playback.Enabled = True
            If success Then
                PlaybackTarget = ePlaybackTarget.Editor_LoadedWaveform
                ChangePlaybackStatus(AuSoundEditor_Editing, ePlayerStatus.Stopped)
                Dim bIsLoaded As Boolean
                With AuSoundEditor_Editing.DisplayWaveformAnalyzer
                    Dim iWidth, iHeight As Integer
                    bIsLoaded = .GetDisplayWidth(iWidth, iHeight) = AudioSoundEditor.enumErrorCodes.AS_ERROR_SUCCESS
                End With
                ' The analyzer display is created only once, on the first successful load. Its
                ' initial 50 by 50 size is replaced by Waveform_ResizeToFit below, and its colours
                ' and resolution are set at creation only.
                If Not bIsLoaded Then
                    AuSoundEditor_Editing.DisplayWaveformAnalyzer.Create(Pic_WaveForm.Parent.Handle, 0, 0, 50, 50)
                    Dim Settings As New AudioSoundEditor.WAVEFORM_ANALYZER_SETTINGS_2
                    AuSoundEditor_Editing.DisplayWaveformAnalyzer.GetGraphicalSettings2(Settings)
                    Settings.bScrollbarVisibleBottom = False
                    Settings.bAppearance3d = False
                    Settings.colorWaveLine = Color.FromArgb(0, 128, 255)
                    Settings.colorWaveBackground = Color.White
                    Settings.colorScrollbarsThumb = Color.FromArgb(0, 64, 127)
                    Settings.colorScrollbarsBackground = Color.White
                    Settings.colorRulersBackground = Color.White
                    Settings.colorRulersText = Color.Black
                    Settings.colorRulersLines = Color.Black
                    Settings.colorWavePlaybackLine = Color.Black
                    Settings.colorWavePositionLine = Color.Red
                    ' The resolution comes from the saved settings, converted to the editor's
                    ' resolution enum. Changing the setting therefore affects only a display
                    ' created after the change.
                    Settings.nResolution = CType(SharedElements.Objects.MySettings.WaveformResolution, AudioSoundEditor.enumAnalyzerResolutions)
                    Settings.nWavePositionLineType = AudioSoundEditor.enumWaveformLineModes.AS_WAVE_LINES_CONTINUOUS
                    AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetGraphicalSettings2(Settings)
                End If
                AuSoundEditor_Editing.DisplayWaveformAnalyzer.Show(True)
                Waveform_ResizeToFit()
                Trackbar_WaveformHeight.Enabled = True
                m_bWaveformIsLoaded = True
                Panel_EditingOptions.Enabled = True
                Cmd_Editing_ZoomIn.Enabled = True
                Cmd_Editing_WaveFormFade_Start.Enabled = True
                Cmd_Editing_WaveFormFade_End.Enabled = True
                Cmd_Editing_WaveFormFade_Normalize.Enabled = True
                AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetDisplayRange(0, -1)
            Else
                Msgbox.Core.ShowDialog("The Waveform could not be loaded for editing", , Msgbox.Core.eImages.Stop, "Error")
            End If
            LogToFile("LoadWaveform_Callback Finished")
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Places the analyzer to the right of the height trackbar and leaves 40 pixels free at the
    ''' bottom of the panel. For example, an 800 by 400 panel with a 30-pixel trackbar gives a
    ''' display at x 30 that is 770 wide and 360 high.
    ''' </summary>
    Private Sub Waveform_ResizeToFit()
        With Panel_Editing
            AuSoundEditor_Editing.DisplayWaveformAnalyzer.Move(Trackbar_WaveformHeight.Width, 0, .Width - Trackbar_WaveformHeight.Width, .Height - 40)
        End With
    End Sub

    Private Sub AuSoundEditor_Editing_WaveAnalyzerMouseNotification(ByVal sender As Object, ByVal e As AudioSoundEditor.WaveAnalyzerMouseNotificationEventArgs) Handles AuSoundEditor_Editing.WaveAnalyzerMouseNotification
        Try
            If e.nAction = AudioSoundEditor.enumMouseActions.AS_MOUSE_ACTION_RBUTTONDOWN AndAlso m_ePlayerStatus = ePlayerStatus.Playing Then
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
    Private Sub AuSoundEditor_Editing_SoundEditStarted(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundEditStartedEventArgs) Handles AuSoundEditor_Editing.SoundEditStarted
    End Sub

#End Region

End Class
