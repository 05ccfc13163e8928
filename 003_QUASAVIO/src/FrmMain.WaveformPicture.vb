' Extends the main form with a public PictureBox field that raises events to Handles clauses.
Imports AudioSoundEditor
Imports Infragistics.Win.UltraWinGrid



Imports QUASAVIO.Objects.UserControls

Imports QUASAVIO.Objects.UserControls.QUASAVIOPictureOver

Imports System.Math

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning another PictureBox here moves Handles-bound event handlers onto the new instance
    ''' automatically.
    ''' </summary>
    Public WithEvents Pic_WaveForm As System.Windows.Forms.PictureBox

#Region "Audio Sound Editor Component"
#End Region

End Class
