' A picture box that swaps its displayed image by state: disabled, flashing, mouse pressed, mouse
' over, or normal. The Enabled, mouse and flash members only update state flags and then call
' RefreshCurrentImage, which alone picks the image from a fixed priority order. Each state image
' is optional; a state whose image is Nothing falls through to the next lower priority, ending at
' the normal image.
Imports System.Windows.Forms
Imports System.Drawing
Namespace UserControls
Public Class QUASAVIOPictureOver
    Inherits PictureBox

    ''' <summary>
    ''' Normal image, kept here so it can be restored after another state image has been shown in
    ''' the base control.
    ''' </summary>
    Private m_oImg As Image
    Private m_oImgOver As Image
    Private m_oImgFlash As Image
    Private m_oImgMouseDown As Image
    Private m_oImgDisabled As Image

    ''' <summary>
    ''' Set through FlashImgShowing; it outranks both mouse states but not the disabled image.
    ''' </summary>
    Private m_bFlashImgShowing As Boolean
    Private m_bIsMouseOver As Boolean = False
    Private m_bIsMouseDown As Boolean = False

    ''' <summary>
    ''' Shadows the base Image so callers set the normal image; the setter shows it at once, and the
    ''' next state change reapplies the priority order.
    ''' </summary>
    Public Overloads Property Image() As Image
        Get
            Return m_oImg
        End Get
        Set(ByVal value As Image)
            m_oImg = value
            MyBase.Image = value
        End Set
    End Property
    ''' <summary>
    ''' This setter and the disabled, mouse-down and flash setters only store the image; it appears
    ''' at the next call to RefreshCurrentImage.
    ''' </summary>
    Public Property ImageOver() As Image
        Get
            Return m_oImgOver
        End Get
        Set(ByVal value As Image)
            m_oImgOver = value
        End Set
    End Property


    Public Property ImageDisabled() As Image
        Get
            Return m_oImgDisabled
        End Get
        Set(ByVal value As Image)
            m_oImgDisabled = value
        End Set
    End Property

    Public Property ImageMouseDown() As Image
        Get
            Return m_oImgMouseDown
        End Get
        Set(ByVal value As Image)
            m_oImgMouseDown = value
        End Set
    End Property

    Public Property ImageFlash() As Image
        Get
            Return m_oImgFlash
        End Get
        Set(ByVal value As Image)
            m_oImgFlash = value
        End Set
    End Property

    Public Property FlashImgShowing() As Boolean
        Get
            Return m_bFlashImgShowing
        End Get
        Set(ByVal value As Boolean)
            ' Only an actual change triggers a refresh, so setting the same value again does
            ' nothing.
            If m_bFlashImgShowing <> value Then
                m_bFlashImgShowing = value
                RefreshCurrentImage()
            End If
        End Set
    End Property

    Private Sub QUASAVIOPictureOver_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        Try
            RefreshCurrentImage()
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub
    Private Sub QUASAVIOPictureOver_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Try
            ' Clearing the press flag lets the hover image return; if the pointer has already
            ' left, m_bIsMouseOver is False and the normal image shows.
            m_bIsMouseDown = False
            RefreshCurrentImage()
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub QUASAVIOPictureOver_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try
            m_bIsMouseDown = True
            RefreshCurrentImage()
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub
    Private Sub QUASAVIOPictureOver_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Try
            m_bIsMouseOver = True
            RefreshCurrentImage()
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub QUASAVIOPictureOver_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Try
            m_bIsMouseOver = False
            RefreshCurrentImage()
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The first state that is active and has an image wins. Example: enabled, flash off, mouse
    ''' pressed while over, ImageMouseDown Nothing: the press branch is skipped and ImageOver is
    ''' shown.
    ''' </summary>
    Private Sub RefreshCurrentImage()

        If Me.Enabled = False AndAlso m_oImgDisabled IsNot Nothing Then
            MyBase.Image = m_oImgDisabled

        ElseIf m_bFlashImgShowing AndAlso m_oImgFlash IsNot Nothing Then
            MyBase.Image = m_oImgFlash

        ElseIf m_bIsMouseDown AndAlso m_oImgMouseDown IsNot Nothing Then
            MyBase.Image = m_oImgMouseDown

        ElseIf m_bIsMouseOver AndAlso m_oImgOver IsNot Nothing Then
            MyBase.Image = m_oImgOver

        Else
            MyBase.Image = m_oImg
        End If
    End Sub
End Class
End Namespace
