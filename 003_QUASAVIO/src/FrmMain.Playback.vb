' Drives the form's playback transport for one of two engines, chosen by PlaybackTarget: the DJ
' Studio player for a loaded song, or the sound editor for a waveform being edited.
' RefreshPlaybackPosition runs on each tick of m_oTimer_PlaybackInfo and after every seek. It
' updates the position and length labels and the trackbar thumb. During a preview it also jumps
' from the start section to the end section. The step buttons pass skip sizes from MySettings to
' MovePlayerForward and MovePlayerBackward, which land on whole seconds. The trackbar uses three
' shared fields: m_bTrackbarChangingAuto marks changes made by code,
' m_iTrackbarPlayback_LastValueChange holds the user's pending value (-1 when none), and
' m_bIsTrackbarPlayback_Dragging stops refreshes from moving the thumb until MouseUp seeks.
#Region "IMPORTS"
Imports System.Math
Imports System.Drawing.SystemIcons
Imports QUASAVIO.Objects
Imports System.ComponentModel.TypeConverter
imports System.Resources
imports Microsoft.Win32.Registry
Imports QUASAVIO.Objects.AudioInfo
Imports QUASAVIO.Objects.SharedElements.Objects
Imports AudioDjStudio

#End Region

#Region "STRUCTS"

#End Region

#Region "Delegates"

#End Region

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Methods - Playback"
    ''' <summary>
    ''' Reads the duration and current position from the engine that PlaybackTarget selects, with
    ''' both values in the engine's units, and then writes them to the labels and the trackbar. When
    ''' the player is neither Playing nor Paused, only the position label is reset; the thumb and
    ''' the length label keep their last values.
    ''' </summary>
    Private Sub RefreshPlaybackPosition()
        Try
            Select Case m_ePlayerStatus
                Case ePlayerStatus.Playing, ePlayerStatus.Paused
                    Dim iCurrentPos, iTotalDuration As Integer
                    Dim sCurrentPos_Formatted As String

                    If Me.PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong Then
                        iTotalDuration = AuDjStudio.GetSoundDuration()
                        iCurrentPos = AuDjStudio.GetCurrentPos()
                        ' The DJ Studio player formats its own position string, while the editor
                        ' branch formats the raw position through AURecorder.GetFormattedTime.
                        sCurrentPos_Formatted = AuDjStudio.GetCurrentPosString(, True)
                    Else
                        iTotalDuration = AuSoundEditor_Editing.GetSoundDuration()
                        iCurrentPos = AuSoundEditor_Editing.GetPlaybackPosition()
                        sCurrentPos_Formatted = AURecorder.GetFormattedTime(iCurrentPos, True)
                    End If

                    Lbl_Playback_Position.Text = sCurrentPos_Formatted

                    ' The flag is raised while code sets the thumb, so
                    ' TrackBar_Playback_ValueChanged does not record this as a user seek. The
                    ' Finally lowers it even if setting Value throws.
                    m_bTrackbarChangingAuto = True
                    Try
                        ' The thumb is left alone while the user holds the mouse on the trackbar,
                        ' so timer ticks cannot undo a drag. A position outside MinValue..MaxValue
                        ' is not written either, which happens when the range was narrowed to a
                        ' selection.
                        If Not m_bIsTrackbarPlayback_Dragging Then
                            If iCurrentPos >= TrackBar_Playback.MinValue AndAlso iCurrentPos <= TrackBar_Playback.MaxValue Then
                                TrackBar_Playback.Value = iCurrentPos
                            End If
                        End If
                    Finally
                        m_bTrackbarChangingAuto = False
                    End Try


                    ' In remaining mode, for example, a duration of 180000 and a position of 45000
                    ' show 135000 formatted. Both branches format through AuDjStudio whatever the
                    ' target is.
                    If m_ePlaybackShowDurationType = ePlaybackShowDurationType.ShowRemaining Then
                        Lbl_Playback_TotalLen.Text = AuDjStudio.GetFormattedTime(iTotalDuration - iCurrentPos, True)
                    Else
                        Lbl_Playback_TotalLen.Text = AuDjStudio.GetFormattedTime(iTotalDuration, True)
                    End If


                    ' The preview jump fires on the first tick where the position is at or past
                    ' FastForward (EndOfStart + 1000) and still before StartOfEnd. For example,
                    ' with 10 start seconds, 15 end seconds and a duration of 200000, the values
                    ' are EndOfStart 10000, FastForward 11000 and StartOfEnd 185000, so a tick at
                    ' 11200 seeks to 184900. Setting the status to PlayingEnd makes the jump
                    ' happen once.
                    If m_eIsPlaybackPreviewing = ePreviewStatus.PlayingStart Then
                        Dim bIsAtStart, bIsAtEnd As Boolean
                        bIsAtStart = False : bIsAtEnd = False

                        If iCurrentPos >= m_iPreviewPlaying_FastForward AndAlso iCurrentPos < m_iPreviewPlaying_StartOfEnd Then
                            AuDjStudio.SeekSound(0, m_iPreviewPlaying_StartOfEnd - 100)
                            m_eIsPlaybackPreviewing = ePreviewStatus.PlayingEnd
                        End If
                    End If
                ' Stopped or any other status shows a zero position; the trackbar and the total
                ' length label are not touched here.
                Case Else
                    Lbl_Playback_Position.Text = "00:00:00"
            End Select
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The large skip from settings is passed as seconds; MovePlayerForward multiplies it by 1000.
    ''' </summary>
    Private Sub Cmd_Playback_StepForw30_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Playback_StepForw30.Click
        Try
            Call MovePlayerForward(MySettings.Playback_LargeSkip)
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Cmd_Playback_StepForw5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Playback_StepForw5.Click
        Try
            Call MovePlayerForward(MySettings.Playback_SmallSkip)
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing when iSeconds is 0 or less. Any engine call that returns an error code other
    ''' than None raises an exception, which RaiseQuickError reports; steps that already ran, such
    ''' as the rounding rewind, are not undone. Both branches end on a whole second. The DJ Studio
    ''' branch rounds before it moves, and the editor branch rounds after adding the skip.
    ''' </summary>
    Private Sub MovePlayerForward(ByVal iSeconds As Integer)
        Try
            LogToFile("")
            LogToFile("MovePlayerForward Started")

            If iSeconds > 0 Then
                If Me.PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong Then

                    With AuDjStudio
                        ' Milliseconds must be set before any position is read, because the
                        ' rounding arithmetic and the granularities below all assume 1000 units
                        ' per second.
                        .ScaleUnits = enumScaleUnits.Milliseconds

                        ' Make sure the current position is evenly divisible by 1000 (whole number for seconds)
                        Dim iCurrentPos, iRoundedPos, iForwardWholeNumberAmount As Integer
                        iCurrentPos = .GetCurrentPos()

                        ' Round the current position down to the nearest whole number
                        iForwardWholeNumberAmount = iCurrentPos - (Floor((iCurrentPos / 1000)) * 1000)
                        ' First the player rewinds by the sub-second remainder, then it steps
                        ' forward. For example, 12345 rewinds 345 to 12000, then moves forward by
                        ' iSeconds * 1000.
                        If iForwardWholeNumberAmount > 0 Then
                            ' Move the player position to the nearest whole number that is evenly divisible by 1000
                            If .SetForwardRewindGranularity(0, iForwardWholeNumberAmount) <> enumErrorCodes.None Then Throw New Exception("Playback pos failed when rounding to whole number (MovePlayerForward / SetForwardRewindGranularity) - " & GetLastAUDjStudioError)
                            ' RewindSound moves back by the granularity set on the line above,
                            ' which is the sub-second remainder, so the position rounds down
                            ' rather than up.
                            If .RewindSound() <> enumErrorCodes.None Then Throw New Exception("Playback pos failed when rounding to whole number (MovePlayerForward / RewindSound) - " & GetLastAUDjStudioError)
                        End If
                        ' Read only so the log can show the position after rounding.
                        iRoundedPos = .GetCurrentPos()

                        ' Set the new granularity and seek the player to that position
                        If .SetForwardRewindGranularity(0, iSeconds * 1000) <> enumErrorCodes.None Then Throw New Exception("Playback pos failed (MovePlayerBackward / SetForwardRewindGranularity) - " & GetLastAUDjStudioError)
                        ' ForwardSound now moves by the granularity just set to iSeconds * 1000.
                        ' For example, a rounded 12000 with a skip of 5 ends at 17000.
                        If .ForwardSound() <> enumErrorCodes.None Then Throw New Exception("Playback pos failed when rewinding (MovePlayerBackward / RewindSound) - " & GetLastAUDjStudioError)


                        ' The log lines show, in order, the original position, the subtracted
                        ' remainder, the rounded position and the final position after the step.
                        LogToFile("   Current Player Pos: " & iCurrentPos)
                        LogToFile("   Rounding to whole number. subtracting: " & iForwardWholeNumberAmount)
                        LogToFile("   New rounded pos: " & iRoundedPos)
                        LogToFile("   Final Position: " & .GetCurrentPos())
                        LogToFile("   Final Position Secs: " & .GetCurrentPosString(, True, True))

                        ' Refreshes right away so the labels and thumb show the new position
                        ' without waiting for the next timer tick.
                        RefreshPlaybackPosition()

                    End With

                Else
                    With AuSoundEditor_Editing
                        ' Make sure the current position is evenly divisible by 1000 (whole number for seconds)
                        Dim iCurrentPos_Rounded, iPosForward_New, iSubtractFromCurrentPos As Integer
                        ' This is the raw playback position; rounding happens only after the skip
                        ' is added.
                        iCurrentPos_Rounded = .GetPlaybackPosition()


                        ' Add seconds to our current position
                        iPosForward_New = iCurrentPos_Rounded + (iSeconds * 1000)

                        ' Round our new position back down to the nearest whole number
                        iSubtractFromCurrentPos = iPosForward_New - (Math.Floor(iPosForward_New / 1000) * 1000)
                        ' For example, 12345 plus a 5000 skip is 17345, the remainder is 345, and
                        ' the seek goes to 17000. For positive positions this gives the same
                        ' result as the DJ Studio branch.
                        If iSubtractFromCurrentPos > 0 Then
                            iPosForward_New = iPosForward_New - iSubtractFromCurrentPos
                        End If

                        ' A failed seek raises an exception that includes the editor's LastError;
                        ' the logs and the refresh after it are then skipped.
                        If .SeekSound(iPosForward_New) <> AudioSoundEditor.enumErrorCodes.None Then Throw New Exception("Waveform SeekSound failed: " & AuSoundEditor_Editing.LastError)
                        LogToFile("   Current Player Pos: " & iPosForward_New)
                        LogToFile("   Rounding to whole number. subtracting: " & iSubtractFromCurrentPos)
                        RefreshPlaybackPosition()
                    End With
                End If
            End If
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors MovePlayerForward, stepping back instead. In the DJ Studio branch both the remainder
    ''' and the skip are applied with RewindSound. For example, 12345 with a skip of 5 goes to 12000
    ''' and then to 7000. Only the editor branch clamps the result at zero.
    ''' </summary>
    Private Sub MovePlayerBackward(ByVal iSeconds As Integer)
        Try
            LogToFile("")
            LogToFile("MovePlayerBackward Started")

            If iSeconds > 0 Then
                If Me.PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong Then

                    With AuDjStudio
                        ' Milliseconds must be set before reading the position, because the
                        ' remainder and granularities below are computed in milliseconds.
                        .ScaleUnits = enumScaleUnits.Milliseconds

                        ' Make sure the current position is evenly divisible by 1000 (whole number for seconds)
                        Dim iCurrentPos, iRoundedPos, iRewindAmount As Integer
                        iCurrentPos = .GetCurrentPos()

                        ' Round the current position down to the nearest whole number
                        iRewindAmount = iCurrentPos - (Math.Floor((iCurrentPos / 1000)) * 1000)
                        ' The DJ Studio branch rounds down before rewinding. For example, 12345
                        ' first rewinds 345 to 12000, then rewinds by iSeconds * 1000.
                        If iRewindAmount > 0 Then
                            ' Move the player position to the nearest whole number that is evenly divisible by 1000
                            If .SetForwardRewindGranularity(0, iRewindAmount) <> enumErrorCodes.None Then Throw New Exception("Playback pos failed when rounding to whole number (MovePlayerBackward / SetForwardRewindGranularity) - " & GetLastAUDjStudioError)
                            ' The granularity set just above makes this rewind exactly the
                            ' sub-second remainder, for example 345 from 12345.
                            If .RewindSound() <> enumErrorCodes.None Then Throw New Exception("Playback pos failed when rounding to whole number (MovePlayerBackward / RewindSound) - " & GetLastAUDjStudioError)
                        End If
                        iRoundedPos = .GetCurrentPos()

                        ' Set the new granularity and seek the player to that position
                        If .SetForwardRewindGranularity(0, iSeconds * 1000) <> enumErrorCodes.None Then Throw New Exception("Playback pos failed (MovePlayerBackward / SetForwardRewindGranularity) - " & GetLastAUDjStudioError)
                        ' The second rewind uses the skip granularity of iSeconds * 1000.
                        If .RewindSound() <> enumErrorCodes.None Then Throw New Exception("Playback pos failed when rewinding (MovePlayerBackward / RewindSound) - " & GetLastAUDjStudioError)


                        LogToFile("   Current Player Pos: " & iCurrentPos)
                        LogToFile("   Rounding to whole number. subtracting: " & iRewindAmount)
                        LogToFile("   New rounded pos: " & iRoundedPos)
                        LogToFile("   Final Position: " & .GetCurrentPos())
                        LogToFile("   Final Position Secs: " & .GetCurrentPosString(, True, True))

                        ' Shows the new position immediately rather than on the next timer tick.
                        RefreshPlaybackPosition()

                    End With

                Else
                    With AuSoundEditor_Editing
                        ' Make sure the current position is evenly divisible by 1000 (whole number for seconds)
                        Dim iCurrentPos_Rounded, iPosBack_New, iSubtractFromCurrentPos As Integer
                        ' The raw position is read here; the skip is subtracted first and the
                        ' result floored afterwards.
                        iCurrentPos_Rounded = .GetPlaybackPosition()


                        ' Subtract seconds from our current position
                        iPosBack_New = (iCurrentPos_Rounded - (iSeconds * 1000))

                        ' Round our new position back down to the nearest whole number
                        iSubtractFromCurrentPos = iPosBack_New - (Math.Floor(iPosBack_New / 1000) * 1000)
                        ' A positive result such as 12345 - 5000 = 7345 floors to 7000. A negative
                        ' one floors further down: 3400 - 5000 = -1600 has a remainder of 400
                        ' (-1600 - (-2000)) and becomes -2000, which the next check clamps to 0.
                        If iSubtractFromCurrentPos > 0 Then
                            iPosBack_New = iPosBack_New - iSubtractFromCurrentPos
                        End If
                        ' Fewer seconds played than the skip goes back to the start.
                        If iPosBack_New < 0 Then iPosBack_New = 0

                        ' Seeks the editor to the whole-second position; on failure the logs and
                        ' refresh are skipped.
                        If .SeekSound(iPosBack_New) <> AudioSoundEditor.enumErrorCodes.None Then Throw New Exception("Waveform SeekSound failed: " & AuSoundEditor_Editing.LastError)
                        LogToFile("   Current Player Pos: " & iPosBack_New)
                        LogToFile("   Rounding to whole number. subtracting: " & iSubtractFromCurrentPos)
                        RefreshPlaybackPosition()
                    End With
                End If
            End If
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stops whichever engine is the target; any other target leaves the handler without a call.
    ''' m_ePlayerStatus is not changed in this handler.
    ''' </summary>
    Private Sub Cmd_Playback_Stop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Playback_Stop.Click
        Try
            Select Case Me.PlaybackTarget


                Case ePlaybackTarget.DJStudio_LoadedSong
                    If AuDjStudio.StopSound() <> enumErrorCodes.None Then Throw New Exception("The sound could not be stopped (StopSound) - " & GetLastAUDjStudioError)

                Case ePlaybackTarget.Editor_LoadedWaveform
                    If AuSoundEditor_Editing.StopSound <> AudioSoundEditor.enumErrorCodes.None Then Throw New Exception("The sound could not be stopped (Waveform / StopSound) - " & AuSoundEditor_Editing.LastError)

                Case Else
                    Exit Sub

            End Select
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the save-as file name of the grid row being edited on a new line of the Play button's
    ''' tooltip. DirectCast throws if the row's ListObject is not a RecordedItem, and
    ''' RaiseQuickError then reports it.
    ''' </summary>
    Private Sub Cmd_Playback_PlayPause_BeforeTooltipIsShown(ByVal sender As Object, ByRef Text As String) Handles Cmd_Playback_Play.BeforeTooltipIsShown
        Try
            If Not m_oCurrentFileEditing_GridRow Is Nothing Then
                Text &= vbCrLf & DirectCast(m_oCurrentFileEditing_GridRow.ListObject, RecordedItem).SaveAsFilename
            End If
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Acts only while Playing; when the player is Paused or Stopped the click does nothing.
    ''' </summary>
    Private Sub Cmd_Playback_Pause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Playback_Pause.Click
        Try
            Select Case m_ePlayerStatus
                Case ePlayerStatus.Playing
                    ' The Sound is Playing.  Call PauseSound
                    Select Case Me.PlaybackTarget
                        Case ePlaybackTarget.DJStudio_LoadedSong
                            If AuDjStudio.PauseSound() <> enumErrorCodes.None Then Throw New Exception("The sound could not be paused (PauseSound) - " & GetLastAUDjStudioError)

                        Case ePlaybackTarget.Editor_LoadedWaveform
                            If AuSoundEditor_Editing.PauseSound <> AudioSoundEditor.enumErrorCodes.None Then Throw New Exception("The sound could not be paused (PauseSound / Waveform) - " & AuSoundEditor_Editing.LastError)

                        Case Else
                            Exit Sub

                    End Select
            End Select
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles according to m_ePlayerStatus: Playing pauses the target, while Paused or Stopped
    ''' starts it. The DJ Studio player uses PlaySound in both of those cases. The editor uses
    ''' ResumeSound when paused, and when stopped it plays the selection or the whole sound.
    ''' </summary>
    Private Sub Cmd_Playback_PlayPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Playback_Play.Click
        Try
            ' ************************************************************************
            ' Check Playback Status.  Pause/Play/Resume Sound Appropriately
            ' ************************************************************************
            Select Case m_ePlayerStatus
                Case ePlayerStatus.Playing
                    ' The Sound is Playing.  Call PauseSound
                    Select Case Me.PlaybackTarget
                        Case ePlaybackTarget.DJStudio_LoadedSong
                            If AuDjStudio.PauseSound() <> enumErrorCodes.None Then Throw New Exception("The sound could not be paused (PauseSound) - " & GetLastAUDjStudioError)

                        Case ePlaybackTarget.Editor_LoadedWaveform
                            If AuSoundEditor_Editing.PauseSound() <> AudioSoundEditor.enumErrorCodes.None Then Throw New Exception("The sound could not be paused (PauseSound / Waveform) - " & AuSoundEditor_Editing.LastError)

                        Case Else
                            Exit Sub

                    End Select

                Case ePlayerStatus.Paused, ePlayerStatus.Stopped
                    Select Case Me.PlaybackTarget
                        Case ePlaybackTarget.DJStudio_LoadedSong
                            If AuDjStudio.PlaySound() <> enumErrorCodes.None Then Throw New Exception("The sound could not be played (PlaySound) - " & GetLastAUDjStudioError)

                        Case ePlaybackTarget.Editor_LoadedWaveform
                            If m_ePlayerStatus = ePlayerStatus.Paused Then
                                ' Resume
                                If AuSoundEditor_Editing.ResumeSound() <> AudioSoundEditor.enumErrorCodes.None Then Throw New Exception("The sound could not be played (PlaySound / Waveform) - " & AuSoundEditor_Editing.LastError)
                            Else
                                With AuSoundEditor_Editing
                                    ' Check for a selection
                                    Dim bIsSelected As Boolean = False
                                    Dim iStart, iEnd As Integer
                                    ' GetSelection fills the flag and the range through its ByRef
                                    ' arguments.
                                    .DisplayWaveformAnalyzer.GetSelection(bIsSelected, iStart, iEnd)
                                    ' A zero-length or reversed selection counts as none. For
                                    ' example, 5000 to 5000 plays the whole sound from 0 to its
                                    ' duration.
                                    If bIsSelected Then bIsSelected = ((iEnd - iStart) > 0)
                                    If Not bIsSelected Then
                                        iStart = 0
                                        iEnd = .GetSoundDuration()
                                    End If

                                    ' Determine whether we need to play a selection or the whole Sound
                                    TrackBar_Playback.MinValue = iStart
                                    ' The trackbar range is set to the span about to play, for
                                    ' example 20000 to 50000 for a selection.
                                    ' RefreshPlaybackPosition then ignores positions outside it,
                                    ' and MouseUp seeks within it.
                                    TrackBar_Playback.MaxValue = iEnd
                                    If bIsSelected Then
                                        ' Only the selected range is played, so playback ends at
                                        ' iEnd rather than at the end of the sound.
                                        If .PlaySoundRange(iStart, iEnd) <> AudioSoundEditor.enumErrorCodes.None Then Throw New Exception("The sound could not be played (PlaySelection / Waveform) - " & AuSoundEditor_Editing.LastError)
                                    Else
                                        If .PlaySound() <> AudioSoundEditor.enumErrorCodes.None Then Throw New Exception("The sound could not be played (PlaySound / Waveform) - " & AuSoundEditor_Editing.LastError)
                                    End If

                                End With
                            End If

                        Case Else
                            Exit Sub

                    End Select

            End Select
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Preview works only for the DJ Studio target. When preview is off, it computes the start and
    ''' end sections in milliseconds, builds a fade envelope and starts playback in PlayingStart,
    ''' which RefreshPlaybackPosition uses to jump ahead. When preview is already on, a click while
    ''' playing stops the sound.
    ''' </summary>
    Private Sub Cmd_Playback_Preview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Playback_Preview.Click
        Try
            If Me.PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong Then
                If m_eIsPlaybackPreviewing = ePreviewStatus.Off Then
                    ' Stop the Playback
                    If m_ePlayerStatus <> ePlayerStatus.Stopped Then
                        ' Playback is stopped first so the preview always starts from a fresh
                        ' PlaySound.
                        If AuDjStudio.StopSound() <> enumErrorCodes.None Then Throw New Exception("The sound could not be stopped (Preview) - " & GetLastAUDjStudioError)
                    End If
                    ChangePlaybackStatus(AuDjStudio, ePlayerStatus.Stopped)

                    ' The durations and settings are combined in milliseconds. For example, a
                    ' duration of 200000 with 10 start and 15 end seconds gives EndOfStart 10000
                    ' and StartOfEnd 185000.
                    m_iPreviewPlaying_TotalDuration = AuDjStudio.GetSoundDuration()
                    m_iPreviewPlaying_EndOfStart = (MySettings.PreviewStartSeconds * 1000)
                    m_iPreviewPlaying_StartOfEnd = m_iPreviewPlaying_TotalDuration - (MySettings.PreviewEndSeconds * 1000)

                    ' If the EndOfStart and StartOfEnd overlap, set them back equal
                    If m_iPreviewPlaying_StartOfEnd < m_iPreviewPlaying_EndOfStart + 1 Then
                        m_iPreviewPlaying_StartOfEnd = m_iPreviewPlaying_TotalDuration
                        m_iPreviewPlaying_EndOfStart = m_iPreviewPlaying_TotalDuration
                    End If

                    ' FastForward sits one second past EndOfStart, after the volume has reached 0
                    ' there, so the jump in RefreshPlaybackPosition happens while the sound is
                    ' silent.
                    m_iPreviewPlaying_FastForward = m_iPreviewPlaying_EndOfStart + 1000

                    ' Only fade and preview when something is trimmed off the start or the end
                    If m_iPreviewPlaying_EndOfStart > 0 OrElse m_iPreviewPlaying_StartOfEnd < m_iPreviewPlaying_TotalDuration Then

                        ' Runs before any point is added; a failure here stops the click before
                        ' playback starts.
                        If AuDjStudio.VolumeAutomation.Reset(0) <> enumErrorCodes.None Then Throw New Exception("The sound could not be previewed - Volume Automation failed on .Reset " & GetLastAUDjStudioError)

                        ' The envelope is added only when the duration is over 5000 ms
                        ' (duration/1000 - 2 > 3) and an end section exists. For example, a 4000
                        ' ms song skips it, and so does the overlap case above.
                        If m_iPreviewPlaying_TotalDuration / 1000 - 2 > 3 AndAlso m_iPreviewPlaying_StartOfEnd < m_iPreviewPlaying_TotalDuration Then
                            AuDjStudio.VolumeAutomation.PositionUnit = enumVolumeAutomationPosUnits.Milliseconds
                            AuDjStudio.VolumeAutomation.ScaleType = enumVolumeScales.Linear

                            ' Volume stays at 100 until 1000 ms before EndOfStart, falls to 0 at
                            ' EndOfStart, and stays at 0 until StartOfEnd. It then rises back to 100
                            ' over the following 1000 ms.
                            AuDjStudio.VolumeAutomation.PointAdd(0, "start", 0, 100, enumVolumeCurves.Logarithmic)
                            ' Point 1 holds 100 until one second before EndOfStart, for example at
                            ' 9000 when EndOfStart is 10000.
                            If AuDjStudio.VolumeAutomation.PointAdd(0, "1", m_iPreviewPlaying_EndOfStart - 1000, 100, enumVolumeCurves.ExponentialRapidFadeIn) <> enumErrorCodes.None Then Throw New Exception("The sound could not be previewed - Volume Automation failed on .Reset " & GetLastAUDjStudioError)
                            If AuDjStudio.VolumeAutomation.PointAdd(0, "2", m_iPreviewPlaying_EndOfStart, 0, enumVolumeCurves.Logarithmic) <> enumErrorCodes.None Then Throw New Exception("The sound could not be previewed - Volume Automation failed on .Reset " & GetLastAUDjStudioError)
                            If AuDjStudio.VolumeAutomation.PointAdd(0, "3", m_iPreviewPlaying_StartOfEnd, 0, enumVolumeCurves.ExponentialRapidFadeIn) <> enumErrorCodes.None Then Throw New Exception("The sound could not be previewed - Volume Automation failed on .Reset " & GetLastAUDjStudioError)
                            ' Point 4 returns to full volume one second after StartOfEnd, for
                            ' example at 186000.
                            If AuDjStudio.VolumeAutomation.PointAdd(0, "4", m_iPreviewPlaying_StartOfEnd + 1000, 100, enumVolumeCurves.Logarithmic) <> enumErrorCodes.None Then Throw New Exception("The sound could not be previewed - Volume Automation failed on .Reset " & GetLastAUDjStudioError)
                            QUASAVIO.Objects.SharedElements.Methods.LogToFile("Preview volume Automation was applied successfully")
                        End If

                        ' Switch Playback mode - then start Playing the Preview
                        m_eIsPlaybackPreviewing = ePreviewStatus.PlayingStart

                        ' The status is set to PlayingStart before PlaySound, so the first refresh
                        ' tick already checks for the jump.
                        If AuDjStudio.PlaySound() <> enumErrorCodes.None Then Throw New Exception("The sound could not be played (Preview) - " & GetLastAUDjStudioError)
                        ' Shows the Preview button as selected while the preview runs.
                        Cmd_Playback_Preview.IsSelected = True

                        QUASAVIO.Objects.SharedElements.Methods.LogToFile("Cmd_Playback_Preview_Click Event - Preview Started")
                    End If
                Else
                    ' Preview is Playing or Paused, but we clicked it again
                    If AuDjStudio.GetPlayerStatus() = enumPlayerStatus.Playing Then
                        ' User wants to turn Preview mode off

                        ' Stop it
                        AuDjStudio.StopSound()
                    End If
                End If
            End If
        Catch ex As Exception
            ' On any failure the preview status goes back to Off, including a PlaySound failure
            ' after PlayingStart was set, so the next click starts a new preview.
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
            m_eIsPlaybackPreviewing = ePreviewStatus.Off
        End Try
    End Sub


    ''' <summary>
    ''' The small skip from settings is passed as seconds to MovePlayerBackward.
    ''' </summary>
    Private Sub Cmd_Playback_StepBack5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Playback_StepBack5.Click
        Try
            Call MovePlayerBackward(MySettings.Playback_SmallSkip)
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four step buttons and tells them apart by control name. The text
    ''' comes from the current settings with a plural suffix, so a skip of 1 reads "Step back 1
    ''' second" and a skip of 5 reads "Step back 5 seconds".
    ''' </summary>
    Private Sub Cmd_Playback_Steps_BeforeTooltipIsShown(ByVal sender As Object, ByRef Text As String) Handles Cmd_Playback_StepBack30.BeforeTooltipIsShown, Cmd_Playback_StepBack5.BeforeTooltipIsShown, Cmd_Playback_StepForw30.BeforeTooltipIsShown, Cmd_Playback_StepForw5.BeforeTooltipIsShown
        Try
            Select Case DirectCast(sender, Control).Name
                Case Cmd_Playback_StepForw5.Name
                    Text = "Step forward " & MySettings.Playback_SmallSkip & " second" & IIf(MySettings.Playback_SmallSkip = 1, "", "s")

                Case Cmd_Playback_StepForw30.Name
                    Text = "Step forward " & MySettings.Playback_LargeSkip & " second" & IIf(MySettings.Playback_LargeSkip = 1, "", "s")

                Case Cmd_Playback_StepBack5.Name
                    Text = "Step back " & MySettings.Playback_SmallSkip & " second" & IIf(MySettings.Playback_SmallSkip = 1, "", "s")

                Case Cmd_Playback_StepBack30.Name
                    Text = "Step back " & MySettings.Playback_LargeSkip & " second" & IIf(MySettings.Playback_LargeSkip = 1, "", "s")

            End Select

        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The large skip from settings is passed as seconds to MovePlayerBackward.
    ''' </summary>
    Private Sub Cmd_Playback_StepBack30_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_Playback_StepBack30.Click
        Try
            Call MovePlayerBackward(MySettings.Playback_LargeSkip)
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each timer tick refreshes the labels and the thumb, and also drives the preview jump inside
    ''' RefreshPlaybackPosition.
    ''' </summary>
    Private Sub m_oTimer_PlaybackInfo_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles m_oTimer_PlaybackInfo.Elapsed
        Try
            RefreshPlaybackPosition()
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub
#End Region

#Region "Events - Playback"

    ''' <summary>
    ''' While this flag is set, RefreshPlaybackPosition stops writing the thumb, so the drag is not
    ''' overwritten.
    ''' </summary>
    Private Sub TrackBar_Playback_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar_Playback.MouseDown
        m_bIsTrackbarPlayback_Dragging = True
    End Sub
    ''' <summary>
    ''' Seeks only when ValueChanged recorded a user change, meaning the value is above -1. The
    ''' trackbar value is used directly as the engine position, so the trackbar must share the
    ''' engine's units.
    ''' </summary>
    Private Sub TrackBar_Playback_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar_Playback.MouseUp
        Try
            If m_iTrackbarPlayback_LastValueChange > -1 Then
                Try
                    ' Keeps ValueChanged from recording the changes made by the seek and the
                    ' refresh that follows.
                    m_bTrackbarChangingAuto = True
                    If Me.PlaybackTarget = ePlaybackTarget.DJStudio_LoadedSong Then
                        ' The DJ Studio seek takes player index 0, as the other DJ Studio calls in
                        ' this file do.
                        AuDjStudio.SeekSound(0, TrackBar_Playback.Value)
                    Else
                        If AuSoundEditor_Editing.SeekSound(TrackBar_Playback.Value) <> AudioSoundEditor.enumErrorCodes.None Then Throw New Exception("TrackBar_Playback_MouseUp Failed - " & AuSoundEditor_Editing.LastError)
                    End If
                    RefreshPlaybackPosition()
                Finally
                    m_bTrackbarChangingAuto = False
                    ' The user's value is used once, so a later release without a change does not seek.
                    m_iTrackbarPlayback_LastValueChange = -1
                End Try
            End If
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        Finally
            ' The dragging flag is cleared after the seek, so no timer refresh can move the thumb
            ' between release and the seek; a failed seek clears it too.
            m_bIsTrackbarPlayback_Dragging = False
        End Try
    End Sub

    Private Sub TrackBar_Playback_ValueObjectChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar_Playback.ValueObjectChanged

    End Sub
    ''' <summary>
    ''' Only changes made while m_bTrackbarChangingAuto is False are recorded; MouseUp treats any
    ''' stored value above -1 as a pending seek.
    ''' </summary>
    Private Sub TrackBar_Playback_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBar_Playback.ValueChanged
        Try
            If Not m_bTrackbarChangingAuto Then
                m_iTrackbarPlayback_LastValueChange = TrackBar_Playback.Value
            End If
        Catch ex As Exception
            QUASAVIO.Objects.SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

#End Region

End Class
