Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Tab_History As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Tab_RecordingDetails As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Tab_SoundLevels As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBand6 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Tab_RecentlyRecorded = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Pic_FileDoesNotExist = New System.Windows.Forms.PictureBox
        Me.Pic_Delete = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel_Playback_Background = New System.Windows.Forms.Panel
        Me.Panel_Playback = New System.Windows.Forms.Panel
        Me.Tab_RecordingDetails = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Tab_FileDetails = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Panel_IsLoading = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel_FileDoesNotExistWarning = New System.Windows.Forms.Panel
        Me.Panel_Editing = New System.Windows.Forms.Panel
        Me.Prog_WaveFormAnalysis = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.Pic_WaveForm = New System.Windows.Forms.PictureBox
        Me.Panel_EditingOptions = New System.Windows.Forms.Panel
        Me.Tab_SoundLevels = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.VUProgress_Right = New System.Windows.Forms.ProgressBar
        Me.AuSoundEditor_Editing = New AudioSoundEditor.AudioSoundEditor
        Me.VUProgress_Left = New System.Windows.Forms.ProgressBar
        Me.Panel_Debug_In = New System.Windows.Forms.Panel
        Me.Txt_ContinuousRecording_Track = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Panel_Debug_Out = New System.Windows.Forms.Panel
        Me.AuSoundEditor_Recording = New AudioSoundEditor.AudioSoundEditor
        Me.AuDjStudio = New AudioDjStudio.AudioDjStudio
        Me.AURecorder = New AudioSoundRecorder.AudioSoundRecorder
        Me.Pic_Advert = New System.Windows.Forms.PictureBox
        Me.TabControl_Main = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.Pic_Debug = New System.Windows.Forms.PictureBox
        Me.ToolTipManager = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.Panel_VUMeterContainer = New System.Windows.Forms.Panel
        Me.Pic_Updates_Normal = New System.Windows.Forms.PictureBox
        Me.Link_Updates_Clear = New System.Windows.Forms.LinkLabel
        Me.Pic_Updates_Warning = New System.Windows.Forms.PictureBox
        Me.Pic_Updates_Info = New System.Windows.Forms.PictureBox
        Me.Pic_Updates_Success = New System.Windows.Forms.PictureBox
        Me.Panel_RecordingLength = New System.Windows.Forms.Panel
        Me.Lbl_RecordingLength = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cmd_PresetGain_Custom = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.BindingSource_Settings = New System.Windows.Forms.BindingSource(Me.components)
        Me.Cmd_PresetGain_1 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_PresetGain_2 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Grid_Updates = New QUASAVIO.Objects.UserControls.QUASAVIOGrid
        Me.Cmd_PresetGain_3 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_StopRecordingImmediately = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_PresetGain_5 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Lbl_ClipCountOUT = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cmd_PresetGain_4 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_StopRecordingFadeOut = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Lbl_ClipCountIN = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cmd_StartRecording = New QUASAVIO.Objects.UserControls.QUASAVIOButtonEnabledRestricted
        Me.Pic_Track_ChannelVol_Down = New QUASAVIO.Objects.UserControls.QUASAVIOPictureOver
        Me.Cmd_StopRecording = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Pic_Track_AutoGainDB_Down = New QUASAVIO.Objects.UserControls.QUASAVIOPictureOver
        Me.Cmd_StartRecordingFadeIn = New QUASAVIO.Objects.UserControls.QUASAVIOButtonEnabledRestricted
        Me.Pic_Track_ChannelVol_Up = New QUASAVIO.Objects.UserControls.QUASAVIOPictureOver
        Me.Pic_Track_AutoGainDB_Up = New QUASAVIO.Objects.UserControls.QUASAVIOPictureOver
        Me.Track_HardwareGain = New QUASAVIO.Objects.UserControls.QUASAVIOTrackbar
        Me.Track_SoftwareGain = New QUASAVIO.Objects.UserControls.QUASAVIOTrackbar
        Me.Lbl_AutoGain_Value = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_ChannelVol_Value = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.HTFRVUMeterSkinOUT = New QUASAVIO.Objects.UserControls.HTFRVUMeterSkinnable
        Me.HTFRVUMeterSkinIN = New QUASAVIO.Objects.UserControls.HTFRVUMeterSkinnable
        Me.Cmd_ViewSettings = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Playback_Pause = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Playback_Preview = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Lbl_Playback_TotalLen = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.TrackBar_Playback = New QUASAVIO.Objects.UserControls.QUASAVIOTrackbar
        Me.Lbl_Playback_Position = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cmd_Playback_Play = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Playback_StepBack30 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Playback_StepBack5 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Playback_StepForw30 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Playback_StepForw5 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Playback_Stop = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Grid_RecentlyRecorded = New QUASAVIO.Objects.UserControls.QUASAVIOGrid
        Me.Cmd_OpenFileDirectory = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_ImportFilesIntoPlaylist = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_ClearRecentlyRecorded = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.QuasavioLabel2 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cmd_Editing_StartStop = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.QuasavioLabel1 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Trackbar_WaveformHeight = New QUASAVIO.Objects.UserControls.QUASAVIOTrackbar
        Me.Cmd_Editing_WaveFormFade_Normalize = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Editing_WaveFormFade_DelSelection = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Editing_WaveFormFade_Start = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Editing_WaveFormFade_End = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Editing_SaveAs = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Editing_Zoom1_1 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Editing_ZoomOut = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Cmd_Editing_ZoomIn = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Recording_FileInfo = New QUASAVIO.Objects.UserControls.RecordItemInfo
        Me.Recording_RecordingInfo = New QUASAVIO.Objects.UserControls.RecordItemInfo
        Me.QuasavioLabel3 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_AvgDecibels_R_In = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_AvgDecibels_L_In = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_TotalDB_R_In = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_TotalDB_L_In = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_GainDB_In = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_Gain_In = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_DecibelsR_In = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_DecibelsL_In = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_InputVolumeR = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_InputVolumeL = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label17 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label18 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label19 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label20 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label21 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label22 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label23 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label25 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label26 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label27 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label32 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_AvgDecibels_R_Out = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_AvgDecibels_L_Out = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_TotalDB_R_Out = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_TotalDB_L_Out = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_GainDB_Out = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_Gain_Out = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_DecibelsR_Out = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_DecibelsL_Out = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_OutputVolumeR = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_Debug_OutputVolumeL = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label12 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label11 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label9 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label10 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label8 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label7 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label6 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label5 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label4 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label3 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label2 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Chk_ContinuousRecording = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.Label24 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.BindingSource_RecordedItem = New System.Windows.Forms.BindingSource(Me.components)
        Me.Tab_RecentlyRecorded.SuspendLayout()
        CType(Me.Pic_FileDoesNotExist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Delete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel_Playback_Background.SuspendLayout()
        Me.Panel_Playback.SuspendLayout()
        Me.Tab_RecordingDetails.SuspendLayout()
        Me.Tab_FileDetails.SuspendLayout()
        Me.Panel_IsLoading.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel_FileDoesNotExistWarning.SuspendLayout()
        Me.Panel_Editing.SuspendLayout()
        CType(Me.Pic_WaveForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_EditingOptions.SuspendLayout()
        Me.Tab_SoundLevels.SuspendLayout()
        Me.Panel_Debug_In.SuspendLayout()
        CType(Me.Txt_ContinuousRecording_Track, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Debug_Out.SuspendLayout()
        CType(Me.Pic_Advert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_Main.SuspendLayout()
        Me.UltraTabSharedControlsPage1.SuspendLayout()
        CType(Me.Pic_Debug, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Updates_Normal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Updates_Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Updates_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Updates_Success, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_RecordingLength.SuspendLayout()
        CType(Me.BindingSource_Settings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_Updates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Track_ChannelVol_Down, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Track_AutoGainDB_Down, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Track_ChannelVol_Up, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Track_AutoGainDB_Up, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Track_HardwareGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Track_SoftwareGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_Playback, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_RecentlyRecorded, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Trackbar_WaveformHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource_RecordedItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tab_RecentlyRecorded
        '
        Me.Tab_RecentlyRecorded.Controls.Add(Me.Pic_FileDoesNotExist)
        Me.Tab_RecentlyRecorded.Controls.Add(Me.Pic_Delete)
        Me.Tab_RecentlyRecorded.Controls.Add(Me.Grid_RecentlyRecorded)
        Me.Tab_RecentlyRecorded.Controls.Add(Me.Panel1)
        Me.Tab_RecentlyRecorded.Controls.Add(Me.Panel_Playback_Background)
        Me.Tab_RecentlyRecorded.Location = New System.Drawing.Point(1, 23)
        Me.Tab_RecentlyRecorded.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_RecentlyRecorded.Name = "Tab_RecentlyRecorded"
        Me.Tab_RecentlyRecorded.Size = New System.Drawing.Size(660, 405)
        '
        'Pic_FileDoesNotExist
        '
        Me.Pic_FileDoesNotExist.Image = CType(resources.GetObject("Pic_FileDoesNotExist.Image"), System.Drawing.Image)
        Me.Pic_FileDoesNotExist.Location = New System.Drawing.Point(82, 72)
        Me.Pic_FileDoesNotExist.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_FileDoesNotExist.Name = "Pic_FileDoesNotExist"
        Me.Pic_FileDoesNotExist.Size = New System.Drawing.Size(24, 21)
        Me.Pic_FileDoesNotExist.TabIndex = 44
        Me.Pic_FileDoesNotExist.TabStop = False
        Me.Pic_FileDoesNotExist.Visible = False
        '
        'Pic_Delete
        '
        Me.Pic_Delete.Image = CType(resources.GetObject("Pic_Delete.Image"), System.Drawing.Image)
        Me.Pic_Delete.Location = New System.Drawing.Point(54, 72)
        Me.Pic_Delete.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Delete.Name = "Pic_Delete"
        Me.Pic_Delete.Size = New System.Drawing.Size(24, 21)
        Me.Pic_Delete.TabIndex = 43
        Me.Pic_Delete.TabStop = False
        Me.Pic_Delete.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Cmd_OpenFileDirectory)
        Me.Panel1.Controls.Add(Me.Cmd_ImportFilesIntoPlaylist)
        Me.Panel1.Controls.Add(Me.Cmd_ClearRecentlyRecorded)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(660, 26)
        Me.Panel1.TabIndex = 5
        '
        'Panel_Playback_Background
        '
        Me.Panel_Playback_Background.Controls.Add(Me.Panel_Playback)
        Me.Panel_Playback_Background.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Playback_Background.Location = New System.Drawing.Point(0, 365)
        Me.Panel_Playback_Background.Name = "Panel_Playback_Background"
        Me.Panel_Playback_Background.Size = New System.Drawing.Size(660, 40)
        Me.Panel_Playback_Background.TabIndex = 45
        '
        'Panel_Playback
        '
        Me.Panel_Playback.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel_Playback.Controls.Add(Me.Cmd_Playback_Pause)
        Me.Panel_Playback.Controls.Add(Me.Cmd_Playback_Preview)
        Me.Panel_Playback.Controls.Add(Me.Lbl_Playback_TotalLen)
        Me.Panel_Playback.Controls.Add(Me.TrackBar_Playback)
        Me.Panel_Playback.Controls.Add(Me.Lbl_Playback_Position)
        Me.Panel_Playback.Controls.Add(Me.Cmd_Playback_Play)
        Me.Panel_Playback.Controls.Add(Me.Cmd_Playback_StepBack30)
        Me.Panel_Playback.Controls.Add(Me.Cmd_Playback_StepBack5)
        Me.Panel_Playback.Controls.Add(Me.Cmd_Playback_StepForw30)
        Me.Panel_Playback.Controls.Add(Me.Cmd_Playback_StepForw5)
        Me.Panel_Playback.Controls.Add(Me.Cmd_Playback_Stop)
        Me.Panel_Playback.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_Playback.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Playback.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_Playback.Name = "Panel_Playback"
        Me.Panel_Playback.Size = New System.Drawing.Size(703, 40)
        Me.Panel_Playback.TabIndex = 1
        '
        'Tab_RecordingDetails
        '
        Me.Tab_RecordingDetails.Controls.Add(Me.Recording_RecordingInfo)
        Me.Tab_RecordingDetails.Location = New System.Drawing.Point(-10000, -10000)
        Me.Tab_RecordingDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_RecordingDetails.Name = "Tab_RecordingDetails"
        Me.Tab_RecordingDetails.Size = New System.Drawing.Size(660, 405)
        '
        'Tab_FileDetails
        '
        Me.Tab_FileDetails.Controls.Add(Me.Panel_IsLoading)
        Me.Tab_FileDetails.Controls.Add(Me.Panel2)
        Me.Tab_FileDetails.Controls.Add(Me.Panel_FileDoesNotExistWarning)
        Me.Tab_FileDetails.Controls.Add(Me.Trackbar_WaveformHeight)
        Me.Tab_FileDetails.Controls.Add(Me.Panel_Editing)
        Me.Tab_FileDetails.Controls.Add(Me.Panel_EditingOptions)
        Me.Tab_FileDetails.Controls.Add(Me.Recording_FileInfo)
        Me.Tab_FileDetails.Location = New System.Drawing.Point(-10000, -10000)
        Me.Tab_FileDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_FileDetails.Name = "Tab_FileDetails"
        Me.Tab_FileDetails.Size = New System.Drawing.Size(660, 405)
        '
        'Panel_IsLoading
        '
        Me.Panel_IsLoading.Controls.Add(Me.QuasavioLabel2)
        Me.Panel_IsLoading.Location = New System.Drawing.Point(456, 24)
        Me.Panel_IsLoading.Name = "Panel_IsLoading"
        Me.Panel_IsLoading.Size = New System.Drawing.Size(121, 58)
        Me.Panel_IsLoading.TabIndex = 59
        Me.Panel_IsLoading.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Cmd_Editing_StartStop)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 370)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(660, 35)
        Me.Panel2.TabIndex = 58
        '
        'Panel_FileDoesNotExistWarning
        '
        Me.Panel_FileDoesNotExistWarning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_FileDoesNotExistWarning.Controls.Add(Me.QuasavioLabel1)
        Me.Panel_FileDoesNotExistWarning.Location = New System.Drawing.Point(37, 298)
        Me.Panel_FileDoesNotExistWarning.Name = "Panel_FileDoesNotExistWarning"
        Me.Panel_FileDoesNotExistWarning.Size = New System.Drawing.Size(399, 24)
        Me.Panel_FileDoesNotExistWarning.TabIndex = 57
        Me.Panel_FileDoesNotExistWarning.Visible = False
        '
        'Panel_Editing
        '
        Me.Panel_Editing.Controls.Add(Me.Prog_WaveFormAnalysis)
        Me.Panel_Editing.Controls.Add(Me.Pic_WaveForm)
        Me.Panel_Editing.Location = New System.Drawing.Point(456, 103)
        Me.Panel_Editing.Name = "Panel_Editing"
        Me.Panel_Editing.Size = New System.Drawing.Size(287, 176)
        Me.Panel_Editing.TabIndex = 56
        Me.Panel_Editing.Visible = False
        '
        'Prog_WaveFormAnalysis
        '
        Me.Prog_WaveFormAnalysis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Prog_WaveFormAnalysis.Location = New System.Drawing.Point(34, 124)
        Me.Prog_WaveFormAnalysis.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Prog_WaveFormAnalysis.Maximum = 200
        Me.Prog_WaveFormAnalysis.Name = "Prog_WaveFormAnalysis"
        Me.Prog_WaveFormAnalysis.Size = New System.Drawing.Size(218, 22)
        Me.Prog_WaveFormAnalysis.TabIndex = 52
        Me.Prog_WaveFormAnalysis.Text = "[Formatted]"
        Me.Prog_WaveFormAnalysis.Visible = False
        '
        'Pic_WaveForm
        '
        Me.Pic_WaveForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Pic_WaveForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pic_WaveForm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pic_WaveForm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pic_WaveForm.Location = New System.Drawing.Point(24, 20)
        Me.Pic_WaveForm.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_WaveForm.Name = "Pic_WaveForm"
        Me.Pic_WaveForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pic_WaveForm.Size = New System.Drawing.Size(241, 71)
        Me.Pic_WaveForm.TabIndex = 14
        Me.Pic_WaveForm.TabStop = False
        Me.Pic_WaveForm.Visible = False
        '
        'Panel_EditingOptions
        '
        Me.Panel_EditingOptions.Controls.Add(Me.Cmd_Editing_WaveFormFade_Normalize)
        Me.Panel_EditingOptions.Controls.Add(Me.Cmd_Editing_WaveFormFade_DelSelection)
        Me.Panel_EditingOptions.Controls.Add(Me.Cmd_Editing_WaveFormFade_Start)
        Me.Panel_EditingOptions.Controls.Add(Me.Cmd_Editing_WaveFormFade_End)
        Me.Panel_EditingOptions.Controls.Add(Me.Cmd_Editing_SaveAs)
        Me.Panel_EditingOptions.Controls.Add(Me.Cmd_Editing_Zoom1_1)
        Me.Panel_EditingOptions.Controls.Add(Me.Cmd_Editing_ZoomOut)
        Me.Panel_EditingOptions.Controls.Add(Me.Cmd_Editing_ZoomIn)
        Me.Panel_EditingOptions.Location = New System.Drawing.Point(13, 3)
        Me.Panel_EditingOptions.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_EditingOptions.Name = "Panel_EditingOptions"
        Me.Panel_EditingOptions.Size = New System.Drawing.Size(398, 35)
        Me.Panel_EditingOptions.TabIndex = 53
        Me.Panel_EditingOptions.Visible = False
        '
        'Tab_SoundLevels
        '
        Me.Tab_SoundLevels.Controls.Add(Me.QuasavioLabel3)
        Me.Tab_SoundLevels.Controls.Add(Me.VUProgress_Right)
        Me.Tab_SoundLevels.Controls.Add(Me.AuSoundEditor_Editing)
        Me.Tab_SoundLevels.Controls.Add(Me.VUProgress_Left)
        Me.Tab_SoundLevels.Controls.Add(Me.Panel_Debug_In)
        Me.Tab_SoundLevels.Controls.Add(Me.Txt_ContinuousRecording_Track)
        Me.Tab_SoundLevels.Controls.Add(Me.Panel_Debug_Out)
        Me.Tab_SoundLevels.Controls.Add(Me.AuSoundEditor_Recording)
        Me.Tab_SoundLevels.Controls.Add(Me.AuDjStudio)
        Me.Tab_SoundLevels.Controls.Add(Me.Chk_ContinuousRecording)
        Me.Tab_SoundLevels.Controls.Add(Me.Label24)
        Me.Tab_SoundLevels.Controls.Add(Me.AURecorder)
        Me.Tab_SoundLevels.Location = New System.Drawing.Point(-10000, -10000)
        Me.Tab_SoundLevels.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_SoundLevels.Name = "Tab_SoundLevels"
        Me.Tab_SoundLevels.Size = New System.Drawing.Size(660, 405)
        '
        'VUProgress_Right
        '
        Me.VUProgress_Right.Location = New System.Drawing.Point(7, 324)
        Me.VUProgress_Right.Maximum = 32767
        Me.VUProgress_Right.Name = "VUProgress_Right"
        Me.VUProgress_Right.Size = New System.Drawing.Size(625, 24)
        Me.VUProgress_Right.TabIndex = 81
        '
        'AuSoundEditor_Editing
        '
        Me.AuSoundEditor_Editing.Location = New System.Drawing.Point(504, 3)
        Me.AuSoundEditor_Editing.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.AuSoundEditor_Editing.Name = "AuSoundEditor_Editing"
        Me.AuSoundEditor_Editing.Size = New System.Drawing.Size(48, 48)
        Me.AuSoundEditor_Editing.TabIndex = 82
        '
        'VUProgress_Left
        '
        Me.VUProgress_Left.Location = New System.Drawing.Point(7, 296)
        Me.VUProgress_Left.Maximum = 32767
        Me.VUProgress_Left.Name = "VUProgress_Left"
        Me.VUProgress_Left.Size = New System.Drawing.Size(625, 24)
        Me.VUProgress_Left.TabIndex = 80
        '
        'Panel_Debug_In
        '
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_AvgDecibels_R_In)
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_AvgDecibels_L_In)
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_TotalDB_R_In)
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_TotalDB_L_In)
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_GainDB_In)
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_Gain_In)
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_DecibelsR_In)
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_DecibelsL_In)
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_InputVolumeR)
        Me.Panel_Debug_In.Controls.Add(Me.Lbl_Debug_InputVolumeL)
        Me.Panel_Debug_In.Controls.Add(Me.Label17)
        Me.Panel_Debug_In.Controls.Add(Me.Label18)
        Me.Panel_Debug_In.Controls.Add(Me.Label19)
        Me.Panel_Debug_In.Controls.Add(Me.Label20)
        Me.Panel_Debug_In.Controls.Add(Me.Label21)
        Me.Panel_Debug_In.Controls.Add(Me.Label22)
        Me.Panel_Debug_In.Controls.Add(Me.Label23)
        Me.Panel_Debug_In.Controls.Add(Me.Label25)
        Me.Panel_Debug_In.Controls.Add(Me.Label26)
        Me.Panel_Debug_In.Controls.Add(Me.Label27)
        Me.Panel_Debug_In.Controls.Add(Me.Label32)
        Me.Panel_Debug_In.Location = New System.Drawing.Point(7, 6)
        Me.Panel_Debug_In.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_Debug_In.Name = "Panel_Debug_In"
        Me.Panel_Debug_In.Size = New System.Drawing.Size(147, 284)
        Me.Panel_Debug_In.TabIndex = 37
        '
        'Txt_ContinuousRecording_Track
        '
        Appearance43.BackColor = System.Drawing.Color.White
        Me.Txt_ContinuousRecording_Track.Appearance = Appearance43
        Me.Txt_ContinuousRecording_Track.BackColor = System.Drawing.Color.White
        Me.Txt_ContinuousRecording_Track.Location = New System.Drawing.Point(447, 182)
        Me.Txt_ContinuousRecording_Track.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt_ContinuousRecording_Track.Name = "Txt_ContinuousRecording_Track"
        Me.Txt_ContinuousRecording_Track.Size = New System.Drawing.Size(22, 21)
        Me.Txt_ContinuousRecording_Track.TabIndex = 22
        Me.Txt_ContinuousRecording_Track.Text = "1"
        Me.Txt_ContinuousRecording_Track.Visible = False
        '
        'Panel_Debug_Out
        '
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_AvgDecibels_R_Out)
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_AvgDecibels_L_Out)
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_TotalDB_R_Out)
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_TotalDB_L_Out)
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_GainDB_Out)
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_Gain_Out)
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_DecibelsR_Out)
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_DecibelsL_Out)
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_OutputVolumeR)
        Me.Panel_Debug_Out.Controls.Add(Me.Lbl_Debug_OutputVolumeL)
        Me.Panel_Debug_Out.Controls.Add(Me.Label12)
        Me.Panel_Debug_Out.Controls.Add(Me.Label11)
        Me.Panel_Debug_Out.Controls.Add(Me.Label9)
        Me.Panel_Debug_Out.Controls.Add(Me.Label10)
        Me.Panel_Debug_Out.Controls.Add(Me.Label8)
        Me.Panel_Debug_Out.Controls.Add(Me.Label7)
        Me.Panel_Debug_Out.Controls.Add(Me.Label6)
        Me.Panel_Debug_Out.Controls.Add(Me.Label5)
        Me.Panel_Debug_Out.Controls.Add(Me.Label4)
        Me.Panel_Debug_Out.Controls.Add(Me.Label3)
        Me.Panel_Debug_Out.Controls.Add(Me.Label2)
        Me.Panel_Debug_Out.Location = New System.Drawing.Point(159, 6)
        Me.Panel_Debug_Out.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_Debug_Out.Name = "Panel_Debug_Out"
        Me.Panel_Debug_Out.Size = New System.Drawing.Size(147, 284)
        Me.Panel_Debug_Out.TabIndex = 16
        '
        'AuSoundEditor_Recording
        '
        Me.AuSoundEditor_Recording.Location = New System.Drawing.Point(459, 5)
        Me.AuSoundEditor_Recording.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.AuSoundEditor_Recording.Name = "AuSoundEditor_Recording"
        Me.AuSoundEditor_Recording.Size = New System.Drawing.Size(48, 48)
        Me.AuSoundEditor_Recording.TabIndex = 28
        '
        'AuDjStudio
        '
        Me.AuDjStudio.Fader = CType(resources.GetObject("AuDjStudio.Fader"), AudioDjStudio.FaderObject)
        Me.AuDjStudio.LastError = AudioDjStudio.enumErrorCodes.NOERROR
        Me.AuDjStudio.Location = New System.Drawing.Point(459, 65)
        Me.AuDjStudio.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.AuDjStudio.Name = "AuDjStudio"
        Me.AuDjStudio.Size = New System.Drawing.Size(48, 48)
        Me.AuDjStudio.TabIndex = 36
        '
        'AURecorder
        '
        Me.AURecorder.EncodeAacCustomString = Nothing
        Me.AURecorder.EncodeAacMode = AudioSoundRecorder.enumAacEncodeModes.AAC_PROFILE_LC
        Me.AURecorder.EncodeAacQuality = 0.0!
        Me.AURecorder.EncodeAacWrapInMP4 = False
        Me.AURecorder.EncodeFormatForCdRipping = AudioSoundRecorder.enumEncodingFormats.SAVE_TO_MP3
        Me.AURecorder.EncodeFormatForExporting = AudioSoundRecorder.enumEncodingFormats.SAVE_TO_MP3
        Me.AURecorder.EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.SAVE_TO_MP3
        Me.AURecorder.EncodeMp3ABR = 0
        Me.AURecorder.EncodeMp3CBR = 0
        Me.AURecorder.EncodeMp3CustomString = Nothing
        Me.AURecorder.EncodeMp3Downmix = False
        Me.AURecorder.EncodeMp3Mode = AudioSoundRecorder.enumMp3EncodeModes.MP3_ENC_MONO
        Me.AURecorder.EncodeMp3Presets = AudioSoundRecorder.enumMp3EncodePresets.BITRATE_LOW
        Me.AURecorder.EncodeOggBitrate = -1
        Me.AURecorder.EncodeOggCustomString = ""
        Me.AURecorder.EncodeOggDownmix = False
        Me.AURecorder.EncodeOggMode = AudioSoundRecorder.enumOggEncodeModes.OGG_MONOHIGH
        Me.AURecorder.EncodeOggQuality = 3.0!
        Me.AURecorder.EncodeOggResampleFreq = -1
        Me.AURecorder.EncodeWmaCBR = -1
        Me.AURecorder.EncodeWmaMode = AudioSoundRecorder.enumWmaEncodeModes.DISABLED
        Me.AURecorder.EncodeWmaVBRQuality = 100
        Me.AURecorder.Location = New System.Drawing.Point(504, 66)
        Me.AURecorder.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.AURecorder.Name = "AURecorder"
        Me.AURecorder.SilenceThreshold = CType(0, Short)
        Me.AURecorder.Size = New System.Drawing.Size(48, 48)
        Me.AURecorder.TabIndex = 0
        '
        'Pic_Advert
        '
        Me.Pic_Advert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Pic_Advert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_Advert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pic_Advert.Location = New System.Drawing.Point(318, 461)
        Me.Pic_Advert.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Advert.Name = "Pic_Advert"
        Me.Pic_Advert.Size = New System.Drawing.Size(499, 111)
        Me.Pic_Advert.TabIndex = 40
        Me.Pic_Advert.TabStop = False
        '
        'TabControl_Main
        '
        Me.TabControl_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl_Main.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.TabControl_Main.Controls.Add(Me.Tab_RecentlyRecorded)
        Me.TabControl_Main.Controls.Add(Me.Tab_FileDetails)
        Me.TabControl_Main.Controls.Add(Me.Tab_RecordingDetails)
        Me.TabControl_Main.Controls.Add(Me.Tab_SoundLevels)
        Me.TabControl_Main.Location = New System.Drawing.Point(318, 2)
        Me.TabControl_Main.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabControl_Main.Name = "TabControl_Main"
        Me.TabControl_Main.SharedControls.AddRange(New System.Windows.Forms.Control() {Me.Panel_Playback_Background})
        Me.TabControl_Main.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.TabControl_Main.Size = New System.Drawing.Size(664, 431)
        Me.TabControl_Main.TabIndex = 6
        Tab_History.AllowClosing = Infragistics.Win.DefaultableBoolean.[False]
        Tab_History.TabPage = Me.Tab_RecentlyRecorded
        Tab_History.Text = "History"
        Tab_RecordingDetails.AllowClosing = Infragistics.Win.DefaultableBoolean.[False]
        Tab_RecordingDetails.TabPage = Me.Tab_RecordingDetails
        Tab_RecordingDetails.Text = "Recording"
        Tab_RecordingDetails.Visible = False
        UltraTab2.TabPage = Me.Tab_FileDetails
        UltraTab2.Text = "File Details"
        UltraTab2.Visible = False
        Tab_SoundLevels.AllowClosing = Infragistics.Win.DefaultableBoolean.[False]
        Tab_SoundLevels.TabPage = Me.Tab_SoundLevels
        Tab_SoundLevels.Text = "Sound Levels"
        Tab_SoundLevels.Visible = False
        Me.TabControl_Main.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {Tab_History, Tab_RecordingDetails, UltraTab2, Tab_SoundLevels})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.Panel_Playback_Background)
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(660, 405)
        '
        'Pic_Debug
        '
        Me.Pic_Debug.Image = CType(resources.GetObject("Pic_Debug.Image"), System.Drawing.Image)
        Me.Pic_Debug.Location = New System.Drawing.Point(-1, 0)
        Me.Pic_Debug.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Debug.Name = "Pic_Debug"
        Me.Pic_Debug.Size = New System.Drawing.Size(15, 21)
        Me.Pic_Debug.TabIndex = 29
        Me.Pic_Debug.TabStop = False
        Me.Pic_Debug.Visible = False
        '
        'ToolTipManager
        '
        Me.ToolTipManager.AutoPopDelay = 0
        Me.ToolTipManager.ContainingControl = Me
        Me.ToolTipManager.DisplayStyle = Infragistics.Win.ToolTipDisplayStyle.Office2007
        '
        'Panel_VUMeterContainer
        '
        Me.Panel_VUMeterContainer.BackColor = System.Drawing.Color.White
        Me.Panel_VUMeterContainer.Location = New System.Drawing.Point(252, 180)
        Me.Panel_VUMeterContainer.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_VUMeterContainer.Name = "Panel_VUMeterContainer"
        Me.Panel_VUMeterContainer.Size = New System.Drawing.Size(25, 24)
        Me.Panel_VUMeterContainer.TabIndex = 67
        '
        'Pic_Updates_Normal
        '
        Me.Pic_Updates_Normal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Pic_Updates_Normal.Image = CType(resources.GetObject("Pic_Updates_Normal.Image"), System.Drawing.Image)
        Me.Pic_Updates_Normal.Location = New System.Drawing.Point(438, 482)
        Me.Pic_Updates_Normal.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Updates_Normal.Name = "Pic_Updates_Normal"
        Me.Pic_Updates_Normal.Size = New System.Drawing.Size(21, 29)
        Me.Pic_Updates_Normal.TabIndex = 74
        Me.Pic_Updates_Normal.TabStop = False
        Me.Pic_Updates_Normal.Visible = False
        '
        'Link_Updates_Clear
        '
        Me.Link_Updates_Clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Link_Updates_Clear.AutoSize = True
        Me.Link_Updates_Clear.BackColor = System.Drawing.Color.White
        Me.Link_Updates_Clear.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_Updates_Clear.Location = New System.Drawing.Point(959, 539)
        Me.Link_Updates_Clear.Name = "Link_Updates_Clear"
        Me.Link_Updates_Clear.Size = New System.Drawing.Size(23, 13)
        Me.Link_Updates_Clear.TabIndex = 75
        Me.Link_Updates_Clear.TabStop = True
        Me.Link_Updates_Clear.Text = "clear"
        Me.Link_Updates_Clear.Visible = False
        '
        'Pic_Updates_Warning
        '
        Me.Pic_Updates_Warning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Pic_Updates_Warning.Image = CType(resources.GetObject("Pic_Updates_Warning.Image"), System.Drawing.Image)
        Me.Pic_Updates_Warning.Location = New System.Drawing.Point(461, 482)
        Me.Pic_Updates_Warning.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Updates_Warning.Name = "Pic_Updates_Warning"
        Me.Pic_Updates_Warning.Size = New System.Drawing.Size(21, 29)
        Me.Pic_Updates_Warning.TabIndex = 76
        Me.Pic_Updates_Warning.TabStop = False
        Me.Pic_Updates_Warning.Visible = False
        '
        'Pic_Updates_Info
        '
        Me.Pic_Updates_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Pic_Updates_Info.Image = CType(resources.GetObject("Pic_Updates_Info.Image"), System.Drawing.Image)
        Me.Pic_Updates_Info.Location = New System.Drawing.Point(486, 482)
        Me.Pic_Updates_Info.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Updates_Info.Name = "Pic_Updates_Info"
        Me.Pic_Updates_Info.Size = New System.Drawing.Size(21, 29)
        Me.Pic_Updates_Info.TabIndex = 77
        Me.Pic_Updates_Info.TabStop = False
        Me.Pic_Updates_Info.Visible = False
        '
        'Pic_Updates_Success
        '
        Me.Pic_Updates_Success.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Pic_Updates_Success.Image = CType(resources.GetObject("Pic_Updates_Success.Image"), System.Drawing.Image)
        Me.Pic_Updates_Success.Location = New System.Drawing.Point(511, 482)
        Me.Pic_Updates_Success.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Updates_Success.Name = "Pic_Updates_Success"
        Me.Pic_Updates_Success.Size = New System.Drawing.Size(21, 29)
        Me.Pic_Updates_Success.TabIndex = 78
        Me.Pic_Updates_Success.TabStop = False
        Me.Pic_Updates_Success.Visible = False
        '
        'Panel_RecordingLength
        '
        Me.Panel_RecordingLength.BackColor = System.Drawing.Color.White
        Me.Panel_RecordingLength.Controls.Add(Me.Lbl_RecordingLength)
        Me.Panel_RecordingLength.Location = New System.Drawing.Point(252, 210)
        Me.Panel_RecordingLength.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_RecordingLength.Name = "Panel_RecordingLength"
        Me.Panel_RecordingLength.Size = New System.Drawing.Size(62, 43)
        Me.Panel_RecordingLength.TabIndex = 79
        '
        'Lbl_RecordingLength
        '
        Appearance44.TextHAlignAsString = "Center"
        Me.Lbl_RecordingLength.Appearance = Appearance44
        Me.Lbl_RecordingLength.Location = New System.Drawing.Point(2, 14)
        Me.Lbl_RecordingLength.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_RecordingLength.Name = "Lbl_RecordingLength"
        Me.Lbl_RecordingLength.Size = New System.Drawing.Size(58, 14)
        Me.Lbl_RecordingLength.TabIndex = 20
        Me.Lbl_RecordingLength.Text = "00:00:00"
        Me.Lbl_RecordingLength.TooltipsAlwaysShow = False
        Me.Lbl_RecordingLength.TooltipText = Nothing
        '
        'Cmd_PresetGain_Custom
        '
        Me.Cmd_PresetGain_Custom.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_6", True))
        Me.Cmd_PresetGain_Custom.IsSelected = False
        Me.Cmd_PresetGain_Custom.Location = New System.Drawing.Point(114, 617)
        Me.Cmd_PresetGain_Custom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_PresetGain_Custom.Name = "Cmd_PresetGain_Custom"
        Me.Cmd_PresetGain_Custom.SelectedBackgroundImage = Nothing
        Me.Cmd_PresetGain_Custom.SelectedImage = Nothing
        Me.Cmd_PresetGain_Custom.ShowFocusRect = False
        Me.Cmd_PresetGain_Custom.Size = New System.Drawing.Size(93, 22)
        Me.Cmd_PresetGain_Custom.TabIndex = 5
        Me.Cmd_PresetGain_Custom.Text = "Custom"
        Me.Cmd_PresetGain_Custom.TooltipsAlwaysShow = True
        Me.Cmd_PresetGain_Custom.TooltipText = "This pre-set will save your previous Hardware/Software gain automatically."
        Me.Cmd_PresetGain_Custom.WrapText = False
        '
        'BindingSource_Settings
        '
        Me.BindingSource_Settings.DataSource = GetType(QUASAVIO.Objects.MySettings.SavedSettings)
        '
        'Cmd_PresetGain_1
        '
        Me.Cmd_PresetGain_1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_1", True))
        Me.Cmd_PresetGain_1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_PresetGain_1.IsSelected = False
        Me.Cmd_PresetGain_1.Location = New System.Drawing.Point(17, 566)
        Me.Cmd_PresetGain_1.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmd_PresetGain_1.Name = "Cmd_PresetGain_1"
        Me.Cmd_PresetGain_1.SelectedBackgroundImage = Nothing
        Me.Cmd_PresetGain_1.SelectedImage = Nothing
        Me.Cmd_PresetGain_1.ShowFocusRect = False
        Me.Cmd_PresetGain_1.Size = New System.Drawing.Size(96, 22)
        Me.Cmd_PresetGain_1.TabIndex = 0
        Me.Cmd_PresetGain_1.Text = "Preset 1"
        Me.Cmd_PresetGain_1.TooltipsAlwaysShow = True
        Me.Cmd_PresetGain_1.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_PresetGain_1.WrapText = False
        '
        'Cmd_PresetGain_2
        '
        Me.Cmd_PresetGain_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_2", True))
        Me.Cmd_PresetGain_2.IsSelected = False
        Me.Cmd_PresetGain_2.Location = New System.Drawing.Point(114, 566)
        Me.Cmd_PresetGain_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_PresetGain_2.Name = "Cmd_PresetGain_2"
        Me.Cmd_PresetGain_2.SelectedBackgroundImage = Nothing
        Me.Cmd_PresetGain_2.SelectedImage = Nothing
        Me.Cmd_PresetGain_2.ShowFocusRect = False
        Me.Cmd_PresetGain_2.Size = New System.Drawing.Size(93, 22)
        Me.Cmd_PresetGain_2.TabIndex = 1
        Me.Cmd_PresetGain_2.Text = "Preset 2"
        Me.Cmd_PresetGain_2.TooltipsAlwaysShow = True
        Me.Cmd_PresetGain_2.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_PresetGain_2.WrapText = False
        '
        'Grid_Updates
        '
        Me.Grid_Updates.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Appearance45.BorderColor = System.Drawing.Color.DimGray
        Me.Grid_Updates.DisplayLayout.Appearance = Appearance45
        Me.Grid_Updates.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        GridBand6.ColHeadersVisible = False
        GridBand6.Expandable = False
        GridBand6.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance24.BorderColor = System.Drawing.Color.White
        GridBand6.Override.CellAppearance = Appearance24
        GridBand6.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        GridBand6.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance42.BackColor = System.Drawing.Color.White
        GridBand6.Override.SelectedRowAppearance = Appearance42
        Me.Grid_Updates.DisplayLayout.BandsSerializer.Add(GridBand6)
        Me.Grid_Updates.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Grid_Updates.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance46.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance46.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance46.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid_Updates.DisplayLayout.GroupByBox.Appearance = Appearance46
        Appearance48.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid_Updates.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance48
        Me.Grid_Updates.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance49.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance49.BackColor2 = System.Drawing.SystemColors.Control
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance49.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid_Updates.DisplayLayout.GroupByBox.PromptAppearance = Appearance49
        Me.Grid_Updates.DisplayLayout.MaxColScrollRegions = 1
        Me.Grid_Updates.DisplayLayout.MaxRowScrollRegions = 1
        Appearance15.BorderColor = System.Drawing.Color.White
        Me.Grid_Updates.DisplayLayout.Override.ActiveCellAppearance = Appearance15
        Appearance16.BorderColor = System.Drawing.Color.White
        Appearance16.BorderColor2 = System.Drawing.Color.White
        Me.Grid_Updates.DisplayLayout.Override.ActiveRowAppearance = Appearance16
        Me.Grid_Updates.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.Grid_Updates.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.Grid_Updates.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.Grid_Updates.DisplayLayout.Override.BorderStyleRowSelector = Infragistics.Win.UIElementBorderStyle.None
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Me.Grid_Updates.DisplayLayout.Override.CardAreaAppearance = Appearance17
        Appearance18.BorderColor = System.Drawing.Color.Silver
        Appearance18.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Grid_Updates.DisplayLayout.Override.CellAppearance = Appearance18
        Me.Grid_Updates.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.Grid_Updates.DisplayLayout.Override.CellMultiLine = Infragistics.Win.DefaultableBoolean.[False]
        Me.Grid_Updates.DisplayLayout.Override.CellPadding = 0
        Appearance19.BackColor = System.Drawing.SystemColors.Control
        Appearance19.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance19.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance19.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid_Updates.DisplayLayout.Override.GroupByRowAppearance = Appearance19
        Appearance40.TextHAlignAsString = "Left"
        Me.Grid_Updates.DisplayLayout.Override.HeaderAppearance = Appearance40
        Me.Grid_Updates.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.BorderColor = System.Drawing.Color.Silver
        Me.Grid_Updates.DisplayLayout.Override.RowAppearance = Appearance39
        Me.Grid_Updates.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance21.BorderColor = System.Drawing.Color.White
        Me.Grid_Updates.DisplayLayout.Override.SelectedCellAppearance = Appearance21
        Appearance14.BorderColor = System.Drawing.Color.White
        Me.Grid_Updates.DisplayLayout.Override.SelectedRowAppearance = Appearance14
        Appearance29.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Grid_Updates.DisplayLayout.Override.TemplateAddRowAppearance = Appearance29
        Me.Grid_Updates.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Grid_Updates.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Grid_Updates.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.Grid_Updates.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid_Updates.Location = New System.Drawing.Point(318, 576)
        Me.Grid_Updates.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Grid_Updates.Name = "Grid_Updates"
        Me.Grid_Updates.Size = New System.Drawing.Size(521, 75)
        Me.Grid_Updates.StyleSetName = "BlankGrid"
        Me.Grid_Updates.SyncWithCurrencyManager = False
        Me.Grid_Updates.TabIndex = 73
        Me.Grid_Updates.TooltipsAlwaysShow = False
        Me.Grid_Updates.TooltipText = Nothing
        Me.Grid_Updates.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Cmd_PresetGain_3
        '
        Me.Cmd_PresetGain_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_3", True))
        Me.Cmd_PresetGain_3.IsSelected = False
        Me.Cmd_PresetGain_3.Location = New System.Drawing.Point(17, 592)
        Me.Cmd_PresetGain_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_PresetGain_3.Name = "Cmd_PresetGain_3"
        Me.Cmd_PresetGain_3.SelectedBackgroundImage = Nothing
        Me.Cmd_PresetGain_3.SelectedImage = Nothing
        Me.Cmd_PresetGain_3.ShowFocusRect = False
        Me.Cmd_PresetGain_3.Size = New System.Drawing.Size(96, 22)
        Me.Cmd_PresetGain_3.TabIndex = 2
        Me.Cmd_PresetGain_3.Text = "Preset 3"
        Me.Cmd_PresetGain_3.TooltipsAlwaysShow = True
        Me.Cmd_PresetGain_3.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_PresetGain_3.WrapText = False
        '
        'Cmd_StopRecordingImmediately
        '
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.TextVAlignAsString = "Middle"
        Me.Cmd_StopRecordingImmediately.Appearance = Appearance1
        Me.Cmd_StopRecordingImmediately.IsSelected = False
        Me.Cmd_StopRecordingImmediately.Location = New System.Drawing.Point(128, 57)
        Me.Cmd_StopRecordingImmediately.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_StopRecordingImmediately.Name = "Cmd_StopRecordingImmediately"
        Me.Cmd_StopRecordingImmediately.SelectedBackgroundImage = Nothing
        Me.Cmd_StopRecordingImmediately.SelectedImage = Nothing
        Me.Cmd_StopRecordingImmediately.ShowFocusRect = False
        Me.Cmd_StopRecordingImmediately.Size = New System.Drawing.Size(26, 31)
        Me.Cmd_StopRecordingImmediately.TabIndex = 72
        Me.Cmd_StopRecordingImmediately.TooltipsAlwaysShow = False
        Me.Cmd_StopRecordingImmediately.TooltipText = "Stop Recording and save the file"
        '
        'Cmd_PresetGain_5
        '
        Me.Cmd_PresetGain_5.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_5", True))
        Me.Cmd_PresetGain_5.IsSelected = False
        Me.Cmd_PresetGain_5.Location = New System.Drawing.Point(17, 617)
        Me.Cmd_PresetGain_5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_PresetGain_5.Name = "Cmd_PresetGain_5"
        Me.Cmd_PresetGain_5.SelectedBackgroundImage = Nothing
        Me.Cmd_PresetGain_5.SelectedImage = Nothing
        Me.Cmd_PresetGain_5.ShowFocusRect = False
        Me.Cmd_PresetGain_5.Size = New System.Drawing.Size(96, 22)
        Me.Cmd_PresetGain_5.TabIndex = 4
        Me.Cmd_PresetGain_5.Text = "Preset 5"
        Me.Cmd_PresetGain_5.TooltipsAlwaysShow = True
        Me.Cmd_PresetGain_5.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_PresetGain_5.WrapText = False
        '
        'Lbl_ClipCountOUT
        '
        Appearance50.TextHAlignAsString = "Center"
        Me.Lbl_ClipCountOUT.Appearance = Appearance50
        Me.Lbl_ClipCountOUT.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ClipCountOUT.Location = New System.Drawing.Point(207, 510)
        Me.Lbl_ClipCountOUT.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_ClipCountOUT.Name = "Lbl_ClipCountOUT"
        Me.Lbl_ClipCountOUT.Size = New System.Drawing.Size(18, 12)
        Me.Lbl_ClipCountOUT.TabIndex = 71
        Me.Lbl_ClipCountOUT.Text = "Clip"
        Me.Lbl_ClipCountOUT.TooltipsAlwaysShow = False
        Me.Lbl_ClipCountOUT.TooltipText = Nothing
        '
        'Cmd_PresetGain_4
        '
        Me.Cmd_PresetGain_4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Formatted_4", True))
        Me.Cmd_PresetGain_4.IsSelected = False
        Me.Cmd_PresetGain_4.Location = New System.Drawing.Point(114, 592)
        Me.Cmd_PresetGain_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_PresetGain_4.Name = "Cmd_PresetGain_4"
        Me.Cmd_PresetGain_4.SelectedBackgroundImage = Nothing
        Me.Cmd_PresetGain_4.SelectedImage = Nothing
        Me.Cmd_PresetGain_4.ShowFocusRect = False
        Me.Cmd_PresetGain_4.Size = New System.Drawing.Size(93, 22)
        Me.Cmd_PresetGain_4.TabIndex = 3
        Me.Cmd_PresetGain_4.Text = "Preset 4"
        Me.Cmd_PresetGain_4.TooltipsAlwaysShow = True
        Me.Cmd_PresetGain_4.TooltipText = "Allows you to quickly Preset your Hardware/Software Gain values."
        Me.Cmd_PresetGain_4.WrapText = False
        '
        'Cmd_StopRecordingFadeOut
        '
        Appearance41.TextVAlignAsString = "Middle"
        Me.Cmd_StopRecordingFadeOut.Appearance = Appearance41
        Me.Cmd_StopRecordingFadeOut.IsSelected = False
        Me.Cmd_StopRecordingFadeOut.Location = New System.Drawing.Point(158, 57)
        Me.Cmd_StopRecordingFadeOut.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_StopRecordingFadeOut.Name = "Cmd_StopRecordingFadeOut"
        Me.Cmd_StopRecordingFadeOut.SelectedBackgroundImage = Nothing
        Me.Cmd_StopRecordingFadeOut.SelectedImage = Nothing
        Me.Cmd_StopRecordingFadeOut.ShowFocusRect = False
        Me.Cmd_StopRecordingFadeOut.Size = New System.Drawing.Size(91, 31)
        Me.Cmd_StopRecordingFadeOut.TabIndex = 3
        Me.Cmd_StopRecordingFadeOut.Text = "10s Fade Out"
        Me.Cmd_StopRecordingFadeOut.TooltipsAlwaysShow = False
        Me.Cmd_StopRecordingFadeOut.TooltipText = "When the recording finishes a fade-Out effect will be added. #See your settings f" & _
            "or more details"
        '
        'Lbl_ClipCountIN
        '
        Appearance51.TextHAlignAsString = "Center"
        Me.Lbl_ClipCountIN.Appearance = Appearance51
        Me.Lbl_ClipCountIN.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ClipCountIN.Location = New System.Drawing.Point(169, 510)
        Me.Lbl_ClipCountIN.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_ClipCountIN.Name = "Lbl_ClipCountIN"
        Me.Lbl_ClipCountIN.Size = New System.Drawing.Size(18, 12)
        Me.Lbl_ClipCountIN.TabIndex = 70
        Me.Lbl_ClipCountIN.Text = "Clip"
        Me.Lbl_ClipCountIN.TooltipsAlwaysShow = False
        Me.Lbl_ClipCountIN.TooltipText = Nothing
        '
        'Cmd_StartRecording
        '
        Appearance3.TextVAlignAsString = "Middle"
        Me.Cmd_StartRecording.Appearance = Appearance3
        Me.Cmd_StartRecording.IsSelected = False
        Me.Cmd_StartRecording.Location = New System.Drawing.Point(38, 23)
        Me.Cmd_StartRecording.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_StartRecording.Name = "Cmd_StartRecording"
        Me.Cmd_StartRecording.SelectedBackgroundImage = Nothing
        Me.Cmd_StartRecording.SelectedImage = Nothing
        Me.Cmd_StartRecording.ShowFocusRect = False
        Me.Cmd_StartRecording.Size = New System.Drawing.Size(116, 31)
        Me.Cmd_StartRecording.TabIndex = 1
        Me.Cmd_StartRecording.Text = "Start Recording"
        Me.Cmd_StartRecording.TooltipsAlwaysShow = False
        Me.Cmd_StartRecording.TooltipText = Nothing
        '
        'Pic_Track_ChannelVol_Down
        '
        Me.Pic_Track_ChannelVol_Down.FlashImgShowing = False
        Me.Pic_Track_ChannelVol_Down.Image = CType(resources.GetObject("Pic_Track_ChannelVol_Down.Image"), System.Drawing.Image)
        Me.Pic_Track_ChannelVol_Down.ImageDisabled = Nothing
        Me.Pic_Track_ChannelVol_Down.ImageFlash = Nothing
        Me.Pic_Track_ChannelVol_Down.ImageMouseDown = Nothing
        Me.Pic_Track_ChannelVol_Down.ImageOver = Nothing
        Me.Pic_Track_ChannelVol_Down.Location = New System.Drawing.Point(166, 465)
        Me.Pic_Track_ChannelVol_Down.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Track_ChannelVol_Down.Name = "Pic_Track_ChannelVol_Down"
        Me.Pic_Track_ChannelVol_Down.Size = New System.Drawing.Size(24, 24)
        Me.Pic_Track_ChannelVol_Down.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_Track_ChannelVol_Down.TabIndex = 68
        Me.Pic_Track_ChannelVol_Down.TabStop = False
        '
        'Cmd_StopRecording
        '
        Appearance35.Image = CType(resources.GetObject("Appearance35.Image"), Object)
        Appearance35.TextVAlignAsString = "Middle"
        Me.Cmd_StopRecording.Appearance = Appearance35
        Me.Cmd_StopRecording.IsSelected = False
        Me.Cmd_StopRecording.Location = New System.Drawing.Point(14, 57)
        Me.Cmd_StopRecording.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_StopRecording.Name = "Cmd_StopRecording"
        Me.Cmd_StopRecording.SelectedBackgroundImage = Nothing
        Me.Cmd_StopRecording.SelectedImage = Nothing
        Me.Cmd_StopRecording.ShowFocusRect = False
        Me.Cmd_StopRecording.Size = New System.Drawing.Size(112, 31)
        Me.Cmd_StopRecording.TabIndex = 2
        Me.Cmd_StopRecording.Text = "Stop && Fade Out"
        Me.Cmd_StopRecording.TooltipsAlwaysShow = False
        Me.Cmd_StopRecording.TooltipText = "Stop Recording and save the file"
        '
        'Pic_Track_AutoGainDB_Down
        '
        Me.Pic_Track_AutoGainDB_Down.FlashImgShowing = False
        Me.Pic_Track_AutoGainDB_Down.Image = CType(resources.GetObject("Pic_Track_AutoGainDB_Down.Image"), System.Drawing.Image)
        Me.Pic_Track_AutoGainDB_Down.ImageDisabled = Nothing
        Me.Pic_Track_AutoGainDB_Down.ImageFlash = Nothing
        Me.Pic_Track_AutoGainDB_Down.ImageMouseDown = Nothing
        Me.Pic_Track_AutoGainDB_Down.ImageOver = Nothing
        Me.Pic_Track_AutoGainDB_Down.Location = New System.Drawing.Point(207, 465)
        Me.Pic_Track_AutoGainDB_Down.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Track_AutoGainDB_Down.Name = "Pic_Track_AutoGainDB_Down"
        Me.Pic_Track_AutoGainDB_Down.Size = New System.Drawing.Size(24, 24)
        Me.Pic_Track_AutoGainDB_Down.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_Track_AutoGainDB_Down.TabIndex = 69
        Me.Pic_Track_AutoGainDB_Down.TabStop = False
        '
        'Cmd_StartRecordingFadeIn
        '
        Appearance23.TextVAlignAsString = "Middle"
        Me.Cmd_StartRecordingFadeIn.Appearance = Appearance23
        Me.Cmd_StartRecordingFadeIn.IsSelected = False
        Me.Cmd_StartRecordingFadeIn.Location = New System.Drawing.Point(14, 23)
        Me.Cmd_StartRecordingFadeIn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_StartRecordingFadeIn.Name = "Cmd_StartRecordingFadeIn"
        Me.Cmd_StartRecordingFadeIn.SelectedBackgroundImage = Nothing
        Me.Cmd_StartRecordingFadeIn.SelectedImage = Nothing
        Me.Cmd_StartRecordingFadeIn.ShowFocusRect = False
        Me.Cmd_StartRecordingFadeIn.Size = New System.Drawing.Size(22, 31)
        Me.Cmd_StartRecordingFadeIn.TabIndex = 0
        Me.Cmd_StartRecordingFadeIn.Text = "Fade In"
        Me.Cmd_StartRecordingFadeIn.TooltipsAlwaysShow = False
        Me.Cmd_StartRecordingFadeIn.TooltipText = "When the recording finishes a fade-In effect will be added. #See your settings fo" & _
            "r more details"
        '
        'Pic_Track_ChannelVol_Up
        '
        Me.Pic_Track_ChannelVol_Up.FlashImgShowing = False
        Me.Pic_Track_ChannelVol_Up.Image = CType(resources.GetObject("Pic_Track_ChannelVol_Up.Image"), System.Drawing.Image)
        Me.Pic_Track_ChannelVol_Up.ImageDisabled = Nothing
        Me.Pic_Track_ChannelVol_Up.ImageFlash = Nothing
        Me.Pic_Track_ChannelVol_Up.ImageMouseDown = Nothing
        Me.Pic_Track_ChannelVol_Up.ImageOver = Nothing
        Me.Pic_Track_ChannelVol_Up.Location = New System.Drawing.Point(166, 97)
        Me.Pic_Track_ChannelVol_Up.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Track_ChannelVol_Up.Name = "Pic_Track_ChannelVol_Up"
        Me.Pic_Track_ChannelVol_Up.Size = New System.Drawing.Size(24, 24)
        Me.Pic_Track_ChannelVol_Up.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_Track_ChannelVol_Up.TabIndex = 67
        Me.Pic_Track_ChannelVol_Up.TabStop = False
        '
        'Pic_Track_AutoGainDB_Up
        '
        Me.Pic_Track_AutoGainDB_Up.FlashImgShowing = False
        Me.Pic_Track_AutoGainDB_Up.Image = CType(resources.GetObject("Pic_Track_AutoGainDB_Up.Image"), System.Drawing.Image)
        Me.Pic_Track_AutoGainDB_Up.ImageDisabled = Nothing
        Me.Pic_Track_AutoGainDB_Up.ImageFlash = Nothing
        Me.Pic_Track_AutoGainDB_Up.ImageMouseDown = Nothing
        Me.Pic_Track_AutoGainDB_Up.ImageOver = Nothing
        Me.Pic_Track_AutoGainDB_Up.Location = New System.Drawing.Point(207, 97)
        Me.Pic_Track_AutoGainDB_Up.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Track_AutoGainDB_Up.Name = "Pic_Track_AutoGainDB_Up"
        Me.Pic_Track_AutoGainDB_Up.Size = New System.Drawing.Size(24, 24)
        Me.Pic_Track_AutoGainDB_Up.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_Track_AutoGainDB_Up.TabIndex = 68
        Me.Pic_Track_AutoGainDB_Up.TabStop = False
        '
        'Track_HardwareGain
        '
        Me.Track_HardwareGain.BackColor = System.Drawing.Color.Transparent
        Me.Track_HardwareGain.BackColorInternal = System.Drawing.Color.Transparent
        Me.Track_HardwareGain.Enabled = False
        Me.Track_HardwareGain.ImageDisabled = Nothing
        Me.Track_HardwareGain.Location = New System.Drawing.Point(166, 117)
        Me.Track_HardwareGain.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Track_HardwareGain.MaxValue = 100
        Me.Track_HardwareGain.Name = "Track_HardwareGain"
        Me.Track_HardwareGain.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Track_HardwareGain.Size = New System.Drawing.Size(28, 355)
        Me.Track_HardwareGain.TabIndex = 0
        Me.Track_HardwareGain.TrackThickness = 2
        '
        'Track_SoftwareGain
        '
        Me.Track_SoftwareGain.BackColor = System.Drawing.Color.Transparent
        Me.Track_SoftwareGain.BackColorInternal = System.Drawing.Color.Transparent
        Me.Track_SoftwareGain.ImageDisabled = Nothing
        Me.Track_SoftwareGain.Location = New System.Drawing.Point(207, 117)
        Me.Track_SoftwareGain.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Track_SoftwareGain.MaxValue = 200
        Me.Track_SoftwareGain.Name = "Track_SoftwareGain"
        Me.Track_SoftwareGain.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Track_SoftwareGain.Size = New System.Drawing.Size(28, 355)
        Me.Track_SoftwareGain.TabIndex = 0
        Me.Track_SoftwareGain.TrackThickness = 2
        '
        'Lbl_AutoGain_Value
        '
        Appearance25.TextHAlignAsString = "Center"
        Me.Lbl_AutoGain_Value.Appearance = Appearance25
        Me.Lbl_AutoGain_Value.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_AutoGain_Value.Location = New System.Drawing.Point(198, 495)
        Me.Lbl_AutoGain_Value.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_AutoGain_Value.Name = "Lbl_AutoGain_Value"
        Me.Lbl_AutoGain_Value.Size = New System.Drawing.Size(38, 12)
        Me.Lbl_AutoGain_Value.TabIndex = 14
        Me.Lbl_AutoGain_Value.Text = "+0.0 DB"
        Me.Lbl_AutoGain_Value.TooltipsAlwaysShow = False
        Me.Lbl_AutoGain_Value.TooltipText = Nothing
        '
        'Lbl_ChannelVol_Value
        '
        Appearance38.TextHAlignAsString = "Center"
        Me.Lbl_ChannelVol_Value.Appearance = Appearance38
        Me.Lbl_ChannelVol_Value.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ChannelVol_Value.Location = New System.Drawing.Point(169, 495)
        Me.Lbl_ChannelVol_Value.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_ChannelVol_Value.Name = "Lbl_ChannelVol_Value"
        Me.Lbl_ChannelVol_Value.Size = New System.Drawing.Size(18, 12)
        Me.Lbl_ChannelVol_Value.TabIndex = 32
        Me.Lbl_ChannelVol_Value.Text = "Inf."
        Me.Lbl_ChannelVol_Value.TooltipsAlwaysShow = False
        Me.Lbl_ChannelVol_Value.TooltipText = Nothing
        '
        'HTFRVUMeterSkinOUT
        '
        Me.HTFRVUMeterSkinOUT.BackColor = System.Drawing.Color.Transparent
        Me.HTFRVUMeterSkinOUT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HTFRVUMeterSkinOUT.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HTFRVUMeterSkinOUT.IsRecording = False
        Me.HTFRVUMeterSkinOUT.IsSilenceDetectionActive = False
        Me.HTFRVUMeterSkinOUT.Location = New System.Drawing.Point(79, 97)
        Me.HTFRVUMeterSkinOUT.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.HTFRVUMeterSkinOUT.Name = "HTFRVUMeterSkinOUT"
        Me.HTFRVUMeterSkinOUT.SilenceDetectionDirection = QUASAVIO.Objects.UserControls.HTFRVUMeterSkinnable.eSilenceDetectionDirection.SilenceAtEnd
        Me.HTFRVUMeterSkinOUT.Size = New System.Drawing.Size(74, 390)
        Me.HTFRVUMeterSkinOUT.TabIndex = 65
        '
        'HTFRVUMeterSkinIN
        '
        Me.HTFRVUMeterSkinIN.BackColor = System.Drawing.Color.Transparent
        Me.HTFRVUMeterSkinIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HTFRVUMeterSkinIN.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HTFRVUMeterSkinIN.IsRecording = False
        Me.HTFRVUMeterSkinIN.IsSilenceDetectionActive = False
        Me.HTFRVUMeterSkinIN.Location = New System.Drawing.Point(17, 97)
        Me.HTFRVUMeterSkinIN.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.HTFRVUMeterSkinIN.Name = "HTFRVUMeterSkinIN"
        Me.HTFRVUMeterSkinIN.SilenceDetectionDirection = QUASAVIO.Objects.UserControls.HTFRVUMeterSkinnable.eSilenceDetectionDirection.SilenceAtStart
        Me.HTFRVUMeterSkinIN.Size = New System.Drawing.Size(54, 390)
        Me.HTFRVUMeterSkinIN.TabIndex = 55
        '
        'Cmd_ViewSettings
        '
        Me.Cmd_ViewSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_ViewSettings.IsSelected = False
        Me.Cmd_ViewSettings.Location = New System.Drawing.Point(846, 634)
        Me.Cmd_ViewSettings.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_ViewSettings.Name = "Cmd_ViewSettings"
        Me.Cmd_ViewSettings.SelectedBackgroundImage = Nothing
        Me.Cmd_ViewSettings.SelectedImage = Nothing
        Me.Cmd_ViewSettings.ShowFocusRect = False
        Me.Cmd_ViewSettings.Size = New System.Drawing.Size(136, 27)
        Me.Cmd_ViewSettings.TabIndex = 17
        Me.Cmd_ViewSettings.Text = "Settings"
        Me.Cmd_ViewSettings.TooltipsAlwaysShow = False
        Me.Cmd_ViewSettings.TooltipText = "View the application settings - These are saved between sessions."
        '
        'Cmd_Playback_Pause
        '
        Appearance56.Image = CType(resources.GetObject("Appearance56.Image"), Object)
        Appearance56.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.Cmd_Playback_Pause.Appearance = Appearance56
        Me.Cmd_Playback_Pause.Enabled = False
        Me.Cmd_Playback_Pause.IsSelected = False
        Me.Cmd_Playback_Pause.Location = New System.Drawing.Point(13, 3)
        Me.Cmd_Playback_Pause.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Playback_Pause.Name = "Cmd_Playback_Pause"
        Me.Cmd_Playback_Pause.SelectedBackgroundImage = Nothing
        Me.Cmd_Playback_Pause.SelectedImage = Nothing
        Me.Cmd_Playback_Pause.ShowFocusRect = False
        Me.Cmd_Playback_Pause.Size = New System.Drawing.Size(30, 25)
        Me.Cmd_Playback_Pause.TabIndex = 46
        Me.Cmd_Playback_Pause.TooltipsAlwaysShow = False
        Me.Cmd_Playback_Pause.TooltipText = "Pause the currently loaded file"
        Me.Cmd_Playback_Pause.Visible = False
        '
        'Cmd_Playback_Preview
        '
        Appearance52.Image = CType(resources.GetObject("Appearance29.Image"), Object)
        Appearance52.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.Cmd_Playback_Preview.Appearance = Appearance52
        Me.Cmd_Playback_Preview.Enabled = False
        Me.Cmd_Playback_Preview.IsSelected = False
        Me.Cmd_Playback_Preview.Location = New System.Drawing.Point(283, 2)
        Me.Cmd_Playback_Preview.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Playback_Preview.Name = "Cmd_Playback_Preview"
        Me.Cmd_Playback_Preview.SelectedBackgroundImage = CType(resources.GetObject("Cmd_Playback_Preview.SelectedBackgroundImage"), System.Drawing.Image)
        Me.Cmd_Playback_Preview.SelectedImage = Nothing
        Me.Cmd_Playback_Preview.ShowFocusRect = False
        Me.Cmd_Playback_Preview.Size = New System.Drawing.Size(30, 25)
        Me.Cmd_Playback_Preview.TabIndex = 45
        Me.Cmd_Playback_Preview.TooltipsAlwaysShow = False
        Me.Cmd_Playback_Preview.TooltipText = "Allows you to quickly check the first and last portions of the recording"
        '
        'Lbl_Playback_TotalLen
        '
        Me.Lbl_Playback_TotalLen.AutoSize = True
        Me.Lbl_Playback_TotalLen.Location = New System.Drawing.Point(344, 14)
        Me.Lbl_Playback_TotalLen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Playback_TotalLen.Name = "Lbl_Playback_TotalLen"
        Me.Lbl_Playback_TotalLen.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Playback_TotalLen.TabIndex = 44
        Me.Lbl_Playback_TotalLen.Text = "00:00:00"
        Me.Lbl_Playback_TotalLen.TooltipsAlwaysShow = False
        Me.Lbl_Playback_TotalLen.TooltipText = "Click to move between 'Total length' and 'Time Remaining'"
        '
        'TrackBar_Playback
        '
        Me.TrackBar_Playback.BackColor = System.Drawing.Color.Transparent
        Me.TrackBar_Playback.BackColorInternal = System.Drawing.Color.Transparent
        Me.TrackBar_Playback.Enabled = False
        Me.TrackBar_Playback.ImageDisabled = Nothing
        Me.TrackBar_Playback.Location = New System.Drawing.Point(390, 1)
        Me.TrackBar_Playback.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TrackBar_Playback.MaxValue = 100
        Me.TrackBar_Playback.Name = "TrackBar_Playback"
        Me.TrackBar_Playback.Padding = New System.Drawing.Size(0, 2)
        Me.TrackBar_Playback.Size = New System.Drawing.Size(246, 31)
        Me.TrackBar_Playback.TabIndex = 6
        Me.TrackBar_Playback.TickmarkSettingsMajor.Frequency = 50
        Me.TrackBar_Playback.TickmarkSettingsMajor.Location = Infragistics.Win.UltraWinEditors.TickmarkLocation.BelowTrack
        Me.TrackBar_Playback.TickmarkSettingsMajor.Visible = Infragistics.Win.DefaultableBoolean.[True]
        Me.TrackBar_Playback.TickmarkSettingsMinor.Frequency = 5
        Me.TrackBar_Playback.TickmarkSettingsMinor.Visible = Infragistics.Win.DefaultableBoolean.[True]
        Me.TrackBar_Playback.TrackClickAction = Infragistics.Win.UltraWinEditors.TrackClickAction.SetValue
        Me.TrackBar_Playback.TrackThickness = 2
        Me.TrackBar_Playback.ViewStyle = Infragistics.Win.UltraWinEditors.TrackBarViewStyle.Office2007
        '
        'Lbl_Playback_Position
        '
        Me.Lbl_Playback_Position.AutoSize = True
        Me.Lbl_Playback_Position.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Playback_Position.Location = New System.Drawing.Point(344, 2)
        Me.Lbl_Playback_Position.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Playback_Position.Name = "Lbl_Playback_Position"
        Me.Lbl_Playback_Position.Size = New System.Drawing.Size(41, 14)
        Me.Lbl_Playback_Position.TabIndex = 43
        Me.Lbl_Playback_Position.Text = "00:00:00"
        Me.Lbl_Playback_Position.TooltipsAlwaysShow = False
        Me.Lbl_Playback_Position.TooltipText = "The Playback Position of the current song"
        '
        'Cmd_Playback_Play
        '
        Appearance53.Image = CType(resources.GetObject("Appearance72.Image"), Object)
        Appearance53.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.Cmd_Playback_Play.Appearance = Appearance53
        Me.Cmd_Playback_Play.Enabled = False
        Me.Cmd_Playback_Play.IsSelected = False
        Me.Cmd_Playback_Play.Location = New System.Drawing.Point(133, 2)
        Me.Cmd_Playback_Play.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Playback_Play.Name = "Cmd_Playback_Play"
        Me.Cmd_Playback_Play.SelectedBackgroundImage = Nothing
        Me.Cmd_Playback_Play.SelectedImage = Nothing
        Me.Cmd_Playback_Play.ShowFocusRect = False
        Me.Cmd_Playback_Play.Size = New System.Drawing.Size(30, 25)
        Me.Cmd_Playback_Play.TabIndex = 2
        Me.Cmd_Playback_Play.TooltipsAlwaysShow = False
        Me.Cmd_Playback_Play.TooltipText = "Play/Pause the currently loaded file"
        '
        'Cmd_Playback_StepBack30
        '
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.Cmd_Playback_StepBack30.Appearance = Appearance2
        Me.Cmd_Playback_StepBack30.Enabled = False
        Me.Cmd_Playback_StepBack30.IsSelected = False
        Me.Cmd_Playback_StepBack30.Location = New System.Drawing.Point(63, 2)
        Me.Cmd_Playback_StepBack30.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Playback_StepBack30.Name = "Cmd_Playback_StepBack30"
        Me.Cmd_Playback_StepBack30.SelectedBackgroundImage = Nothing
        Me.Cmd_Playback_StepBack30.SelectedImage = Nothing
        Me.Cmd_Playback_StepBack30.ShowFocusRect = False
        Me.Cmd_Playback_StepBack30.Size = New System.Drawing.Size(30, 25)
        Me.Cmd_Playback_StepBack30.TabIndex = 0
        Me.Cmd_Playback_StepBack30.TooltipsAlwaysShow = True
        Me.Cmd_Playback_StepBack30.TooltipText = "[Auto Generated]"
        '
        'Cmd_Playback_StepBack5
        '
        Appearance26.Image = CType(resources.GetObject("Appearance33.Image"), Object)
        Appearance26.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.Cmd_Playback_StepBack5.Appearance = Appearance26
        Me.Cmd_Playback_StepBack5.Enabled = False
        Me.Cmd_Playback_StepBack5.IsSelected = False
        Me.Cmd_Playback_StepBack5.Location = New System.Drawing.Point(98, 2)
        Me.Cmd_Playback_StepBack5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Playback_StepBack5.Name = "Cmd_Playback_StepBack5"
        Me.Cmd_Playback_StepBack5.SelectedBackgroundImage = Nothing
        Me.Cmd_Playback_StepBack5.SelectedImage = Nothing
        Me.Cmd_Playback_StepBack5.ShowFocusRect = False
        Me.Cmd_Playback_StepBack5.Size = New System.Drawing.Size(30, 25)
        Me.Cmd_Playback_StepBack5.TabIndex = 1
        Me.Cmd_Playback_StepBack5.TooltipsAlwaysShow = True
        Me.Cmd_Playback_StepBack5.TooltipText = "[Auto Generated]"
        '
        'Cmd_Playback_StepForw30
        '
        Appearance13.Image = CType(resources.GetObject("Appearance32.Image"), Object)
        Appearance13.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.Cmd_Playback_StepForw30.Appearance = Appearance13
        Me.Cmd_Playback_StepForw30.Enabled = False
        Me.Cmd_Playback_StepForw30.IsSelected = False
        Me.Cmd_Playback_StepForw30.Location = New System.Drawing.Point(238, 2)
        Me.Cmd_Playback_StepForw30.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Playback_StepForw30.Name = "Cmd_Playback_StepForw30"
        Me.Cmd_Playback_StepForw30.SelectedBackgroundImage = Nothing
        Me.Cmd_Playback_StepForw30.SelectedImage = Nothing
        Me.Cmd_Playback_StepForw30.ShowFocusRect = False
        Me.Cmd_Playback_StepForw30.Size = New System.Drawing.Size(30, 25)
        Me.Cmd_Playback_StepForw30.TabIndex = 5
        Me.Cmd_Playback_StepForw30.TooltipsAlwaysShow = True
        Me.Cmd_Playback_StepForw30.TooltipText = "[Auto Generated]"
        '
        'Cmd_Playback_StepForw5
        '
        Appearance37.Image = CType(resources.GetObject("Appearance31.Image"), Object)
        Appearance37.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.Cmd_Playback_StepForw5.Appearance = Appearance37
        Me.Cmd_Playback_StepForw5.Enabled = False
        Me.Cmd_Playback_StepForw5.IsSelected = False
        Me.Cmd_Playback_StepForw5.Location = New System.Drawing.Point(203, 2)
        Me.Cmd_Playback_StepForw5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Playback_StepForw5.Name = "Cmd_Playback_StepForw5"
        Me.Cmd_Playback_StepForw5.SelectedBackgroundImage = Nothing
        Me.Cmd_Playback_StepForw5.SelectedImage = Nothing
        Me.Cmd_Playback_StepForw5.ShowFocusRect = False
        Me.Cmd_Playback_StepForw5.Size = New System.Drawing.Size(30, 25)
        Me.Cmd_Playback_StepForw5.TabIndex = 4
        Me.Cmd_Playback_StepForw5.TooltipsAlwaysShow = True
        Me.Cmd_Playback_StepForw5.TooltipText = "[Auto Generated]"
        '
        'Cmd_Playback_Stop
        '
        Appearance54.Image = CType(resources.GetObject("Appearance30.Image"), Object)
        Appearance54.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.Cmd_Playback_Stop.Appearance = Appearance54
        Me.Cmd_Playback_Stop.Enabled = False
        Me.Cmd_Playback_Stop.IsSelected = False
        Me.Cmd_Playback_Stop.Location = New System.Drawing.Point(168, 2)
        Me.Cmd_Playback_Stop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Playback_Stop.Name = "Cmd_Playback_Stop"
        Me.Cmd_Playback_Stop.SelectedBackgroundImage = Nothing
        Me.Cmd_Playback_Stop.SelectedImage = Nothing
        Me.Cmd_Playback_Stop.ShowFocusRect = False
        Me.Cmd_Playback_Stop.Size = New System.Drawing.Size(30, 25)
        Me.Cmd_Playback_Stop.TabIndex = 3
        Me.Cmd_Playback_Stop.TooltipsAlwaysShow = False
        Me.Cmd_Playback_Stop.TooltipText = "Stop Playback"
        '
        'Grid_RecentlyRecorded
        '
        Me.Grid_RecentlyRecorded.AllowDrop = True
        Appearance62.BackColor = System.Drawing.SystemColors.Window
        Appearance62.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Grid_RecentlyRecorded.DisplayLayout.Appearance = Appearance62
        Me.Grid_RecentlyRecorded.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Grid_RecentlyRecorded.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance63.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance63.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance63.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance63.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid_RecentlyRecorded.DisplayLayout.GroupByBox.Appearance = Appearance63
        Appearance64.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid_RecentlyRecorded.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance64
        Me.Grid_RecentlyRecorded.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance55.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance55.BackColor2 = System.Drawing.SystemColors.Control
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance55.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid_RecentlyRecorded.DisplayLayout.GroupByBox.PromptAppearance = Appearance55
        Me.Grid_RecentlyRecorded.DisplayLayout.MaxColScrollRegions = 1
        Me.Grid_RecentlyRecorded.DisplayLayout.MaxRowScrollRegions = 1
        Appearance28.BackColor = System.Drawing.SystemColors.Window
        Appearance28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.ActiveCellAppearance = Appearance28
        Appearance57.BackColor = System.Drawing.SystemColors.Highlight
        Appearance57.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.ActiveRowAppearance = Appearance57
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance58.BackColor = System.Drawing.SystemColors.Window
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.CardAreaAppearance = Appearance58
        Appearance59.BorderColor = System.Drawing.Color.Silver
        Appearance59.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.CellAppearance = Appearance59
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.CellPadding = 0
        Appearance32.BackColor = System.Drawing.SystemColors.Control
        Appearance32.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance32.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance32.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.GroupByRowAppearance = Appearance32
        Appearance47.TextHAlignAsString = "Left"
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.HeaderAppearance = Appearance47
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance60.BackColor = System.Drawing.SystemColors.Window
        Appearance60.BorderColor = System.Drawing.Color.Silver
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.RowAppearance = Appearance60
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance61.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Grid_RecentlyRecorded.DisplayLayout.Override.TemplateAddRowAppearance = Appearance61
        Me.Grid_RecentlyRecorded.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Grid_RecentlyRecorded.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Grid_RecentlyRecorded.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_RecentlyRecorded.Location = New System.Drawing.Point(0, 26)
        Me.Grid_RecentlyRecorded.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Grid_RecentlyRecorded.Name = "Grid_RecentlyRecorded"
        Me.Grid_RecentlyRecorded.Size = New System.Drawing.Size(660, 339)
        Me.Grid_RecentlyRecorded.SyncWithCurrencyManager = False
        Me.Grid_RecentlyRecorded.TabIndex = 4
        Me.Grid_RecentlyRecorded.Text = "QuasavioGrid1"
        Me.Grid_RecentlyRecorded.TooltipsAlwaysShow = False
        Me.Grid_RecentlyRecorded.TooltipText = Nothing
        Me.Grid_RecentlyRecorded.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Cmd_OpenFileDirectory
        '
        Me.Cmd_OpenFileDirectory.IsSelected = False
        Me.Cmd_OpenFileDirectory.Location = New System.Drawing.Point(281, 2)
        Me.Cmd_OpenFileDirectory.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_OpenFileDirectory.Name = "Cmd_OpenFileDirectory"
        Me.Cmd_OpenFileDirectory.SelectedBackgroundImage = Nothing
        Me.Cmd_OpenFileDirectory.SelectedImage = Nothing
        Me.Cmd_OpenFileDirectory.ShowFocusRect = False
        Me.Cmd_OpenFileDirectory.Size = New System.Drawing.Size(133, 22)
        Me.Cmd_OpenFileDirectory.TabIndex = 6
        Me.Cmd_OpenFileDirectory.Text = "Open Recording Folder"
        Me.Cmd_OpenFileDirectory.TooltipsAlwaysShow = False
        Me.Cmd_OpenFileDirectory.TooltipText = "Opens the recording folder where your files are exported too."
        '
        'Cmd_ImportFilesIntoPlaylist
        '
        Me.Cmd_ImportFilesIntoPlaylist.IsSelected = False
        Me.Cmd_ImportFilesIntoPlaylist.Location = New System.Drawing.Point(133, 2)
        Me.Cmd_ImportFilesIntoPlaylist.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_ImportFilesIntoPlaylist.Name = "Cmd_ImportFilesIntoPlaylist"
        Me.Cmd_ImportFilesIntoPlaylist.SelectedBackgroundImage = Nothing
        Me.Cmd_ImportFilesIntoPlaylist.SelectedImage = Nothing
        Me.Cmd_ImportFilesIntoPlaylist.ShowFocusRect = False
        Me.Cmd_ImportFilesIntoPlaylist.Size = New System.Drawing.Size(144, 22)
        Me.Cmd_ImportFilesIntoPlaylist.TabIndex = 5
        Me.Cmd_ImportFilesIntoPlaylist.Text = "Import Files into Playlist"
        Me.Cmd_ImportFilesIntoPlaylist.TooltipsAlwaysShow = False
        Me.Cmd_ImportFilesIntoPlaylist.TooltipText = "Clear the recorded list below.  This won't delete files from your harddisk."
        '
        'Cmd_ClearRecentlyRecorded
        '
        Me.Cmd_ClearRecentlyRecorded.IsSelected = False
        Me.Cmd_ClearRecentlyRecorded.Location = New System.Drawing.Point(2, 2)
        Me.Cmd_ClearRecentlyRecorded.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_ClearRecentlyRecorded.Name = "Cmd_ClearRecentlyRecorded"
        Me.Cmd_ClearRecentlyRecorded.SelectedBackgroundImage = Nothing
        Me.Cmd_ClearRecentlyRecorded.SelectedImage = Nothing
        Me.Cmd_ClearRecentlyRecorded.ShowFocusRect = False
        Me.Cmd_ClearRecentlyRecorded.Size = New System.Drawing.Size(127, 22)
        Me.Cmd_ClearRecentlyRecorded.TabIndex = 4
        Me.Cmd_ClearRecentlyRecorded.Text = "Clear List."
        Me.Cmd_ClearRecentlyRecorded.TooltipsAlwaysShow = False
        Me.Cmd_ClearRecentlyRecorded.TooltipText = "Clear the recorded list below.  This won't delete files from your harddisk."
        '
        'QuasavioLabel2
        '
        Me.QuasavioLabel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.QuasavioLabel2.AutoSize = True
        Me.QuasavioLabel2.Location = New System.Drawing.Point(36, 22)
        Me.QuasavioLabel2.Name = "QuasavioLabel2"
        Me.QuasavioLabel2.Size = New System.Drawing.Size(48, 14)
        Me.QuasavioLabel2.TabIndex = 1
        Me.QuasavioLabel2.Text = "Loading ..."
        Me.QuasavioLabel2.TooltipsAlwaysShow = False
        Me.QuasavioLabel2.TooltipText = Nothing
        '
        'Cmd_Editing_StartStop
        '
        Me.Cmd_Editing_StartStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance65.Image = CType(resources.GetObject("Appearance60.Image"), Object)
        Me.Cmd_Editing_StartStop.Appearance = Appearance65
        Me.Cmd_Editing_StartStop.IsSelected = False
        Me.Cmd_Editing_StartStop.Location = New System.Drawing.Point(524, 3)
        Me.Cmd_Editing_StartStop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Editing_StartStop.Name = "Cmd_Editing_StartStop"
        Me.Cmd_Editing_StartStop.SelectedBackgroundImage = Nothing
        Me.Cmd_Editing_StartStop.SelectedImage = Nothing
        Me.Cmd_Editing_StartStop.ShowFocusRect = False
        Me.Cmd_Editing_StartStop.Size = New System.Drawing.Size(132, 27)
        Me.Cmd_Editing_StartStop.TabIndex = 18
        Me.Cmd_Editing_StartStop.Text = "View Waveform"
        Me.Cmd_Editing_StartStop.TooltipsAlwaysShow = False
        Me.Cmd_Editing_StartStop.TooltipText = "Load the song into a waveform view ready for editing"
        '
        'QuasavioLabel1
        '
        Me.QuasavioLabel1.AutoSize = True
        Me.QuasavioLabel1.Location = New System.Drawing.Point(98, 4)
        Me.QuasavioLabel1.Name = "QuasavioLabel1"
        Me.QuasavioLabel1.Size = New System.Drawing.Size(201, 14)
        Me.QuasavioLabel1.TabIndex = 0
        Me.QuasavioLabel1.Text = "The file appears to have been moved or deleted"
        Me.QuasavioLabel1.TooltipsAlwaysShow = False
        Me.QuasavioLabel1.TooltipText = Nothing
        '
        'Trackbar_WaveformHeight
        '
        Me.Trackbar_WaveformHeight.BackColor = System.Drawing.Color.Transparent
        Me.Trackbar_WaveformHeight.BackColorInternal = System.Drawing.Color.Transparent
        Me.Trackbar_WaveformHeight.ImageDisabled = Nothing
        Me.Trackbar_WaveformHeight.Location = New System.Drawing.Point(7, 250)
        Me.Trackbar_WaveformHeight.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Trackbar_WaveformHeight.MaxValue = 500
        Me.Trackbar_WaveformHeight.MinValue = 50
        Me.Trackbar_WaveformHeight.Name = "Trackbar_WaveformHeight"
        Me.Trackbar_WaveformHeight.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Trackbar_WaveformHeight.Size = New System.Drawing.Size(28, 102)
        Me.Trackbar_WaveformHeight.TabIndex = 53
        Me.Trackbar_WaveformHeight.TickmarkSettingsMajor.Frequency = 100
        Me.Trackbar_WaveformHeight.TickmarkSettingsMinor.Frequency = 20
        Me.Trackbar_WaveformHeight.TrackThickness = 2
        Me.Trackbar_WaveformHeight.Value = 100
        Me.Trackbar_WaveformHeight.ValueObject = 100
        '
        'Cmd_Editing_WaveFormFade_Normalize
        '
        Me.Cmd_Editing_WaveFormFade_Normalize.Enabled = False
        Me.Cmd_Editing_WaveFormFade_Normalize.IsSelected = False
        Me.Cmd_Editing_WaveFormFade_Normalize.Location = New System.Drawing.Point(176, 4)
        Me.Cmd_Editing_WaveFormFade_Normalize.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Editing_WaveFormFade_Normalize.Name = "Cmd_Editing_WaveFormFade_Normalize"
        Me.Cmd_Editing_WaveFormFade_Normalize.SelectedBackgroundImage = Nothing
        Me.Cmd_Editing_WaveFormFade_Normalize.SelectedImage = Nothing
        Me.Cmd_Editing_WaveFormFade_Normalize.ShowFocusRect = False
        Me.Cmd_Editing_WaveFormFade_Normalize.Size = New System.Drawing.Size(20, 27)
        Me.Cmd_Editing_WaveFormFade_Normalize.TabIndex = 29
        Me.Cmd_Editing_WaveFormFade_Normalize.TooltipsAlwaysShow = False
        Me.Cmd_Editing_WaveFormFade_Normalize.TooltipText = "Normalize the waveform"
        '
        'Cmd_Editing_WaveFormFade_DelSelection
        '
        Me.Cmd_Editing_WaveFormFade_DelSelection.Enabled = False
        Me.Cmd_Editing_WaveFormFade_DelSelection.IsSelected = False
        Me.Cmd_Editing_WaveFormFade_DelSelection.Location = New System.Drawing.Point(152, 4)
        Me.Cmd_Editing_WaveFormFade_DelSelection.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Editing_WaveFormFade_DelSelection.Name = "Cmd_Editing_WaveFormFade_DelSelection"
        Me.Cmd_Editing_WaveFormFade_DelSelection.SelectedBackgroundImage = Nothing
        Me.Cmd_Editing_WaveFormFade_DelSelection.SelectedImage = Nothing
        Me.Cmd_Editing_WaveFormFade_DelSelection.ShowFocusRect = False
        Me.Cmd_Editing_WaveFormFade_DelSelection.Size = New System.Drawing.Size(20, 27)
        Me.Cmd_Editing_WaveFormFade_DelSelection.TabIndex = 28
        Me.Cmd_Editing_WaveFormFade_DelSelection.TooltipsAlwaysShow = False
        Me.Cmd_Editing_WaveFormFade_DelSelection.TooltipText = "Delete the current selection"
        '
        'Cmd_Editing_WaveFormFade_Start
        '
        Me.Cmd_Editing_WaveFormFade_Start.IsSelected = False
        Me.Cmd_Editing_WaveFormFade_Start.Location = New System.Drawing.Point(104, 4)
        Me.Cmd_Editing_WaveFormFade_Start.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Editing_WaveFormFade_Start.Name = "Cmd_Editing_WaveFormFade_Start"
        Me.Cmd_Editing_WaveFormFade_Start.SelectedBackgroundImage = Nothing
        Me.Cmd_Editing_WaveFormFade_Start.SelectedImage = Nothing
        Me.Cmd_Editing_WaveFormFade_Start.ShowFocusRect = False
        Me.Cmd_Editing_WaveFormFade_Start.Size = New System.Drawing.Size(20, 27)
        Me.Cmd_Editing_WaveFormFade_Start.TabIndex = 27
        Me.Cmd_Editing_WaveFormFade_Start.TooltipsAlwaysShow = False
        Me.Cmd_Editing_WaveFormFade_Start.TooltipText = "Apply a fade-In effect to the song.#See your settings for more details"
        '
        'Cmd_Editing_WaveFormFade_End
        '
        Me.Cmd_Editing_WaveFormFade_End.IsSelected = False
        Me.Cmd_Editing_WaveFormFade_End.Location = New System.Drawing.Point(128, 4)
        Me.Cmd_Editing_WaveFormFade_End.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Editing_WaveFormFade_End.Name = "Cmd_Editing_WaveFormFade_End"
        Me.Cmd_Editing_WaveFormFade_End.SelectedBackgroundImage = Nothing
        Me.Cmd_Editing_WaveFormFade_End.SelectedImage = Nothing
        Me.Cmd_Editing_WaveFormFade_End.ShowFocusRect = False
        Me.Cmd_Editing_WaveFormFade_End.Size = New System.Drawing.Size(20, 27)
        Me.Cmd_Editing_WaveFormFade_End.TabIndex = 26
        Me.Cmd_Editing_WaveFormFade_End.TooltipsAlwaysShow = False
        Me.Cmd_Editing_WaveFormFade_End.TooltipText = "Apply a fade-Out effect to the song.#See your settings for more details"
        '
        'Cmd_Editing_SaveAs
        '
        Appearance4.Image = CType(resources.GetObject("Appearance61.Image"), Object)
        Me.Cmd_Editing_SaveAs.Appearance = Appearance4
        Me.Cmd_Editing_SaveAs.IsSelected = False
        Me.Cmd_Editing_SaveAs.Location = New System.Drawing.Point(314, 4)
        Me.Cmd_Editing_SaveAs.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Editing_SaveAs.Name = "Cmd_Editing_SaveAs"
        Me.Cmd_Editing_SaveAs.SelectedBackgroundImage = Nothing
        Me.Cmd_Editing_SaveAs.SelectedImage = Nothing
        Me.Cmd_Editing_SaveAs.ShowFocusRect = False
        Me.Cmd_Editing_SaveAs.Size = New System.Drawing.Size(82, 27)
        Me.Cmd_Editing_SaveAs.TabIndex = 24
        Me.Cmd_Editing_SaveAs.Text = "Save"
        Me.Cmd_Editing_SaveAs.TooltipsAlwaysShow = False
        Me.Cmd_Editing_SaveAs.TooltipText = "Export your changes - Either overwrite or a create new."
        '
        'Cmd_Editing_Zoom1_1
        '
        Appearance5.Image = CType(resources.GetObject("Appearance63.Image"), Object)
        Me.Cmd_Editing_Zoom1_1.Appearance = Appearance5
        Me.Cmd_Editing_Zoom1_1.IsSelected = False
        Me.Cmd_Editing_Zoom1_1.Location = New System.Drawing.Point(50, 4)
        Me.Cmd_Editing_Zoom1_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Editing_Zoom1_1.Name = "Cmd_Editing_Zoom1_1"
        Me.Cmd_Editing_Zoom1_1.SelectedBackgroundImage = Nothing
        Me.Cmd_Editing_Zoom1_1.SelectedImage = Nothing
        Me.Cmd_Editing_Zoom1_1.ShowFocusRect = False
        Me.Cmd_Editing_Zoom1_1.Size = New System.Drawing.Size(50, 27)
        Me.Cmd_Editing_Zoom1_1.TabIndex = 21
        Me.Cmd_Editing_Zoom1_1.Text = "1:1"
        Me.Cmd_Editing_Zoom1_1.TooltipsAlwaysShow = True
        Me.Cmd_Editing_Zoom1_1.TooltipText = "Zoom out to show the complete song."
        '
        'Cmd_Editing_ZoomOut
        '
        Appearance6.Image = CType(resources.GetObject("Appearance64.Image"), Object)
        Me.Cmd_Editing_ZoomOut.Appearance = Appearance6
        Me.Cmd_Editing_ZoomOut.IsSelected = False
        Me.Cmd_Editing_ZoomOut.Location = New System.Drawing.Point(26, 4)
        Me.Cmd_Editing_ZoomOut.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Editing_ZoomOut.Name = "Cmd_Editing_ZoomOut"
        Me.Cmd_Editing_ZoomOut.SelectedBackgroundImage = Nothing
        Me.Cmd_Editing_ZoomOut.SelectedImage = Nothing
        Me.Cmd_Editing_ZoomOut.ShowFocusRect = False
        Me.Cmd_Editing_ZoomOut.Size = New System.Drawing.Size(20, 27)
        Me.Cmd_Editing_ZoomOut.TabIndex = 20
        Me.Cmd_Editing_ZoomOut.TooltipsAlwaysShow = True
        Me.Cmd_Editing_ZoomOut.TooltipText = "Zoom Out a step"
        '
        'Cmd_Editing_ZoomIn
        '
        Appearance7.Image = CType(resources.GetObject("Appearance65.Image"), Object)
        Me.Cmd_Editing_ZoomIn.Appearance = Appearance7
        Me.Cmd_Editing_ZoomIn.IsSelected = False
        Me.Cmd_Editing_ZoomIn.Location = New System.Drawing.Point(2, 4)
        Me.Cmd_Editing_ZoomIn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cmd_Editing_ZoomIn.Name = "Cmd_Editing_ZoomIn"
        Me.Cmd_Editing_ZoomIn.SelectedBackgroundImage = Nothing
        Me.Cmd_Editing_ZoomIn.SelectedImage = Nothing
        Me.Cmd_Editing_ZoomIn.ShowFocusRect = False
        Me.Cmd_Editing_ZoomIn.Size = New System.Drawing.Size(20, 27)
        Me.Cmd_Editing_ZoomIn.TabIndex = 19
        Me.Cmd_Editing_ZoomIn.TooltipsAlwaysShow = True
        Me.Cmd_Editing_ZoomIn.TooltipText = "Zoom In to your selection"
        '
        'Recording_FileInfo
        '
        Me.Recording_FileInfo.BackColor = System.Drawing.Color.White
        Me.Recording_FileInfo.DisableFileUpdate = False
        Me.Recording_FileInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Recording_FileInfo.Location = New System.Drawing.Point(0, 0)
        Me.Recording_FileInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Recording_FileInfo.Name = "Recording_FileInfo"
        Me.Recording_FileInfo.Size = New System.Drawing.Size(660, 332)
        Me.Recording_FileInfo.TabIndex = 0
        '
        'Recording_RecordingInfo
        '
        Me.Recording_RecordingInfo.BackColor = System.Drawing.Color.White
        Me.Recording_RecordingInfo.DisableFileUpdate = False
        Me.Recording_RecordingInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Recording_RecordingInfo.Location = New System.Drawing.Point(0, 0)
        Me.Recording_RecordingInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Recording_RecordingInfo.Name = "Recording_RecordingInfo"
        Me.Recording_RecordingInfo.Size = New System.Drawing.Size(660, 323)
        Me.Recording_RecordingInfo.TabIndex = 0
        '
        'QuasavioLabel3
        '
        Me.QuasavioLabel3.AutoSize = True
        Me.QuasavioLabel3.Location = New System.Drawing.Point(370, 276)
        Me.QuasavioLabel3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.QuasavioLabel3.Name = "QuasavioLabel3"
        Me.QuasavioLabel3.Size = New System.Drawing.Size(68, 14)
        Me.QuasavioLabel3.TabIndex = 83
        Me.QuasavioLabel3.Text = "Input Vol (Left):"
        Me.QuasavioLabel3.TooltipsAlwaysShow = False
        Me.QuasavioLabel3.TooltipText = Nothing
        '
        'Lbl_Debug_AvgDecibels_R_In
        '
        Me.Lbl_Debug_AvgDecibels_R_In.AutoSize = True
        Me.Lbl_Debug_AvgDecibels_R_In.Location = New System.Drawing.Point(99, 256)
        Me.Lbl_Debug_AvgDecibels_R_In.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_AvgDecibels_R_In.Name = "Lbl_Debug_AvgDecibels_R_In"
        Me.Lbl_Debug_AvgDecibels_R_In.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_AvgDecibels_R_In.TabIndex = 27
        Me.Lbl_Debug_AvgDecibels_R_In.Text = "0032767"
        Me.Lbl_Debug_AvgDecibels_R_In.TooltipsAlwaysShow = False
        Me.Lbl_Debug_AvgDecibels_R_In.TooltipText = Nothing
        '
        'Lbl_Debug_AvgDecibels_L_In
        '
        Me.Lbl_Debug_AvgDecibels_L_In.AutoSize = True
        Me.Lbl_Debug_AvgDecibels_L_In.Location = New System.Drawing.Point(99, 239)
        Me.Lbl_Debug_AvgDecibels_L_In.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_AvgDecibels_L_In.Name = "Lbl_Debug_AvgDecibels_L_In"
        Me.Lbl_Debug_AvgDecibels_L_In.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_AvgDecibels_L_In.TabIndex = 26
        Me.Lbl_Debug_AvgDecibels_L_In.Text = "0032767"
        Me.Lbl_Debug_AvgDecibels_L_In.TooltipsAlwaysShow = False
        Me.Lbl_Debug_AvgDecibels_L_In.TooltipText = Nothing
        '
        'Lbl_Debug_TotalDB_R_In
        '
        Me.Lbl_Debug_TotalDB_R_In.AutoSize = True
        Me.Lbl_Debug_TotalDB_R_In.Location = New System.Drawing.Point(99, 210)
        Me.Lbl_Debug_TotalDB_R_In.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_TotalDB_R_In.Name = "Lbl_Debug_TotalDB_R_In"
        Me.Lbl_Debug_TotalDB_R_In.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_TotalDB_R_In.TabIndex = 25
        Me.Lbl_Debug_TotalDB_R_In.Text = "0032767"
        Me.Lbl_Debug_TotalDB_R_In.TooltipsAlwaysShow = False
        Me.Lbl_Debug_TotalDB_R_In.TooltipText = Nothing
        '
        'Lbl_Debug_TotalDB_L_In
        '
        Me.Lbl_Debug_TotalDB_L_In.AutoSize = True
        Me.Lbl_Debug_TotalDB_L_In.Location = New System.Drawing.Point(99, 193)
        Me.Lbl_Debug_TotalDB_L_In.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_TotalDB_L_In.Name = "Lbl_Debug_TotalDB_L_In"
        Me.Lbl_Debug_TotalDB_L_In.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_TotalDB_L_In.TabIndex = 24
        Me.Lbl_Debug_TotalDB_L_In.Text = "0032767"
        Me.Lbl_Debug_TotalDB_L_In.TooltipsAlwaysShow = False
        Me.Lbl_Debug_TotalDB_L_In.TooltipText = Nothing
        '
        'Lbl_Debug_GainDB_In
        '
        Me.Lbl_Debug_GainDB_In.AutoSize = True
        Me.Lbl_Debug_GainDB_In.Location = New System.Drawing.Point(99, 157)
        Me.Lbl_Debug_GainDB_In.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_GainDB_In.Name = "Lbl_Debug_GainDB_In"
        Me.Lbl_Debug_GainDB_In.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_GainDB_In.TabIndex = 23
        Me.Lbl_Debug_GainDB_In.Text = "0032767"
        Me.Lbl_Debug_GainDB_In.TooltipsAlwaysShow = False
        Me.Lbl_Debug_GainDB_In.TooltipText = Nothing
        '
        'Lbl_Debug_Gain_In
        '
        Me.Lbl_Debug_Gain_In.AutoSize = True
        Me.Lbl_Debug_Gain_In.Location = New System.Drawing.Point(99, 141)
        Me.Lbl_Debug_Gain_In.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_Gain_In.Name = "Lbl_Debug_Gain_In"
        Me.Lbl_Debug_Gain_In.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_Gain_In.TabIndex = 22
        Me.Lbl_Debug_Gain_In.Text = "0032767"
        Me.Lbl_Debug_Gain_In.TooltipsAlwaysShow = False
        Me.Lbl_Debug_Gain_In.TooltipText = Nothing
        '
        'Lbl_Debug_DecibelsR_In
        '
        Me.Lbl_Debug_DecibelsR_In.AutoSize = True
        Me.Lbl_Debug_DecibelsR_In.Location = New System.Drawing.Point(99, 107)
        Me.Lbl_Debug_DecibelsR_In.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_DecibelsR_In.Name = "Lbl_Debug_DecibelsR_In"
        Me.Lbl_Debug_DecibelsR_In.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_DecibelsR_In.TabIndex = 21
        Me.Lbl_Debug_DecibelsR_In.Text = "0032767"
        Me.Lbl_Debug_DecibelsR_In.TooltipsAlwaysShow = False
        Me.Lbl_Debug_DecibelsR_In.TooltipText = Nothing
        '
        'Lbl_Debug_DecibelsL_In
        '
        Me.Lbl_Debug_DecibelsL_In.AutoSize = True
        Me.Lbl_Debug_DecibelsL_In.Location = New System.Drawing.Point(99, 90)
        Me.Lbl_Debug_DecibelsL_In.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_DecibelsL_In.Name = "Lbl_Debug_DecibelsL_In"
        Me.Lbl_Debug_DecibelsL_In.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_DecibelsL_In.TabIndex = 20
        Me.Lbl_Debug_DecibelsL_In.Text = "0032767"
        Me.Lbl_Debug_DecibelsL_In.TooltipsAlwaysShow = False
        Me.Lbl_Debug_DecibelsL_In.TooltipText = Nothing
        '
        'Lbl_Debug_InputVolumeR
        '
        Me.Lbl_Debug_InputVolumeR.AutoSize = True
        Me.Lbl_Debug_InputVolumeR.Location = New System.Drawing.Point(99, 51)
        Me.Lbl_Debug_InputVolumeR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_InputVolumeR.Name = "Lbl_Debug_InputVolumeR"
        Me.Lbl_Debug_InputVolumeR.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_InputVolumeR.TabIndex = 19
        Me.Lbl_Debug_InputVolumeR.Text = "0032767"
        Me.Lbl_Debug_InputVolumeR.TooltipsAlwaysShow = False
        Me.Lbl_Debug_InputVolumeR.TooltipText = Nothing
        '
        'Lbl_Debug_InputVolumeL
        '
        Me.Lbl_Debug_InputVolumeL.AutoSize = True
        Me.Lbl_Debug_InputVolumeL.Location = New System.Drawing.Point(99, 35)
        Me.Lbl_Debug_InputVolumeL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_InputVolumeL.Name = "Lbl_Debug_InputVolumeL"
        Me.Lbl_Debug_InputVolumeL.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_InputVolumeL.TabIndex = 18
        Me.Lbl_Debug_InputVolumeL.Text = "0032767"
        Me.Lbl_Debug_InputVolumeL.TooltipsAlwaysShow = False
        Me.Lbl_Debug_InputVolumeL.TooltipText = Nothing
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 239)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 14)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Average DB (Left):"
        Me.Label17.TooltipsAlwaysShow = False
        Me.Label17.TooltipText = Nothing
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 256)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 14)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Average DB (Right):"
        Me.Label18.TooltipsAlwaysShow = False
        Me.Label18.TooltipText = Nothing
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(12, 193)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(67, 14)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Total DB (Left):"
        Me.Label19.TooltipsAlwaysShow = False
        Me.Label19.TooltipText = Nothing
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 210)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 14)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Total DB (Right):"
        Me.Label20.TooltipsAlwaysShow = False
        Me.Label20.TooltipText = Nothing
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 157)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 14)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Gain DB:"
        Me.Label21.TooltipsAlwaysShow = False
        Me.Label21.TooltipText = Nothing
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 141)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 14)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Gain %:"
        Me.Label22.TooltipsAlwaysShow = False
        Me.Label22.TooltipText = Nothing
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 90)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(67, 14)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Decibels (Left):"
        Me.Label23.TooltipsAlwaysShow = False
        Me.Label23.TooltipText = Nothing
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 107)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 14)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Decibels (Right):"
        Me.Label25.TooltipsAlwaysShow = False
        Me.Label25.TooltipText = Nothing
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 51)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(74, 14)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "Input Vol (Right):"
        Me.Label26.TooltipsAlwaysShow = False
        Me.Label26.TooltipText = Nothing
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(12, 33)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(68, 14)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Input Vol (Left):"
        Me.Label27.TooltipsAlwaysShow = False
        Me.Label27.TooltipText = Nothing
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(2, 5)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(79, 15)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "Input Levels:"
        Me.Label32.TooltipsAlwaysShow = False
        Me.Label32.TooltipText = Nothing
        '
        'Lbl_Debug_AvgDecibels_R_Out
        '
        Me.Lbl_Debug_AvgDecibels_R_Out.AutoSize = True
        Me.Lbl_Debug_AvgDecibels_R_Out.Location = New System.Drawing.Point(99, 256)
        Me.Lbl_Debug_AvgDecibels_R_Out.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_AvgDecibels_R_Out.Name = "Lbl_Debug_AvgDecibels_R_Out"
        Me.Lbl_Debug_AvgDecibels_R_Out.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_AvgDecibels_R_Out.TabIndex = 27
        Me.Lbl_Debug_AvgDecibels_R_Out.Text = "0032767"
        Me.Lbl_Debug_AvgDecibels_R_Out.TooltipsAlwaysShow = False
        Me.Lbl_Debug_AvgDecibels_R_Out.TooltipText = Nothing
        '
        'Lbl_Debug_AvgDecibels_L_Out
        '
        Me.Lbl_Debug_AvgDecibels_L_Out.AutoSize = True
        Me.Lbl_Debug_AvgDecibels_L_Out.Location = New System.Drawing.Point(99, 239)
        Me.Lbl_Debug_AvgDecibels_L_Out.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_AvgDecibels_L_Out.Name = "Lbl_Debug_AvgDecibels_L_Out"
        Me.Lbl_Debug_AvgDecibels_L_Out.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_AvgDecibels_L_Out.TabIndex = 26
        Me.Lbl_Debug_AvgDecibels_L_Out.Text = "0032767"
        Me.Lbl_Debug_AvgDecibels_L_Out.TooltipsAlwaysShow = False
        Me.Lbl_Debug_AvgDecibels_L_Out.TooltipText = Nothing
        '
        'Lbl_Debug_TotalDB_R_Out
        '
        Me.Lbl_Debug_TotalDB_R_Out.AutoSize = True
        Me.Lbl_Debug_TotalDB_R_Out.Location = New System.Drawing.Point(99, 210)
        Me.Lbl_Debug_TotalDB_R_Out.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_TotalDB_R_Out.Name = "Lbl_Debug_TotalDB_R_Out"
        Me.Lbl_Debug_TotalDB_R_Out.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_TotalDB_R_Out.TabIndex = 25
        Me.Lbl_Debug_TotalDB_R_Out.Text = "0032767"
        Me.Lbl_Debug_TotalDB_R_Out.TooltipsAlwaysShow = False
        Me.Lbl_Debug_TotalDB_R_Out.TooltipText = Nothing
        '
        'Lbl_Debug_TotalDB_L_Out
        '
        Me.Lbl_Debug_TotalDB_L_Out.AutoSize = True
        Me.Lbl_Debug_TotalDB_L_Out.Location = New System.Drawing.Point(99, 193)
        Me.Lbl_Debug_TotalDB_L_Out.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_TotalDB_L_Out.Name = "Lbl_Debug_TotalDB_L_Out"
        Me.Lbl_Debug_TotalDB_L_Out.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_TotalDB_L_Out.TabIndex = 24
        Me.Lbl_Debug_TotalDB_L_Out.Text = "0032767"
        Me.Lbl_Debug_TotalDB_L_Out.TooltipsAlwaysShow = False
        Me.Lbl_Debug_TotalDB_L_Out.TooltipText = Nothing
        '
        'Lbl_Debug_GainDB_Out
        '
        Me.Lbl_Debug_GainDB_Out.AutoSize = True
        Me.Lbl_Debug_GainDB_Out.Location = New System.Drawing.Point(99, 157)
        Me.Lbl_Debug_GainDB_Out.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_GainDB_Out.Name = "Lbl_Debug_GainDB_Out"
        Me.Lbl_Debug_GainDB_Out.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_GainDB_Out.TabIndex = 23
        Me.Lbl_Debug_GainDB_Out.Text = "0032767"
        Me.Lbl_Debug_GainDB_Out.TooltipsAlwaysShow = False
        Me.Lbl_Debug_GainDB_Out.TooltipText = Nothing
        '
        'Lbl_Debug_Gain_Out
        '
        Me.Lbl_Debug_Gain_Out.AutoSize = True
        Me.Lbl_Debug_Gain_Out.Location = New System.Drawing.Point(99, 141)
        Me.Lbl_Debug_Gain_Out.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_Gain_Out.Name = "Lbl_Debug_Gain_Out"
        Me.Lbl_Debug_Gain_Out.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_Gain_Out.TabIndex = 22
        Me.Lbl_Debug_Gain_Out.Text = "0032767"
        Me.Lbl_Debug_Gain_Out.TooltipsAlwaysShow = False
        Me.Lbl_Debug_Gain_Out.TooltipText = Nothing
        '
        'Lbl_Debug_DecibelsR_Out
        '
        Me.Lbl_Debug_DecibelsR_Out.AutoSize = True
        Me.Lbl_Debug_DecibelsR_Out.Location = New System.Drawing.Point(99, 107)
        Me.Lbl_Debug_DecibelsR_Out.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_DecibelsR_Out.Name = "Lbl_Debug_DecibelsR_Out"
        Me.Lbl_Debug_DecibelsR_Out.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_DecibelsR_Out.TabIndex = 21
        Me.Lbl_Debug_DecibelsR_Out.Text = "0032767"
        Me.Lbl_Debug_DecibelsR_Out.TooltipsAlwaysShow = False
        Me.Lbl_Debug_DecibelsR_Out.TooltipText = Nothing
        '
        'Lbl_Debug_DecibelsL_Out
        '
        Me.Lbl_Debug_DecibelsL_Out.AutoSize = True
        Me.Lbl_Debug_DecibelsL_Out.Location = New System.Drawing.Point(99, 90)
        Me.Lbl_Debug_DecibelsL_Out.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_DecibelsL_Out.Name = "Lbl_Debug_DecibelsL_Out"
        Me.Lbl_Debug_DecibelsL_Out.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_DecibelsL_Out.TabIndex = 20
        Me.Lbl_Debug_DecibelsL_Out.Text = "0032767"
        Me.Lbl_Debug_DecibelsL_Out.TooltipsAlwaysShow = False
        Me.Lbl_Debug_DecibelsL_Out.TooltipText = Nothing
        '
        'Lbl_Debug_OutputVolumeR
        '
        Me.Lbl_Debug_OutputVolumeR.AutoSize = True
        Me.Lbl_Debug_OutputVolumeR.Location = New System.Drawing.Point(99, 51)
        Me.Lbl_Debug_OutputVolumeR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_OutputVolumeR.Name = "Lbl_Debug_OutputVolumeR"
        Me.Lbl_Debug_OutputVolumeR.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_OutputVolumeR.TabIndex = 19
        Me.Lbl_Debug_OutputVolumeR.Text = "0032767"
        Me.Lbl_Debug_OutputVolumeR.TooltipsAlwaysShow = False
        Me.Lbl_Debug_OutputVolumeR.TooltipText = Nothing
        '
        'Lbl_Debug_OutputVolumeL
        '
        Me.Lbl_Debug_OutputVolumeL.AutoSize = True
        Me.Lbl_Debug_OutputVolumeL.Location = New System.Drawing.Point(99, 35)
        Me.Lbl_Debug_OutputVolumeL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Lbl_Debug_OutputVolumeL.Name = "Lbl_Debug_OutputVolumeL"
        Me.Lbl_Debug_OutputVolumeL.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Debug_OutputVolumeL.TabIndex = 18
        Me.Lbl_Debug_OutputVolumeL.Text = "0032767"
        Me.Lbl_Debug_OutputVolumeL.TooltipsAlwaysShow = False
        Me.Lbl_Debug_OutputVolumeL.TooltipText = Nothing
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 239)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 14)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Average DB (Left):"
        Me.Label12.TooltipsAlwaysShow = False
        Me.Label12.TooltipText = Nothing
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 256)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(87, 14)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Average DB (Right):"
        Me.Label11.TooltipsAlwaysShow = False
        Me.Label11.TooltipText = Nothing
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 193)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 14)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Total DB (Left):"
        Me.Label9.TooltipsAlwaysShow = False
        Me.Label9.TooltipText = Nothing
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 210)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 14)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Total DB (Right):"
        Me.Label10.TooltipsAlwaysShow = False
        Me.Label10.TooltipText = Nothing
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 157)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 14)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Gain DB:"
        Me.Label8.TooltipsAlwaysShow = False
        Me.Label8.TooltipText = Nothing
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 141)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 14)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Gain %:"
        Me.Label7.TooltipsAlwaysShow = False
        Me.Label7.TooltipText = Nothing
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 90)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 14)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Decibels (Left):"
        Me.Label6.TooltipsAlwaysShow = False
        Me.Label6.TooltipText = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 107)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 14)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Decibels (Right):"
        Me.Label5.TooltipsAlwaysShow = False
        Me.Label5.TooltipText = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 51)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 14)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Input Vol (Right):"
        Me.Label4.TooltipsAlwaysShow = False
        Me.Label4.TooltipText = Nothing
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 33)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Input Vol (Left):"
        Me.Label3.TooltipsAlwaysShow = False
        Me.Label3.TooltipText = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Output Levels:"
        Me.Label2.TooltipsAlwaysShow = False
        Me.Label2.TooltipText = Nothing
        '
        'Chk_ContinuousRecording
        '
        Me.Chk_ContinuousRecording.BackColor = System.Drawing.Color.Transparent
        Me.Chk_ContinuousRecording.BackColorInternal = System.Drawing.Color.Transparent
        Me.Chk_ContinuousRecording.Location = New System.Drawing.Point(370, 162)
        Me.Chk_ContinuousRecording.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Chk_ContinuousRecording.Name = "Chk_ContinuousRecording"
        Me.Chk_ContinuousRecording.Size = New System.Drawing.Size(156, 22)
        Me.Chk_ContinuousRecording.TabIndex = 21
        Me.Chk_ContinuousRecording.Text = "Enable Continuous recording"
        Me.Chk_ContinuousRecording.TooltipsAlwaysShow = False
        Me.Chk_ContinuousRecording.TooltipText = Nothing
        Me.Chk_ContinuousRecording.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(378, 187)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 14)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Track Number:"
        Me.Label24.TooltipsAlwaysShow = False
        Me.Label24.TooltipText = Nothing
        Me.Label24.Visible = False
        '
        'BindingSource_RecordedItem
        '
        Me.BindingSource_RecordedItem.DataSource = GetType(QUASAVIO.Objects.AudioInfo.RecordedItem)
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(986, 663)
        Me.Controls.Add(Me.Panel_RecordingLength)
        Me.Controls.Add(Me.Pic_Updates_Success)
        Me.Controls.Add(Me.Pic_Updates_Info)
        Me.Controls.Add(Me.Pic_Updates_Warning)
        Me.Controls.Add(Me.Link_Updates_Clear)
        Me.Controls.Add(Me.Cmd_PresetGain_Custom)
        Me.Controls.Add(Me.Pic_Updates_Normal)
        Me.Controls.Add(Me.Cmd_PresetGain_1)
        Me.Controls.Add(Me.Cmd_PresetGain_2)
        Me.Controls.Add(Me.Grid_Updates)
        Me.Controls.Add(Me.Cmd_PresetGain_3)
        Me.Controls.Add(Me.Cmd_StopRecordingImmediately)
        Me.Controls.Add(Me.Cmd_PresetGain_5)
        Me.Controls.Add(Me.Lbl_ClipCountOUT)
        Me.Controls.Add(Me.Cmd_PresetGain_4)
        Me.Controls.Add(Me.Cmd_StopRecordingFadeOut)
        Me.Controls.Add(Me.Lbl_ClipCountIN)
        Me.Controls.Add(Me.Cmd_StartRecording)
        Me.Controls.Add(Me.Pic_Track_ChannelVol_Down)
        Me.Controls.Add(Me.Cmd_StopRecording)
        Me.Controls.Add(Me.Pic_Track_AutoGainDB_Down)
        Me.Controls.Add(Me.Cmd_StartRecordingFadeIn)
        Me.Controls.Add(Me.Pic_Track_ChannelVol_Up)
        Me.Controls.Add(Me.Pic_Track_AutoGainDB_Up)
        Me.Controls.Add(Me.Track_HardwareGain)
        Me.Controls.Add(Me.Track_SoftwareGain)
        Me.Controls.Add(Me.Lbl_AutoGain_Value)
        Me.Controls.Add(Me.Lbl_ChannelVol_Value)
        Me.Controls.Add(Me.Panel_VUMeterContainer)
        Me.Controls.Add(Me.HTFRVUMeterSkinOUT)
        Me.Controls.Add(Me.HTFRVUMeterSkinIN)
        Me.Controls.Add(Me.Pic_Advert)
        Me.Controls.Add(Me.Pic_Debug)
        Me.Controls.Add(Me.Cmd_ViewSettings)
        Me.Controls.Add(Me.TabControl_Main)
        Me.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MinimumSize = New System.Drawing.Size(1002, 686)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MP3 Studio BETA - www.mp3studio.example"
        Me.Tab_RecentlyRecorded.ResumeLayout(False)
        CType(Me.Pic_FileDoesNotExist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Delete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel_Playback_Background.ResumeLayout(False)
        Me.Panel_Playback.ResumeLayout(False)
        Me.Panel_Playback.PerformLayout()
        Me.Tab_RecordingDetails.ResumeLayout(False)
        Me.Tab_FileDetails.ResumeLayout(False)
        Me.Tab_FileDetails.PerformLayout()
        Me.Panel_IsLoading.ResumeLayout(False)
        Me.Panel_IsLoading.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel_FileDoesNotExistWarning.ResumeLayout(False)
        Me.Panel_FileDoesNotExistWarning.PerformLayout()
        Me.Panel_Editing.ResumeLayout(False)
        CType(Me.Pic_WaveForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_EditingOptions.ResumeLayout(False)
        Me.Tab_SoundLevels.ResumeLayout(False)
        Me.Tab_SoundLevels.PerformLayout()
        Me.Panel_Debug_In.ResumeLayout(False)
        Me.Panel_Debug_In.PerformLayout()
        CType(Me.Txt_ContinuousRecording_Track, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Debug_Out.ResumeLayout(False)
        Me.Panel_Debug_Out.PerformLayout()
        CType(Me.Pic_Advert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl_Main.ResumeLayout(False)
        Me.UltraTabSharedControlsPage1.ResumeLayout(False)
        CType(Me.Pic_Debug, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Updates_Normal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Updates_Warning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Updates_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Updates_Success, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_RecordingLength.ResumeLayout(False)
        CType(Me.BindingSource_Settings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_Updates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Track_ChannelVol_Down, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Track_AutoGainDB_Down, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Track_ChannelVol_Up, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Track_AutoGainDB_Up, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Track_HardwareGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Track_SoftwareGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_Playback, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_RecentlyRecorded, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Trackbar_WaveformHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource_RecordedItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
