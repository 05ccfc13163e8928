' Stand-in for the outside AudioDjStudio control: one player (index 0) on one stand-in output device.
' The sound is decoded for real; playing is a clock (the machine has no sound card) that reports the
' decoded samples' peaks at the playing position, scaled by the volume envelope. Events are raised
' on the thread that created the control.
Namespace AudioDjStudio

    Public Class AudioDjStudio
        Inherits Control

        Private ReadOnly m_oPoster As New UiPoster
        Private ReadOnly m_oClock As PlaybackClock
        Private m_oSound As PcmSound
        Private m_iGranularity As Integer = 1000

        Public Event SoundLoaded(ByVal sender As Object, ByVal e As SoundLoadedEventArgs)
        Public Event SoundPlaying(ByVal sender As Object, ByVal e As PlayerEventArgs)
        Public Event SoundPaused(ByVal sender As Object, ByVal e As PlayerEventArgs)
        Public Event SoundStopped(ByVal sender As Object, ByVal e As PlayerEventArgs)
        Public Event SoundDone(ByVal sender As Object, ByVal e As PlayerEventArgs)
        Public Event VUMeterValueChange(ByVal sender As Object, ByVal e As VUMeterValueChangeEventArgs)

        Public Property LastError As enumErrorCodes
        Public Property Fader As FaderObject
        ''' <summary>Positions are always milliseconds.</summary>
        Public Property ScaleUnits As enumScaleUnits
        Public ReadOnly Property DisplayVUMeter As New VUMeterMan
        Public ReadOnly Property VolumeAutomation As New VolumeAutomationMan

        Public Sub New()
            m_oClock = New PlaybackClock(AddressOf OnTick,
                                         Sub() m_oPoster.Post(Sub()
                                                                  RaiseEvent VUMeterValueChange(Me, New VUMeterValueChangeEventArgs)
                                                                  RaiseEvent SoundDone(Me, New PlayerEventArgs)
                                                              End Sub))
        End Sub

        Private Function Result(ByVal code As enumErrorCodes) As enumErrorCodes
            LastError = code
            Return code
        End Function

#Region "Device"

        ''' <summary>
        ''' Always reports one device, whereas the real Audio DJ Studio control counts the system's
        ''' actual output devices.
        ''' </summary>
        Public Function GetOutputDevicesCount() As Integer
            Return 1
        End Function

        Public Function GetOutputDeviceDesc(ByVal nDevice As Integer) As String
            Return If(nDevice = 0, "Stand-in output device", "")
        End Function

        ''' <summary>
        ''' Only nDevice is checked; nPlayers is ignored and no players are set up, whereas the real
        ''' control creates that many players on the chosen device.
        ''' </summary>
        Public Function InitSoundSystem(ByVal nPlayers As Short, ByVal nDevice As Integer, ByVal nReserved1 As Integer, ByVal nReserved2 As Integer, ByVal nReserved3 As Integer, ByVal nReserved4 As Integer) As enumErrorCodes
            Return Result(If(nDevice = 0, enumErrorCodes.ERROR_NO_ERROR, enumErrorCodes.ERR_INVALID_DEVICE))
        End Function

        ''' <summary>
        ''' Ignores the length and smooths nothing, whereas the real control uses it to soften
        ''' volume changes such as starting and stopping playback.
        ''' </summary>
        Public Function SetSmoothingTimeLength(ByVal nPlayerIndex As Short, ByVal nMilliseconds As Integer) As enumErrorCodes
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function StreamOutputDeviceSet(ByVal nPlayerIndex As Short, ByVal nDevice As Short) As enumErrorCodes
            Return Result(If(nDevice = 0, enumErrorCodes.ERROR_NO_ERROR, enumErrorCodes.ERR_INVALID_DEVICE))
        End Function

#End Region

#Region "Player 0"

        ''' <summary>Decodes the file, then raises SoundLoaded on the form's thread.</summary>
        Public Function LoadSound(ByVal nPlayerIndex As Short, ByVal strPathname As String) As enumErrorCodes
            If nPlayerIndex <> 0 Then Return Result(enumErrorCodes.ERR_INVALID_PLAYER)
            StopSound(nPlayerIndex)
            Try
                m_oSound = SoundFiles.Decode(strPathname)
            Catch ex As Exception
                Trace.WriteLine("AudioDjStudio: " & ex.Message)
                m_oSound = Nothing
                m_oClock.SetLength(0)
                Return Result(enumErrorCodes.ERR_LOAD_FAILED)
            End Try
            m_oClock.SetLength(m_oSound.DurationMs)
            m_oPoster.Post(Sub() RaiseEvent SoundLoaded(Me, New SoundLoadedEventArgs))
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>
        ''' The player index is not checked here or in the player methods below, so any index acts
        ''' on the single sound, unlike the real control, where each index names its own player.
        ''' </summary>
        Public Function CloseSound(ByVal nPlayerIndex As Short) As enumErrorCodes
            StopSound(nPlayerIndex)
            m_oSound = Nothing
            m_oClock.SetLength(0)
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>Length in ms; 0 without a sound.</summary>
        Public Function GetSoundDuration(Optional ByVal nPlayerIndex As Short = 0) As Integer
            Dim sound As PcmSound = m_oSound
            Return If(sound Is Nothing, 0, sound.DurationMs)
        End Function

        Public Function GetFormattedTime(ByVal nTimeInMs As Integer, Optional ByVal bShowHours As Boolean = True, Optional ByVal bShowMilliseconds As Boolean = False) As String
            Return SoundFiles.FormatTime(nTimeInMs, bShowHours, bShowMilliseconds)
        End Function

        Public Function GetCurrentPos(Optional ByVal nPlayerIndex As Short = 0) As Integer
            Return m_oClock.Position
        End Function

        Public Function GetCurrentPosString(Optional ByVal nPlayerIndex As Short = 0, Optional ByVal bShowHours As Boolean = True, Optional ByVal bShowMilliseconds As Boolean = False) As String
            Return GetFormattedTime(m_oClock.Position, bShowHours, bShowMilliseconds)
        End Function

        Public Function GetPlayerStatus(Optional ByVal nPlayerIndex As Short = 0) As enumPlayerStatus
            Select Case m_oClock.State
                Case PlaybackClock.States.Playing : Return enumPlayerStatus.Playing
                Case PlaybackClock.States.Paused : Return enumPlayerStatus.Paused
                Case Else : Return enumPlayerStatus.Stopped
            End Select
        End Function

        ''' <summary>Plays from the current position, or resumes when paused.</summary>
        Public Function PlaySound(Optional ByVal nPlayerIndex As Short = 0) As enumErrorCodes
            If m_oSound Is Nothing Then Return Result(enumErrorCodes.ERR_SOUND_NOT_LOADED)
            If m_oClock.State = PlaybackClock.States.Paused Then
                m_oClock.Resume()
            Else
                m_oClock.Play(m_oClock.Position, m_oSound.DurationMs)
            End If
            m_oPoster.Post(Sub() RaiseEvent SoundPlaying(Me, New PlayerEventArgs))
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function PauseSound(Optional ByVal nPlayerIndex As Short = 0) As enumErrorCodes
            If m_oClock.State = PlaybackClock.States.Playing Then
                m_oClock.Pause()
                m_oPoster.Post(Sub() RaiseEvent SoundPaused(Me, New PlayerEventArgs))
            End If
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function StopSound(Optional ByVal nPlayerIndex As Short = 0) As enumErrorCodes
            If m_oClock.State <> PlaybackClock.States.Stopped Then
                m_oClock.Stop()
                m_oPoster.Post(Sub()
                                   RaiseEvent VUMeterValueChange(Me, New VUMeterValueChangeEventArgs)
                                   RaiseEvent SoundStopped(Me, New PlayerEventArgs)
                               End Sub)
            End If
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function SeekSound(ByVal nPlayerIndex As Short, ByVal nPosInMs As Integer) As enumErrorCodes
            If m_oSound Is Nothing Then Return Result(enumErrorCodes.ERR_SOUND_NOT_LOADED)
            m_oClock.Seek(nPosInMs)
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        ''' <summary>The step of ForwardSound and RewindSound, in ms.</summary>
        Public Function SetForwardRewindGranularity(ByVal nPlayerIndex As Short, ByVal nMilliseconds As Integer) As enumErrorCodes
            m_iGranularity = nMilliseconds
            Return Result(enumErrorCodes.ERROR_NO_ERROR)
        End Function

        Public Function ForwardSound(Optional ByVal nPlayerIndex As Short = 0) As enumErrorCodes
            Return SeekSound(nPlayerIndex, m_oClock.Position + m_iGranularity)
        End Function

        Public Function RewindSound(Optional ByVal nPlayerIndex As Short = 0) As enumErrorCodes
            Return SeekSound(nPlayerIndex, Math.Max(0, m_oClock.Position - m_iGranularity))
        End Function

        ''' <summary>Peaks of the last 50 ms before the position, times the envelope's level there.</summary>
        Private Sub OnTick(ByVal nPosInMs As Integer)
            Dim sound As PcmSound = m_oSound
            If sound Is Nothing Then Return
            Dim e As New VUMeterValueChangeEventArgs
            Dim last As Integer = sound.MsToFrame(nPosInMs)
            Dim count As Integer = sound.SampleRate \ 20
            sound.Peaks(last - count, count, e.nPeakLeft, e.nPeakRight)
            Dim level As Double = VolumeAutomation.Envelope.LevelAt(nPosInMs)
            e.nPeakLeft = CInt(e.nPeakLeft * level)
            e.nPeakRight = CInt(e.nPeakRight * level)
            m_oPoster.Post(Sub() RaiseEvent VUMeterValueChange(Me, e))
        End Sub

#End Region

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then m_oClock.Stop()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
