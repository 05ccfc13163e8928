' Declares the main form's working state: the amplification gain and its cap, the times of the
' last VU-meter and clip-counter events, per-channel input and output sums, three System.Timers
' timers with the recording, file and conversion items they sit beside, and the designer's control
' fields. WithEvents on the timers and controls lets Handles clauses bind to their events whenever
' a field is assigned. Dispose releases the designer component container before the base form, and
' the base call still runs if that release throws.
Imports QUASAVIO.Objects
Imports QUASAVIO.Objects.UserControls
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports System.Timers
Imports System.Math
Imports QUASAVIO.Objects.AudioInfo
Imports QUASAVIO.Objects.Core
Imports AudioSoundRecorder

''' <summary>
''' Setup Stuff
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

    ' Form items

    ' Audio Form Info

    Private m_iAmplificationGain As Int32              ' Records the amplification level used for recording and previews, used in conjunction with GainDecibels
    Private Const m_cMaxGainAllowed As Int32 = 1000         ' The maximum gain allowed, otherwise its just going to be stuck screaming at max

    Private m_oUpdateLoadProgressDel As del_UpdateLoadProgress                    'The delegates used to update the main splash screen.

    ''' <summary>
    ''' Starts as DateTime.MinValue, the default for a DateTime field, until it is first assigned.
    ''' </summary>
    Private m_dtVUMeterValueChangeEvent_LastInvoked As DateTime

    '*********************************************************************************************************
#End Region

#Region "Properties"

    ''' <summary>
    ''' These are Int32, so with integer overflow checks on, a running total past 2,147,483,647
    ''' raises an OverflowException instead of wrapping.
    ''' </summary>
    Private m_iLeftChannelSumInput As Integer
    Private m_iRightChannelSumInput As Integer

    ''' <summary>
    ''' The output sums are separate fields from the input pair above, so input and output totals
    ''' are never shared.
    ''' </summary>
    Private m_iLeftChannelSumOutput As Integer
    Private m_iRightChannelSumOutput As Integer

#End Region

#Region "Timers"

    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so a handler that touches form controls must marshal through Invoke.
    ''' </summary>
    Private WithEvents m_oTimer_StopRecordingFadingOut As System.Timers.Timer
    ''' <summary>
    ''' The fade-out reference time also holds DateTime.MinValue until it is set.
    ''' </summary>
    Private m_dtStopRecordingFadingOut As DateTime
    Private m_sCmd_StopRecording_OriginalText As String

    ''' <summary>
    ''' This timer is the same System.Timers type as the fade-out timer, so the same thread rule
    ''' applies to its Elapsed handler.
    ''' </summary>
    Private WithEvents m_oTimer_RecordingInfo As System.Timers.Timer
    ''' <summary>
    ''' The recording, grid-row and file references start as Nothing, so any reader must allow for
    ''' that before the first assignment.
    ''' </summary>
    Private m_oCurrentRecording As AudioInfo.RecordedItem
    Private m_oCurrentFileEditing_GridRow As UltraGridRow
    Private m_oCurrentFileCreating As AudioInfo.RecordedItem
    Private m_dtFileSizeLastUpdated As DateTime

#End Region

#Region "Loading Items threading"

    ''' <summary>
    ''' This stays Nothing until a ProgressItem is assigned.
    ''' </summary>
    Private m_oCurrentConversionProgress As ProgressItem

#End Region

#Region "Hardware Gain Volume - Testing Data"

#End Region

#Region "Playback"

    ''' <summary>
    ''' Timers.Timer resolves through the System namespace to System.Timers.Timer, the same type as
    ''' the other two timers, so the Elapsed thread rule holds here as well.
    ''' </summary>
    Private WithEvents m_oTimer_PlaybackInfo As Timers.Timer

    ''' <summary>
    ''' A Boolean field defaults to False, so no drag is assumed at start.
    ''' </summary>
    Private m_bIsTrackbarPlayback_Dragging As Boolean

#End Region

#Region "Waveform"

    Private m_bWaveformIsLoaded As Boolean

#End Region

#Region "Enumerators"


#End Region

#Region "ClipCounter"

    ''' <summary>
    ''' Input and output clip events keep separate timestamps, and both start at DateTime.MinValue.
    ''' </summary>
    Private m_dtClipCounterInput_LastEvent As DateTime
    Private m_dtClipCounterOutput_LastEvent As DateTime

    ''' <summary>
    ''' Color is a structure, so these fields start as Color.Empty rather than Nothing.
    ''' </summary>
    Private m_oClipCounterColor_Input As Color
    Private m_oClipCounterColor_Output As Color

#End Region

#Region "Backup Member Variables"

#End Region

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this override.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False on the finalizer path, where managed components must not be
            ' touched, and components stays Nothing when the designer created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes sure the base Form releases its own resources even when
            ' components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses bind to each control's events and moves them to the
    ''' new instance whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents Label25 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label26 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label27 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label32 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Pic_Delete As PictureBox
    Friend WithEvents Cmd_PresetGain_Custom As QUASAVIOButton
    Friend WithEvents Cmd_PresetGain_5 As QUASAVIOButton
    Friend WithEvents Cmd_PresetGain_4 As QUASAVIOButton
    Friend WithEvents Pic_Advert As PictureBox
    ''' <summary>
    ''' The editor control is typed by its full AudioSoundEditor name, since only the
    ''' AudioSoundRecorder namespace is imported.
    ''' </summary>
    Friend WithEvents AuSoundEditor_Editing As AudioSoundEditor.AudioSoundEditor
    Friend WithEvents Cmd_Editing_StartStop As QUASAVIOButton
    Friend WithEvents Prog_WaveFormAnalysis As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents Panel_EditingOptions As Panel
    Friend WithEvents Cmd_Editing_ZoomIn As QUASAVIOButton
    Friend WithEvents Cmd_Editing_ZoomOut As QUASAVIOButton
    Friend WithEvents Cmd_Editing_Zoom1_1 As QUASAVIOButton
    Friend WithEvents Cmd_Editing_SaveAs As QUASAVIOButton
    Friend WithEvents Cmd_Editing_WaveFormFade_Start As QUASAVIOButton
    Friend WithEvents Cmd_Editing_WaveFormFade_End As QUASAVIOButton
    Friend WithEvents ToolTipManager As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents HTFRVUMeterSkinIN As UserControls.HTFRVUMeterSkinnable
    Friend WithEvents HTFRVUMeterSkinOUT As UserControls.HTFRVUMeterSkinnable
    Friend WithEvents Pic_Track_ChannelVol_Up As QUASAVIOPictureOver
    Friend WithEvents Pic_Track_ChannelVol_Down As QUASAVIOPictureOver
    Friend WithEvents Pic_Track_AutoGainDB_Down As QUASAVIOPictureOver
    Friend WithEvents Pic_Track_AutoGainDB_Up As QUASAVIOPictureOver
    Friend WithEvents Panel_VUMeterContainer As Panel
    Friend WithEvents Lbl_ClipCountOUT As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_ClipCountIN As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Cmd_StopRecordingImmediately As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Grid_Updates As QUASAVIO.Objects.UserControls.QUASAVIOGrid
    Friend WithEvents Cmd_Playback_Preview As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Pic_Updates_Normal As PictureBox
    Friend WithEvents Link_Updates_Clear As LinkLabel
    Friend WithEvents Pic_Updates_Warning As PictureBox
    Friend WithEvents Pic_Updates_Info As PictureBox
    Friend WithEvents Pic_Updates_Success As PictureBox
    Friend WithEvents Cmd_ClearRecentlyRecorded As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_ImportFilesIntoPlaylist As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_OpenFileDirectory As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Panel_RecordingLength As Panel
    Friend WithEvents Track_SoftwareGain As QUASAVIO.Objects.UserControls.QUASAVIOTrackbar
    Friend WithEvents Track_HardwareGain As QUASAVIO.Objects.UserControls.QUASAVIOTrackbar
    Friend WithEvents TrackBar_Playback As QUASAVIO.Objects.UserControls.QUASAVIOTrackbar
    Friend WithEvents Cmd_Playback_Pause As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Panel_Editing As Panel
    Friend WithEvents Trackbar_WaveformHeight As QUASAVIO.Objects.UserControls.QUASAVIOTrackbar
    Friend WithEvents Pic_FileDoesNotExist As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_FileDoesNotExistWarning As System.Windows.Forms.Panel
    Friend WithEvents QuasavioLabel1 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Panel_Playback_Background As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Cmd_Editing_WaveFormFade_DelSelection As QUASAVIOButton
    Friend WithEvents Cmd_Editing_WaveFormFade_Normalize As QUASAVIOButton
    Friend WithEvents Panel_IsLoading As Panel
    Friend WithEvents QuasavioLabel2 As QUASAVIOLabel
    Friend WithEvents QuasavioLabel3 As QUASAVIOLabel

#End Region

End Class
