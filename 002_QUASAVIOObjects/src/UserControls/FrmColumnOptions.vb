' A dialog that edits the grid's active-cell column in place: on load it fills a property grid and
' two text boxes from that column, and every text change is written straight back to the column.
Imports Infragistics.Win.UltraWinGrid

Namespace UserControls

    Public Class FrmColumnOptions
        Private m_oGrid As QUASAVIOGrid
        Private m_oColumn As UltraGridColumn = Nothing

        Sub New(ByVal Grid As QUASAVIOGrid)
            InitializeComponent()
            m_oGrid = Grid

            ' The column is captured once here, so Grid.ActiveCell must already be set, and later
            ' changes of the active cell don't retarget the dialog.
            Me.m_oColumn = Grid.ActiveCell.Column
        End Sub

        Private Sub FrmColumnOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
            Try
                Me.PropertyGrid.SelectedObject = m_oColumn
                Me.Txt_Description.Text = Me.m_oColumn.Header.Caption
                Me.Txt_Format.Text = m_oColumn.Format
            Catch ex As Exception
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

        Private Sub Txt_Description_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Description.ValueChanged
            ' Edits go to the live column as the text changes, with no copy kept to roll back.
            Me.m_oColumn.Header.Caption = Me.Txt_Description.Text
        End Sub

        Private Sub Txt_Format_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Format.ValueChanged
            Me.m_oColumn.Format = Me.Txt_Format.Text
        End Sub

    End Class

End Namespace
