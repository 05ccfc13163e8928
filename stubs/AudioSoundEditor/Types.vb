' Stand-in for the enums, structures, settings and event arguments of the outside AudioSoundEditor control.
Namespace AudioSoundEditor

    ''' <summary>Every "no error" spelling the callers use is 0; anything else is a failure.</summary>
    Public Enum enumErrorCodes
        ERROR_NO_ERROR = 0
        AS_ERROR_SUCCESS = 0
        AU_NO_ERROR = 0
        ERR_NOERROR = 0
        None = 0
        ERROR_NONE = 0
        ERR_SOUND_NOT_LOADED = 1
        ERR_LOAD_FAILED = 2
        ERR_EDIT_FAILED = 3
        ERR_EXPORT_FAILED = 4
        ERR_ANALYZER_NOT_CREATED = 5
        ERR_INVALID_CURVE_DESIGNER = 6
    End Enum

    Public Enum enumStoreModes
        SOUND_MODE_COMPRESSED_WAV
    End Enum

    Public Enum enumLoadingModes
        AS_LOADING_MODE_FORMATTED_SOUND
    End Enum

    ''' <summary>The settings store 1..5 for Linear, Exponential, Cosine, S-curve and Custom.</summary>
    Public Enum enumVolumeCurves
        NONE = 0
        SCurve = 1
        ConcaveCurve = 2
        ConvexCurve = 3
        RSCurve = 4
        Custom = 5
    End Enum

    ''' <summary>Volumes are percentages (0..100) under either name.</summary>
    Public Enum enumVolumeScales
        SCALE_TYPE_PERCENTAGE = 0
        Perc = 0
    End Enum

    ''' <summary>Automation positions are given in milliseconds.</summary>
    Public Enum enumVolumeAutomationPosUnits
        Secs
    End Enum

    Public Enum enumChannels
        CHANNEL_BOTH
    End Enum

    Public Enum enumWaveformLineModes
        LINE_MODE_WIDE
        AS_WAVE_LINES_CONTINUOUS
    End Enum

    Public Enum enumAnalyzerResolutions
        RESOLUTION_DEFAULT = 100
    End Enum

    Public Enum enumMouseActions
        AS_MOUSE_ACTION_RBUTTONDOWN
    End Enum

    Public Enum enumEncodingFormats
        ENCODING_FORMAT_WAV
        ENCODING_FORMAT_MP3
        ENCODING_FORMAT_OGG
        ENCODING_FORMAT_WMA
        ENCODING_FORMAT_AAC
    End Enum

    Public Enum enumWavEncodeModes
        WAV_ENCODE_PCM_S16
        WAV_ENCODE_PCM_U8
        WAV_ENCODE_PCM_S24
        WAV_ENCODE_PCM_S32
        WAV_ENCODE_FLOAT32
    End Enum

    Public Enum enumMp3EncodeModes
        MP3_ENCODE_CUSTOM
    End Enum

    Public Enum enumMp3EncodePresets
        MP3_PRESET_STANDARD
    End Enum

    Public Enum enumOggEncodeModes
        OGG_ENCODE_QUALITY
    End Enum

    Public Enum enumWmaEncodeModes
        WMA_ENCODE_VBR_QUALITY
    End Enum

    Public Enum enumAacEncodeModes
        AAC_ENCODE_VBR_QUALITY
    End Enum

    Public Structure WAVEFORM_ANALYZER_SETTINGS_2
        Public bScrollbarVisibleBottom As Boolean
        Public bAppearance3d As Boolean
        Public colorWaveLine As Color
        Public colorWaveBackground As Color
        Public colorScrollbarsThumb As Color
        Public colorScrollbarsBackground As Color
        Public colorRulersBackground As Color
        Public colorRulersText As Color
        Public colorRulersLines As Color
        Public colorWavePlaybackLine As Color
        Public colorWavePositionLine As Color
        Public nResolution As enumAnalyzerResolutions
        Public nWavePositionLineType As enumWaveformLineModes
        Public nScaleType As enumVolumeScales
        Public fVerticalZoomFactor As Single
    End Structure

    Public Structure CURVE_DESIGNER_SETTINGS
        Public colorBackground As Color
        Public bFadeIn As Boolean
    End Structure

    ''' <summary>What ExportToFile writes; MP3.CustomString is a lame command line.</summary>
    Public Class EncodeFormatsMan
        Public Property FormatToUse As enumEncodingFormats
        Public ReadOnly Property WAV As New WavSettings
        Public ReadOnly Property MP3 As New Mp3Settings
        Public ReadOnly Property OGG As New OggSettings
        Public ReadOnly Property WMA As New WmaSettings
        Public ReadOnly Property AAC As New AacSettings
    End Class

    Public Class WavSettings
        Public Property EncodeMode As enumWavEncodeModes
    End Class

    Public Class Mp3Settings
        Public Property EncodeMode As enumMp3EncodeModes
        Public Property Preset As enumMp3EncodePresets
        Public Property CustomString As String = ""
    End Class

    ''' <summary>Quality 0..10 (Vorbis quality).</summary>
    Public Class OggSettings
        Public Property EncodeMode As enumOggEncodeModes
        Public Property Quality As Integer = 5
    End Class

    ''' <summary>Quality 0..100.</summary>
    Public Class WmaSettings
        Public Property EncodeMode As enumWmaEncodeModes
        Public Property Quality As Integer = 50
    End Class

    ''' <summary>Quality 0..100.</summary>
    Public Class AacSettings
        Public Property EncodeMode As enumAacEncodeModes
        Public Property Quality As Integer = 100
    End Class

    Public Class PercentageEventArgs
        Inherits EventArgs
        Public nPercentage As Integer
    End Class

    Public Class ResultEventArgs
        Inherits EventArgs
        Public bResult As Boolean
    End Class

    Public Class SoundLoadingPercEventArgs
        Inherits PercentageEventArgs
    End Class

    Public Class SoundLoadingDoneEventArgs
        Inherits ResultEventArgs
    End Class

    Public Class SoundEditStartedEventArgs
        Inherits EventArgs
    End Class

    Public Class SoundEditPercEventArgs
        Inherits PercentageEventArgs
    End Class

    Public Class SoundEditDoneEventArgs
        Inherits ResultEventArgs
    End Class

    Public Class SoundExportPercEventArgs
        Inherits PercentageEventArgs
    End Class

    Public Class SoundExportDoneEventArgs
        Inherits EventArgs
        Public nResult As enumErrorCodes
    End Class

    Public Class WaveAnalysisPercEventArgs
        Inherits PercentageEventArgs
    End Class

    Public Class WaveAnalysisDoneEventArgs
        Inherits ResultEventArgs
    End Class

    Public Class WaveAnalyzerSelectionChangeEventArgs
        Inherits EventArgs
        Public bSelectionAvailable As Boolean
        Public nBeginPosInMs As Integer
        Public nEndPosInMs As Integer
    End Class

    Public Class WaveAnalyzerDisplayRangeChangeEventArgs
        Inherits EventArgs
        Public nBeginPosInMs As Integer
        Public nEndPosInMs As Integer
    End Class

    Public Class WaveAnalyzerDisplayWidthChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class WaveAnalyzerLineMovedEventArgs
        Inherits EventArgs
    End Class

    Public Class WaveAnalyzerMouseNotificationEventArgs
        Inherits EventArgs
        Public nAction As enumMouseActions
    End Class

End Namespace
