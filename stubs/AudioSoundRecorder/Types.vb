' Stand-in for the enums and event arguments of the outside AudioSoundRecorder control.
Namespace AudioSoundRecorder

    ''' <summary>Every "no error" spelling the callers use is 0; anything else is a failure.</summary>
    Public Enum enumErrorCodes
        NO_ERROR = 0
        NoError = 0
        ERR_NOERROR = 0
        ERR_INVALID_DEVICE = 1
        ERR_INVALID_CHANNEL = 2
        ERR_FILE_ERROR = 3
    End Enum

    Public Enum enumRecorderStates
        State_Unknown = 0
        State_Recording
        State_Paused
    End Enum

    Public Enum enumEncodingFormats
        None = 0
        Wave
        SAVE_TO_MP3
    End Enum

    Public Enum enumAacEncodeModes
        AAC_PROFILE_LC
    End Enum

    Public Enum enumMp3EncodeModes
        MP3_ENC_MONO
    End Enum

    Public Enum enumMp3EncodePresets
        BITRATE_LOW
    End Enum

    Public Enum enumOggEncodeModes
        OGG_MONOHIGH
    End Enum

    Public Enum enumWmaEncodeModes
        DISABLED
    End Enum

    Public Class VUMeterValueChangeEventArgs
        Inherits EventArgs
        Public nPeakLeft As Integer
        Public nPeakRight As Integer
    End Class

    Public Class RecordingSizeEventArgs
        Inherits EventArgs
        Public nDataSize As Long
    End Class

    Public Class RecordingDurationEventArgs
        Inherits EventArgs
        Public nDuration As Integer
    End Class

    Public Class EncodeFormatsMan
        Public Property ForRecording As enumEncodingFormats
    End Class

    ''' <summary>The device has no meter window of its own; levels arrive as VUMeterValueChange.</summary>
    Public Class VUMeterMan
        Public Function Create(ByVal hWndParent As IntPtr) As enumErrorCodes
            Return enumErrorCodes.NO_ERROR
        End Function

        Public Function Show(ByVal bShow As Boolean) As enumErrorCodes
            Return enumErrorCodes.NO_ERROR
        End Function
    End Class

End Namespace
