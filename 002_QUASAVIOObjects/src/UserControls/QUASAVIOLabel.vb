Imports Infragistics.Win.Misc

Namespace UserControls
''' <summary>
''' Label with the QUASAVIO tooltip handling: TooltipText shows while the mouse is over it.
''' </summary>
Public Class QUASAVIOLabel
    Inherits UltraLabel

    Public Property TooltipText() As String
        Get
            Return m_sTooltipText
        End Get
        Set(ByVal value As String)
            m_sTooltipText = value
        End Set
    End Property
    Private m_sTooltipText As String
    Public Property TooltipsAlwaysShow() As Boolean
        Get
            Return m_bTooltipsAlwaysShow
        End Get
        Set(ByVal value As Boolean)
            m_bTooltipsAlwaysShow = value
        End Set
    End Property
    Private m_bTooltipsAlwaysShow As Boolean = False

    Private Sub QUASAVIOLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Try
            ' An unset TooltipText equals String.Empty in VB string comparison, so no tooltip is
            ' shown.
            If TooltipText <> String.Empty Then
                ' Each '#' is turned into a CRLF line break, so "Title#Detail" shows on two lines.
                SharedElements.Methods.ShowTooltipOnControl(Me, Replace(TooltipText, "#", vbCrLf))
            End If
        Catch ex As Exception
            ' Failures go to RaiseQuickError rather than out of the mouse event.
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub QUASAVIOLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Try
            ' This runs on every leave, pairing with the show done on enter.
            SharedElements.Methods.HideTooltipIfVisible(Me)
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

End Class
End Namespace
