#Region " Options "
Option Explicit On
Option Strict On

#End Region

#Region " Imports "
Imports System.Threading

Imports QUASAVIO.Objects
Imports QUASAVIO.Objects.UserControls
Imports Infragistics.Win
Imports MP3StudioV3.HSCommon

#End Region


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These two meters are Private, while the controls around them are Friend, so other types in
    ''' the assembly cannot reach them through the form. Any change to the meters from outside has
    ''' to go through members of this class.
    ''' </summary>
    Private WithEvents VUProgress_Right As System.Windows.Forms.ProgressBar
    Private WithEvents VUProgress_Left As System.Windows.Forms.ProgressBar

    Private m_bIgnoreFormCloseEvent As Boolean = False
    ''' <summary>
    ''' Seeded with Normal rather than left unset. A check that compares WindowState against it will
    ''' therefore treat a form that opens in the Normal state as unchanged. Only a move to Minimized
    ''' or Maximized would register as a difference the first time.
    ''' </summary>
    Private m_eLastWindowStateChecked As System.Windows.Forms.FormWindowState = System.Windows.Forms.FormWindowState.Normal
    
    ''' <summary>
    ''' The ID of the currently selected device
    ''' </summary>    
    Private m_iSelectedDeviceID As Integer = -1
    ''' <summary>
    ''' The ID of the currently selected channel
    ''' </summary>    
    Private m_iSelectedChannelID As Integer = -1
    ''' <summary>
    ''' The ID of the currently selected format
    ''' </summary>    
    Private m_iSelectedFormatID As Integer = -1

    ''' <summary>
    ''' Is the form still loading (initialising)?
    ''' </summary>    
    Private m_bIsLoading As Boolean = True

    ''' <summary>
    ''' Specifies the amplification level when the sound is below the <c>Threshold_DB_Sound</c> level.
    ''' </summary>    
    Private m_iAmplificationQuietLevel As Integer = 0
    ''' <summary>
    ''' Specifies the rate at which the amplification will be adjusted with each process.
    ''' </summary>    
    Private m_iAmplificationAdjustmentRate As Integer = 0
    ''' <summary>
    ''' Specifies that fade in is enabled.
    ''' </summary>    
    Private m_bFadeInIsEnabled As Boolean = False

    ''' <summary>
    ''' Specifies that fade out is enabled.
    ''' </summary>    
    Private m_bFadeOutIsEnabled As Boolean = False

#Region " Output VU Meter Variables "

    ''' <summary>
    ''' These are Microsoft.VisualBasic.Collection instances, which index from 1, not 0, and store
    ''' items as Object. Numbers added here are boxed, and under Option Strict On they need an
    ''' explicit conversion when read back, for example CInt(coll(1)) for the first item. Each is
    ''' created as a field initialiser, so it is never Nothing when the form's handlers run.
    ''' </summary>
    Private m_oDebugCollectionAvgInput_L As New Collection
    Private m_oDebugCollectionAvgInput_R As New Collection
    Private m_oDebugCollectionAvgOutput_L As New Collection
    Private m_oDebugCollectionAvgOutput_R As New Collection

#Region " New "

    ''' <summary>
    ''' The current output type being shown on the VU Meter
    ''' </summary>    
    Private m_eVUMeterOutputType As eVUMeterOutputType = eVUMeterOutputType.None
    ''' <summary>
    ''' Stores the volume information for the input device
    ''' </summary>    
    Private m_oVolumeInfo_Input As New Objects.AudioInfo.DeviceVolumeGainInfo
    ''' <summary>
    ''' Stores the volume information for the output device
    ''' </summary>    
    Private m_oVolumeInfo_Output As New Objects.AudioInfo.DeviceVolumeGainInfo

    ''' <summary>
    ''' Holds the highest DB level since the last VUMeter progress bar update
    ''' </summary>
    ''' <remarks>Representative of the dB value * 100 so that we can avoid a lock</remarks>
    ''' <seealso cref="System.Threading.Interlocked.Exchange(Integer, Integer)"/>
    Private m_iHighestDB As Integer = -500  '-5dB = -500

    'This variable is used to 'simulate' a clipping sound - the VuMeter will go RED, as if the sound clipped. This is an option
    'the user can select
    Private m_bFakeClipping As Boolean = False

#End Region

#Region " Original "

    ''' <summary>
    ''' Same Collection type as the debug averages above, so the same rules apply: indexes start at
    ''' 1, items come back as Object, and each reference exists from construction onwards.
    ''' </summary>
    Private m_oLeftChannelCollInput As New Collection
    Private m_oRightChannelCollInput As New Collection
    Private m_oLeftChannelCollOutput As New Collection
    Private m_oRightChannelCollOutput As New Collection

#End Region

#End Region

#Region " Recording Variables "

    ''' <summary>
    ''' Specifies the current recording status
    ''' </summary>    
    Private m_eRecordingStatus As eRecordingStatus = FrmMain.eRecordingStatus.Stopped

#Region " Recording Fade In/Out "

    ''' <summary>
    ''' Specifies whether recording will restart when the recording finishes its fade out
    ''' </summary>
    Private m_bRestartRecordingOnStop As Boolean = False

    ''' <summary>
    ''' Whether or not the stop recording is fading out
    ''' </summary>
    Private m_bIsStopRecordingCountingDown As Boolean = False

#End Region

#End Region

    ''' <summary>
    ''' Specifies wehther the software gain value should be saved to user settings
    ''' </summary>    
    Private m_bSaveGainValueToSettings As Boolean = True

#Region " Load Item List "

    ''' <summary>
    ''' Specifies what items need to be loaded (initial form loaded, access database)
    ''' </summary>
    Private m_oArrLoadItemList() As Objects.LoadItem = Nothing
    ''' <summary>
    ''' Synchronisation object. Used to prevent cross-thread locking.
    ''' </summary>
    Private m_oSemEditingLoadItemList As New Semaphore(1, 1)    'as only one item can lock the m_oArrLoadList object at a time

    ''' <summary>
    ''' Specifies the current process that is running. The loading process uses a seperate process to instantiate, and therefore will
    ''' lock the m_oArrLoadItemList. This m_oSemEditingLoadItemList object is used to control this, and ensure that only one thread at a time
    ''' can change the values.
    ''' </summary>
    Private m_oSemRunningLoadItemList As New Semaphore(1, 1) 'as only one item can change/run the list at a time

#End Region

#Region " Playback Variables "

    ''' <summary>
    ''' Saves whether the record level had been checked before playback started.
    ''' </summary>
    Private m_bHardwareVolumeIsActive As Boolean = False
    ''' <summary>
    ''' Contains whether the hardware gain value is currently being changed or not
    ''' </summary>    
    Private m_bTestingHardwareGainVolume As Boolean = False
    ''' <summary>
    ''' Whether to 'ignore' the value changing for this iteration
    ''' </summary>
    Private m_bHardwareGain_IgnoreValChanging As Boolean = False

    ''' <summary>
    ''' Holds the last playback target
    ''' </summary>    
    Private m_ePlaybackTarget As ePlaybackTarget = FrmMain.ePlaybackTarget.DJStudio_LoadedSong

    ''' <summary>
    ''' Specifies how the playback duration is shown
    ''' </summary>
    Private m_ePlaybackShowDurationType As ePlaybackShowDurationType = FrmMain.ePlaybackShowDurationType.ShowRemaining

    ''' <summary>
    ''' Contains the player status for the main playback
    ''' </summary>
    Private m_ePlayerStatus As ePlayerStatus = FrmMain.ePlayerStatus.None

    ''' <summary>
    ''' Holds the playback status with regards to 'Preview'
    ''' </summary>
    Private m_eIsPlaybackPreviewing As ePreviewStatus = ePreviewStatus.Off

    ''' <summary>
    ''' Contains the duration that the preview lasts for (or -1 if no preview active)
    ''' </summary>
    Private m_iPreviewPlaying_TotalDuration As Integer = -1
    ''' <summary>
    ''' Contains the duration where playback will exit the intro and enter normal/faded-out playback
    ''' </summary>
    Private m_iPreviewPlaying_EndOfStart As Integer = -1
    ''' <summary>
    ''' Contains the duration where playback will exit the outro
    ''' </summary>
    Private m_iPreviewPlaying_StartOfEnd As Integer = -1
    ''' <summary>
    ''' Contains the time into playback where we're going to infinitely play back the last 'n' seconds before moving towards 'fast forward' playback.
    ''' </summary>
    Private m_iPreviewPlaying_FastForward As Integer = -1
    ''' <summary>
    ''' Contains the RecordLevel on the output device which, at the end of playback, will need to be restored to (this was the recordlevel when playback was started)
    ''' </summary>    
    Private m_iPlayback_RecordLevelOnPlayback As Integer = -1

    ''' <summary>
    ''' Determines whether the trackbar value has been changed automatically
    ''' </summary>
    Private m_bTrackbarChangingAuto As Boolean = False
    ''' <summary>
    ''' Contains the last value of the trackbar change
    ''' </summary>
    Private m_iTrackbarPlayback_LastValueChange As Integer = -1


    ''' <summary>
    ''' Determines whether the main playback represents a selection from the waveform.
    ''' </summary>    
    Private m_bWaveformHasSelected As Boolean = False

    ''' <summary>
    ''' Contains the player status for the waveform area
    ''' </summary>    
    Private m_ePlayerStatusWaveform As ePlayerStatus = FrmMain.ePlayerStatus.None

    ''' <summary>
    ''' Contains the start position that is currently being playback (only valid if <c>m_bWaveformHasSelected</c> is equal to True)
    ''' </summary>
    Private m_iWaveformPlayback_Start As Integer = -1

    ''' <summary>
    ''' Contains the end position that is currently being playback (only valid if <c>m_bWaveformHasSelected</c> is equal to True)
    ''' </summary>
    Private m_iWaveformPlayback_End As Integer = -1

#End Region

#Region " Silence Detection "

    ''' <summary>
    ''' Specifies whether silence duration should measure the start or the end of the file
    ''' </summary>    
    Private m_iSilenceDetectionDuration As eSilenceDetectionDuration = FrmMain.eSilenceDetectionDuration.SilenceDisabled

    ''' <summary>
    ''' The current duration silence detection mode at the end of the song
    ''' </summary>
    Private m_iSilenceDetectionDurationEnding As eSilenceDetectionDuration = FrmMain.eSilenceDetectionDuration.SilenceEnabled_WaitingForSound

    ''' <summary>
    ''' Holds the last millisecond where the start is detected as silent.
    ''' </summary>    
    Private m_iSilenceDetectionDelayMillisecs_Starting As Int32 = 0

    ''' <summary>
    ''' Holds the last millisecond where the end is detected as silent
    ''' </summary>    
    Private m_iSilenceDetectionDelayMillisecs_Ending As Int32 = 0

#End Region

#Region " ClipCounter "

    ''' <summary>
    ''' Holds the number of times that the main output volume 'clipped'
    ''' </summary>
    Private m_iClipCounter_Input As Integer = 0
    ''' <summary>
    ''' Contains the number of times that the burning process output has 'clipped'
    ''' </summary>
    Private m_iClipCounter_Output As Integer = 0

#End Region

    ' ======================================================================================================
    ' ======================================================================================================
    ' ======================================================================================================
    ' ======================================================================================================

#Region " Shared Properties "

    '; ******************************************************************************************************
#Region "PreApp Filename"

    ''' <summary>
    ''' The filename of the MP3Pre-App (that converts file formats, resamples them, and returns information about the data)
    ''' </summary>    
    Private m_cPreAppFilename As String = "MP3PreApp.exe"
#End Region
    '; ******************************************************************************************************

#End Region

    ''' <summary>
    ''' Field initialisers run before this body, so the collections, the semaphores and the volume
    ''' info objects already exist, and m_bIsLoading is already True, while InitializeComponent sets
    ''' control properties. Those property changes can raise events that reach handlers through
    ''' WithEvents. Any code that touches a control must come after InitializeComponent, because
    ''' every control field is Nothing until it is assigned there.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
