Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl_Main As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents Tab_Recording As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label1 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Cbo_MoreInfo_Genre As QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
    Friend WithEvents BindingSource_Settings As System.Windows.Forms.BindingSource
    Friend WithEvents Label2 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Grid_OutputTypes As QUASAVIO.Objects.UserControls.QUASAVIOGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Cmd_Close As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Tab_Fading As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Chk_FadingIn_Enabled As QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
    Friend WithEvents Label3 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents UltraCheckEditor1 As QUASAVIO.Objects.UserControls.QUASAVIOCheckEditor
    Friend WithEvents Label4 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Opt_FadeOut_Smooth As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Opt_FadeOut_Cosine As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Opt_FadeOut_Exponential As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Opt_FadeOut_Linear As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Opt_FadeIn_Smooth As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Opt_FadeIn_Cosine As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Opt_FadeIn_Exponential As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Opt_FadeIn_Linear As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Pic_FadeIn As System.Windows.Forms.PictureBox
    Friend WithEvents AuSoundEditor As AudioSoundEditor.AudioSoundEditor
    Friend WithEvents Panel_FadeOut As System.Windows.Forms.Panel
    Friend WithEvents Pic_FadeOut As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_FadeIn As System.Windows.Forms.Panel
    Friend WithEvents UltraNumericEditor4 As QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
    Friend WithEvents UltraNumericEditor3 As QUASAVIO.Objects.UserControls.QUASAVIONumericTextbox
    Friend WithEvents Tab_MP3Encoding As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Opt_MP3Encoding_ABR As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Opt_MP3Encoding_CBR As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Label5 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Opt_MP3Encoding_VBR As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Cbo_Mp3Encoding_CBR_ABR_Bits As QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
    Friend WithEvents Label7 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Cbo_Mp3Encoding_VBR_Bits As QUASAVIO.Objects.UserControls.QUASAVIOComboEditor
    Friend WithEvents Label6 As QUASAVIO.Objects.UserControls.QUASAVIOLabel
    Friend WithEvents Opt_FadeOut_Custom As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Opt_FadeIn_Custom As QUASAVIO.Objects.UserControls.QUASAVIOOptionBox
    Friend WithEvents Tab_GainAdjustment As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label8 As QUASAVIO.Objects.UserControls.QUASAVIOLabel

End Class
