' Stand-in for the outside AudioSoundRecorder control. The machine has no sound card, so the one
' input device is a stand-in whose samples come from the WAV file named by the environment variable
' QUASAVIO_INPUT_WAV (looped; silence when unset); levels, gains and the recorded WAV are real.
Imports NAudio.Wave

Namespace AudioSoundRecorder

    Public Class AudioSoundRecorder
        Inherits Control

        Private Const RATE As Integer = 44100
        Private Const CHANNELS As Integer = 2
        Private Shared ReadOnly s_asChannelNames As String() = {"Line In", "Microphone"}
        Private Shared ReadOnly s_asFormats As String() = {
            "44100 Hz, Stereo, 16 bits", "44100 Hz, Mono, 16 bits",
            "48000 Hz, Stereo, 16 bits", "48000 Hz, Mono, 16 bits",
            "22050 Hz, Stereo, 16 bits", "22050 Hz, Mono, 16 bits"}

        Private ReadOnly m_oPoster As New UiPoster
        Private ReadOnly m_aiVolumes As Integer() = {100, 100}
        Private m_dSoftwareGain As Double = 1
        Private m_oSource As PcmSound
        Private m_iSourceFrame As Integer
        Private m_oWriter As WaveFileWriter
        Private m_oThread As Thread
        Private m_bStopRequested As Boolean
        Private m_iChannel As Integer
        Private m_eStatus As enumRecorderStates = enumRecorderStates.State_Unknown

        Public Event InputFormatsAvailable As EventHandler
        Public Event VUMeterValueChange(ByVal sender As Object, ByVal e As VUMeterValueChangeEventArgs)
        Public Event RecordingSize(ByVal sender As Object, ByVal e As RecordingSizeEventArgs)
        Public Event RecordingDuration(ByVal sender As Object, ByVal e As RecordingDurationEventArgs)

        Public Property LastError As enumErrorCodes
        Public ReadOnly Property DisplayVUMeter As New VUMeterMan
        Public ReadOnly Property EncodeFormats As New EncodeFormatsMan
        Public Property DiscardSilence As Boolean
        Public Property SilenceThreshold As Short

        ' Encoder settings the designer writes; recordings are always PCM WAV.
        Public Property EncodeAacCustomString As String
        Public Property EncodeAacMode As enumAacEncodeModes
        Public Property EncodeAacQuality As Single
        Public Property EncodeAacWrapInMP4 As Boolean
        Public Property EncodeFormatForCdRipping As enumEncodingFormats
        Public Property EncodeFormatForExporting As enumEncodingFormats
        Public Property EncodeMp3ABR As Integer
        Public Property EncodeMp3CBR As Integer
        Public Property EncodeMp3CustomString As String
        Public Property EncodeMp3Downmix As Boolean
        Public Property EncodeMp3Mode As enumMp3EncodeModes
        Public Property EncodeMp3Presets As enumMp3EncodePresets
        Public Property EncodeOggBitrate As Integer
        Public Property EncodeOggCustomString As String
        Public Property EncodeOggDownmix As Boolean
        Public Property EncodeOggMode As enumOggEncodeModes
        Public Property EncodeOggQuality As Single
        Public Property EncodeOggResampleFreq As Integer
        Public Property EncodeWmaCBR As Integer
        Public Property EncodeWmaMode As enumWmaEncodeModes
        Public Property EncodeWmaVBRQuality As Integer

        Public Property EncodeFormatForRecording As enumEncodingFormats
            Get
                Return EncodeFormats.ForRecording
            End Get
            Set(ByVal value As enumEncodingFormats)
                EncodeFormats.ForRecording = value
            End Set
        End Property

#Region "Device"

        Public Function GetInputDevicesCount() As Short
            ' Always one device, whatever is installed, while the real control counts the input
            ' devices the system reports.
            Return 1
        End Function

        Public Function GetInputDeviceDesc(ByVal nDevice As Short) As String
            Return If(nDevice = 0, "Stand-in input device", "")
        End Function

        Public Function GetInputDeviceChannelsCount(ByVal nDevice As Short) As Short
            Return If(nDevice = 0, CShort(s_asChannelNames.Length), 0S)
        End Function

        Public Function GetInputDeviceChannelDesc(ByVal nDevice As Short, ByVal nChannel As Short) As String
            Return If(IsChannel(nDevice, nChannel), s_asChannelNames(nChannel), "")
        End Function

        Public Function GetSupportedRecordFormatsCount(ByVal nDevice As Short) As Short
            Return If(nDevice = 0, CShort(s_asFormats.Length), 0S)
        End Function

        Public Function GetSupportedRecordFormatDesc(ByVal nDevice As Short, ByVal nFormat As Short) As String
            Return If(nDevice = 0 AndAlso nFormat >= 0 AndAlso nFormat < s_asFormats.Length, s_asFormats(nFormat), "")
        End Function

        ''' <summary>Raises InputFormatsAvailable afterwards, on the form's thread.</summary>
        Public Function InitRecordingSystem() As enumErrorCodes
            m_oPoster.Post(Sub() RaiseEvent InputFormatsAvailable(Me, EventArgs.Empty))
            Return Result(enumErrorCodes.NO_ERROR)
        End Function

        ''' <summary>Software gain: samples are multiplied by nGainLinear / nUnityLevel.</summary>
        Public Function SetAutoGainControllerSettings(ByVal nUnityLevel As Integer, ByVal nQuietLevel As Integer, ByVal nAdjustmentRate As Integer, ByVal nGainLinear As Integer) As enumErrorCodes
            ' nQuietLevel and nAdjustmentRate are ignored and the gain stays fixed at nGainLinear
            ' / nUnityLevel, while the real automatic gain controller adjusts the gain over time
            ' from these settings.
            m_dSoftwareGain = nGainLinear / Math.Max(1, nUnityLevel)
            Return Result(enumErrorCodes.NO_ERROR)
        End Function

        ''' <summary>The hardware gain of a channel, 0..100.</summary>
        Public Function GetInputDeviceChannelVolume(ByVal nDevice As Short, ByVal nChannel As Short) As Integer
            Return If(IsChannel(nDevice, nChannel), m_aiVolumes(nChannel), 0)
        End Function

        Public Function SetInputDeviceChannelVolume(ByVal nDevice As Short, ByVal nChannel As Short, ByVal nVolume As Integer) As enumErrorCodes
            If Not IsChannel(nDevice, nChannel) Then Return Result(enumErrorCodes.ERR_INVALID_CHANNEL)
            ' The volume is only stored and applied in software by CaptureLoop, while the real
            ' control sets the level on the system's input mixer.
            m_aiVolumes(nChannel) = Math.Max(0, Math.Min(100, nVolume))
            Return Result(enumErrorCodes.NO_ERROR)
        End Function

        Private Function IsChannel(ByVal nDevice As Short, ByVal nChannel As Short) As Boolean
            Return nDevice = 0 AndAlso nChannel >= 0 AndAlso nChannel < s_asChannelNames.Length
        End Function

        Private Function Result(ByVal code As enumErrorCodes) As enumErrorCodes
            LastError = code
            Return code
        End Function

#End Region

#Region "Recording"

        Public ReadOnly Property Status As enumRecorderStates
            Get
                Return m_eStatus
            End Get
        End Property

        ''' <summary>Starts the device: sPath "" only feeds the meters, otherwise the samples are written to a 16-bit stereo 44100 Hz WAV as they come.</summary>
        Public Function StartFromDirectSoundDevice(ByVal nDevice As Short, ByVal nChannel As Short, ByVal sPath As String) As enumErrorCodes
            If Not IsChannel(nDevice, nChannel) Then Return Result(enumErrorCodes.ERR_INVALID_DEVICE)
            [Stop]()
            Try
                m_oSource = InputSource()
                m_iSourceFrame = 0
                If Not String.IsNullOrEmpty(sPath) Then m_oWriter = New WaveFileWriter(sPath, New WaveFormat(RATE, 16, CHANNELS))
            Catch ex As Exception
                Trace.WriteLine("AudioSoundRecorder: " & ex.Message)
                Return Result(enumErrorCodes.ERR_FILE_ERROR)
            End Try
            m_iChannel = nChannel
            m_bStopRequested = False
            m_eStatus = enumRecorderStates.State_Recording
            m_oThread = New Thread(AddressOf CaptureLoop) With {.IsBackground = True, .Name = "AudioSoundRecorder capture"}
            m_oThread.Start()
            Return Result(enumErrorCodes.NO_ERROR)
        End Function

        ''' <summary>Halts the device; the WAV written so far is complete when this returns.</summary>
        Public Function Pause() As enumErrorCodes
            If m_oThread IsNot Nothing Then
                m_bStopRequested = True
                m_oThread.Join()
                m_oThread = Nothing
                m_eStatus = enumRecorderStates.State_Paused
            End If
            If m_oWriter IsNot Nothing Then m_oWriter.Flush()
            Return Result(enumErrorCodes.NO_ERROR)
        End Function

        ''' <summary>Ends the session and closes the WAV file.</summary>
        Public Function [Stop]() As enumErrorCodes
            Pause()
            If m_oWriter IsNot Nothing Then m_oWriter.Dispose() : m_oWriter = Nothing
            m_eStatus = enumRecorderStates.State_Unknown
            Return Result(enumErrorCodes.NO_ERROR)
        End Function

        Public Function GetFormattedTime(ByVal nTimeInMs As Integer, Optional ByVal bShowHours As Boolean = True, Optional ByVal bShowMilliseconds As Boolean = False) As String
            Return SoundFiles.FormatTime(nTimeInMs, bShowHours, bShowMilliseconds)
        End Function

        ''' <summary>The input samples at 44100 Hz stereo: QUASAVIO_INPUT_WAV, or one second of silence.</summary>
        Private Shared Function InputSource() As PcmSound
            Dim path As String = Environment.GetEnvironmentVariable("QUASAVIO_INPUT_WAV")
            If String.IsNullOrEmpty(path) Then Return New PcmSound(New Single(RATE * CHANNELS - 1) {}, RATE, CHANNELS)
            Dim sound As PcmSound = SoundFiles.Convert(SoundFiles.Decode(path), RATE, CHANNELS)
            If sound.Frames = 0 Then Return New PcmSound(New Single(RATE * CHANNELS - 1) {}, RATE, CHANNELS)
            Return sound
        End Function

        ''' <summary>Every 50 ms takes the samples due in real time, scales, meters and writes them.</summary>
        Private Sub CaptureLoop()
            Dim clock As Stopwatch = Stopwatch.StartNew()
            Dim framesDone As Long = 0
            Dim bytes As Long = 0
            While Not m_bStopRequested
                Thread.Sleep(50)
                Dim count As Integer = CInt(clock.ElapsedMilliseconds * RATE \ 1000 - framesDone)
                If count <= 0 Then Continue While
                Dim gain As Double = m_aiVolumes(m_iChannel) / 100.0 * m_dSoftwareGain
                Dim block(count * CHANNELS - 1) As Single
                Dim data(block.Length * 2 - 1) As Byte
                For i As Integer = 0 To block.Length - 1
                    Dim s As Double = m_oSource.Samples(m_iSourceFrame * CHANNELS + (i Mod CHANNELS)) * gain
                    block(i) = CSng(Math.Max(-1.0, Math.Min(1.0, s)))
                    Dim v As Short = CShort(Math.Round(block(i) * 32767))
                    data(i * 2) = CByte(v And &HFF) : data(i * 2 + 1) = CByte((v >> 8) And &HFF)
                    If i Mod CHANNELS = CHANNELS - 1 Then m_iSourceFrame = (m_iSourceFrame + 1) Mod m_oSource.Frames
                Next
                framesDone += count
                Dim vu As New VUMeterValueChangeEventArgs
                Dim blockSound As New PcmSound(block, RATE, CHANNELS)
                blockSound.Peaks(0, count, vu.nPeakLeft, vu.nPeakRight)
                m_oPoster.Post(Sub() RaiseEvent VUMeterValueChange(Me, vu))
                If m_oWriter IsNot Nothing Then
                    m_oWriter.Write(data, 0, data.Length)
                    bytes += data.Length
                    Dim size As New RecordingSizeEventArgs With {.nDataSize = bytes}
                    Dim duration As New RecordingDurationEventArgs With {.nDuration = CInt(bytes * 1000 \ (RATE * CHANNELS * 2))}
                    m_oPoster.Post(Sub() RaiseEvent RecordingSize(Me, size))
                    m_oPoster.Post(Sub() RaiseEvent RecordingDuration(Me, duration))
                End If
            End While
        End Sub

#End Region

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then [Stop]()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
