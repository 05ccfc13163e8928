' A track bar that shows an alternate thumb image while disabled and restores the original when
' enabled. RefreshEnabled, called on each Enabled change and whenever ImageDisabled is set, caches
' the first non-null thumb image and swaps between it and the disabled image.
Imports Infragistics.Win.UltraWinEditors
Namespace UserControls
Public Class QUASAVIOTrackbar
    Inherits UltraTrackBar

    Private m_oImageDisabled As System.Drawing.Image
    Private m_oImageOrig As System.Drawing.Image

    Public Property ImageDisabled() As System.Drawing.Image
        Get
            Return m_oImageDisabled
        End Get
        Set(ByVal value As System.Drawing.Image)
            m_oImageDisabled = value
            RefreshEnabled()
        End Set
    End Property


    Private Sub QUASAVIOTrackbar_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        Try
            RefreshEnabled()
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Public Sub RefreshEnabled()
        Try
            ' The capture happens once, before any swap, so the disabled image is never cached as
            ' the original; a later change to ThumbAppearance.Image is overwritten by the cached
            ' image on the next refresh. While the thumb has no image, nothing is swapped and the
            ' capture is tried again on the next call.
            If m_oImageOrig Is Nothing Then
                m_oImageOrig = Me.ThumbAppearance.Image
            End If
            ' Without a disabled image the original thumb image is shown, also when disabled.
            If m_oImageOrig IsNot Nothing Then
                If Me.Enabled = True OrElse m_oImageDisabled Is Nothing Then
                    Me.ThumbAppearance.Image = m_oImageOrig
                Else
                    Me.ThumbAppearance.Image = m_oImageDisabled
                End If
            End If
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

End Class
End Namespace
