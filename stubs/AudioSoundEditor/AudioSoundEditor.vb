' Stand-in for the outside AudioSoundEditor control: holds a decoded sound in memory, edits and
' exports it, and plays it on a clock (the machine has no sound card). Long operations run on a
' background thread and raise their Started/Perc/Done events on the thread that created the control.
Namespace AudioSoundEditor

    Public Class AudioSoundEditor
        Inherits Control

        ''' <summary>The background jobs, each with its own Started/Perc/Done events.</summary>
        Friend Enum Job
            Loading
            Editing
            Exporting
            Analyzing
        End Enum

        Private ReadOnly m_oPoster As New UiPoster
        Private ReadOnly m_oClock As PlaybackClock
        Private m_oSound As PcmSound

        Public Event SoundLoadingStarted As EventHandler
        Public Event SoundLoadingPerc(ByVal sender As Object, ByVal e As SoundLoadingPercEventArgs)
        Public Event SoundLoadingDone(ByVal sender As Object, ByVal e As SoundLoadingDoneEventArgs)
        Public Event SoundEditStarted(ByVal sender As Object, ByVal e As SoundEditStartedEventArgs)
        Public Event SoundEditPerc(ByVal sender As Object, ByVal e As SoundEditPercEventArgs)
        Public Event SoundEditDone(ByVal sender As Object, ByVal e As SoundEditDoneEventArgs)
        Public Event SoundExportStarted As EventHandler
        Public Event SoundExportPerc(ByVal sender As Object, ByVal e As SoundExportPercEventArgs)
        Public Event SoundExportDone(ByVal sender As Object, ByVal e As SoundExportDoneEventArgs)
        Public Event WaveAnalysisPerc(ByVal sender As Object, ByVal e As WaveAnalysisPercEventArgs)
        Public Event WaveAnalysisDone(ByVal sender As Object, ByVal e As WaveAnalysisDoneEventArgs)
        Public Event SoundPlaybackPlaying As EventHandler
        Public Event SoundPlaybackPaused As EventHandler
        Public Event SoundPlaybackStopped As EventHandler
        Public Event SoundPlaybackDone As EventHandler
        Public Event WaveAnalyzerSelectionChange(ByVal sender As Object, ByVal e As WaveAnalyzerSelectionChangeEventArgs)
        Public Event WaveAnalyzerDisplayRangeChange(ByVal sender As Object, ByVal e As WaveAnalyzerDisplayRangeChangeEventArgs)
        Public Event WaveAnalyzerDisplayWidthChange(ByVal sender As Object, ByVal e As WaveAnalyzerDisplayWidthChangeEventArgs)
        Public Event WaveAnalyzerLineMoved(ByVal sender As Object, ByVal e As WaveAnalyzerLineMovedEventArgs)
        Public Event WaveAnalyzerMouseNotification(ByVal sender As Object, ByVal e As WaveAnalyzerMouseNotificationEventArgs)

        Public Property LastError As enumErrorCodes
        Public ReadOnly Property EncodeFormats As New EncodeFormatsMan
        Public ReadOnly Property Effects As EffectsMan
        Public ReadOnly Property DisplayWaveformAnalyzer As WaveformAnalyzerMan

        Public Sub New()
            m_oClock = New PlaybackClock(
                Sub(pos) m_oPoster.Post(Sub() DisplayWaveformAnalyzer.ShowPlaybackPosition(pos)),
                Sub() m_oPoster.Post(Sub()
                                         DisplayWaveformAnalyzer.ShowPlaybackPosition(-1)
                                         RaiseEvent SoundPlaybackDone(Me, EventArgs.Empty)
                                     End Sub))
            Effects = New EffectsMan(Me)
            DisplayWaveformAnalyzer = New WaveformAnalyzerMan(Me)
        End Sub

        ''' <summary>The sound in memory, or Nothing; edits replace it as a whole.</summary>
        Friend Property Sound As PcmSound
            Get
                Return m_oSound
            End Get
            Set(ByVal value As PcmSound)
                m_oSound = value
                m_oClock.SetLength(GetSoundDuration())
            End Set
        End Property

        Friend Function Result(ByVal code As enumErrorCodes) As enumErrorCodes
            LastError = code
            Return code
        End Function

#Region "Background jobs"

        ''' <summary>Runs work on a background thread; work reports 0..100 through its argument.</summary>
        Friend Function StartJob(ByVal kind As Job, ByVal failure As enumErrorCodes, ByVal work As Action(Of Action(Of Integer))) As enumErrorCodes
            Dim worker As New Thread(Sub() RunJob(kind, failure, work)) With {.IsBackground = True, .Name = "AudioSoundEditor " & kind.ToString()}
            worker.Start()
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Private Sub RunJob(ByVal kind As Job, ByVal failure As enumErrorCodes, ByVal work As Action(Of Action(Of Integer)))
            m_oPoster.Post(Sub() RaiseJobEvent(kind, -1, True))
            Dim last As Integer = -1
            Dim ok As Boolean = True
            Try
                work(Sub(percent)
                         If percent = last Then Return
                         last = percent
                         m_oPoster.Post(Sub() RaiseJobEvent(kind, percent, True))
                     End Sub)
            Catch ex As Exception
                Trace.WriteLine("AudioSoundEditor " & kind.ToString() & ": " & ex.ToString())
                LastError = failure
                ok = False
            End Try
            m_oPoster.Post(Sub() RaiseJobEvent(kind, 101, ok))
        End Sub

        ''' <summary>stage -1 = started, 0..100 = progress, 101 = done.</summary>
        Private Sub RaiseJobEvent(ByVal kind As Job, ByVal stage As Integer, ByVal ok As Boolean)
            Select Case kind
                Case Job.Loading
                    If stage < 0 Then
                        RaiseEvent SoundLoadingStarted(Me, EventArgs.Empty)
                    ElseIf stage <= 100 Then
                        RaiseEvent SoundLoadingPerc(Me, New SoundLoadingPercEventArgs With {.nPercentage = stage})
                    Else
                        RaiseEvent SoundLoadingDone(Me, New SoundLoadingDoneEventArgs With {.bResult = ok})
                    End If
                Case Job.Editing
                    If stage < 0 Then
                        RaiseEvent SoundEditStarted(Me, New SoundEditStartedEventArgs)
                    ElseIf stage <= 100 Then
                        RaiseEvent SoundEditPerc(Me, New SoundEditPercEventArgs With {.nPercentage = stage})
                    Else
                        RaiseEvent SoundEditDone(Me, New SoundEditDoneEventArgs With {.bResult = ok})
                    End If
                Case Job.Exporting
                    If stage < 0 Then
                        RaiseEvent SoundExportStarted(Me, EventArgs.Empty)
                    ElseIf stage <= 100 Then
                        RaiseEvent SoundExportPerc(Me, New SoundExportPercEventArgs With {.nPercentage = stage})
                    Else
                        RaiseEvent SoundExportDone(Me, New SoundExportDoneEventArgs With {.nResult = If(ok, enumErrorCodes.ERROR_NO_ERROR, enumErrorCodes.ERR_EXPORT_FAILED)})
                    End If
                Case Job.Analyzing
                    If stage > 100 Then
                        DisplayWaveformAnalyzer.Refresh()
                        RaiseEvent WaveAnalysisDone(Me, New WaveAnalysisDoneEventArgs With {.bResult = ok})
                    ElseIf stage >= 0 Then
                        RaiseEvent WaveAnalysisPerc(Me, New WaveAnalysisPercEventArgs With {.nPercentage = stage})
                    End If
            End Select
        End Sub

        Friend Sub RaiseSelectionChange(ByVal e As WaveAnalyzerSelectionChangeEventArgs)
            RaiseEvent WaveAnalyzerSelectionChange(Me, e)
        End Sub

        Friend Sub RaiseDisplayRangeChange(ByVal e As WaveAnalyzerDisplayRangeChangeEventArgs)
            RaiseEvent WaveAnalyzerDisplayRangeChange(Me, e)
        End Sub

        Friend Sub RaiseDisplayWidthChange()
            RaiseEvent WaveAnalyzerDisplayWidthChange(Me, New WaveAnalyzerDisplayWidthChangeEventArgs)
        End Sub

        Friend Sub RaiseLineMoved()
            RaiseEvent WaveAnalyzerLineMoved(Me, New WaveAnalyzerLineMovedEventArgs)
        End Sub

        Friend Sub RaiseMouseNotification(ByVal action As enumMouseActions)
            RaiseEvent WaveAnalyzerMouseNotification(Me, New WaveAnalyzerMouseNotificationEventArgs With {.nAction = action})
        End Sub

#End Region

#Region "Sound"

        ''' <summary>
        ''' This stub does no setup and only stores and returns success in LastError, whereas the
        ''' library's InitEditor initialises the editor.
        ''' </summary>
        Public Function InitEditor() As enumErrorCodes
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>Sounds are always kept decoded in memory.</summary>
        Public Function SetStoreMode(ByVal nMode As enumStoreModes) As enumErrorCodes
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function SetLoadingMode(ByVal nMode As enumLoadingModes) As enumErrorCodes
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>Decodes the file in the background (SoundLoadingStarted/Perc/Done).</summary>
        Public Function LoadSound(ByVal strPathname As String) As enumErrorCodes
            If Not IO.File.Exists(strPathname) Then Return Result(enumErrorCodes.ERR_LOAD_FAILED)
            StopSound()
            Return StartJob(Job.Loading, enumErrorCodes.ERR_LOAD_FAILED, Sub(progress) Sound = SoundFiles.Decode(strPathname, progress))
        End Function

        Public Function CloseSound() As enumErrorCodes
            StopSound()
            Sound = Nothing
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>Length in ms; 0 without a sound.</summary>
        Public Function GetSoundDuration() As Integer
            Dim current As PcmSound = m_oSound
            Return If(current Is Nothing, 0, current.DurationMs)
        End Function

        Public Function GetFormattedSoundDuration(ByVal bShowHours As Boolean, Optional ByVal bShowMilliseconds As Boolean = False) As String
            Return SoundFiles.FormatTime(GetSoundDuration(), bShowHours, bShowMilliseconds)
        End Function

        ''' <summary>Removes nBeginPosInMs..nEndPosInMs in the background (SoundEdit events); the end may pass the end of the sound.</summary>
        Public Function DeleteRange(ByVal nBeginPosInMs As Integer, ByVal nEndPosInMs As Integer) As enumErrorCodes
            Dim current As PcmSound = m_oSound
            If current Is Nothing Then Return Result(enumErrorCodes.ERR_SOUND_NOT_LOADED)
            Return StartJob(Job.Editing, enumErrorCodes.ERR_EDIT_FAILED,
                            Sub(progress)
                                Dim first As Integer = current.MsToFrame(nBeginPosInMs)
                                Sound = current.WithoutFrames(first, Math.Max(first, current.MsToFrame(nEndPosInMs)))
                                progress(100)
                            End Sub)
        End Function

        ''' <summary>
        ''' Writes nBeginPosInMs..nEndPosInMs (-1 = the end) at nFrequency Hz and nChannels channels
        ''' (0 or less keeps the sound's) in the format EncodeFormats asks for, in the background
        ''' (SoundExport events). oReserved is not used.
        ''' </summary>
        Public Function ExportToFile(ByVal nFrequency As Integer, ByVal nChannels As Integer, ByVal oReserved As Object, ByVal nBeginPosInMs As Integer, ByVal nEndPosInMs As Integer, ByVal strOutputPathname As String) As enumErrorCodes
            Dim current As PcmSound = m_oSound
            If current Is Nothing Then Return Result(enumErrorCodes.ERR_SOUND_NOT_LOADED)
            Dim format As enumEncodingFormats = EncodeFormats.FormatToUse
            Dim wavMode As enumWavEncodeModes = EncodeFormats.WAV.EncodeMode
            Dim lameOptions As String = If(String.IsNullOrWhiteSpace(EncodeFormats.MP3.CustomString), "--preset standard", EncodeFormats.MP3.CustomString)
            Dim oggQuality As Integer = EncodeFormats.OGG.Quality
            Dim wmaKbps As Integer = 48 + EncodeFormats.WMA.Quality * 144 \ 100
            Dim aacKbps As Integer = 64 + EncodeFormats.AAC.Quality * 192 \ 100
            Return StartJob(Job.Exporting, enumErrorCodes.ERR_EXPORT_FAILED,
                Sub(progress)
                    Dim first As Integer = current.MsToFrame(nBeginPosInMs)
                    Dim part As PcmSound = SoundFiles.Convert(current.Slice(first, Math.Max(first, current.MsToFrame(nEndPosInMs))), nFrequency, nChannels)
                    progress(20)
                    Select Case format
                        Case enumEncodingFormats.ENCODING_FORMAT_WAV
                            Dim bits As Integer = 16
                            Select Case wavMode
                                Case enumWavEncodeModes.WAV_ENCODE_PCM_U8 : bits = 8
                                Case enumWavEncodeModes.WAV_ENCODE_PCM_S24 : bits = 24
                                Case enumWavEncodeModes.WAV_ENCODE_PCM_S32, enumWavEncodeModes.WAV_ENCODE_FLOAT32 : bits = 32
                            End Select
                            SoundFiles.WriteWav(part, strOutputPathname, bits, wavMode = enumWavEncodeModes.WAV_ENCODE_FLOAT32, Sub(p) progress(20 + p * 80 \ 100))
                        Case enumEncodingFormats.ENCODING_FORMAT_MP3
                            SoundFiles.EncodeMp3(part, strOutputPathname, lameOptions)
                        Case enumEncodingFormats.ENCODING_FORMAT_OGG
                            SoundFiles.EncodeWithFfmpeg(part, strOutputPathname, "-c:a libvorbis -q:a " & oggQuality)
                        Case enumEncodingFormats.ENCODING_FORMAT_WMA
                            SoundFiles.EncodeWithFfmpeg(part, strOutputPathname, "-c:a wmav2 -b:a " & wmaKbps & "k")
                        Case enumEncodingFormats.ENCODING_FORMAT_AAC
                            SoundFiles.EncodeWithFfmpeg(part, strOutputPathname, "-c:a aac -b:a " & aacKbps & "k")
                    End Select
                    progress(100)
                End Sub)
        End Function

#End Region

#Region "Playback (on a clock: the output device is a stand-in)"

        Public Function PlaySound() As enumErrorCodes
            Return PlaySoundRange(0, -1)
        End Function

        ''' <summary>Plays nBeginPosInMs..nEndPosInMs; -1 = to the end.</summary>
        Public Function PlaySoundRange(ByVal nBeginPosInMs As Integer, ByVal nEndPosInMs As Integer) As enumErrorCodes
            If m_oSound Is Nothing Then Return Result(enumErrorCodes.ERR_SOUND_NOT_LOADED)
            Dim duration As Integer = GetSoundDuration()
            m_oClock.Play(nBeginPosInMs, If(nEndPosInMs < 0 OrElse nEndPosInMs > duration, duration, nEndPosInMs))
            m_oPoster.Post(Sub() RaiseEvent SoundPlaybackPlaying(Me, EventArgs.Empty))
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function PauseSound() As enumErrorCodes
            If m_oClock.State = PlaybackClock.States.Playing Then
                m_oClock.Pause()
                m_oPoster.Post(Sub() RaiseEvent SoundPlaybackPaused(Me, EventArgs.Empty))
            End If
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function ResumeSound() As enumErrorCodes
            If m_oClock.State = PlaybackClock.States.Paused Then
                m_oClock.Resume()
                m_oPoster.Post(Sub() RaiseEvent SoundPlaybackPlaying(Me, EventArgs.Empty))
            End If
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function StopSound() As enumErrorCodes
            If m_oClock.State <> PlaybackClock.States.Stopped Then
                m_oClock.Stop()
                m_oPoster.Post(Sub()
                                   DisplayWaveformAnalyzer.ShowPlaybackPosition(-1)
                                   RaiseEvent SoundPlaybackStopped(Me, EventArgs.Empty)
                               End Sub)
            End If
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function SeekSound(ByVal nPosInMs As Integer) As enumErrorCodes
            If m_oSound Is Nothing Then Return Result(enumErrorCodes.ERR_SOUND_NOT_LOADED)
            m_oClock.Seek(nPosInMs)
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>Position in ms; 0 while stopped.</summary>
        Public Function GetPlaybackPosition() As Integer
            Return If(m_oClock.State = PlaybackClock.States.Stopped, 0, m_oClock.Position)
        End Function

#End Region

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then m_oClock.Stop()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
