' Handles editing of a recording in the waveform editor: progress and completion events from the
' editor feed the shared AsyncEventStatus table and the Prog_WaveFormAnalysis bar, while button
' handlers zoom, play, fade, normalize, delete and save. Long operations (save and normalize)
' change the UI first, then run on a below-normal background thread. The thread marks an operation
' Started, calls the editor, then waits in BlockforAsyncEventStatus until the matching Done
' handler calls Stopped. Each thread ends by invoking a callback through MDIForm so the controls
' are restored on the UI thread. Selection and playback state are shared through
' m_bWaveformHasSelected and m_iWaveformPlayback_Start/End.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports AudioSoundRecorder
Imports Infragistics.Win
Imports QUASAVIO.Objects
Imports QUASAVIO.Objects.Core
Imports System.Threading
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Infragistics.Win.UltraWinGrid
Imports QUASAVIO.Objects.SharedElements.Objects
Imports QUASAVIO.Objects.SharedElements.Methods
Imports Infragistics.Win.UltraWinTabControl
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class FrmMain 'FrmMain - Editing
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "AuSoundEditor_Editing Events"

    ''' <summary>
    ''' Completes the eEditing entry that a worker such as Waveform_Normalize_Threaded is blocked
    ''' on. On failure it stores the editor's last error text with a trailing period.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_SoundEditDone(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundEditDoneEventArgs) Handles AuSoundEditor_Editing.SoundEditDone
        AsyncEventStatus(AsyncEditorEventItem.eEventType.eEditing).Stopped()
        If e.bResult = False Then
            AsyncEventStatus(AsyncEditorEventItem.eEventType.eEditing).LastError = GetLastAUEditorError(AuSoundEditor_Editing) & "."
        End If
    End Sub

    ''' <summary>
    ''' Editing progress fills the bar from 0 to 100. During normalization the bar maximum is 200,
    ''' so the later analysis phase (offset by 100) fills the second half.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_SoundEditPerc(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundEditPercEventArgs) Handles AuSoundEditor_Editing.SoundEditPerc
        AsyncEventStatus(AsyncEditorEventItem.eEventType.eEditing).Percentage = e.nPercentage
        Me.Prog_WaveFormAnalysis.Value = e.nPercentage
        Me.Prog_WaveFormAnalysis.Text = "Editing Waveform [Formatted]"
    End Sub

    ''' <summary>
    ''' Export completion is reported by error code, not by a boolean. Any code other than
    ''' AU_NO_ERROR records the editor's last error against eExporting.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_SoundExportDone(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundExportDoneEventArgs) Handles AuSoundEditor_Editing.SoundExportDone
        AsyncEventStatus(AsyncEditorEventItem.eEventType.eExporting).Stopped()
        If e.nResult <> AudioSoundEditor.enumErrorCodes.AU_NO_ERROR Then
            AsyncEventStatus(AsyncEditorEventItem.eEventType.eExporting).LastError = GetLastAUEditorError(AuSoundEditor_Editing) & "."
        End If
        Console.WriteLine("Sound Exporting 2 Done!")

    End Sub

    ''' <summary>
    ''' This handler writes to the bar only when the bar is visible and the value fits its current
    ''' range. An out-of-range percentage is dropped silently rather than raising an error.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_SoundExportPerc(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundExportPercEventArgs) Handles AuSoundEditor_Editing.SoundExportPerc
        Try
            AsyncEventStatus(AsyncEditorEventItem.eEventType.eExporting).Percentage = e.nPercentage
            With Prog_WaveFormAnalysis
                If .Visible Then
                    If e.nPercentage >= .Minimum AndAlso e.nPercentage <= .Maximum Then
                        .Value = e.nPercentage
                        Me.Prog_WaveFormAnalysis.Text = "Exporting Waveform [Formatted]"

                    End If

                End If
            End With

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ends the eLoading wait. A false result stores the editor's last error so the waiting code
    ''' can report it.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_SoundLoadingDone(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundLoadingDoneEventArgs) Handles AuSoundEditor_Editing.SoundLoadingDone
        AsyncEventStatus(AsyncEditorEventItem.eEventType.eLoading).Stopped()
        If e.bResult = False Then
            AsyncEventStatus(AsyncEditorEventItem.eEventType.eLoading).LastError = GetLastAUEditorError(AuSoundEditor_Editing) & "."
        End If

    End Sub

    ''' <summary>
    ''' Loading progress is written straight to the bar with no range check, so it relies on the bar
    ''' maximum being at least 100.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_SoundLoadingPerc(ByVal sender As Object, ByVal e As AudioSoundEditor.SoundLoadingPercEventArgs) Handles AuSoundEditor_Editing.SoundLoadingPerc
        AsyncEventStatus(AsyncEditorEventItem.eEventType.eLoading).Percentage = e.nPercentage
        Me.Prog_WaveFormAnalysis.Value = e.nPercentage

    End Sub

    Private Sub AuSoundEditor_Editing_WaveAnalyzerLineMoved(ByVal sender As Object, ByVal e As AudioSoundEditor.WaveAnalyzerLineMovedEventArgs) Handles AuSoundEditor_Editing.WaveAnalyzerLineMoved

    End Sub

    ''' <summary>
    ''' Releases any thread blocked on eAnalyzing, such as the second phase of
    ''' Waveform_Normalize_Threaded. No error is recorded here.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_WaveAnalysisDone(ByVal sender As Object, ByVal e As AudioSoundEditor.WaveAnalysisDoneEventArgs) Handles AuSoundEditor_Editing.WaveAnalysisDone
        AsyncEventStatus(AsyncEditorEventItem.eEventType.eAnalyzing).Stopped()
        LogToFile("WaveAnalysis Done!")

    End Sub

    ''' <summary>
    ''' Analysis progress is shifted by 100 so that it follows the editing phase on a 0 to 200 bar.
    ''' For example, 40% analysed gives a value of 140. On a bar whose maximum is 100, 140 fails the
    ''' range check and is skipped.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_WaveAnalysisPerc(ByVal sender As Object, ByVal e As AudioSoundEditor.WaveAnalysisPercEventArgs) Handles AuSoundEditor_Editing.WaveAnalysisPerc
        Try
            AsyncEventStatus(AsyncEditorEventItem.eEventType.eAnalyzing).Percentage = e.nPercentage

            With Prog_WaveFormAnalysis
                If e.nPercentage + 100 >= .Minimum AndAlso e.nPercentage + 100 <= .Maximum Then
                    .Value = e.nPercentage + 100
                End If
            End With
            Me.Prog_WaveFormAnalysis.Text = "Analysing Waveform [Formatted]"

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region "AuEditor_Waveform Events"

#Region "Zoom"
    ''' <summary>
    ''' With a non-empty selection this zooms to that selection; otherwise it zooms in one step. The
    ''' argument passed to ZoomToSelection is True only while the stored playback start is -1 or
    ''' lower.
    ''' </summary>
    Private Sub Cmd_Editing_ZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Editing_ZoomIn.Click
        Try
            With AuSoundEditor_Editing
                If m_bWaveformHasSelected Then
                    .DisplayWaveformAnalyzer.ZoomToSelection(m_iWaveformPlayback_Start <= -1)
                Else
                    .DisplayWaveformAnalyzer.ZoomIn()
                End If
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Zoom out is enabled only while the view is narrower than the whole sound; see the
    ''' display-range handler below.
    ''' </summary>
    Private Sub Cmd_Editing_ZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Editing_ZoomOut.Click
        Try
            With AuSoundEditor_Editing
                .DisplayWaveformAnalyzer.ZoomOut()
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the view to the full sound. This button is kept in step with Zoom Out by the
    ''' display-range handler.
    ''' </summary>
    Private Sub Cmd_Editing_Zoom1_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Editing_Zoom1_1.Click
        Try
            With AuSoundEditor_Editing
                .DisplayWaveformAnalyzer.ZoomToFullSound()
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Enables Zoom Out and 1:1 only when the visible range does not cover the whole sound. With a
    ''' 60000 ms sound, a view of 0 to 60000 disables both buttons, while a view of 5000 to 20000
    ''' enables them.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_WaveAnalyzerDisplayRangeChange(ByVal sender As Object, ByVal e As AudioSoundEditor.WaveAnalyzerDisplayRangeChangeEventArgs) Handles AuSoundEditor_Editing.WaveAnalyzerDisplayRangeChange

        Try
            If e.nBeginPosInMs > 0 OrElse e.nEndPosInMs < AuSoundEditor_Editing.GetSoundDuration Then
                Cmd_Editing_Zoom1_1.Enabled = True
                Cmd_Editing_ZoomOut.Enabled = True
            Else
                Cmd_Editing_Zoom1_1.Enabled = False
                Cmd_Editing_ZoomOut.Enabled = False
            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub AuSoundEditor_Editing_WaveAnalyzerDisplayWidthChange(ByVal sender As Object, ByVal e As AudioSoundEditor.WaveAnalyzerDisplayWidthChangeEventArgs) Handles AuSoundEditor_Editing.WaveAnalyzerDisplayWidthChange

    End Sub

#End Region

#Region "WaveAnalyzer"

    ''' <summary>
    ''' Keeps m_bWaveformHasSelected, the delete button and playback consistent with the selection
    ''' the user has drawn.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_WaveAnalyzerSelectionChange(ByVal sender As Object, ByVal e As AudioSoundEditor.WaveAnalyzerSelectionChangeEventArgs) Handles AuSoundEditor_Editing.WaveAnalyzerSelectionChange
        Try
            With AuSoundEditor_Editing

                LogToFile("WaveAnalyzerSelectionChange started")
                If e.bSelectionAvailable Then
                    ' A selection of zero length counts as no selection. For example, begin 1200
                    ' and end 1200 gives 0, so the flag becomes False and Delete is disabled.
                    If e.nEndPosInMs - e.nBeginPosInMs > 0 Then
                        m_bWaveformHasSelected = True
                        LogToFile("    m_bWaveformHasSelected = true")
                    Else
                        m_bWaveformHasSelected = False
                        LogToFile("    m_bWaveformHasSelected = false")
                    End If
                Else
                    m_bWaveformHasSelected = False
                    LogToFile("    m_bWaveformHasSelected = false")
                End If
                Cmd_Editing_WaveFormFade_DelSelection.Enabled = m_bWaveformHasSelected
                ' While playing or paused, the selection is read again. Playback stops if the
                ' selection disappears or extends outside the range stored when playback began.
                ' For example, playback of 1000 to 5000 stopped when the selection is dragged to
                ' 800 to 5000.
                Select Case m_ePlayerStatusWaveform
                    Case ePlayerStatus.Paused, ePlayerStatus.Playing 'Dragging selection while playing

                        Dim HasSelection As Boolean = False
                        Dim StartMs As Integer = 0
                        Dim EndMs As Integer = 0
                        Dim SelectionMoved As Boolean = False
                        .DisplayWaveformAnalyzer.GetSelection(HasSelection, StartMs, EndMs)

                        If HasSelection = False OrElse StartMs < m_iWaveformPlayback_Start OrElse EndMs > m_iWaveformPlayback_End Then
                            .StopSound()
                        End If
                End Select
                LogToFile("WaveAnalyzerSelectionChange Finished")
            End With

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region "Playback"

    ''' <summary>
    ''' Works as a play/pause toggle driven by m_ePlayerStatusWaveform, which the playback events
    ''' below keep current.
    ''' </summary>
    Private Sub Cmd_Editing_PlaySelection_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            With AuSoundEditor_Editing
                Select Case m_ePlayerStatusWaveform
                    Case ePlayerStatus.Stopped, ePlayerStatus.None
                        Dim HasSelection As Boolean = False
                        Dim StartMs As Integer = 0
                        Dim EndMs As Integer = 0

                        .DisplayWaveformAnalyzer.GetSelection(HasSelection, StartMs, EndMs)
                        ' Stores the range being played so the selection-change handler can detect
                        ' a selection dragged outside it. Nothing plays without a selection.
                        If HasSelection Then
                            m_iWaveformPlayback_Start = StartMs
                            m_iWaveformPlayback_End = EndMs
                            .PlaySoundRange(StartMs, EndMs)
                        End If

                    Case ePlayerStatus.Playing
                        .PauseSound()
                    ' Resumes from the current playback position up to the selection end. When
                    ' there is no selection, -1 is passed as the end.
                    Case ePlayerStatus.Paused
                        Dim iStartPlayback As Integer = .GetPlaybackPosition
                        Dim HasSelection As Boolean = False
                        Dim StartMs As Integer = 0
                        Dim EndMs As Integer = 0

                        .DisplayWaveformAnalyzer.GetSelection(HasSelection, StartMs, EndMs)

                        .PlaySoundRange(iStartPlayback, IIf(HasSelection, EndMs, -1))


                End Select

            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Stopping raises the editor's stop event, which sets the status back to Stopped through
    ''' ChangePlaybackStatus.
    ''' </summary>
    Private Sub Cmd_Editing_StopSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            With AuSoundEditor_Editing
                .StopSound()
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Each editor playback event maps to one player status, so the play/pause button and the
    ''' selection handler see the editor's real state. Both Done and Stopped map to Stopped.
    ''' </summary>
    Private Sub AuSoundEditor_Editing_SoundPlaybackDone(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuSoundEditor_Editing.SoundPlaybackDone
        ChangePlaybackStatus(sender, ePlayerStatus.Stopped)
    End Sub

    Private Sub AuSoundEditor_Editing_SoundPlaybackPaused(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuSoundEditor_Editing.SoundPlaybackPaused
        ChangePlaybackStatus(sender, ePlayerStatus.Paused)
    End Sub

    Private Sub AuSoundEditor_Editing_SoundPlaybackPlaying(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuSoundEditor_Editing.SoundPlaybackPlaying
        ChangePlaybackStatus(sender, ePlayerStatus.Playing)
    End Sub

    Private Sub AuSoundEditor_Editing_SoundPlaybackStopped(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuSoundEditor_Editing.SoundPlaybackStopped
        ChangePlaybackStatus(sender, ePlayerStatus.Stopped)
    End Sub

#End Region

#Region "Save As"

    ''' <summary>
    ''' The DJ player's slot 0 is closed before saving because the threaded save writes to the
    ''' item's own path and then loads that path back into slot 0.
    ''' </summary>
    Private Sub Cmd_Editing_SaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Editing_SaveAs.Click
        Try
            AuDjStudio.CloseSound(0)
            WaveForm_SaveAs(m_oCurrentFileEditing_GridRow.ListObject, True)
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Disables the panels, the start/stop button and the grid, then resets the bar to 0..100
    ''' before starting the worker. The bar range matters because the export-progress handler drops
    ''' values outside it. WaveForm_SaveAs_Callback restores these controls.
    ''' </summary>
    Private Sub WaveForm_SaveAs(ByVal Item As AudioInfo.RecordedItem, ByVal Overwrite As Boolean)
        Try
            Panel_EditingOptions.Enabled = False
            Me.Cmd_Editing_StartStop.Enabled = False
            Panel_Playback.Enabled = False
            Grid_RecentlyRecorded.Enabled = False
            With Prog_WaveFormAnalysis
                .Maximum = 100
                .Minimum = 0
                .Value = 0
                .Visible = True
            End With
            Dim Thread As New Thread(AddressOf WaveForm_SaveAs_Threaded)
            With Thread
                .IsBackground = True
                .Priority = ThreadPriority.BelowNormal
                .Name = "WaveForm_SaveAs_Threaded"
                ' The worker receives one Object array holding the item at index 0 and the flag at
                ' index 1.
                .Start(New Object() {Item, Overwrite})
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub


    Private Sub WaveForm_SaveAs_Threaded(ByVal o As Object)

        Dim Success As Boolean = False

        ' The item is read before the Try block so the Finally block can pass it to the callback
        ' even when the save fails.
        Dim oItem As AudioInfo.RecordedItem = o(0)
        Try
            Dim ofi As FileInfo
            'Find the file extension for the current open file.
            Dim oOutputType As QUASAVIO.Objects.MySettings.OutputTypesItem = SharedElements.Objects.MySettings.OutputTypesColl.Find(IO.Path.GetExtension(oItem.Path))
            If oOutputType Is Nothing Then
                Throw New Exception("Could not find the oOutput type for the file. " & oItem.Path)
            End If


            ' Writes the edited sound over oItem.Path, so the file's size and duration are read
            ' only after this returns.
            ConvertWAV_ExportEditorToFile(oItem, oItem.Path, AuSoundEditor_Editing, oOutputType)

            ofi = New IO.FileInfo(oItem.Path)


            With oItem
                .FileSize = FormatBytesToString(ofi.Length)
                .Length = AuSoundEditor_Editing.GetFormattedSoundDuration(True)
            End With

            ' Saves the updated size and length of the recently recorded list.
            SharedElements.Objects.RecentlyRecorded.Update()

            ' Marks playback loading as started before LoadSound, then blocks until the player's
            ' loading event completes. The save therefore finishes only after the new file is
            ' loaded back into slot 0.
            AsyncEventStatus(AsyncEditorEventItem.eEventType.ePlaybackLoading).Started()
            If AuDjStudio.LoadSound(0, oItem.Path) <> AudioDjStudio.enumErrorCodes.ERR_NOERROR Then
                Throw New Exception("BeginInitPlayback_Threaded Failed (AuDjStudio.LoadSound) - " & GetLastAUDjStudioError())
            End If
            BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.ePlaybackLoading)


            Success = True
        Catch ex As Exception
            'Unable to convert the file.
            RaiseQuickError(ex)
        Finally
            ' Runs whether the save succeeded or failed. Success stays False on any exception. The
            ' callback is marshalled to the UI thread through MDIForm.Invoke, but only while its
            ' target form is not disposed.
            Dim onCallback As New del_WaveForm_SaveAs_Callback(AddressOf WaveForm_SaveAs_Callback)
            If onCallback.Target.isdisposed = False Then
                MDIForm.Invoke(onCallback, Success, oItem)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hides the bar and re-enables everything WaveForm_SaveAs disabled. This happens whether or
    ''' not the save succeeded.
    ''' </summary>
    Private Sub WaveForm_SaveAs_Callback(ByVal Success As Boolean, ByVal oItem As AudioInfo.RecordedItem)

        Try

            Prog_WaveFormAnalysis.Visible = False
            Panel_EditingOptions.Enabled = True
            Me.Cmd_Editing_StartStop.Enabled = True
            Panel_Playback.Enabled = True
            Grid_RecentlyRecorded.Enabled = True

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region "Fade"

#Region "Draw"
    ''' <summary>
    ''' Draws the fade-in curve on the button, shaded by the button's enabled state. The fade-out
    ''' button passes True for the third argument instead.
    ''' </summary>
    Private Sub Cmd_Editing_WaveFormFade_Start_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Cmd_Editing_WaveFormFade_Start.Paint
        DrawBezierCurveButton(e.Graphics, sender, False, Cmd_Editing_WaveFormFade_Start.Enabled, "-1")
    End Sub

    ''' <summary>
    ''' One handler serves both fade buttons. It tells them apart by control name and appends the
    ''' configured fade length. The suffix handles plurals, so 1 gives "1 second" and 3 gives "3
    ''' seconds".
    ''' </summary>
    Private Sub Cmd_Editing_WaveFormFade_BeforeTooltipIsShown(ByVal sender As Object, ByRef Text As String) Handles Cmd_Editing_WaveFormFade_Start.BeforeTooltipIsShown, Cmd_Editing_WaveFormFade_End.BeforeTooltipIsShown
        Try
            Select Case CType(sender, Control).Name
                Case Cmd_Editing_WaveFormFade_Start.Name
                    Text += vbCrLf & vbCrLf & "Fade in is set to " & SharedElements.Objects.MySettings.FadeInSeconds & " second" & IIf(SharedElements.Objects.MySettings.FadeInSeconds = 1, "", "s")
                Case Cmd_Editing_WaveFormFade_End.Name
                    Text += vbCrLf & vbCrLf & "Fade Out is set to " & SharedElements.Objects.MySettings.FadeOutSeconds & " second" & IIf(SharedElements.Objects.MySettings.FadeOutSeconds = 1, "", "s")
            End Select
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Cmd_Editing_WaveFormFade_End_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Cmd_Editing_WaveFormFade_End.Paint
        DrawBezierCurveButton(e.Graphics, sender, True, Cmd_Editing_WaveFormFade_End.Enabled, "-1")
    End Sub

#End Region

    ''' <summary>
    ''' Applies a fade-in using the curve type from settings, with 100 as the length percentage.
    ''' </summary>
    Private Sub Cmd_Editing_WaveFormFade_Start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Editing_WaveFormFade_Start.Click

        Try
            Dim CurveType As AudioSoundEditor.enumVolumeCurves = SharedElements.Objects.MySettings.FadeInCurveType
            Dim nLenPercent As Integer = 100
            Waveform_ApplyVolumeFadeIn(CurveType, nLenPercent)
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the fade-in handler, using the fade-out curve type from settings.
    ''' </summary>
    Private Sub Cmd_Editing_WaveFormFade_End_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Editing_WaveFormFade_End.Click
        Try
            Dim CurveType As AudioSoundEditor.enumVolumeCurves = SharedElements.Objects.MySettings.FadeOutCurveType
            Dim nLenPercent As Integer = 100
            Waveform_ApplyVolumeFadeOut(CurveType, nLenPercent)
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region "Options"

    ''' <summary>
    ''' Normalizes the selection, or the whole sound when there is no selection or it has no
    ''' positive length. For example, a selection of 3000 to 3000 becomes 0 to the full duration.
    ''' </summary>
    Private Sub Cmd_Editing_WaveFormFade_Normalize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Editing_WaveFormFade_Normalize.Click


        Try

            Dim HasSelection As Boolean = False
            Dim StartMs As Integer = 0
            Dim EndMs As Integer = 0
            With AuSoundEditor_Editing
                .DisplayWaveformAnalyzer.GetSelection(HasSelection, StartMs, EndMs)
                If HasSelection = False OrElse EndMs - StartMs <= 0 Then
                    StartMs = 0
                    EndMs = .GetSoundDuration
                End If
                WaveForm_Normalize(StartMs, EndMs)
            End With

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The bar maximum is set to 200 because the worker reports two phases, each from 0 to 100:
    ''' editing fills 0 to 100 and analysis fills 100 to 200. The start and end positions are passed
    ''' to the thread as a two-element array.
    ''' </summary>
    Private Sub WaveForm_Normalize(ByVal iStartMs As Integer, ByVal iEndMs As Integer)

        Try
            Prog_WaveFormAnalysis.Value = 0
            Prog_WaveFormAnalysis.Visible = True
            Prog_WaveFormAnalysis.Maximum = 200
            Dim oThread As System.Threading.Thread = New System.Threading.Thread(AddressOf Waveform_Normalize_Threaded)
            With oThread
                .IsBackground = True
                .Name = "Waveform_Normalize_Threaded"
                .Priority = ThreadPriority.BelowNormal
                .Start(New Object() {iStartMs, iEndMs})
            End With

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Runs normalization and then a full re-analysis, one after the other. Each step is marked
    ''' Started before its call and waited on, so the waveform redraws only after the edit has
    ''' finished.
    ''' </summary>
    Private Sub Waveform_Normalize_Threaded(ByVal o As Object)
        Dim Success As Boolean
        Try

            With AuSoundEditor_Editing
                LogToFile("")
                LogToFile("Normalizing Waveform selection: " & o(0) & " -> " & o(1))
                AsyncEventStatus(AsyncEditorEventItem.eEventType.eEditing).Started()

                ' A non-success return code throws immediately, so the editing wait and the
                ' analysis step are never reached.
                If .Effects.NormalizationToPeakApply(o(0), o(1)) <> AudioSoundEditor.enumErrorCodes.AU_NO_ERROR Then
                    Throw New Exception("Could not delete the selection: " & CInt(.LastError))
                End If
                LogToFile("   Blocking for AuEditor_SoundEdit")

                BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.eEditing)

                LogToFile("   Normalize Completed!")
                LogToFile("")
                'Load the waveform
                AsyncEventStatus(AsyncEditorEventItem.eEventType.eAnalyzing).Started()

                ' Re-analyses the whole sound so that the displayed waveform shows the normalized
                ' levels.
                If .DisplayWaveformAnalyzer.AnalyzeFullSound() <> AudioSoundEditor.enumErrorCodes.AU_NO_ERROR Then
                    Throw New Exception("Could not load a recording into the waveform editor (LoadWaveform_Threaded/AnalyzeFullSound) - " & GetLastAUEditorError(AuSoundEditor_Editing))
                End If

                BlockforAsyncEventStatus(AsyncEditorEventItem.eEventType.eAnalyzing)

                LogToFile("    Loading Waveform - Finished")
                Success = True
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        Finally
            ' Always reports back to the UI thread, passing False if any step threw, unless the
            ' form is disposed.
            Dim onCallBack As New del_Waveform_Normalize_Callback(AddressOf Waveform_Normalize_Callback)
            If onCallBack.Target.isdisposed = False Then
                MDIForm.Invoke(onCallBack, Success)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hides the bar, clears the selection and resets the display range to start at 0. Clearing the
    ''' selection raises the selection-change handler, which disables Delete.
    ''' </summary>
    Private Sub Waveform_Normalize_Callback(ByVal success As Boolean)
        Try
            Prog_WaveFormAnalysis.Visible = False

            AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetSelection(False, 0, 0)
            AuSoundEditor_Editing.DisplayWaveformAnalyzer.SetDisplayRange(0, -1)
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes only when the editor reports a selection; otherwise the click does nothing.
    ''' </summary>
    Private Sub Cmd_Editing_WaveFormFade_DelSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Editing_WaveFormFade_DelSelection.Click
        Try
            Dim HasSelection As Boolean = False
            Dim StartMs As Integer = 0
            Dim EndMs As Integer = 0
            With AuSoundEditor_Editing
                .DisplayWaveformAnalyzer.GetSelection(HasSelection, StartMs, EndMs)

                If HasSelection Then
                    Waveform_DeleteSelection(StartMs, EndMs)
                End If
            End With
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try


    End Sub

#End Region

#Region "Designer"



#End Region

End Class
