' A Windows Forms user control for viewing and editing the tag and file details of one recorded
' audio item, bound through a binding source. LoadRecordedItem must run first: it fills the genre
' list, binds the item and shows or hides panels depending on whether the item is temporary.
' SaveChanges renames the file on disk when the item asks for it, raising a close event before the
' rename and an open event after it, both on the shared MDI form's thread. Edits to the name
' fields refresh the bound filename, and Enter moves focus forward.
Imports QUASAVIO.Objects.SharedElements

Namespace UserControls
Public Class RecordItemInfo
    Private m_bDisableFileUpdate As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub RecordItemInfo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus


    End Sub

    Private Sub RecordItemInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Me.DesignMode Then

            End If

        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stays Nothing until LoadRecordedItem runs; SaveChanges and the folder click use it directly,
    ''' so they need a loaded item.
    ''' </summary>
    Private m_oRecordedItem As AudioInfo.RecordedItem = Nothing
    Public ReadOnly Property RecordedItem() As AudioInfo.RecordedItem
        Get
            Return m_oRecordedItem
        End Get
    End Property

    ''' <summary>
    ''' Browsable(False) keeps this property out of the designer's property grid.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property DisableFileUpdate() As Boolean
        Get
            Return m_bDisableFileUpdate
        End Get
        Set(ByVal value As Boolean)
            m_bDisableFileUpdate = value
        End Set
    End Property

#Region "AudacityWorker"
    Public Event CloseAuDJStudioSound(ByVal sender As Object)
    Public Event OpenAuDJStudioSound(ByVal sender As Object, ByVal Row As Infragistics.Win.UltraWinGrid.UltraGridRow)

    Private Delegate Sub del_RaiseEvent_CloseAuDJStudioSound()
    Private Sub RaiseEvent_CloseAuDJStudioSound()
        Try
            ' From a worker thread the method calls itself again through the MDI form's Invoke,
            ' which blocks until the UI thread has raised the event; on the UI thread it raises
            ' the event at once.
            If SharedElements.Objects.MDIForm.InvokeRequired Then
                Dim d As New del_RaiseEvent_CloseAuDJStudioSound(AddressOf RaiseEvent_CloseAuDJStudioSound)
                SharedElements.Objects.MDIForm.Invoke(d)
            Else
                RaiseEvent CloseAuDJStudioSound(Me)
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Delegate Sub del_RaiseEvent_OpenAuDJStudioSound(ByVal Row As Infragistics.Win.UltraWinGrid.UltraGridRow)
    Private Sub RaiseEvent_OpenAuDJStudioSound(ByVal Row As Infragistics.Win.UltraWinGrid.UltraGridRow)
        Try
            If SharedElements.Objects.MDIForm.InvokeRequired Then
                Dim d As New del_RaiseEvent_OpenAuDJStudioSound(AddressOf RaiseEvent_OpenAuDJStudioSound)
                ' Row goes to the re-invoked method as the delegate's single argument.
                SharedElements.Objects.MDIForm.Invoke(d, Row)
            Else
                RaiseEvent OpenAuDJStudioSound(Me, Row)
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub
#End Region

    Public Sub LoadRecordedItem(ByVal Item As AudioInfo.RecordedItem)
        Try
            ' The genre list is built from the Genres enum only on the first load, so later loads
            ' keep the existing list and do not rebind it.
            If Cbo_MoreInfo_Genre.DataSource Is Nothing Then Cbo_MoreInfo_Genre.DataSource = Methods.GetCollectionFromEnum(GetType(AudioInfo.ApplyMP3Tagging.Genres))
            m_oRecordedItem = Item
            Me.BindingSource_RecordedItem.DataSource = m_oRecordedItem

            ' Only a temporary item gets the default genre from settings preselected in the combo.
            If m_oRecordedItem.IsTemporary Then
                Methods.SelectIDInCombo(SharedElements.Objects.MySettings.DefaultGenreID, Cbo_MoreInfo_Genre)
            End If

            ' For a temporary item both panels are hidden and the copy link appears only if a
            ' previous recording exists. For a saved item the panels are shown and the link is
            ' hidden.
            Panel_RecordedInfo.Visible = Not m_oRecordedItem.IsTemporary
            Link_MoreInfo_CopyFromLast.Visible = SharedElements.Objects.LastRecordedItem IsNot Nothing AndAlso m_oRecordedItem.IsTemporary
            Panel_MoreInfo_Folder.Visible = Not m_oRecordedItem.IsTemporary

        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Public Sub FocusFirstControl()
        Txt_MoreInfo_Artist.Focus()
    End Sub

    Public Sub SaveChanges(ByVal GridRow As Infragistics.Win.UltraWinGrid.UltraGridRow)
        Try

            ' The close event comes before the rename and the open event after it, whether or not
            ' the rename succeeds. If the file is already gone from disk, no rename is tried, but
            ' the open event is still raised.
            If m_oRecordedItem.RenameIsNeeded Then
                RaiseEvent_CloseAuDJStudioSound()
                If Not m_oRecordedItem.IsDeletedOnDisk Then
                    If m_oRecordedItem.RenameFile Then
                        ' The recently recorded list is refreshed only after a successful rename;
                        ' a failure shows a message instead.
                        SharedElements.Objects.RecentlyRecorded.Update()
                    Else
                        UserControls.Msgbox.Core.ShowDialog("The file could not be renamed", UserControls.Msgbox.Core.eButtons.OKOnly, UserControls.Msgbox.Core.eImages.Error, "Error")
                    End If
                End If
                RaiseEvent_OpenAuDJStudioSound(GridRow)
            End If

        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Link_MoreInfo_CopyFromLast_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_MoreInfo_CopyFromLast.LinkClicked
        Try
            If m_oRecordedItem IsNot Nothing AndAlso SharedElements.Objects.LastRecordedItem IsNot Nothing Then
                m_oRecordedItem.CopyDetailsFromChild(SharedElements.Objects.LastRecordedItem)
                ' The copy changed the item's values outside the bindings, so every bound control
                ' re-reads them. False means only values are refreshed, not the binding schema.
                Me.BindingSource_RecordedItem.ResetBindings(False)
                Txt_MoreInfo_Title.Focus()
                Txt_MoreInfo_Title.SelectAll()
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Txt_MoreInfo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_MoreInfo_Artist.ValueChanged, Txt_MoreInfo_Title.ValueChanged, Txt_MoreInfo_Mix.ValueChanged, Txt_MoreInfo_Track.ValueChanged
        ' Pulls the filename property back from the data source into its textbox, so the shown
        ' filename follows edits to artist, title, mix or track.
        Txt_MoreInfo_Filename.DataBindings.Item("Text").ReadValue()
    End Sub

    Private Sub Pic_MoreInfo_OpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_MoreInfo_OpenFolder.Click
        Try
            Dim oFile As New IO.FileInfo(m_oRecordedItem.Path)
            If oFile.Exists Then
                ' "/select," makes Explorer open the containing folder with the file highlighted;
                ' the quotes keep paths with spaces whole.
                System.Diagnostics.Process.Start("explorer.exe", "/select,""" & m_oRecordedItem.Path & """")
            Else
                UserControls.Msgbox.Core.ShowDialog("The file '" & m_oRecordedItem.SaveAsFilename & "' does not appear to exist", UserControls.Msgbox.Core.eButtons.OKOnly, UserControls.Msgbox.Core.eImages.Exclamation, "File not found")
                ' When the file is missing, the folder it should be in is opened after the
                ' message.
                System.Diagnostics.Process.Start("explorer.exe", """" & (New IO.FileInfo(m_oRecordedItem.Path)).DirectoryName & """")
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Controls_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_MoreInfo_Title.KeyDown, Txt_MoreInfo_Track.KeyDown, Txt_MoreInfo_Label.KeyDown, Txt_MoreInfo_Mix.KeyDown, Txt_MoreInfo_Artist.KeyDown, Txt_MoreInfo_Album.KeyDown, Cbo_MoreInfo_Genre.KeyDown
        Try
            ' Enter acts like Tab: it moves forward among tab stops, including nested controls,
            ' and wraps past the last one. A control with no parent is left alone.
            If e.KeyCode = Keys.Enter Then
                Dim oParent As Control = CType(sender, Control).Parent
                If oParent IsNot Nothing Then
                    oParent.SelectNextControl(CType(sender, Control), True, True, True, True)
                End If
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub Cbo_MoreInfo_Genre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Cbo_MoreInfo_Genre.KeyPress

    End Sub

    Private Sub Cbo_MoreInfo_Genre_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Cbo_MoreInfo_Genre.PreviewKeyDown

    End Sub
End Class
End Namespace
