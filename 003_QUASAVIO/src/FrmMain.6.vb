Imports AudioDjStudio
Imports AudioSoundEditor
Imports AudioSoundRecorder
Imports QUASAVIO.Objects.SharedElements

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Recording MP3Studio"

    ''' <summary>
    ''' Also serves as the milliseconds-per-second factor in the fade-out timer, since the value is
    ''' 1000.
    ''' </summary>
    Private Const m_cMaxGainAllowed As Integer = 100 * 10

#End Region 'Recording MP3Studio

#Region "AURecorder Events"

    Private Sub AURecorder_RecordingSize(ByVal sender As Object, ByVal e As AudioSoundRecorder.RecordingSizeEventArgs) Handles AURecorder.RecordingSize
        Try
            Dim sTemp As String

            sTemp = FormatBytesToString(e.nDataSize)

            ' Size events with no current item are ignored, so the timestamp advances only when an
            ' item is updated.
            If m_oCurrentRecording Is Nothing = False Then
                'Update the File SIze Property
                m_dtFileSizeLastUpdated = Now

                m_oCurrentRecording.FileSize = sTemp
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

#End Region

#Region "Recording Functions "

    Private Function GetLastAURecordedError() As String
        Dim sTemp As String = ""

        ' Enum.GetName returns Nothing for a code that is not a defined member, which then
        ' concatenates as empty text.
        sTemp = System.Enum.GetName(GetType(AudioSoundRecorder.enumErrorCodes), AURecorder.LastError)

        Return sTemp
    End Function

    Private Function GetLastAUEditorError(Optional ByVal Editor As AudioSoundEditor.AudioSoundEditor = Nothing) As String
        Dim sTemp As String = ""

        ' Without an argument, the recording editor's error is read.
        If Editor Is Nothing Then Editor = AuSoundEditor_Recording

        sTemp = System.Enum.GetName(GetType(AudioSoundEditor.enumErrorCodes), Editor.LastError)


        Return sTemp
    End Function

    Private Function GetLastAUDjStudioError() As String
        Dim sTemp As String = ""

        sTemp = [Enum].GetName(GetType(AudioDjStudio.enumErrorCodes), AuDjStudio.LastError)

        Return sTemp
    End Function


    Private Sub m_oTimer_StopRecordingFadingOut_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles m_oTimer_StopRecordingFadingOut.Elapsed
        Dim iSecondsElapsed As Integer
        Try
            ' A System.Timers.Timer can still deliver an Elapsed event after Stop, so late ticks
            ' are dropped here.
            If m_oTimer_StopRecordingFadingOut.Enabled = False Then Exit Sub

            'Instead of checking that we are Fading out lets check if we
            'need to start fadeing an stop the Recording
            iSecondsElapsed = (Now - m_dtStopRecordingFadingOut).TotalMilliseconds

            ' iSecondsElapsed holds milliseconds, so the limit is seconds times 1000, for example
            ' a 5 second fade out stops the take once 5000 ms have passed since
            ' m_dtStopRecordingFadingOut.
            If iSecondsElapsed >= (MySettings.FadeOutSeconds * m_cMaxGainAllowed) Then
                'Stop the recording and the Timer
                StopRecording(True, Objects.AudioInfo.StopRecordingArgs.GetArgs(Objects.AudioInfo.StopRecordingArgs.eSourceOfStop.Timer))
                ' The timer is stopped only after StopRecording returns. If the stop throws, the
                ' catch below leaves the timer running and the next tick tries again.
                m_oTimer_StopRecordingFadingOut.Stop()
            Else
                ' The countdown is rounded to whole seconds, for example 5 s with 2300 ms elapsed
                ' gives CInt(2.7) = 3, shown as "Stopping in 3 secs".
                Cmd_StopRecording.Text = "Stopping in " & CInt(MySettings.FadeOutSeconds - (iSecondsElapsed / 1000)) & " secs"
            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub


    Private ReadOnly Property RecordingStatus() As eRecordingStatus
        Get
            RecordingStatus = m_eRecordingStatus
        End Get
    End Property

    Private Function StartSilentlyRecording() As Boolean
        Try
            'No Need to carry on
            If RecordingStatus = eRecordingStatus.ShowVUMetersOnly Then Exit Function

            LogToFile("StartSilentlyRecording Started")

            ' All three selections must be set. Otherwise nothing is opened, only the log line is
            ' written, and the result is False.
            If SelectedDeviceID > -1 AndAlso SelectedFormatID > -1 AndAlso SelectedChannelID > -1 Then


                With AURecorder
                    If RecordingStatus <> eRecordingStatus.ShowVUMetersOnly Then
                        StopRecording(Objects.AudioInfo.StopRecordingArgs.GetArgs(Objects.AudioInfo.StopRecordingArgs.eSourceOfStop.System))
                    End If
                    .DiscardSilence = False
                    ' There is no encoding and an empty file name, so the device only feeds the
                    ' level meters.
                    .EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.None

                    If .StartFromDirectSoundDevice(SelectedDeviceID, SelectedChannelID, "") <> AudioSoundRecorder.enumErrorCodes.NoError Then
                        Throw New Exception("The Recording failed (StartSilentlyRecording / StartFromDirectSoundDevice) - " & GetLastAURecordedError)
                    End If
                    ' The meters are marked as not recording so that monitoring can be told apart
                    ' from a live take.
                    HTFRVUMeterSkinIN.IsRecording = False
                    HTFRVUMeterSkinOUT.IsRecording = False

                    LogToFile("   Started Silently recording on device ID: " & SelectedDeviceID _
                              & " / Channel: " & SelectedChannelID)

                    ' The status changes only after the device opened without error.
                    m_eRecordingStatus = eRecordingStatus.ShowVUMetersOnly

                    Return True

                End With
            Else
                LogToFile("StartSilentlyRecording Finished")
            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Function

    Private Sub Cmd_StartFadeIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_StartRecordingFadeIn.Click
        Try
            FadeInEnabled = Not FadeInEnabled

            'SET THE FOCUS TO THE START RECORDING BTN
            Cmd_StartRecording.Focus()
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Cmd_FadeOut_BeforeTooltipIsShown(ByVal sender As Object, ByRef Text As String) Handles Cmd_StartRecordingFadeIn.BeforeTooltipIsShown, Cmd_StopRecordingFadeOut.BeforeTooltipIsShown
        Try
            ' The sender is matched by control Name, so the two fade buttons must keep distinct
            ' names.
            Select Case CType(sender, Control).Name
                Case Cmd_StopRecordingFadeOut.Name
                    ' Only exactly 1 gives the singular, so 0 and fractions read "seconds".
                    Text += vbCrLf & vbCrLf & "Fade Out is set to " & MySettings.FadeOutSeconds & " second" & _
                    IIf(MySettings.FadeOutSeconds = 1, "", "s")

                Case Cmd_StartRecordingFadeIn.Name
                    Text += vbCrLf & vbCrLf & "Fade in is set to " & MySettings.FadeInSeconds & " second" & _
                    IIf(MySettings.FadeInSeconds = 1, "", "s")

            End Select
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Cmd_StopFadeOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_StopRecordingFadeOut.Click
        Try
            FadeOutEnabled = Not FadeOutEnabled

            'SET THE FOCUS TO THE START RECORDING BTN
            Cmd_StartRecording.Focus()
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub


    Private Sub Cmd_StartFadeIn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Cmd_StartRecordingFadeIn.Paint
        Try
            DrawBazierCurveButton(e.Graphics, CType(sender, Infragistics.Win.Misc.UltraButton), _
                                  False, FadeInEnabled, CurrentSkin.FadeInRect)
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Cmd_StopFadeOut_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Cmd_StopRecordingFadeOut.Paint
        Try
            DrawBazierCurveButton(e.Graphics, CType(sender, Infragistics.Win.Misc.UltraButton), _
                                  True, FadeOutEnabled, CurrentSkin.FadeOutRect)
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' DestRect is expected as "x,y,width,height,flag". Any non-numeric field draws nothing. Any
    ''' other field count draws over the whole button, and a true flag fills the rect red first.
    ''' </summary>
    Private Sub DrawBazierCurveButton(ByVal g As Graphics, ByVal button As Infragistics.Win.Misc.UltraButton, _
                                      ByVal IsFadeOut As Boolean, ByVal IsEnabled As Boolean, ByVal DestRect As String)
        Try
            Dim iTotalSize, iLineLength As Integer
            Dim iMinSize As Integer
            Dim dcScale As Decimal
            Dim i As Integer
            Dim cTempColor As Color
            Dim eVolumeCurveType As AudioSoundEditor.enumVolumeCurves
            Dim oCustomCurve As Objects.MySettings.SavedSettings_FadeCustomCurve
            Dim rcDest As Rectangle

            'Holds the X/Y coordinates of the two control points of the curve
            Dim dcCoordinates() As Decimal

            iTotalSize = 112
            ' Control points are laid out on a 112-unit square, and iLineLength is 112 - 87 = 25
            ' units.
            iLineLength = iTotalSize - (iTotalSize - 25)

            Dim sCoord() As String
            Dim bIsRightFormat As Boolean = True
            Dim RectExists As Boolean = False

            sCoord = Split(DestRect, ",")

            'Make Sure that input string is only numbers
            For i = 0 To sCoord.Length - 1
                If IsNumeric(sCoord(i)) = False Then
                    bIsRightFormat = False
                    Exit Sub
                End If
            Next

            'If its all fine then split them into the rect
            If bIsRightFormat AndAlso sCoord.Length = 5 Then
                rcDest = New Rectangle(CInt(sCoord(0)), CInt(sCoord(1)), CInt(sCoord(2)), CInt(sCoord(3)))
                RectExists = CBool(sCoord(4))
            Else
                rcDest = New Rectangle(0, 0, button.Width, button.Height)
            End If


            'Scale the Factor for the Rec width
            iMinSize = CInt(IIf(rcDest.Height < rcDest.Width, rcDest.Height, rcDest.Width))
            ' Scales the 112-unit grid to the shorter side, for example a 56x40 rect gives 40 /
            ' 112 ≈ 0.357. The curve then fills a 40x40 square at the rect's top-left.
            dcScale = iMinSize / iTotalSize

            dcCoordinates = Nothing

            oCustomCurve = Nothing
            eVolumeCurveType = AudioSoundEditor.enumVolumeCurves.SCurve

            If IsFadeOut = False Then
                'Fade In
                oCustomCurve = MySettings.CustomFadeInCurve
                eVolumeCurveType = MySettings.FadeInCurveType

                ' A Custom type with no saved curve falls back to SCurve, so no coordinates are
                ' read from Nothing.
                If eVolumeCurveType = AudioSoundEditor.enumVolumeCurves.Custom AndAlso oCustomCurve Is Nothing Then eVolumeCurveType = AudioSoundEditor.enumVolumeCurves.SCurve

                Select Case eVolumeCurveType
                    Case AudioSoundEditor.enumVolumeCurves.Custom
                        dcCoordinates = New Decimal() {oCustomCurve.LeftX, oCustomCurve.LeftY, oCustomCurve.RightX, oCustomCurve.RightY}

                    Case AudioSoundEditor.enumVolumeCurves.SCurve
                        ' Coordinates are screen based with Y growing downward, so 112 is the
                        ' bottom edge. This S curve pulls from the bottom-left to the top-right.
                        dcCoordinates = New Decimal() {0, iTotalSize, iTotalSize, 0}

                    Case AudioSoundEditor.enumVolumeCurves.ConcaveCurve
                        dcCoordinates = New Decimal() {iTotalSize, iTotalSize, iTotalSize, 0}

                    Case AudioSoundEditor.enumVolumeCurves.ConvexCurve
                        dcCoordinates = New Decimal() {0, 0, 112, 0}

                    Case AudioSoundEditor.enumVolumeCurves.RSCurve
                        ' This gives the points (87,87) and (25,25) on the grid before scaling.
                        dcCoordinates = New Decimal() {iTotalSize - iLineLength, iTotalSize - iLineLength, iLineLength, iLineLength}
                End Select
            Else
                oCustomCurve = MySettings.CustomFadeOutCurve
                eVolumeCurveType = MySettings.FadeOutCurveType

                If eVolumeCurveType = AudioSoundEditor.enumVolumeCurves.Custom AndAlso oCustomCurve Is Nothing Then eVolumeCurveType = AudioSoundEditor.enumVolumeCurves.SCurve

                Select Case eVolumeCurveType
                    Case AudioSoundEditor.enumVolumeCurves.Custom
                        dcCoordinates = New Decimal() {oCustomCurve.LeftX, oCustomCurve.LeftY, oCustomCurve.RightX, oCustomCurve.RightY}

                    Case AudioSoundEditor.enumVolumeCurves.SCurve
                        dcCoordinates = New Decimal() {0, 0, iTotalSize, iTotalSize}

                    Case AudioSoundEditor.enumVolumeCurves.ConcaveCurve
                        dcCoordinates = New Decimal() {0, iTotalSize, iTotalSize, iTotalSize}

                    Case AudioSoundEditor.enumVolumeCurves.ConvexCurve
                        dcCoordinates = New Decimal() {0, 0, 112, 0}

                    Case AudioSoundEditor.enumVolumeCurves.RSCurve
                        dcCoordinates = New Decimal() {iTotalSize - iLineLength, iLineLength, iLineLength, iTotalSize - iLineLength}
                End Select
            End If

            ' A curve type not listed above leaves dcCoordinates Nothing. Indexing it then throws
            ' and the error is reported below.
            dcCoordinates = New Decimal() {dcCoordinates(0) * dcScale, dcCoordinates(1) * dcScale, dcCoordinates(2) * dcScale, dcCoordinates(3) * dcScale}

            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            Dim PrevPen As Pen

            cTempColor = Nothing

            'Clear the Previous Button Width by filling it with RED
            If RectExists Then
                g.FillRectangle(System.Drawing.Brushes.Red, rcDest)
            End If

            If IsFadeOut = False Then
                'The fade in goes from the bottom left to the top right

                cTempColor = IIf(IsEnabled, Color.Green, Color.Gray)

                PrevPen = New Pen(cTempColor, 2)

                ' The fade in runs from the bottom-left corner of the square to the top-right
                ' corner.
                g.DrawBezier(PrevPen, rcDest.X, rcDest.Y + iMinSize, _
                                      rcDest.X + dcCoordinates(0), rcDest.Y + dcCoordinates(1), _
                                      rcDest.X + dcCoordinates(2), rcDest.Y + dcCoordinates(3), _
                                      rcDest.X + iMinSize, rcDest.Y)
            Else
                'The fade out goes from the top left to the bottom right

                cTempColor = IIf(IsEnabled, Color.Green, Color.Gray)

                PrevPen = New Pen(cTempColor, 2)

                ' The fade out runs from the top-left corner to the bottom-right corner.
                g.DrawBezier(PrevPen, rcDest.X, rcDest.Y, _
                              dcCoordinates(0) + rcDest.X, dcCoordinates(1) + rcDest.Y, _
                              dcCoordinates(2) + rcDest.X, dcCoordinates(3) + rcDest.Y, _
                              iMinSize + rcDest.X, iMinSize + rcDest.Y)
            End If

        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub


    Private Sub Cmd_StartRecording_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_StartRecording.Click
        Try
            'Find if we need to restart the Recording
            m_bRestartRecordingOnStop = RecordingStatus = eRecordingStatus.LiveRecording

            If m_bRestartRecordingOnStop Then
                Cmd_StartRecording.Text = "Restarting..."
                Cmd_StartRecording.Enabled = False
            End If


            'Don't start again If we are stopping
            If m_bIsStopRecordingCountingDown = False Then

                ' While a fade-out countdown is running, Start does nothing.
                StopRecording(Objects.AudioInfo.StopRecordingArgs.GetArgs(Objects.AudioInfo.StopRecordingArgs.eSourceOfStop.StartNewRecording))

                ' A new take starts only if the stop left the recorder in Stopped.
                If RecordingStatus = eRecordingStatus.Stopped Then
                    StartLiveRecording()
                End If

            End If
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Cmd_StopRecordingImmediately_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_StopRecordingImmediately.Click
        ' Immediately and normal stop both resume meter-only monitoring afterwards. They differ
        ' only in the stop source they pass.
        StopRecording(True, Objects.AudioInfo.StopRecordingArgs.GetArgs(Objects.AudioInfo.StopRecordingArgs.eSourceOfStop.StartNewRecording))
    End Sub

    Private Sub Cmd_StopRecording_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cmd_StopRecording.Click
        Try
            StopRecording(True, Objects.AudioInfo.StopRecordingArgs.GetArgs(Objects.AudioInfo.StopRecordingArgs.eSourceOfStop.System))
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try
    End Sub


    Private Function StartLiveRecording() As Boolean
        Try
            'No Need to carry on
            If RecordingStatus = eRecordingStatus.LiveRecording Then Exit Try

            Dim sTempFile As String
            Dim oNewItem As Objects.AudioInfo.RecordedItem
            Dim oOutput As Objects.MySettings.OutputTypesItem

            ' With no active output type, the item found under 1 is activated and pointed at My
            ' Music. If no such item exists, the take is aborted.
            If MySettings.OutputTypesColl.HasActiveOutputTypes = False Then
                'Default the Recording to 'WAV', 'My Music'
                oOutput = MySettings.OutputTypesColl.Find(1)

                If oOutput Is Nothing = False Then
                    oOutput.IsActive = True
                    oOutput.FolderPath = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)

                    Objects.UserControls.Msgbox.Core.ShowDialog("Note: You don't have any output types selected so 'WAV' has been selected" & _
                                                                " and the output folder defaulted to 'MyMusic'", _
                                                                Objects.UserControls.Msgbox.Core.eButtons.OK, _
                                                                Objects.UserControls.Msgbox.Core.eImages.None, "Defaulted")
                Else
                    Throw New Exception("The Recording failed (StartLiveRecording / oOutput = WAV)")
                End If
            End If 'If MySettings.OutputTypesColl.HasActiveOutputTypes = False Then

            AuDjStudio.StopSound(0)

            sTempFile = GetTempFileName(".wav")

            oNewItem = Objects.AudioInfo.RecordedItem.GetNewRecordedItem(sTempFile)

            If Chk_ContinuousRecording.Checked AndAlso IsNumeric(Txt_ContinuousRecording_Track.Text) Then
                ' The typed track number goes to this take and the box moves to the next one, for
                ' example "7" tags this take 7 and shows 8. Non-numeric text leaves both
                ' untouched.
                oNewItem.TrackNumber = CInt(Txt_ContinuousRecording_Track.Text)

                Txt_ContinuousRecording_Track.Text = CInt(Txt_ContinuousRecording_Track.Text) + 1
            End If

            'Reset the Clipping Counters
            ClipCounter_Input = 0
            ClipCounter_Output = 0

            Cmd_StartRecording.Text = "Re-Start Recording"
            Cmd_StopRecordingImmediately.Enabled = True
            Cmd_StopRecording.IsSelected = True
            Cmd_StopRecordingImmediately.IsSelected = True

            ' This runs after the buttons are switched and before the device is opened with
            ' sTempFile, so any meter-only session on AURecorder is ended first.
            StopRecording(Objects.AudioInfo.StopRecordingArgs.GetArgs(Objects.AudioInfo.StopRecordingArgs.eSourceOfStop.System))


            With AURecorder

                .DiscardSilence = False
                .EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.Wave

                ' If this fails the exception skips the rest, so m_eRecordingStatus keeps its old
                ' value but the button texts set above stay changed.
                If .StartFromDirectSoundDevice(SelectedDeviceID, SelectedChannelID, sTempFile) <> AudioSoundRecorder.enumErrorCodes.NoError Then
                    Throw New Exception("The Recording failed (StartLiveRecording / StartFromDirectSoundDevice) - " & GetLastAURecordedError)
                End If
            End With 'AURecorder

            HTFRVUMeterSkinIN.IsRecording = True
            HTFRVUMeterSkinOUT.IsRecording = True

            Cmd_StartRecording.IsSelected = True

            ' Start and end silence detection are never armed together. Waiting for sound at the
            ' start disables the end check, and otherwise the end check waits for sound.
            If MySettings.SilenceDetectionActive_Starting Then
                'If Silence then WAIT for sound
                m_iSilenceDetectionDuration = eSilenceDetectionDuration.SilenceEnabled_WaitingForSound

                'End Recording is ALWAYS DISABLED
                m_iSilenceDetectionDurationEnding = eSilenceDetectionDuration.SilenceDisabled

                Lbl_RecordingLength.Text = "00:00:00"
                PublicUpdMessage("Recording will start when sound is detected", Objects.Updates.UpdateUserItem.eUpdateUserType.Standard, _
                                 Objects.Updates.UpdateUserItem.eAction.None)
            Else
                m_iSilenceDetectionDuration = eSilenceDetectionDuration.SilenceDisabled

                m_iSilenceDetectionDurationEnding = eSilenceDetectionDuration.SilenceEnabled_WaitingForSound

                Lbl_RecordingLength.Text = "00:00:00"
            End If

            'Load a listboxitem for the recording item
            'And make it visible
            LoadRecordingItemAndMakeVisible(oNewItem)

            ' A new timer is created for each take and ticks every 100 ms. SynchronizingObject =
            ' Me raises Elapsed on the form's thread, so its handler may touch controls.
            m_oTimer_RecordingInfo = New System.Timers.Timer

            With m_oTimer_RecordingInfo
                .AutoReset = True
                .Interval = 100
                .SynchronizingObject = Me
                .Start()
            End With 'm_oTimer_RecordingInfo

            m_bIsStopRecordingCountingDown = False

            ' This cancels a pending fade-out countdown, because its Elapsed handler would
            ' otherwise stop the take that has just started.
            If Not m_oTimer_StopRecordingFadingOut Is Nothing Then
                If m_oTimer_StopRecordingFadingOut.Enabled Then
                    m_oTimer_StopRecordingFadingOut.Stop()
                End If
            End If

            m_bRestartRecordingOnStop = False
            ' The status becomes LiveRecording only after the device, meters, item and timer are
            ' all set up. Any earlier exit leaves it unchanged.
            m_eRecordingStatus = eRecordingStatus.LiveRecording

            PublicUpdMessage("Recording has started!", Objects.Updates.UpdateUserItem.eUpdateUserType.Information, _
                             Objects.Updates.UpdateUserItem.eAction.None)

            Return True

        Catch ex As Objects.Core.CoreException
            ' CoreException text is shown to the user as a dialog. Every other exception goes
            ' through RaiseQuickError.
            Objects.UserControls.Msgbox.Core.ShowDialog(ex.Message, Objects.UserControls.Msgbox.Core.eButtons.OK, _
                                                        Objects.UserControls.Msgbox.Core.eImages.Exclamation, "Error")
        Catch ex As Exception
            RaiseQuickError(ex)
        End Try

    End Function

    ''' <summary>
    '''   If the recording is being restarted then starts recording after Stop
    ''' </summary>
    ''' <param name="ShowSilentRecord"></param>
    ''' <param name="Args"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function StopRecording(ByVal ShowSilentRecord As Boolean, ByVal Args As Objects.AudioInfo.StopRecordingArgs) As Boolean
        ' This function never assigns a result, so it always returns False.
        StopRecording(Args)

        ' The flag is cleared before StartLiveRecording so that a failed restart does not leave it
        ' set for the next stop.
        If m_bRestartRecordingOnStop Then
            m_bRestartRecordingOnStop = False

            'If user restarting then basically we need to Start recording again
            If RecordingStatus = eRecordingStatus.Stopped Then
                StartLiveRecording()
            End If
        Else
            ' Meter-only monitoring resumes only when the stop really reached Stopped and the
            ' caller asked for it.
            If RecordingStatus = eRecordingStatus.Stopped Then
                If ShowSilentRecord Then
                    StartSilentlyRecording()
                End If
            End If
        End If

    End Function

#End Region 'Recording Functions


End Class
