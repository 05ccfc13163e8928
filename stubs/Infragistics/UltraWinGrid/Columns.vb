' Stand-in for Infragistics' Infragistics.Win.UltraWinGrid columns: UltraGridColumn,
' ColumnHeader and ColumnsCollection, each over a DataGridView column. Bound columns are the
' list's public properties; Add makes an unbound column whose cells hold what the code puts in
' them. Keys compare without regard to case.
Namespace Infragistics.Win.UltraWinGrid

    Public Class ColumnHeader

        Private ReadOnly m_oColumn As UltraGridColumn
        Private WithEvents m_oAppearance As New Appearance

        Friend Sub New(ByVal column As UltraGridColumn)
            m_oColumn = column
        End Sub

        Public Property Caption() As String
            Get
                Return m_oColumn.GridColumn.HeaderText
            End Get
            Set(ByVal value As String)
                m_oColumn.GridColumn.HeaderText = value
            End Set
        End Property

        Public Property VisiblePosition() As Integer
            Get
                Return m_oColumn.GridColumn.DisplayIndex
            End Get
            Set(ByVal value As Integer)
                Dim oGridColumn As DataGridViewColumn = m_oColumn.GridColumn
                ' A column that is not on a grid discards the position it is given, whereas
                ' Infragistics' header keeps its VisiblePosition as a value of its own.
                If oGridColumn.DataGridView Is Nothing Then Return
                Dim oColumns As DataGridViewColumnCollection = oGridColumn.DataGridView.Columns
                Dim iPosition As Integer = Math.Max(0, Math.Min(value, oColumns.Count - 1))
                oGridColumn.DisplayIndex = iPosition
                ' Mono's grid puts the column it lists first in front on an equal display index, so
                ' there the columns from this position on are moved to the end, in their new order.
                If oGridColumn.DisplayIndex <> iPosition Then
                    Dim oOrder As New List(Of DataGridViewColumn)(oColumns.Cast(Of DataGridViewColumn)().Where(Function(c) c IsNot oGridColumn).OrderBy(Function(c) c.DisplayIndex))
                    oOrder.Insert(iPosition, oGridColumn)
                    For i As Integer = iPosition To oOrder.Count - 1
                        oOrder(i).DisplayIndex = oColumns.Count
                    Next
                End If
            End Set
        End Property

        Public Property Appearance() As Appearance
            Get
                Return m_oAppearance
            End Get
            Set(ByVal value As Appearance)
                m_oAppearance = If(value, New Appearance)
                ApplyAppearance()
            End Set
        End Property

        Friend Sub ApplyAppearance() Handles m_oAppearance.Changed
            UltraGrid.ApplyToStyle(m_oAppearance, m_oColumn.GridColumn.HeaderCell.Style)
        End Sub

    End Class

    Public Class UltraGridColumn

        Private WithEvents m_oCellAppearance As New Appearance
        Private m_eStyle As ColumnStyle = ColumnStyle.Default

        Friend GridColumn As DataGridViewColumn

        Friend Sub New(ByVal gridColumn As DataGridViewColumn)
            Me.GridColumn = gridColumn
            gridColumn.Tag = Me
            Header = New ColumnHeader(Me)
        End Sub

        ' The wrapper of a DataGridView column, made on first use.
        Friend Shared Function [Of](ByVal gridColumn As DataGridViewColumn) As UltraGridColumn
            Dim oColumn As UltraGridColumn = TryCast(gridColumn.Tag, UltraGridColumn)
            If oColumn Is Nothing Then oColumn = New UltraGridColumn(gridColumn)
            Return oColumn
        End Function

        Public ReadOnly Property Key() As String
            Get
                Return GridColumn.Name
            End Get
        End Property

        Public ReadOnly Property Header() As ColumnHeader

        ' Unbound columns show what the code stored in their cells.
        Friend ReadOnly Property IsBound() As Boolean
            Get
                Return GridColumn.DataPropertyName <> String.Empty
            End Get
        End Property

        Public Property Width() As Integer
            Get
                Return GridColumn.Width
            End Get
            Set(ByVal value As Integer)
                GridColumn.Width = value
            End Set
        End Property

        Public Property Hidden() As Boolean
            Get
                Return Not GridColumn.Visible
            End Get
            Set(ByVal value As Boolean)
                GridColumn.Visible = Not value
            End Set
        End Property

        Public Property Format() As String
            Get
                Return GridColumn.DefaultCellStyle.Format
            End Get
            Set(ByVal value As String)
                GridColumn.DefaultCellStyle.Format = value
            End Set
        End Property

        Public Property CellAppearance() As Appearance
            Get
                Return m_oCellAppearance
            End Get
            Set(ByVal value As Appearance)
                m_oCellAppearance = If(value, New Appearance)
                ApplyCellAppearance()
            End Set
        End Property

        Private Sub ApplyCellAppearance() Handles m_oCellAppearance.Changed
            UltraGrid.ApplyToStyle(m_oCellAppearance, GridColumn.DefaultCellStyle)
        End Sub

        ''' <summary>The values a cell of this column may take, shown by their DisplayText.</summary>
        Public Property ValueList() As ValueList

        Public Property ButtonDisplayStyle() As ButtonDisplayStyle

        ''' <summary>Button makes the column a DataGridView button column.</summary>
        Public Property Style() As ColumnStyle
            Get
                Return m_eStyle
            End Get
            Set(ByVal value As ColumnStyle)
                If value = m_eStyle Then Return
                m_eStyle = value
                Dim oNew As DataGridViewColumn = If(value = ColumnStyle.Button, New DataGridViewButtonColumn(), CType(New DataGridViewTextBoxColumn(), DataGridViewColumn))
                ReplaceGridColumn(oNew)
            End Set
        End Property

        ' Puts another kind of DataGridView column in this column's place.
        Private Sub ReplaceGridColumn(ByVal oNew As DataGridViewColumn)
            Dim oOld As DataGridViewColumn = GridColumn
            oNew.Name = oOld.Name
            oNew.DataPropertyName = oOld.DataPropertyName
            oNew.HeaderText = oOld.HeaderText
            oNew.Width = oOld.Width
            oNew.Visible = oOld.Visible
            oNew.ReadOnly = oOld.ReadOnly
            oNew.DefaultCellStyle = oOld.DefaultCellStyle
            oNew.HeaderCell.Style = oOld.HeaderCell.Style
            oNew.Tag = Me
            GridColumn = oNew
            Dim oGrid As DataGridView = oOld.DataGridView
            If oGrid IsNot Nothing Then
                Dim iDisplayIndex As Integer = oOld.DisplayIndex
                Dim iIndex As Integer = oOld.Index
                oGrid.Columns.RemoveAt(iIndex)
                oGrid.Columns.Insert(iIndex, oNew)
                Header.VisiblePosition = iDisplayIndex
            End If
        End Sub

    End Class

    Public Class ColumnsCollection
        Implements IEnumerable

        Private ReadOnly m_oBand As UltraGridBand

        Friend Sub New(ByVal band As UltraGridBand)
            m_oBand = band
        End Sub

        Private ReadOnly Property GridColumns() As DataGridViewColumnCollection
            Get
                If m_oBand.Grid Is Nothing Then Throw New InvalidOperationException("The band is not on a grid.")
                Return m_oBand.Grid.Columns
            End Get
        End Property

        Private Function Find(ByVal key As String) As DataGridViewColumn
            For Each oColumn As DataGridViewColumn In GridColumns
                If String.Equals(oColumn.Name, key, StringComparison.OrdinalIgnoreCase) Then Return oColumn
            Next
            Return Nothing
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return GridColumns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridColumn
            Get
                Dim oColumn As DataGridViewColumn = Find(key)
                If oColumn Is Nothing Then Throw New ArgumentException("No column '" & key & "'.", NameOf(key))
                Return UltraGridColumn.Of(oColumn)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridColumn
            Get
                Return UltraGridColumn.Of(GridColumns(index))
            End Get
        End Property

        Public Function Exists(ByVal key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function

        Public Sub Remove(ByVal key As String)
            Dim oColumn As DataGridViewColumn = Find(key)
            If oColumn IsNot Nothing Then GridColumns.Remove(oColumn)
        End Sub

        ''' <summary>Adds an unbound column at the end.</summary>
        Public Function Add(ByVal key As String) As UltraGridColumn
            Dim oColumn As New DataGridViewTextBoxColumn()
            oColumn.Name = key
            oColumn.HeaderText = key
            oColumn.ReadOnly = True
            GridColumns.Add(oColumn)
            Return UltraGridColumn.Of(oColumn)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim oColumns As New List(Of UltraGridColumn)
            For Each oColumn As DataGridViewColumn In GridColumns
                oColumns.Add(UltraGridColumn.Of(oColumn))
            Next
            Return oColumns.GetEnumerator()
        End Function

    End Class

End Namespace
