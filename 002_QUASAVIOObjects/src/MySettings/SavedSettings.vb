' Holds the recorder's saved preferences and its per-format output options, and turns a chosen
' output format into encoder settings. Each OutputTypesItem is keyed by a numeric ID (1 WAV, 2
' MP3, 3 WMA, 4 OGG, 6 AAC). Every Select Case in the class reads that ID: the file extension, the
' three Infragistics value lists offered for editing, and SetEncodeFormats, which writes format,
' mode and quality onto an AudioSoundEditor encode manager. SavedSettings gathers device choices,
' fade, gain preset, silence detection, playback and miscellaneous values, with defaults set in
' field initialisers. It also holds a collection of output types and two custom fade curves, and
' Update hands the whole object to SaveClass. SavedSettings_FadeCustomCurve is a plain holder for
' two X/Y integer pairs.
Option Explicit On

Imports QUASAVIO.Objects.Miscellaneous.XMLToClassConfig
Imports QUASAVIO.Objects.Core.BusinessBase
Imports QUASAVIO.Objects.SharedElements.Methods

Namespace MySettings

''' <summary>
''' One output format and its audio parameters. The ID drives every Select Case below, so the
''' members agree only when ID is 1, 2, 3, 4 or 6. For any other ID, extention and SetEncodeFormats
''' throw, while the three value-list methods return an empty list.
''' </summary>
<Serializable()> Public Class OutputTypesItem
    Inherits QUASAVIO.Objects.Core.BusinessBase

    ''' <summary>
    ''' Format selector read by extention, the value-list builders and SetEncodeFormats; it starts
    ''' at 0, which none of those Select Case blocks match.
    ''' </summary>
    Private m_iID As Integer
    Private m_bIsActive As Boolean
    Private m_sDescription As String
    Private m_sFolderPath As String
    ''' <summary>
    ''' These defaults apply only to an item made with the parameterless constructor; the full
    ''' constructor overwrites all three.
    ''' </summary>
    Private m_iFrequency As Integer = 44100
    Private m_iChannel As Integer = 2
    Private m_iBitsPerSample As Integer = 16

    ''' <summary>
    ''' Leaves ID at 0 and the strings at Nothing, so ID must be assigned before extention or
    ''' SetEncodeFormats is called, or both throw through Case Else.
    ''' </summary>
    Public Sub New()
        ' blank constructor for serialization to work
    End Sub

    ''' <summary>
    ''' Copies each argument into its field unchecked. A Frequency or Channel absent from the value
    ''' lists is stored as given. A WAV item whose BitsPerSample is not 8, 16, 24, 32 or 33 is
    ''' accepted here but makes SetEncodeFormats throw later.
    ''' </summary>
    Public Sub New(ByVal ID As Integer, ByVal Description As String, ByVal Active As Boolean, ByVal Path As String, ByVal Frequency As Integer, ByVal Channel As Integer, ByVal BitsPerSample As Integer)
        m_iID = ID
        m_sDescription = Description
        m_bIsActive = Active
        m_sFolderPath = Path
        m_iFrequency = Frequency
        m_iChannel = Channel
        m_iBitsPerSample = BitsPerSample
    End Sub

    Public Property ID() As Integer
        Get
            Return m_iID
        End Get

        Set(ByVal value As Integer)
            m_iID = value
        End Set
    End Property
    Public Property Description() As String
        Get
            Return m_sDescription
        End Get

        Set(ByVal value As String)
            m_sDescription = value
        End Set
    End Property
    Public Property IsActive() As Boolean
        Get
            Return m_bIsActive
        End Get

        Set(ByVal value As Boolean)
            m_bIsActive = value
        End Set
    End Property
    ''' <summary>
    ''' FolderPath is the only property in this class whose setter raises a change notification; the
    ''' other setters change their field silently, so bound views are not told about them.
    ''' </summary>
    Public Property FolderPath() As String
        Get
            Return m_sFolderPath
        End Get

        Set(ByVal value As String)
            m_sFolderPath = value
            NotifyPropertyChanged("FolderPath")
        End Set
    End Property
    Public Property Frequency() As Integer
        Get
            Return m_iFrequency
        End Get

        Set(ByVal value As Integer)
            m_iFrequency = value
        End Set
    End Property
    Public Property Channel() As Integer
        Get
            Return m_iChannel
        End Get

        Set(ByVal value As Integer)
            m_iChannel = value
        End Set
    End Property
    Public Property BitsPerSample() As Integer
        Get
            Return m_iBitsPerSample
        End Get

        Set(ByVal value As Integer)
            m_iBitsPerSample = value
        End Set
    End Property

    ''' <summary>
    ''' Maps ID to a lowercase dotted extension, for example ID 2 gives ".mp3" and ID 6 gives
    ''' ".aac". It sits outside any Try, so an unknown ID such as 0 or 5 reaches the caller as an
    ''' exception.
    ''' </summary>
    Public ReadOnly Property extention() As String
        Get
            Select Case ID
                Case 1 ' WAV
                    Return ".wav"
                Case 3 ' WMA
                    Return ".wma"
                Case 6 ' AAC
                    Return ".aac"
                Case 2 ' MP3
                    Return ".mp3"
                Case 4 ' OGG
                    Return ".ogg"
                Case Else
                    Throw New Exception("Unknown output type")
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Builds a new list on every call, with the sample rate as the item value and the same number
    ''' as display text. WAV, AAC, MP3 and OGG offer 48000, 44100, 22050 and 11025. WMA offers only
    ''' 44100, which matches the default m_iFrequency. An ID not listed matches no Case and yields
    ''' an empty list rather than an error.
    ''' </summary>
    Public Function GetFrequenciesValList() As Infragistics.Win.ValueList
        Try
            Dim rtnList As New Infragistics.Win.ValueList
            With rtnList.ValueListItems
                Select Case ID
                    Case 1 ' WAV
                        .Add(48000, "48000")
                        .Add(44100, "44100")
                        .Add(22050, "22050")
                        .Add(11025, "11025")
                    Case 3 ' WMA
                        .Add(44100, "44100")
                    Case 6 ' AAC
                        .Add(48000, "48000")
                        .Add(44100, "44100")
                        .Add(22050, "22050")
                        .Add(11025, "11025")
                    Case 2 ' MP3
                        .Add(48000, "48000")
                        .Add(44100, "44100")
                        .Add(22050, "22050")
                        .Add(11025, "11025")
                    Case 4 ' OGG
                        .Add(48000, "48000")
                        .Add(44100, "44100")
                        .Add(22050, "22050")
                        .Add(11025, "11025")
                End Select
            End With
            Return rtnList
        Catch ex As Exception
            ' If RaiseQuickError returns instead of throwing, control drops to Return Nothing, so
            ' callers of this list builder should allow for Nothing.
            RaiseQuickError(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Value 1 is shown as Mono and 2 as Stereo. WMA and AAC offer only Stereo, which matches the
    ''' default m_iChannel of 2, while WAV, MP3 and OGG offer both.
    ''' </summary>
    Public Function GetChannelsValList() As Infragistics.Win.ValueList
        Try
            Dim rtnList As New Infragistics.Win.ValueList
            With rtnList.ValueListItems
                Select Case ID
                    Case 1 ' WAV
                        .Add(1, "Mono")
                        .Add(2, "Stereo")
                    Case 3 ' WMA
                        .Add(2, "Stereo")
                    Case 6 ' AAC
                        .Add(2, "Stereo")
                    Case 2 ' MP3
                        .Add(1, "Mono")
                        .Add(2, "Stereo")
                    Case 4 ' OGG
                        .Add(1, "Mono")
                        .Add(2, "Stereo")
                End Select
            End With
            Return rtnList
        Catch ex As Exception
            ' As in the frequency list, a caught error leaves the caller with Nothing if
            ' RaiseQuickError returns.
            RaiseQuickError(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Only WAV lists real bit depths. Value 33 is this code's marker for 32-bit float, kept apart
    ''' from 32 so SetEncodeFormats can pick WAV_ENCODE_FLOAT32 instead of PCM_S32. Compressed
    ''' formats get one placeholder entry, -1 shown as "-", which is not among the values
    ''' SetEncodeFormats checks because those formats never read BitsPerSample.
    ''' </summary>
    Public Function GetBitsPerSampleValList() As Infragistics.Win.ValueList
        Try
            Dim rtnList As New Infragistics.Win.ValueList
            With rtnList.ValueListItems
                Select Case ID
                    Case 1 ' WAV
                        .Add(8, "8 Bits")
                        .Add(16, "16 Bits")
                        .Add(24, "24 Bits")
                        .Add(32, "32 Bits")
                        .Add(33, "32 Bits Float")
                    Case 3 ' WMA
                        .Add(-1, "-")
                    Case 6 ' AAC
                        .Add(-1, "-")
                    Case 2 ' MP3
                        .Add(-1, "-")
                    Case 4 ' OGG
                        .Add(-1, "-")
                End Select
            End With
            Return rtnList
        Catch ex As Exception
            ' A caught error goes to RaiseQuickError, and Nothing is returned if it comes back.
            RaiseQuickError(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes FormatToUse and that format's mode and quality settings onto the given manager,
    ''' logging each choice. Only ID is read for every format, plus BitsPerSample for WAV. Frequency
    ''' and Channel are not applied here. The function returns True whenever it returns at all;
    ''' every failure arrives as an exception, never as False.
    ''' </summary>
    Public Function SetEncodeFormats(ByVal manager As AudioSoundEditor.EncodeFormatsMan) As Boolean
        LogToFile("     EncodeFormats Started")
        With manager

            Select Case Me.ID
                Case 1 ' WAV
                    LogToFile("     ENCODING_FORMAT_WAV")
                    .FormatToUse = AudioSoundEditor.enumEncodingFormats.ENCODING_FORMAT_WAV
                    ' WAV trace: BitsPerSample 16 selects WAV_ENCODE_PCM_S16, 24 selects PCM_S24,
                    ' and 33 selects FLOAT32. A value such as 12 throws after FormatToUse has
                    ' already been set to WAV, so the manager is left half changed.
                    Select Case Me.BitsPerSample
                        Case 8
                            .WAV.EncodeMode = AudioSoundEditor.enumWavEncodeModes.WAV_ENCODE_PCM_U8
                            LogToFile("     EncodeMode = WAV_ENCODE_PCM_U8")
                        Case 16
                            .WAV.EncodeMode = AudioSoundEditor.enumWavEncodeModes.WAV_ENCODE_PCM_S16
                            LogToFile("     EncodeMode = WAV_ENCODE_PCM_S16")
                        Case 24
                            .WAV.EncodeMode = AudioSoundEditor.enumWavEncodeModes.WAV_ENCODE_PCM_S24
                            LogToFile("     EncodeMode = WAV_ENCODE_PCM_S24")
                        Case 32
                            .WAV.EncodeMode = AudioSoundEditor.enumWavEncodeModes.WAV_ENCODE_PCM_S32
                            LogToFile("     EncodeMode = WAV_ENCODE_PCM_S32")
                        Case 33
                            .WAV.EncodeMode = AudioSoundEditor.enumWavEncodeModes.WAV_ENCODE_FLOAT32
                            LogToFile("     EncodeMode = WAV_ENCODE_FLOAT32")
                        Case Else
                            Throw New Exception("Unknown BitsPerSmaple value (" & BitsPerSample & ")")
                    End Select
                ' MP3 always gets custom mode with the standard preset; none of the MP3 mode or
                ' bitrate fields held in SavedSettings are read here.
                Case 2 ' MP3
                    LogToFile("     ENCODING_FORMAT_MP3")
                    .FormatToUse = AudioSoundEditor.enumEncodingFormats.ENCODING_FORMAT_MP3
                    .MP3.EncodeMode = AudioSoundEditor.enumMp3EncodeModes.MP3_ENCODE_CUSTOM
                    .MP3.Preset = AudioSoundEditor.enumMp3EncodePresets.MP3_PRESET_STANDARD
                    LogToFile("     EncodeMode = MP3_ENCODE_CUSTOM")
                    LogToFile("     Preset = MP3_PRESET_STANDARD")
                ' OGG, WMA and AAC each get a fixed quality constant (5, 50 and 100) on their own
                ' library scale, not a value taken from this item.
                Case 4 ' OGG
                    .FormatToUse = AudioSoundEditor.enumEncodingFormats.ENCODING_FORMAT_OGG
                    .OGG.EncodeMode = AudioSoundEditor.enumOggEncodeModes.OGG_ENCODE_QUALITY
                    .OGG.Quality = 5
                    LogToFile("     ENCODING_FORMAT_OGG")
                    LogToFile("     EncodeMode = OGG_ENCODE_QUALITY")
                    LogToFile("     Quality = 5")
                Case 3 ' WMA
                    .FormatToUse = AudioSoundEditor.enumEncodingFormats.ENCODING_FORMAT_WMA
                    .WMA.EncodeMode = AudioSoundEditor.enumWmaEncodeModes.WMA_ENCODE_VBR_QUALITY
                    .WMA.Quality = 50
                    LogToFile("     ENCODING_FORMAT_WMA")
                    LogToFile("     EncodeMode = WMA_ENCODE_VBR_QUALITY")
                    LogToFile("     Quality = 50")
                Case 6 ' AAC
                    .FormatToUse = AudioSoundEditor.enumEncodingFormats.ENCODING_FORMAT_AAC
                    .AAC.EncodeMode = AudioSoundEditor.enumAacEncodeModes.AAC_ENCODE_VBR_QUALITY
                    .AAC.Quality = 100
                    LogToFile("     ENCODING_FORMAT_AAC")
                    LogToFile("     EncodeMode = AAC_ENCODE_VBR_QUALITY")
                    LogToFile("     Quality = 100")
                ' An unknown ID throws before any manager property is touched; only the "Started"
                ' log line has been written by then.
                Case Else
                    Throw New Exception("Unknown file type in Output list")
            End Select

        End With

        Return True
    End Function

End Class

''' <summary>
''' One object for all persisted user preferences. Field initialisers make a new instance a complete
''' default set. Most setters store values without range checks. The exceptions are the fade
''' percentages, which are capped at 100, and the preset caption and volume setters, which also
''' announce the matching formatted property.
''' </summary>
<Serializable()> Public Class SavedSettings
    Inherits QUASAVIO.Objects.Core.BusinessBase

    ' Globals
    Private m_iSelectedSoundCardDeviceID As Integer = -1
    ''' <summary>
    ''' The recording device, channel and format selections start at -1, whereas the playback device
    ''' starts at 0.
    ''' </summary>
    Private m_iSelectedSoundCardChannelID As Integer = -1
    Private m_iSelectedSoundCardFormatID As Integer = -1
    Private m_iSelectedPlaybackDeviceID As Integer = 0
    ''' <summary>
    ''' Stored and exposed as a plain Integer, with no clamping in its setter.
    ''' </summary>
    Private m_iLastGainPerc_Linear As Integer = 0

    ''' <summary>
    ''' The genre is kept as the Integer value of the tagging enum, defaulting to Dance, so any
    ''' Integer can be stored through DefaultGenreID.
    ''' </summary>
    Private m_eDefaultGenreID As Integer = AudioInfo.ApplyMP3Tagging.Genres.Dance
    ''' <summary>
    ''' This field and the two custom curve fields have no initialiser, so they are Nothing on a new
    ''' instance until something assigns them.
    ''' </summary>
    Private m_oOutputTypesColl As OutputTypesColl


    ' FADE IN / OUT
    Private m_bAllowFadeIn As Boolean = False
    ''' <summary>
    ''' On a new instance, fade-out is enabled and fade-in is not.
    ''' </summary>
    Private m_bAllowFadeOut As Boolean = True

    Private m_oCustomFadeInCurve As SavedSettings_FadeCustomCurve
    Private m_oCustomFadeOutCurve As SavedSettings_FadeCustomCurve

    Private m_iFadeInCurveType As Integer = 1
    Private m_iFadeOutCurveType As Integer = 1

    ''' <summary>
    ''' Fades start out measured in seconds (5 each) rather than as the 10 and 20 percent values
    ''' below.
    ''' </summary>
    Private m_iFadeInLengthType As Integer = eFadeInOutLengthType.Seconds
    ''' <summary>
    ''' The seconds and percentage fields below are all kept whatever the length type is. Switching
    ''' FadeInLengthType or FadeOutLengthType does not reset any of them, so switching back finds
    ''' the earlier value intact.
    ''' </summary>
    Private m_iFadeOutLengthType As Integer = eFadeInOutLengthType.Seconds

    ''' <summary>
    ''' Default fade lengths as percentages: 10 for fade-in and 20 for fade-out.
    ''' </summary>
    Private m_iFadeInPerc As Integer = 10
    Private m_iFadeOutPerc As Integer = 20

    ''' <summary>
    ''' Default fade lengths in seconds: 5 for each direction.
    ''' </summary>
    Private m_iFadeInSeconds As Integer = 5
    Private m_iFadeOutSeconds As Integer = 5

    ''' <summary>
    ''' No initialiser, so this starts as False.
    ''' </summary>
    Private m_bSilenceDetectionUseFadeOut As Boolean

    ''' <summary>
    ''' MP3 defaults to CBR at 320 kbps, with Standard as the VBR setting. All three are held as
    ''' Integers of their enums, so the bitrate field reads directly as 320.
    ''' </summary>
    Private m_iMP3EncodingMode As Integer = eMP3EncodingMode.CBR
    Private m_iMP3_CBR_ABR_Bitrate As Integer = eMP3_CBR_ABR_Bitrates._320kbps
    Private m_iMP3Encoding_VBR_Bitrate As Integer = eMP3_VBR_Bitrate.Standard

    ''' <summary>
    ''' Defaults to HardwareFirst; the enum comments below describe each mode.
    ''' </summary>
    Private m_eGainAdjustmentTarget As Integer = eGainAdjustmentTarget.HardwareFirst

    ' GAIN PRESETS
    Private m_sPresetGain_Caption_1 As String = "7""" ' The 'caption' which represents the preset gain value.
    Private m_sPresetGain_Caption_2 As String = "UK 12"""
    Private m_sPresetGain_Caption_3 As String = "USA 12"""
    Private m_sPresetGain_Caption_4 As String = "UK Album"
    Private m_sPresetGain_Caption_5 As String = "USA Album"
    Private m_sPresetGain_Caption_6 As String = "Custom"

    ''' <summary>
    ''' Presets 1 to 5 default to volumes 30 through 50 in steps of 5. PresetGain_Formatted_1
    ''' therefore shows the first preset as 7" (30) by default.
    ''' </summary>
    Private m_dcPresetGain_Volume_1 As Integer = 30
    Private m_dcPresetGain_Volume_2 As Integer = 35
    Private m_dcPresetGain_Volume_3 As Integer = 40
    Private m_dcPresetGain_Volume_4 As Integer = 45
    Private m_dcPresetGain_Volume_5 As Integer = 50
    Private m_dcPresetGain_Volume_6 As Integer = 0 ' Dont care what the default value is for the custom

    ' SILENCE
    Private m_iSilenceDetectionLevelStart As Integer = -50
    Private m_iSilenceDetectionLevelEnd As Integer = -50

    ''' <summary>
    ''' The start marker needs 400 and the end marker 1500 by default, the end being the longer of
    ''' the two.
    ''' </summary>
    Private m_iSilenceDetectionMustExceedMarkerForXMilliSeconds_Start As Integer = 400
    Private m_iSilenceDetectionMustExceedMarkerForXMilliSeconds_End As Integer = 1500

    ''' <summary>
    ''' Silence detection is off at both ends on a new instance.
    ''' </summary>
    Private m_bIsSilenceDetectionActiveStarting As Boolean = False
    Private m_bIsSilenceDetectionActiveEnding As Boolean = False

    ''' <summary>
    ''' Album-name directory creation is on by default, and overwriting files when recording is off.
    ''' </summary>
    Private m_bCreateAlbumNameDirectory As Boolean = True
    Private m_bOverwriteFilesOnRecord As Boolean = False

    ' PLAYBACK Fast-Jump settings
    Private m_iPlayback_SmallSkip As Integer = 5
    Private m_iPlayback_LargeSkip As Integer = 30

    ' RECORD
    Private m_bFadeOut_RecordForFadeOutLengthOnStop As Boolean = True

    ' MISC
    Private m_iIgnoreRecordingsUnderXSecs As Integer = -1
    ''' <summary>
    ''' Defaults to 100 and is stored without limits.
    ''' </summary>
    Private m_iWaveformResolution As Integer = 100
    Private m_bShowHelpTooltips As Boolean = True
    ''' <summary>
    ''' Both keep lengths default to 300 and can be set independently.
    ''' </summary>
    Private m_iSilence_KeepMilliseconds_Start As Integer = 300
    Private m_iSilence_KeepMilliseconds_End As Integer = 300
    ''' <summary>
    ''' The default skin folder name; the setter accepts any string.
    ''' </summary>
    Private m_sSkinFolder As String = "QUASAVIODefault"
    ''' <summary>
    ''' Where new versions are published: VersionInfo/versioninfo.txt and &lt;version&gt;.zip.
    ''' </summary>
    Private m_sUpdateAddress As String = "https://www.recorder-updates.example/Recorder/"
    ''' <summary>
    ''' Both preview lengths default to 10.
    ''' </summary>
    Private m_iPreviewStartSeconds As Integer = 10
    Private m_iPreviewEndSeconds As Integer = 10

    ''' <summary>
    ''' Defaults to PromptForAnswer, but the public property reads and writes it as an Integer.
    ''' </summary>
    Private m_eRecordItemsDeleteAction As eRecordItemsDeletedAction = eRecordItemsDeletedAction.PromptForAnswer
    ''' <summary>
    ''' No initialiser, so it holds the Date type's default value until assigned.
    ''' </summary>
    Private m_dtEULAModifiedDate As Date

#Region " Properties "

#Region " Enumerators "

    ''' <summary>
    ''' The enum values below are explicit, and the fields hold them as Integers. Renumbering a
    ''' member would change the meaning of any value already saved.
    ''' </summary>
    Public _
    Enum eRecordItemsDeletedAction
        PromptForAnswer = 0
        DeleteFile = 1
        RemoveFromList = 2
    End Enum

    ''' <summary>
    ''' Percentage is 1 and Seconds is 2; the fade length-type fields hold these numbers.
    ''' </summary>
    Public _
    Enum eFadeInOutLengthType
        Percentage = 1
        Seconds = 2
    End Enum

    Public _
    Enum eMP3EncodingMode
        CBR = 1
        VBR = 2
        ABR = 3
    End Enum

    ''' <summary>
    ''' Medium through Insane run from 1 to 4, and the default VBR setting is Standard, which is 2.
    ''' </summary>
    Public _
    Enum eMP3_VBR_Bitrate
        Medium = 1
        Standard = 2
        Extreme = 3
        Insane = 4
    End Enum

    ''' <summary>
    ''' Each member's value equals its bitrate in kbps, so casting gives the rate directly: _192kbps
    ''' becomes 192.
    ''' </summary>
    Public _
    Enum eMP3_CBR_ABR_Bitrates
        _16kbps = 16
        _24kbps = 24
        _32kbps = 32
        _96kbps = 96
        _128kbps = 128
        _160kbps = 160
        _180kbps = 180
        _192kbps = 192
        _256kbps = 256
        _320kbps = 320
    End Enum

    Public _
    Enum eGainAdjustmentTarget
        HardwareFirst = 1   ' When setting the gain %, try hardware first, then use software
        HardwareOnly = 2    ' When setting the gain %, only use hardware
        SoftwareOnly = 3    ' When setting the gain %, only use software
        NoGainAdjustment = 4 ' Presets leave the gain alone
    End Enum

#End Region

    Public Property EULAModifiedDate() As Date
        Get
            Return Me.m_dtEULAModifiedDate
        End Get
        Set(ByVal value As Date)
            Me.m_dtEULAModifiedDate = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Integer over an enum-typed field. Any Integer is stored, including numbers with
    ''' no enum member, and reading it back returns the number.
    ''' </summary>
    Public Property RecordItemsDeleteAction() As Integer
        Get
            Return Me.m_eRecordItemsDeleteAction
        End Get
        Set(ByVal value As Integer)
            Me.m_eRecordItemsDeleteAction = value
        End Set
    End Property

    Public Property PreviewStartSeconds() As Integer
        Get
            Return Me.m_iPreviewStartSeconds
        End Get
        Set(ByVal value As Integer)
            Me.m_iPreviewStartSeconds = value
        End Set
    End Property

    Public Property PreviewEndSeconds() As Integer
        Get
            Return Me.m_iPreviewEndSeconds
        End Get
        Set(ByVal value As Integer)
            Me.m_iPreviewEndSeconds = value
        End Set
    End Property

    Public Property SilenceDetectionUseFadeOut() As Boolean
        Get
            Return m_bSilenceDetectionUseFadeOut
        End Get
        Set(ByVal value As Boolean)
            m_bSilenceDetectionUseFadeOut = value
        End Set
    End Property

    ''' <summary>
    ''' The start and end variants are stored separately, with no check between them.
    ''' </summary>
    Public Property SilenceDetectionMustExceedMarkerForXMilliSeconds_Start() As Integer
        Get
            Return Me.m_iSilenceDetectionMustExceedMarkerForXMilliSeconds_Start
        End Get
        Set(ByVal value As Integer)
            Me.m_iSilenceDetectionMustExceedMarkerForXMilliSeconds_Start = value
        End Set
    End Property
    Public Property SilenceDetectionMustExceedMarkerForXMilliSeconds_End() As Integer
        Get
            Return Me.m_iSilenceDetectionMustExceedMarkerForXMilliSeconds_End
        End Get
        Set(ByVal value As Integer)
            Me.m_iSilenceDetectionMustExceedMarkerForXMilliSeconds_End = value
        End Set
    End Property

    ''' <summary>
    ''' The start and end silence levels are independent and unchecked.
    ''' </summary>
    Public Property SilenceDetectionLevelStart() As Integer
        Get
            Return Me.m_iSilenceDetectionLevelStart
        End Get
        Set(ByVal value As Integer)
            Me.m_iSilenceDetectionLevelStart = value
        End Set
    End Property
    Public Property SilenceDetectionLevelEnd() As Integer
        Get
            Return Me.m_iSilenceDetectionLevelEnd
        End Get
        Set(ByVal value As Integer)
            Me.m_iSilenceDetectionLevelEnd = value
        End Set
    End Property

    Public Property UpdateAddress() As String
        Get
            Return Me.m_sUpdateAddress
        End Get
        Set(ByVal value As String)
            Me.m_sUpdateAddress = value
        End Set
    End Property

    Public Property SkinFolder() As String
        Get
            Return Me.m_sSkinFolder
        End Get
        Set(ByVal value As String)
            Me.m_sSkinFolder = value
        End Set
    End Property

    Public Property Silence_KeepMilliseconds_Start() As Integer
        Get
            Return Me.m_iSilence_KeepMilliseconds_Start
        End Get
        Set(ByVal value As Integer)
            Me.m_iSilence_KeepMilliseconds_Start = value
        End Set
    End Property

    Public Property Silence_KeepMilliseconds_End() As Integer
        Get
            Return Me.m_iSilence_KeepMilliseconds_End
        End Get
        Set(ByVal value As Integer)
            Me.m_iSilence_KeepMilliseconds_End = value
        End Set
    End Property

    Public Property ShowHelpTooltips() As Boolean
        Get
            Return Me.m_bShowHelpTooltips
        End Get
        Set(ByVal value As Boolean)
            Me.m_bShowHelpTooltips = value
        End Set
    End Property

    Public Property WaveformResolution() As Integer
        Get
            Return Me.m_iWaveformResolution
        End Get
        Set(ByVal value As Integer)
            Me.m_iWaveformResolution = value
        End Set
    End Property

    Public Property IgnoreRecordingsUnderXSecs() As Integer
        Get
            Return Me.m_iIgnoreRecordingsUnderXSecs
        End Get
        Set(ByVal value As Integer)
            Me.m_iIgnoreRecordingsUnderXSecs = value
        End Set
    End Property

    Public Property FadeOut_RecordForFadeOutLengthOnStop() As Boolean
        Get
            Return Me.m_bFadeOut_RecordForFadeOutLengthOnStop
        End Get
        Set(ByVal value As Boolean)
            Me.m_bFadeOut_RecordForFadeOutLengthOnStop = value
        End Set
    End Property

    Public Property CreateAlbumNameDirectory() As Boolean
        Get
            Return Me.m_bCreateAlbumNameDirectory
        End Get
        Set(ByVal value As Boolean)
            Me.m_bCreateAlbumNameDirectory = value
        End Set
    End Property

    Public Property Playback_SmallSkip() As Integer
        Get
            Return Me.m_iPlayback_SmallSkip
        End Get
        Set(ByVal value As Integer)
            Me.m_iPlayback_SmallSkip = value
        End Set
    End Property

    Public Property Playback_LargeSkip() As Integer
        Get
            Return Me.m_iPlayback_LargeSkip
        End Get
        Set(ByVal value As Integer)
            Me.m_iPlayback_LargeSkip = value
        End Set
    End Property

    Public Property OverwriteFilesOnRecord() As Boolean
        Get
            Return Me.m_bOverwriteFilesOnRecord
        End Get
        Set(ByVal value As Boolean)
            Me.m_bOverwriteFilesOnRecord = value
        End Set
    End Property

    Public Property SilenceDetectionActive_Starting() As Boolean
        Get
            Return Me.m_bIsSilenceDetectionActiveStarting
        End Get
        Set(ByVal value As Boolean)
            Me.m_bIsSilenceDetectionActiveStarting = value
        End Set
    End Property

    Public Property SilenceDetectionActive_Ending() As Boolean
        Get
            Return Me.m_bIsSilenceDetectionActiveEnding
        End Get
        Set(ByVal value As Boolean)
            Me.m_bIsSilenceDetectionActiveEnding = value
        End Set
    End Property

    ''' <summary>
    ''' The caption setter announces PresetGain_Formatted_1 rather than its own name, because the
    ''' formatted string is built from the caption and must refresh when the caption changes. The
    ''' same holds for captions 2 to 6 below.
    ''' </summary>
    Public Property PresetGain_Caption_1() As String
        Get
            Return Me.m_sPresetGain_Caption_1
        End Get
        Set(ByVal value As String)
            Me.m_sPresetGain_Caption_1 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_1")
        End Set
    End Property

    Public Property PresetGain_Caption_2() As String
        Get
            Return Me.m_sPresetGain_Caption_2
        End Get
        Set(ByVal value As String)
            Me.m_sPresetGain_Caption_2 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_2")
        End Set
    End Property

    Public Property PresetGain_Caption_3() As String
        Get
            Return Me.m_sPresetGain_Caption_3
        End Get
        Set(ByVal value As String)
            Me.m_sPresetGain_Caption_3 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_3")
        End Set
    End Property

    Public Property PresetGain_Caption_4() As String
        Get
            Return Me.m_sPresetGain_Caption_4
        End Get
        Set(ByVal value As String)
            Me.m_sPresetGain_Caption_4 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_4")
        End Set
    End Property

    Public Property PresetGain_Caption_5() As String
        Get
            Return Me.m_sPresetGain_Caption_5
        End Get
        Set(ByVal value As String)
            Me.m_sPresetGain_Caption_5 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_5")
        End Set
    End Property

    Public Property PresetGain_Caption_6() As String
        Get
            Return Me.m_sPresetGain_Caption_6
        End Get
        Set(ByVal value As String)
            Me.m_sPresetGain_Caption_6 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_6")
        End Set
    End Property

    ''' <summary>
    ''' Joins the caption with the volume in brackets, using the Volume property rather than the
    ''' field. Caption "UK Album" with volume 45 gives UK Album (45).
    ''' </summary>
    Public ReadOnly Property PresetGain_Formatted_1() As String
        Get
            Return Me.PresetGain_Caption_1 & " (" & Me.PresetGain_Volume_1 & ")"
        End Get
    End Property
    Public ReadOnly Property PresetGain_Formatted_2() As String
        Get
            Return Me.PresetGain_Caption_2 & " (" & Me.PresetGain_Volume_2 & ")"
        End Get
    End Property
    Public ReadOnly Property PresetGain_Formatted_3() As String
        Get
            Return Me.PresetGain_Caption_3 & " (" & Me.PresetGain_Volume_3 & ")"
        End Get
    End Property
    Public ReadOnly Property PresetGain_Formatted_4() As String
        Get
            Return Me.PresetGain_Caption_4 & " (" & Me.PresetGain_Volume_4 & ")"
        End Get
    End Property
    Public ReadOnly Property PresetGain_Formatted_5() As String
        Get
            Return Me.PresetGain_Caption_5 & " (" & Me.PresetGain_Volume_5 & ")"
        End Get
    End Property
    Public ReadOnly Property PresetGain_Formatted_6() As String
        Get
            Return Me.PresetGain_Caption_6 & " (" & Me.PresetGain_Volume_6 & ")"
        End Get
    End Property

    ''' <summary>
    ''' A Decimal property over an Integer field. Its setter announces the formatted property so
    ''' that displays built from PresetGain_Formatted_1 pick up the new volume, as the other five
    ''' volume setters do for theirs.
    ''' </summary>
    Public Property PresetGain_Volume_1() As Decimal
        Get
            Return Me.m_dcPresetGain_Volume_1
        End Get
        Set(ByVal value As Decimal)
            Me.m_dcPresetGain_Volume_1 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_1")
        End Set
    End Property

    Public Property PresetGain_Volume_2() As Decimal
        Get
            Return Me.m_dcPresetGain_Volume_2
        End Get
        Set(ByVal value As Decimal)
            Me.m_dcPresetGain_Volume_2 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_2")
        End Set
    End Property

    Public Property PresetGain_Volume_3() As Decimal
        Get
            Return Me.m_dcPresetGain_Volume_3
        End Get
        Set(ByVal value As Decimal)
            Me.m_dcPresetGain_Volume_3 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_3")
        End Set
    End Property

    Public Property PresetGain_Volume_4() As Decimal
        Get
            Return Me.m_dcPresetGain_Volume_4
        End Get
        Set(ByVal value As Decimal)
            Me.m_dcPresetGain_Volume_4 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_4")
        End Set
    End Property

    Public Property PresetGain_Volume_5() As Decimal
        Get
            Return Me.m_dcPresetGain_Volume_5
        End Get
        Set(ByVal value As Decimal)
            Me.m_dcPresetGain_Volume_5 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_5")
        End Set
    End Property

    Public Property PresetGain_Volume_6() As Decimal
        Get
            Return Me.m_dcPresetGain_Volume_6
        End Get
        Set(ByVal value As Decimal)
            Me.m_dcPresetGain_Volume_6 = value
            Me.NotifyPropertyChanged("PresetGain_Formatted_6")
        End Set
    End Property

    ''' <summary>
    ''' Holds an eGainAdjustmentTarget value as an Integer; any Integer is accepted.
    ''' </summary>
    Public Property GainAdjustmentTarget() As Integer
        Get
            Return Me.m_eGainAdjustmentTarget
        End Get
        Set(ByVal value As Integer)
            Me.m_eGainAdjustmentTarget = value
        End Set
    End Property

    Public Property MP3Encoding_Mode() As Integer
        Get
            Return Me.m_iMP3EncodingMode
        End Get
        Set(ByVal value As Integer)
            ' The early exit only skips re-assigning an equal value. No notification is raised on
            ' either path.
            If Me.m_iMP3EncodingMode = value Then Exit Property

            Me.m_iMP3EncodingMode = value
        End Set
    End Property

    Public Property MP3Encoding_VBR_Bitrate() As Integer
        Get
            Return Me.m_iMP3Encoding_VBR_Bitrate
        End Get
        Set(ByVal value As Integer)
            Me.m_iMP3Encoding_VBR_Bitrate = value
        End Set
    End Property

    Public Property MP3Encoding_CBR_ABR_Bitrate() As Integer
        Get
            Return m_iMP3_CBR_ABR_Bitrate
        End Get
        Set(ByVal value As Integer)
            m_iMP3_CBR_ABR_Bitrate = value
        End Set
    End Property


    Public Property FadeInLengthType() As Integer
        Get
            Return Me.m_iFadeInLengthType
        End Get
        Set(ByVal value As Integer)
            ' The equality guard changes nothing observable, since the setter raises no event; the
            ' same pattern repeats in the three setters below.
            If Me.m_iFadeInLengthType = value Then Exit Property
            Me.m_iFadeInLengthType = value
        End Set
    End Property

    Public Property FadeOutLengthType() As Integer
        Get
            Return Me.m_iFadeOutLengthType
        End Get
        Set(ByVal value As Integer)
            If Me.m_iFadeOutLengthType = value Then Exit Property
            Me.m_iFadeOutLengthType = value
        End Set
    End Property

    Public Property FadeInSeconds() As Integer
        Get
            Return Me.m_iFadeInSeconds
        End Get
        Set(ByVal value As Integer)
            If Me.m_iFadeInSeconds = value Then Exit Property
            Me.m_iFadeInSeconds = value
        End Set
    End Property

    Public Property FadeOutSeconds() As Integer
        Get
            Return Me.m_iFadeOutSeconds
        End Get
        Set(ByVal value As Integer)
            If Me.m_iFadeOutSeconds = value Then Exit Property
            Me.m_iFadeOutSeconds = value
        End Set
    End Property

    ''' <summary>
    ''' A value over 100 is stored as 100, for example 150 becomes 100. There is no lower clamp, so
    ''' zero or negative values are stored as given.
    ''' </summary>
    Public Property FadeInPerc() As Integer
        Get
            Return Me.m_iFadeInPerc
        End Get
        Set(ByVal value As Integer)
            If value > 100 Then value = 100
            Me.m_iFadeInPerc = value
        End Set
    End Property

    ''' <summary>
    ''' Capped at 100 the same way as FadeInPerc.
    ''' </summary>
    Public Property FadeOutPerc() As Integer
        Get
            Return Me.m_iFadeOutPerc
        End Get
        Set(ByVal value As Integer)
            If value > 100 Then value = 100
            Me.m_iFadeOutPerc = value
        End Set
    End Property

    Public Property FadeInCurveType() As Integer
        Get
            Return Me.m_iFadeInCurveType
        End Get
        Set(ByVal value As Integer)
            Me.m_iFadeInCurveType = value
        End Set
    End Property

    Public Property FadeOutCurveType() As Integer
        Get
            Return Me.m_iFadeOutCurveType
        End Get
        Set(ByVal value As Integer)
            Me.m_iFadeOutCurveType = value
        End Set
    End Property

    Public Property AllowFadeIn() As Boolean
        Get
            Return Me.m_bAllowFadeIn
        End Get
        Set(ByVal value As Boolean)
            Me.m_bAllowFadeIn = value
        End Set
    End Property

    Public Property AllowFadeOut() As Boolean
        Get
            Return Me.m_bAllowFadeOut
        End Get
        Set(ByVal value As Boolean)
            Me.m_bAllowFadeOut = value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever curve was last assigned, which is Nothing on a new instance.
    ''' </summary>
    Public Property CustomFadeInCurve() As SavedSettings_FadeCustomCurve
        Get
            Return Me.m_oCustomFadeInCurve
        End Get
        Set(ByVal value As SavedSettings_FadeCustomCurve)
            Me.m_oCustomFadeInCurve = value
        End Set
    End Property

    Public Property CustomFadeOutCurve() As SavedSettings_FadeCustomCurve
        Get
            Return Me.m_oCustomFadeOutCurve
        End Get
        Set(ByVal value As SavedSettings_FadeCustomCurve)
            Me.m_oCustomFadeOutCurve = value
        End Set
    End Property

    ''' <summary>
    ''' The list of output format items. It starts as Nothing, so code enumerating it needs an
    ''' instance assigned first.
    ''' </summary>
    Public Property OutputTypesColl() As QUASAVIO.Objects.MySettings.OutputTypesColl
        Get
            Return Me.m_oOutputTypesColl
        End Get
        Set(ByVal value As QUASAVIO.Objects.MySettings.OutputTypesColl)
            Me.m_oOutputTypesColl = value
        End Set
    End Property

    Public Property DefaultGenreID() As Integer
        Get
            Return Me.m_eDefaultGenreID
        End Get
        Set(ByVal value As Integer)
            Me.m_eDefaultGenreID = value
        End Set
    End Property

    Public Property SelectedSoundCardDeviceID() As Integer
        Get
            Return Me.m_iSelectedSoundCardDeviceID
        End Get
        Set(ByVal value As Integer)
            Me.m_iSelectedSoundCardDeviceID = value
        End Set
    End Property

    Public Property SelectedSoundCardChannelID() As Integer
        Get
            Return Me.m_iSelectedSoundCardChannelID
        End Get
        Set(ByVal value As Integer)
            Me.m_iSelectedSoundCardChannelID = value
        End Set
    End Property

    Public Property SelectedSoundCardFormatID() As Integer
        Get
            Return Me.m_iSelectedSoundCardFormatID
        End Get
        Set(ByVal value As Integer)
            Me.m_iSelectedSoundCardFormatID = value
        End Set
    End Property

    Public Property SelectedPlaybackDeviceID() As Integer
        Get
            Return Me.m_iSelectedPlaybackDeviceID
        End Get
        Set(ByVal value As Integer)
            Me.m_iSelectedPlaybackDeviceID = value
        End Set
    End Property

    Public Property LastGainPerc_Linear() As Integer
        Get
            Return Me.m_iLastGainPerc_Linear
        End Get
        Set(ByVal value As Integer)
            Me.m_iLastGainPerc_Linear = value
        End Set
    End Property

#End Region ' Properties

    ''' <summary>
    ''' Persists by passing this whole instance to SaveClass. No setter saves anything, so changes
    ''' stay in memory until Update is called.
    ''' </summary>
    Public Sub Update()
        SaveClass(Me)
    End Sub

End Class

''' <summary>
''' A plain serializable holder for two X/Y integer pairs. It does not inherit BusinessBase, so it
''' raises no change notifications, and all four values start at 0 with no validation.
''' </summary>
<Serializable()> Public Class SavedSettings_FadeCustomCurve

    Private m_iLeftX As Integer
    Private m_iLeftY As Integer
    Private m_iRightX As Integer
    Private m_iRightY As Integer

#Region " Properties "

    Public Property LeftX() As Integer
        Get
            Return Me.m_iLeftX
        End Get
        Set(ByVal value As Integer)
            Me.m_iLeftX = value
        End Set
    End Property

    Public Property LeftY() As Integer
        Get
            Return Me.m_iLeftY
        End Get
        Set(ByVal value As Integer)
            Me.m_iLeftY = value
        End Set
    End Property

    Public Property RightX() As Integer
        Get
            Return Me.m_iRightX
        End Get
        Set(ByVal value As Integer)
            Me.m_iRightX = value
        End Set
    End Property

    Public Property RightY() As Integer
        Get
            Return Me.m_iRightY
        End Get
        Set(ByVal value As Integer)
            Me.m_iRightY = value
        End Set
    End Property

#End Region ' Properties


End Class
End Namespace
