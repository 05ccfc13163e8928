Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents AuDjStudio As AudioDjStudio.AudioDjStudio
    Friend WithEvents Cmd_Playback_Stop As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_Playback_Play As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_Playback_StepBack30 As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_Playback_StepBack5 As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_Playback_StepForw30 As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_Playback_StepForw5 As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Panel_Playback As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Playback_Position As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents BindingSource_Settings As System.Windows.Forms.BindingSource
    Friend WithEvents Cmd_PresetGain_1 As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_PresetGain_2 As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Cmd_PresetGain_3 As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Lbl_Playback_TotalLen As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Cmd_StartRecordingFadeIn As QUASAVIO.Objects.UserControls.QUASAVIOButtonEnabledRestricted
    Friend WithEvents Cmd_StopRecordingFadeOut As QUASAVIO.Objects.UserControls.QUASAVIOButton
    Friend WithEvents Recording_FileInfo As QUASAVIO.Objects.UserControls.RecordItemInfo
    Friend WithEvents Tab_RecordingDetails As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Recording_RecordingInfo As QUASAVIO.Objects.UserControls.RecordItemInfo
    Friend WithEvents Tab_SoundLevels As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Panel_Debug_In As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Debug_AvgDecibels_R_In As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_AvgDecibels_L_In As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_TotalDB_R_In As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_TotalDB_L_In As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_GainDB_In As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_Gain_In As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_DecibelsR_In As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_DecibelsL_In As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_InputVolumeR As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Lbl_Debug_InputVolumeL As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label17 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label18 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label19 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label20 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label21 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label22 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Label23 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
End Class
