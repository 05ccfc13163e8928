' A text editor that can select all of its text whenever it gains focus, controlled by the
' SelectAllOnFocus flag, which defaults to False.
Imports Infragistics.Win.UltraWinEditors

Namespace UserControls
Public Class QUASAVIOTextbox
    Inherits UltraTextEditor

    Private Sub QUASAVIOTextbox_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated
        Try

        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private m_bSelectAllOnFocus As Boolean = False

    Public Property SelectAllOnFocus() As Boolean
        Get
            Return m_bSelectAllOnFocus
        End Get
        Set(ByVal Value As Boolean)
            m_bSelectAllOnFocus = Value
        End Set
    End Property

    Private Sub QUASAVIOTextbox_AfterEnterEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.AfterEnterEditMode
        If m_bSelectAllOnFocus Then

        End If
    End Sub

    ''' <summary>
    ''' SelectAll runs on each Enter event while the flag is set; changing the flag affects only
    ''' later entries.
    ''' </summary>
    Private Sub QUASAVIOTextbox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        If m_bSelectAllOnFocus Then
            Me.SelectAll()
        End If
    End Sub
End Class
End Namespace
