Imports Infragistics.Win.UltraWinGrid
Imports QUASAVIO.Objects.SharedElements

Namespace UserControls
''' <summary>
''' Grid with the QUASAVIO tooltip handling. It keeps its band 0 column layout (key, caption,
''' width, hidden, position) in Settings\GridLayout.&lt;grid name&gt;.config: SaveLayoutToDisk writes
''' it and the next InitializeLayout puts it back. A right click opens FrmColumnOptions for the
''' active cell's column.
''' </summary>
Public Class QUASAVIOGrid
    Inherits UltraGrid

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

    Private Sub QUASAVIOGrid_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Try
            ' VB treats a Nothing string as equal to String.Empty, so an unset TooltipText skips
            ' the tooltip.
            If TooltipText <> String.Empty Then
                ' Each '#' is replaced with CRLF, so "Name#Size" shows as two lines.
                Methods.ShowTooltipOnControl(Me, Replace(TooltipText, "#", vbCrLf))
            End If
        Catch ex As Exception
            ' Errors are reported through RaiseQuickError instead of escaping the event handler.
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub QUASAVIOGrid_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Try
            Methods.HideTooltipIfVisible(Me)
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private ReadOnly Property LayoutPath() As String
        Get
            ' The file name comes from Me.Name, so a grid named Grid1 uses
            ' GridLayout.Grid1.config, and grids sharing a Name share one file.
            Return Methods.ApplicationDirectory(Methods.eAppPathType.SettingsFolder) & "GridLayout." & Me.Name & ".config"
        End Get
    End Property

    Public Sub SaveLayoutToDisk()
        Try
            ' With no bands, for example before any data is bound, nothing is written.
            If Me.DisplayLayout.Bands.Count > 0 Then
                MySettings.GridLayoutColumnColl.SaveToPath(Me, LayoutPath)
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saved columns that no longer exist are skipped; positions are applied lowest first.
    ''' </summary>
    Private Sub QUASAVIOGrid_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles MyBase.InitializeLayout
        Try
            ' Without a saved file or any band, the layout the grid built is left as it is.
            If Not New IO.FileInfo(LayoutPath).Exists OrElse e.Layout.Bands.Count = 0 Then Exit Sub
            Dim oColl As MySettings.GridLayoutColumnColl = MySettings.GridLayoutColumnColl.LoadFromPath(LayoutPath)
            ' The collection is copied into a List so it can be sorted by VisiblePos.
            Dim oItems As New List(Of MySettings.GridLayoutColumnItem)
            For Index As Integer = 0 To oColl.Count - 1
                oItems.Add(oColl(Index))
            Next
            ' Ascending order means each later assignment targets a higher slot than those already
            ' set, so saved positions 2, 0, 1 are applied as 0, 1, 2.
            oItems.Sort(AddressOf CompareVisiblePos)
            ' Only band 0 is restored, and child bands keep their default layout.
            Dim oColumns As ColumnsCollection = e.Layout.Bands(0).Columns
            For Each oItem As MySettings.GridLayoutColumnItem In oItems
                If oColumns.Exists(oItem.Key) Then
                    With oColumns(oItem.Key)
                        .Header.Caption = oItem.Caption
                        .Width = oItem.Width
                        .Hidden = oItem.IsHidden
                        .Header.VisiblePosition = oItem.VisiblePos
                    End With
                End If
            Next
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Integer.CompareTo gives ascending VisiblePos. List.Sort is unstable, so items with equal
    ''' positions may be applied in any order.
    ''' </summary>
    Private Shared Function CompareVisiblePos(ByVal x As MySettings.GridLayoutColumnItem, ByVal y As MySettings.GridLayoutColumnItem) As Integer
        Return x.VisiblePos.CompareTo(y.VisiblePos)
    End Function

    Private Sub QUASAVIOGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick
        Try
            ' A right click with no active cell opens nothing, and other buttons are ignored.
            If e.Button = MouseButtons.Right AndAlso Me.ActiveCell IsNot Nothing Then
                ' Using disposes the dialog after ShowDialog returns. The dialog is shown modally
                ' over the form holding the grid.
                Using oForm As New FrmColumnOptions(Me)
                    oForm.ShowDialog(Me.FindForm())
                End Using
            End If
        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

End Class
End Namespace
