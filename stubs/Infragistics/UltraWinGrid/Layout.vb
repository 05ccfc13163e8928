' Stand-in for Infragistics' Infragistics.Win.UltraWinGrid layout classes and enumerations:
' UltraGridLayout (DisplayLayout), UltraGridOverride, GroupByBox, UltraGridBand and the bands
' collections, RowScrollRegion. UltraGrid copies onto its DataGridView what has a match there
' (read-only, row selection, row and column headers, last column filling, colours); the rest
' is kept as plain values.
Namespace Infragistics.Win.UltraWinGrid

    Public Enum AutoFitStyle
        [Default]
        ExtendLastColumn
    End Enum

    Public Enum CellClickAction
        [Default]
        RowSelect
        EditAndSelectText
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortMulti
    End Enum

    Public Enum ScrollBounds
        [Default]
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        [Default]
        Immediate
    End Enum

    Public Enum UpdateMode
        [Default]
        OnCellChangeOrLostFocus
    End Enum

    Public Enum ViewStyle
        [Default]
        SingleBand
    End Enum

    Public Enum RefreshRow
        FireInitializeRow
        RefreshDisplay
    End Enum

    Public Enum ColumnStyle
        [Default]
        Button
    End Enum

    Public Enum ButtonDisplayStyle
        [Default]
        Always
    End Enum

    Public Class UltraGridOverride
        Public Property ActiveCellAppearance() As New Appearance
        Public Property ActiveRowAppearance() As New Appearance
        Public Property AllowUpdate() As DefaultableBoolean
        Public Property BorderStyleCell() As UIElementBorderStyle
        Public Property BorderStyleRow() As UIElementBorderStyle
        Public Property BorderStyleRowSelector() As UIElementBorderStyle
        Public Property CardAreaAppearance() As New Appearance
        Public Property CellAppearance() As New Appearance
        Public Property CellClickAction() As CellClickAction
        Public Property CellMultiLine() As DefaultableBoolean
        Public Property CellPadding() As Integer
        Public Property GroupByRowAppearance() As New Appearance
        Public Property HeaderAppearance() As New Appearance
        Public Property HeaderClickAction() As HeaderClickAction
        Public Property HeaderStyle() As HeaderStyle
        Public Property RowAppearance() As New Appearance
        Public Property RowSelectors() As DefaultableBoolean
        Public Property SelectedCellAppearance() As New Appearance
        Public Property SelectedRowAppearance() As New Appearance
        Public Property TemplateAddRowAppearance() As New Appearance
    End Class

    Public Class GroupByBox
        Public Property Appearance() As New Appearance
        Public Property BandLabelAppearance() As New Appearance
        Public Property BorderStyle() As UIElementBorderStyle
        Public Property PromptAppearance() As New Appearance
    End Class

    Public Class UltraGridBand

        Private ReadOnly m_oColumns As ColumnsCollection
        Friend Grid As UltraGrid

        ''' <summary>
        ''' The parentIndex argument is ignored here, so no band has a parent; in Infragistics it
        ''' gives the index of the parent band, with -1 for the root band.
        ''' </summary>
        Public Sub New(ByVal key As String, ByVal parentIndex As Integer)
            Me.Key = key
            m_oColumns = New ColumnsCollection(Me)
        End Sub

        Public ReadOnly Property Key() As String

        Public ReadOnly Property Columns() As ColumnsCollection
            Get
                Return m_oColumns
            End Get
        End Property

        Public Property ColHeadersVisible() As Boolean = True
        Public Property Expandable() As Boolean = True
        Public Property Override() As New UltraGridOverride

    End Class

    ''' <summary>The grid's bands: always the one band of its list.</summary>
    Public Class BandsCollection
        Implements IEnumerable

        Private ReadOnly m_oLayout As UltraGridLayout

        Friend Sub New(ByVal layout As UltraGridLayout)
            m_oLayout = layout
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' This count is fixed at one, whereas Infragistics' bands collection holds one
                ' band for each level of a hierarchical data source.
                Return 1
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridBand
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return m_oLayout.Band
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New UltraGridBand() {m_oLayout.Band}.GetEnumerator()
        End Function

    End Class

    ''' <summary>Where designers put the band settings: the band added becomes the grid's band.</summary>
    Public Class BandsSerializer

        Private ReadOnly m_oLayout As UltraGridLayout

        Friend Sub New(ByVal layout As UltraGridLayout)
            m_oLayout = layout
        End Sub

        Public Sub Add(ByVal band As UltraGridBand)
            m_oLayout.Band = band
        End Sub

    End Class

    Public Class UltraGridLayout

        Private ReadOnly m_oGrid As UltraGrid
        Private m_oBand As UltraGridBand
        Private m_oUIElement As UIElement

        Friend Sub New(ByVal grid As UltraGrid)
            m_oGrid = grid
            Bands = New BandsCollection(Me)
            BandsSerializer = New BandsSerializer(Me)
            Band = New UltraGridBand(String.Empty, -1)
        End Sub

        Friend Property Band() As UltraGridBand
            Get
                Return m_oBand
            End Get
            Set(ByVal value As UltraGridBand)
                m_oBand = value
                m_oBand.Grid = m_oGrid
            End Set
        End Property

        Public ReadOnly Property Bands() As BandsCollection
        Public ReadOnly Property BandsSerializer() As BandsSerializer

        ''' <summary>The grid's element, which finds the cell under a point.</summary>
        Public ReadOnly Property UIElement() As UIElement
            Get
                If m_oUIElement Is Nothing Then m_oUIElement = New UIElement(AddressOf m_oGrid.ElementAt)
                Return m_oUIElement
            End Get
        End Property

        Public Property Appearance() As New Appearance
        Public Property AutoFitStyle() As AutoFitStyle
        Public Property BorderStyle() As UIElementBorderStyle
        Public Property CaptionVisible() As DefaultableBoolean
        Public Property GroupByBox() As New GroupByBox
        Public Property MaxColScrollRegions() As Integer
        Public Property MaxRowScrollRegions() As Integer
        Public Property Override() As New UltraGridOverride
        Public Property ScrollBounds() As ScrollBounds
        Public Property ScrollStyle() As ScrollStyle
        Public Property ViewStyle() As ViewStyle

    End Class

    Public Class RowScrollRegion

        Private ReadOnly m_oGrid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            m_oGrid = grid
        End Sub

        ''' <summary>The top row in view.</summary>
        Public Property FirstRow() As UltraGridRow
            Get
                Dim iIndex As Integer = m_oGrid.FirstDisplayedScrollingRowIndex
                Return If(iIndex < 0, Nothing, m_oGrid.Rows(iIndex))
            End Get
            Set(ByVal value As UltraGridRow)
                If value IsNot Nothing AndAlso value.Index >= 0 Then m_oGrid.ScrollToRow(value.Index)
            End Set
        End Property

    End Class

End Namespace
