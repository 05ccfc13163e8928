Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl

Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Tab_Devices = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Tab_Recording = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Pic_Delete = New System.Windows.Forms.PictureBox
        Me.Tab_Fading = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Panel_FadeOut = New System.Windows.Forms.Panel
        Me.Pic_FadeOut = New System.Windows.Forms.PictureBox
        Me.Panel_FadeIn = New System.Windows.Forms.Panel
        Me.Pic_FadeIn = New System.Windows.Forms.PictureBox
        Me.AuSoundEditor = New AudioSoundEditor.AudioSoundEditor
        Me.Tab_MP3Encoding = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Tab_GainAdjustment = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Track_Preset5 = New Infragistics.Win.UltraWinEditors.UltraTrackBar
        Me.UltraTextEditor1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Track_Preset4 = New Infragistics.Win.UltraWinEditors.UltraTrackBar
        Me.UltraTextEditor2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Track_Preset3 = New Infragistics.Win.UltraWinEditors.UltraTrackBar
        Me.Txt_Preset_Caption_3 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Track_Preset2 = New Infragistics.Win.UltraWinEditors.UltraTrackBar
        Me.Txt_Preset_Caption_2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Track_Preset1 = New Infragistics.Win.UltraWinEditors.UltraTrackBar
        Me.Txt_Preset_Caption_1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Tab_SilenceDetection = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Tab_AboutUs = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Link_OpenWeb = New System.Windows.Forms.LinkLabel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Link_PurchaseApp = New System.Windows.Forms.LinkLabel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.TabControl_Main = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Cmd_Close = New Infragistics.Win.Misc.UltraButton
        Me.QuasavioCheckEditor4 = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.BindingSource_Settings = New System.Windows.Forms.BindingSource(Me.components)
        Me.Cbo_IgnoreUnderXsecs = New QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
        Me.Label28 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cbo_RecordedItemsDelete_Action = New QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
        Me.UltraCheckEditor3 = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.QuasavioLabel14 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.UltraCheckEditor2 = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.Grid_OutputTypes = New QUASAVIO.Objects.UserControls.QUASAVIOGrid
        Me.Label2 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cbo_MoreInfo_Genre = New QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
        Me.Label1 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Chk_FadeOut_ContinueRec = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.Opt_FadeOut_Custom = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_FadeIn_Custom = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.UltraNumericEditor4 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.UltraNumericEditor3 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.Opt_FadeOut_Smooth = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_FadeOut_Cosine = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_FadeOut_Exponential = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_FadeOut_Linear = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_FadeIn_Smooth = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_FadeIn_Cosine = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_FadeIn_Exponential = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_FadeIn_Linear = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Label4 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.UltraCheckEditor1 = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.Chk_FadingIn_Enabled = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.Label3 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label21 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label22 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cbo_Mp3Encoding_CBR_ABR_Bits = New QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
        Me.Label7 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cbo_Mp3Encoding_VBR_Bits = New QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
        Me.Label6 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Opt_MP3Encoding_ABR = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_MP3Encoding_CBR = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Label5 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Opt_MP3Encoding_VBR = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Cmd_Preset_5 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Lbl_Preset5_Val = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label33 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label34 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cmd_Preset_4 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Lbl_Preset4_Val = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label36 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label37 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label17 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label16 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label15 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Opt_Gain_HardwareFirst = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_Gain_SoftwareOnly = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Opt_Gain_HardwareOnly = New QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
        Me.Cmd_Preset_3 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Lbl_Preset3_Val = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label14 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label13 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cmd_Preset_2 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Lbl_Preset2_Val = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label12 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label11 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cmd_Preset_1 = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.Lbl_Preset1_Val = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label9 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label10 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label8 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel10 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel11 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioNumericTextbox5 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.QuasavioNumericTextbox6 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.QuasavioLabel12 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel13 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel9 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label27 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label26 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.UltraNumericEditor2 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.UltraNumericEditor1 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.Label25 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label24 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label23 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label31 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label30 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cbo_PlaybackDevice = New QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
        Me.Label18 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label19 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Label29 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cbo_Devices = New QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
        Me.Label20 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cbo_DeviceChannels = New QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
        Me.Cbo_DeviceFormats = New QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
        Me.QuasavioCheckEditor3 = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.QuasavioCheckEditor2 = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.QuasavioNumericTextbox4 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.QuasavioLabel8 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel6 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel7 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioNumericTextbox3 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.QuasavioLabel5 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel4 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel3 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioNumericTextbox2 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.QuasavioLabel2 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioNumericTextbox1 = New QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
        Me.QuasavioLabel1 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioCheckEditor1 = New QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
        Me.QuasavioLabel15 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel16 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel20 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel21 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_VersionInfo = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel19 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel22 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel23 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Cmd_SerialRegister = New QUASAVIO.Objects.UserControls.QUASAVIOButton
        Me.QuasavioLabel24 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Txt_SerialNewSerial = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Lbl_SerialNum = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel27 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_SerialExpiry = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Lbl_SerialStatus = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel25 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel17 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.QuasavioLabel18 = New QUASAVIO.Objects.UserControls.QUASAVIOLabel
        Me.Tab_Devices.SuspendLayout()
        Me.Tab_Recording.SuspendLayout()
        CType(Me.Pic_Delete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Fading.SuspendLayout()
        Me.Panel_FadeOut.SuspendLayout()
        CType(Me.Pic_FadeOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_FadeIn.SuspendLayout()
        CType(Me.Pic_FadeIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_MP3Encoding.SuspendLayout()
        Me.Tab_GainAdjustment.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.Track_Preset5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.Track_Preset4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.Track_Preset3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_Preset_Caption_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.Track_Preset2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_Preset_Caption_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.Track_Preset1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_Preset_Caption_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_SilenceDetection.SuspendLayout()
        Me.Tab_AboutUs.SuspendLayout()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_Main.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.BindingSource_Settings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_IgnoreUnderXsecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_RecordedItemsDelete_Action, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_OutputTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_MoreInfo_Genre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraNumericEditor4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraNumericEditor3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_Mp3Encoding_CBR_ABR_Bits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_Mp3Encoding_VBR_Bits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuasavioNumericTextbox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuasavioNumericTextbox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraNumericEditor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraNumericEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_PlaybackDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_Devices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_DeviceChannels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_DeviceFormats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuasavioNumericTextbox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuasavioNumericTextbox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuasavioNumericTextbox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuasavioNumericTextbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_SerialNewSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tab_Devices
        '
        Me.Tab_Devices.Controls.Add(Me.Label31)
        Me.Tab_Devices.Controls.Add(Me.Label30)
        Me.Tab_Devices.Controls.Add(Me.Cbo_PlaybackDevice)
        Me.Tab_Devices.Controls.Add(Me.Label18)
        Me.Tab_Devices.Controls.Add(Me.Label19)
        Me.Tab_Devices.Controls.Add(Me.Label29)
        Me.Tab_Devices.Controls.Add(Me.Cbo_Devices)
        Me.Tab_Devices.Controls.Add(Me.Label20)
        Me.Tab_Devices.Controls.Add(Me.Cbo_DeviceChannels)
        Me.Tab_Devices.Controls.Add(Me.Cbo_DeviceFormats)
        Me.Tab_Devices.Location = New System.Drawing.Point(-10000, -10000)
        Me.Tab_Devices.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_Devices.Name = "Tab_Devices"
        Me.Tab_Devices.Size = New System.Drawing.Size(928, 368)
        '
        'Tab_Recording
        '
        Me.Tab_Recording.Controls.Add(Me.QuasavioCheckEditor4)
        Me.Tab_Recording.Controls.Add(Me.Pic_Delete)
        Me.Tab_Recording.Controls.Add(Me.Cbo_IgnoreUnderXsecs)
        Me.Tab_Recording.Controls.Add(Me.Label28)
        Me.Tab_Recording.Controls.Add(Me.Cbo_RecordedItemsDelete_Action)
        Me.Tab_Recording.Controls.Add(Me.UltraCheckEditor3)
        Me.Tab_Recording.Controls.Add(Me.QuasavioLabel14)
        Me.Tab_Recording.Controls.Add(Me.UltraCheckEditor2)
        Me.Tab_Recording.Controls.Add(Me.Grid_OutputTypes)
        Me.Tab_Recording.Controls.Add(Me.Label2)
        Me.Tab_Recording.Controls.Add(Me.Cbo_MoreInfo_Genre)
        Me.Tab_Recording.Controls.Add(Me.Label1)
        Me.Tab_Recording.Location = New System.Drawing.Point(-10000, -10000)
        Me.Tab_Recording.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_Recording.Name = "Tab_Recording"
        Me.Tab_Recording.Size = New System.Drawing.Size(928, 368)
        '
        'Pic_Delete
        '
        Me.Pic_Delete.Image = CType(resources.GetObject("Pic_Delete.Image"), System.Drawing.Image)
        Me.Pic_Delete.Location = New System.Drawing.Point(302, 42)
        Me.Pic_Delete.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_Delete.Name = "Pic_Delete"
        Me.Pic_Delete.Size = New System.Drawing.Size(15, 21)
        Me.Pic_Delete.TabIndex = 52
        Me.Pic_Delete.TabStop = False
        Me.Pic_Delete.Visible = False
        '
        'Tab_Fading
        '
        Me.Tab_Fading.Controls.Add(Me.Chk_FadeOut_ContinueRec)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeOut_Custom)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeIn_Custom)
        Me.Tab_Fading.Controls.Add(Me.UltraNumericEditor4)
        Me.Tab_Fading.Controls.Add(Me.UltraNumericEditor3)
        Me.Tab_Fading.Controls.Add(Me.Panel_FadeOut)
        Me.Tab_Fading.Controls.Add(Me.Panel_FadeIn)
        Me.Tab_Fading.Controls.Add(Me.AuSoundEditor)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeOut_Smooth)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeOut_Cosine)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeOut_Exponential)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeOut_Linear)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeIn_Smooth)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeIn_Cosine)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeIn_Exponential)
        Me.Tab_Fading.Controls.Add(Me.Opt_FadeIn_Linear)
        Me.Tab_Fading.Controls.Add(Me.Label4)
        Me.Tab_Fading.Controls.Add(Me.UltraCheckEditor1)
        Me.Tab_Fading.Controls.Add(Me.Chk_FadingIn_Enabled)
        Me.Tab_Fading.Controls.Add(Me.Label3)
        Me.Tab_Fading.Controls.Add(Me.Label21)
        Me.Tab_Fading.Controls.Add(Me.Label22)
        Me.Tab_Fading.Location = New System.Drawing.Point(-10000, -10000)
        Me.Tab_Fading.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_Fading.Name = "Tab_Fading"
        Me.Tab_Fading.Size = New System.Drawing.Size(928, 368)
        '
        'Panel_FadeOut
        '
        Me.Panel_FadeOut.Controls.Add(Me.Pic_FadeOut)
        Me.Panel_FadeOut.Location = New System.Drawing.Point(466, 120)
        Me.Panel_FadeOut.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_FadeOut.Name = "Panel_FadeOut"
        Me.Panel_FadeOut.Size = New System.Drawing.Size(137, 136)
        Me.Panel_FadeOut.TabIndex = 30
        '
        'Pic_FadeOut
        '
        Me.Pic_FadeOut.Location = New System.Drawing.Point(4, 3)
        Me.Pic_FadeOut.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_FadeOut.Name = "Pic_FadeOut"
        Me.Pic_FadeOut.Size = New System.Drawing.Size(129, 129)
        Me.Pic_FadeOut.TabIndex = 26
        Me.Pic_FadeOut.TabStop = False
        Me.Pic_FadeOut.Visible = False
        '
        'Panel_FadeIn
        '
        Me.Panel_FadeIn.Controls.Add(Me.Pic_FadeIn)
        Me.Panel_FadeIn.Location = New System.Drawing.Point(116, 120)
        Me.Panel_FadeIn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_FadeIn.Name = "Panel_FadeIn"
        Me.Panel_FadeIn.Size = New System.Drawing.Size(136, 136)
        Me.Panel_FadeIn.TabIndex = 29
        '
        'Pic_FadeIn
        '
        Me.Pic_FadeIn.Location = New System.Drawing.Point(3, 3)
        Me.Pic_FadeIn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Pic_FadeIn.Name = "Pic_FadeIn"
        Me.Pic_FadeIn.Size = New System.Drawing.Size(129, 129)
        Me.Pic_FadeIn.TabIndex = 26
        Me.Pic_FadeIn.TabStop = False
        Me.Pic_FadeIn.Visible = False
        '
        'AuSoundEditor
        '
        Me.AuSoundEditor.Location = New System.Drawing.Point(638, 3)
        Me.AuSoundEditor.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.AuSoundEditor.Name = "AuSoundEditor"
        Me.AuSoundEditor.Size = New System.Drawing.Size(48, 48)
        Me.AuSoundEditor.TabIndex = 28
        '
        'Tab_MP3Encoding
        '
        Me.Tab_MP3Encoding.Controls.Add(Me.Cbo_Mp3Encoding_CBR_ABR_Bits)
        Me.Tab_MP3Encoding.Controls.Add(Me.Label7)
        Me.Tab_MP3Encoding.Controls.Add(Me.Cbo_Mp3Encoding_VBR_Bits)
        Me.Tab_MP3Encoding.Controls.Add(Me.Label6)
        Me.Tab_MP3Encoding.Controls.Add(Me.Opt_MP3Encoding_ABR)
        Me.Tab_MP3Encoding.Controls.Add(Me.Opt_MP3Encoding_CBR)
        Me.Tab_MP3Encoding.Controls.Add(Me.Label5)
        Me.Tab_MP3Encoding.Controls.Add(Me.Opt_MP3Encoding_VBR)
        Me.Tab_MP3Encoding.Location = New System.Drawing.Point(-10000, -10000)
        Me.Tab_MP3Encoding.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_MP3Encoding.Name = "Tab_MP3Encoding"
        Me.Tab_MP3Encoding.Size = New System.Drawing.Size(928, 368)
        '
        'Tab_GainAdjustment
        '
        Me.Tab_GainAdjustment.Controls.Add(Me.UltraGroupBox4)
        Me.Tab_GainAdjustment.Controls.Add(Me.UltraGroupBox5)
        Me.Tab_GainAdjustment.Controls.Add(Me.Label17)
        Me.Tab_GainAdjustment.Controls.Add(Me.Label16)
        Me.Tab_GainAdjustment.Controls.Add(Me.Label15)
        Me.Tab_GainAdjustment.Controls.Add(Me.Opt_Gain_HardwareFirst)
        Me.Tab_GainAdjustment.Controls.Add(Me.Opt_Gain_SoftwareOnly)
        Me.Tab_GainAdjustment.Controls.Add(Me.Opt_Gain_HardwareOnly)
        Me.Tab_GainAdjustment.Controls.Add(Me.UltraGroupBox3)
        Me.Tab_GainAdjustment.Controls.Add(Me.UltraGroupBox2)
        Me.Tab_GainAdjustment.Controls.Add(Me.UltraGroupBox1)
        Me.Tab_GainAdjustment.Controls.Add(Me.Label8)
        Me.Tab_GainAdjustment.Location = New System.Drawing.Point(-10000, -10000)
        Me.Tab_GainAdjustment.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Tab_GainAdjustment.Name = "Tab_GainAdjustment"
        Me.Tab_GainAdjustment.Size = New System.Drawing.Size(928, 368)
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.Controls.Add(Me.Cmd_Preset_5)
        Me.UltraGroupBox4.Controls.Add(Me.Lbl_Preset5_Val)
        Me.UltraGroupBox4.Controls.Add(Me.Track_Preset5)
        Me.UltraGroupBox4.Controls.Add(Me.Label33)
        Me.UltraGroupBox4.Controls.Add(Me.Label34)
        Me.UltraGroupBox4.Controls.Add(Me.UltraTextEditor1)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(32, 208)
        Me.UltraGroupBox4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(381, 75)
        Me.UltraGroupBox4.StyleSetName = "White"
        Me.UltraGroupBox4.TabIndex = 49
        '
        'Track_Preset5
        '
        Me.Track_Preset5.BackColor = System.Drawing.Color.Transparent
        Me.Track_Preset5.BackColorInternal = System.Drawing.Color.Transparent
        Me.Track_Preset5.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "PresetGain_Volume_5", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Track_Preset5.Location = New System.Drawing.Point(224, 42)
        Me.Track_Preset5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Track_Preset5.MaxValue = 100
        Me.Track_Preset5.Name = "Track_Preset5"
        Me.Track_Preset5.Size = New System.Drawing.Size(120, 29)
        Me.Track_Preset5.TabIndex = 43
        Me.Track_Preset5.TickmarkSettingsMajor.Frequency = 25
        Me.Track_Preset5.TickmarkSettingsMinor.Frequency = 5
        '
        'UltraTextEditor1
        '
        Appearance27.BackColor = System.Drawing.Color.White
        Me.UltraTextEditor1.Appearance = Appearance27
        Me.UltraTextEditor1.BackColor = System.Drawing.Color.White
        Me.UltraTextEditor1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Caption_5", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraTextEditor1.Location = New System.Drawing.Point(230, 11)
        Me.UltraTextEditor1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraTextEditor1.Name = "UltraTextEditor1"
        Me.UltraTextEditor1.Size = New System.Drawing.Size(120, 21)
        Me.UltraTextEditor1.TabIndex = 19
        Me.UltraTextEditor1.Text = "LP"
        '
        'UltraGroupBox5
        '
        Me.UltraGroupBox5.Controls.Add(Me.Cmd_Preset_4)
        Me.UltraGroupBox5.Controls.Add(Me.Lbl_Preset4_Val)
        Me.UltraGroupBox5.Controls.Add(Me.Track_Preset4)
        Me.UltraGroupBox5.Controls.Add(Me.Label36)
        Me.UltraGroupBox5.Controls.Add(Me.Label37)
        Me.UltraGroupBox5.Controls.Add(Me.UltraTextEditor2)
        Me.UltraGroupBox5.Location = New System.Drawing.Point(417, 127)
        Me.UltraGroupBox5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.Size = New System.Drawing.Size(381, 75)
        Me.UltraGroupBox5.StyleSetName = "White"
        Me.UltraGroupBox5.TabIndex = 48
        '
        'Track_Preset4
        '
        Me.Track_Preset4.BackColor = System.Drawing.Color.Transparent
        Me.Track_Preset4.BackColorInternal = System.Drawing.Color.Transparent
        Me.Track_Preset4.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "PresetGain_Volume_4", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Track_Preset4.Location = New System.Drawing.Point(224, 39)
        Me.Track_Preset4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Track_Preset4.MaxValue = 100
        Me.Track_Preset4.Name = "Track_Preset4"
        Me.Track_Preset4.Size = New System.Drawing.Size(120, 29)
        Me.Track_Preset4.TabIndex = 43
        Me.Track_Preset4.TickmarkSettingsMajor.Frequency = 25
        Me.Track_Preset4.TickmarkSettingsMinor.Frequency = 5
        '
        'UltraTextEditor2
        '
        Appearance28.BackColor = System.Drawing.Color.White
        Me.UltraTextEditor2.Appearance = Appearance28
        Me.UltraTextEditor2.BackColor = System.Drawing.Color.White
        Me.UltraTextEditor2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Caption_4", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.UltraTextEditor2.Location = New System.Drawing.Point(230, 10)
        Me.UltraTextEditor2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraTextEditor2.Name = "UltraTextEditor2"
        Me.UltraTextEditor2.Size = New System.Drawing.Size(120, 21)
        Me.UltraTextEditor2.TabIndex = 19
        Me.UltraTextEditor2.Text = "12 Inch"
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.Cmd_Preset_3)
        Me.UltraGroupBox3.Controls.Add(Me.Lbl_Preset3_Val)
        Me.UltraGroupBox3.Controls.Add(Me.Track_Preset3)
        Me.UltraGroupBox3.Controls.Add(Me.Label14)
        Me.UltraGroupBox3.Controls.Add(Me.Label13)
        Me.UltraGroupBox3.Controls.Add(Me.Txt_Preset_Caption_3)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(32, 127)
        Me.UltraGroupBox3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(381, 75)
        Me.UltraGroupBox3.StyleSetName = "White"
        Me.UltraGroupBox3.TabIndex = 41
        '
        'Track_Preset3
        '
        Me.Track_Preset3.BackColor = System.Drawing.Color.Transparent
        Me.Track_Preset3.BackColorInternal = System.Drawing.Color.Transparent
        Me.Track_Preset3.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "PresetGain_Volume_3", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Track_Preset3.Location = New System.Drawing.Point(224, 40)
        Me.Track_Preset3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Track_Preset3.MaxValue = 100
        Me.Track_Preset3.Name = "Track_Preset3"
        Me.Track_Preset3.Size = New System.Drawing.Size(120, 29)
        Me.Track_Preset3.TabIndex = 43
        Me.Track_Preset3.TickmarkSettingsMajor.Frequency = 25
        Me.Track_Preset3.TickmarkSettingsMinor.Frequency = 5
        '
        'Txt_Preset_Caption_3
        '
        Appearance29.BackColor = System.Drawing.Color.White
        Me.Txt_Preset_Caption_3.Appearance = Appearance29
        Me.Txt_Preset_Caption_3.BackColor = System.Drawing.Color.White
        Me.Txt_Preset_Caption_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Caption_3", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Txt_Preset_Caption_3.Location = New System.Drawing.Point(230, 10)
        Me.Txt_Preset_Caption_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt_Preset_Caption_3.Name = "Txt_Preset_Caption_3"
        Me.Txt_Preset_Caption_3.Size = New System.Drawing.Size(120, 21)
        Me.Txt_Preset_Caption_3.TabIndex = 19
        Me.Txt_Preset_Caption_3.Text = "LP"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.Cmd_Preset_2)
        Me.UltraGroupBox2.Controls.Add(Me.Lbl_Preset2_Val)
        Me.UltraGroupBox2.Controls.Add(Me.Track_Preset2)
        Me.UltraGroupBox2.Controls.Add(Me.Label12)
        Me.UltraGroupBox2.Controls.Add(Me.Label11)
        Me.UltraGroupBox2.Controls.Add(Me.Txt_Preset_Caption_2)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(417, 46)
        Me.UltraGroupBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(381, 75)
        Me.UltraGroupBox2.StyleSetName = "White"
        Me.UltraGroupBox2.TabIndex = 40
        '
        'Track_Preset2
        '
        Me.Track_Preset2.BackColor = System.Drawing.Color.Transparent
        Me.Track_Preset2.BackColorInternal = System.Drawing.Color.Transparent
        Me.Track_Preset2.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "PresetGain_Volume_2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Track_Preset2.Location = New System.Drawing.Point(224, 39)
        Me.Track_Preset2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Track_Preset2.MaxValue = 100
        Me.Track_Preset2.Name = "Track_Preset2"
        Me.Track_Preset2.Size = New System.Drawing.Size(120, 29)
        Me.Track_Preset2.TabIndex = 43
        Me.Track_Preset2.TickmarkSettingsMajor.Frequency = 25
        Me.Track_Preset2.TickmarkSettingsMinor.Frequency = 5
        '
        'Txt_Preset_Caption_2
        '
        Appearance5.BackColor = System.Drawing.Color.White
        Me.Txt_Preset_Caption_2.Appearance = Appearance5
        Me.Txt_Preset_Caption_2.BackColor = System.Drawing.Color.White
        Me.Txt_Preset_Caption_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Caption_2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Txt_Preset_Caption_2.Location = New System.Drawing.Point(230, 10)
        Me.Txt_Preset_Caption_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt_Preset_Caption_2.Name = "Txt_Preset_Caption_2"
        Me.Txt_Preset_Caption_2.Size = New System.Drawing.Size(120, 21)
        Me.Txt_Preset_Caption_2.TabIndex = 19
        Me.Txt_Preset_Caption_2.Text = "12 Inch"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.Cmd_Preset_1)
        Me.UltraGroupBox1.Controls.Add(Me.Lbl_Preset1_Val)
        Me.UltraGroupBox1.Controls.Add(Me.Track_Preset1)
        Me.UltraGroupBox1.Controls.Add(Me.Label9)
        Me.UltraGroupBox1.Controls.Add(Me.Txt_Preset_Caption_1)
        Me.UltraGroupBox1.Controls.Add(Me.Label10)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(32, 46)
        Me.UltraGroupBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(381, 75)
        Me.UltraGroupBox1.StyleSetName = "White"
        Me.UltraGroupBox1.TabIndex = 39
        '
        'Track_Preset1
        '
        Me.Track_Preset1.BackColor = System.Drawing.Color.Transparent
        Me.Track_Preset1.BackColorInternal = System.Drawing.Color.Transparent
        Me.Track_Preset1.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_Settings, "PresetGain_Volume_1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Track_Preset1.Location = New System.Drawing.Point(224, 39)
        Me.Track_Preset1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Track_Preset1.MaxValue = 100
        Me.Track_Preset1.Name = "Track_Preset1"
        Me.Track_Preset1.Size = New System.Drawing.Size(120, 29)
        Me.Track_Preset1.TabIndex = 42
        Me.Track_Preset1.TickmarkSettingsMajor.Frequency = 25
        Me.Track_Preset1.TickmarkSettingsMinor.Frequency = 5
        '
        'Txt_Preset_Caption_1
        '
        Appearance26.BackColor = System.Drawing.Color.White
        Me.Txt_Preset_Caption_1.Appearance = Appearance26
        Me.Txt_Preset_Caption_1.BackColor = System.Drawing.Color.White
        Me.Txt_Preset_Caption_1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_Settings, "PresetGain_Caption_1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Txt_Preset_Caption_1.Location = New System.Drawing.Point(230, 10)
        Me.Txt_Preset_Caption_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt_Preset_Caption_1.Name = "Txt_Preset_Caption_1"
        Me.Txt_Preset_Caption_1.Size = New System.Drawing.Size(120, 21)
        Me.Txt_Preset_Caption_1.TabIndex = 19
        Me.Txt_Preset_Caption_1.Text = "7 Inch"
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.QuasavioLabel10)
        Me.UltraTabPageControl1.Controls.Add(Me.QuasavioLabel11)
        Me.UltraTabPageControl1.Controls.Add(Me.QuasavioNumericTextbox5)
        Me.UltraTabPageControl1.Controls.Add(Me.QuasavioNumericTextbox6)
        Me.UltraTabPageControl1.Controls.Add(Me.QuasavioLabel12)
        Me.UltraTabPageControl1.Controls.Add(Me.QuasavioLabel13)
        Me.UltraTabPageControl1.Controls.Add(Me.QuasavioLabel9)
        Me.UltraTabPageControl1.Controls.Add(Me.PictureBox2)
        Me.UltraTabPageControl1.Controls.Add(Me.PictureBox1)
        Me.UltraTabPageControl1.Controls.Add(Me.Label27)
        Me.UltraTabPageControl1.Controls.Add(Me.Label26)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraNumericEditor2)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraNumericEditor1)
        Me.UltraTabPageControl1.Controls.Add(Me.Label25)
        Me.UltraTabPageControl1.Controls.Add(Me.Label24)
        Me.UltraTabPageControl1.Controls.Add(Me.Label23)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(928, 368)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(16, 52)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(13, 18)
        Me.PictureBox2.TabIndex = 47
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 85)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(13, 18)
        Me.PictureBox1.TabIndex = 46
        Me.PictureBox1.TabStop = False
        '
        'Tab_SilenceDetection
        '
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioCheckEditor3)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioCheckEditor2)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioNumericTextbox4)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioLabel8)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioLabel6)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioLabel7)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioNumericTextbox3)
        Me.Tab_SilenceDetection.Controls.Add(Me.QuasavioLabel5)
        InitializeTabsLayout()
        InitializeFadingEncodingGainLayout()
        InitializeDevicesSilenceAboutLayout()
        InitializeSerialLayout()
    End Sub
End Class
