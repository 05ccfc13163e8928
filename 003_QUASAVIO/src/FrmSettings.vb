' Part of the settings form that disposes the designer's component container before the base form,
' and holds per-form state: a loading flag, the current saved settings, value lists for frequency,
' channels and bits per sample, and fade curve ids.
#Region " Importing What is needed "

Imports QUASAVIO.Objects.MySettings

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's disposal run even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region " Variables and Precodes "

    Dim m_nScaleDesignerFadeInId As Int32 = 0
    Dim m_nScaleDesignerFadeOutId As Int32 = 0
    Dim m_bIsLoading As Boolean = True
    Private m_oCurrentSettings As QUASAVIO.Objects.MySettings.SavedSettings
    Private m_bIsRegisteration As Boolean = False
    Dim m_oValListFrequency As Infragistics.Win.ValueList
    Dim m_oValListChannels As Infragistics.Win.ValueList
    Dim m_oValListBitsPerSample As Infragistics.Win.ValueList

#End Region

    ''' <summary>
    ''' Assigning Nothing to an Integer stores 0.
    ''' </summary>
    Friend m_iSettingsCurveDesigner_FadeIn_Id As Integer = Nothing
    Friend m_iSettingsCurveDesigner_FadeOut_Id As Integer = Nothing

    Private m_bAboutUsRefreshed As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
