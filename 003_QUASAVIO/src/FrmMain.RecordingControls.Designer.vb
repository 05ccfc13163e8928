Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents AURecorder As AudioSoundRecorder.AudioSoundRecorder
    Friend WithEvents Grid_RecentlyRecorded As QUASAVIO.Objects.UserControls.QUASAVIOGrid
    Friend WithEvents TabControl_Main As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents Tab_RecentlyRecorded As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Tab_FileDetails As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Lbl_AutoGain_Value As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Panel_Debug_Out As System.Windows.Forms.Panel
    Friend WithEvents Label11 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label9 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label10 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label8 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label7 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label6 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label5 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label4 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label3 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label2 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_OutputVolumeL As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label12 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_AvgDecibels_R_Out As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_AvgDecibels_L_Out As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_TotalDB_R_Out As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_TotalDB_L_Out As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_GainDB_Out As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_Gain_Out As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_DecibelsR_Out As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_DecibelsL_Out As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_OutputVolumeR As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents BindingSource_RecordedItem As System.Windows.Forms.BindingSource
    Friend WithEvents Cmd_ViewSettings As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_StopRecording As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_StartRecording As QUASAVIO.Objects.UserControls.QUASAVIOButtonEnabledRestricted
    Friend WithEvents Lbl_RecordingLength As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Chk_ContinuousRecording As QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
    Friend WithEvents Txt_ContinuousRecording_Track As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label24 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents AuSoundEditor_Recording As AudioSoundEditor.AudioSoundEditor
    Friend WithEvents Pic_Debug As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_ChannelVol_Value As QUASAVIO.Objects.UserControls.QUASAVIOLabel
End Class
