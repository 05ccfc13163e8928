' Stand-in for Infragistics' Infragistics.Win.UltraWinGrid.UltraGrid and its event arguments:
' a thin class over Windows Forms' DataGridView. It binds to the DataSource it is given (one
' column per public property, plus the unbound columns the code adds) and raises
' InitializeLayout once the columns exist, InitializeRow for each new row (and again on
' Refresh(FireInitializeRow)), AfterRowActivate, DoubleClickRow, ClickCellButton and the edit
' mode events. A cell with a value list shows the DisplayText of its value and, when edited,
' offers the list's entries in a drop-down.
Namespace Infragistics.Win.UltraWinGrid

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs

        Public Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
        End Sub

        Public ReadOnly Property Layout() As UltraGridLayout
    End Class

    Public Class InitializeRowEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As UltraGridRow, ByVal reInitialize As Boolean)
            Me.Row = row
            Me.ReInitialize = reInitialize
        End Sub

        Public ReadOnly Property Row() As UltraGridRow
        ''' <summary>True when the row had been initialised before.</summary>
        Public ReadOnly Property ReInitialize() As Boolean
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row() As UltraGridRow
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Public Sub New(ByVal cell As UltraGridCell)
            Me.Cell = cell
        End Sub

        Public ReadOnly Property Cell() As UltraGridCell
    End Class

    Public Class BeforeExitEditModeEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class UltraGrid
        Inherits System.Windows.Forms.DataGridView
        Implements ISupportInitialize

        Private m_bLayoutPending As Boolean
        Private m_iActiveRowIndex As Integer = -1
        Private m_oActiveItem As Object
        Private m_oFollowedList As IBindingList
        Private m_oDataSource As Object
        Private ReadOnly m_oDropDown As New ContextMenuStrip

        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event InitializeRow As EventHandler(Of InitializeRowEventArgs)
        Public Event AfterRowActivate As EventHandler
        Public Event DoubleClickRow As EventHandler(Of DoubleClickRowEventArgs)
        Public Event ClickCellButton As EventHandler(Of CellEventArgs)
        Public Event BeforeEnterEditMode As CancelEventHandler
        Public Event BeforeExitEditMode As EventHandler(Of BeforeExitEditModeEventArgs)
        Public Event AfterExitEditMode As EventHandler

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Rows = New RowsCollection(Me)
            ActiveRowScrollRegion = New RowScrollRegion(Me)
            AutoGenerateColumns = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            BackgroundColor = SystemColors.Window
            AddHandler m_oDropDown.ItemClicked, AddressOf DropDown_ItemClicked
        End Sub

        Public ReadOnly Property DisplayLayout() As UltraGridLayout
        Public Shadows ReadOnly Property Rows() As RowsCollection
        Public ReadOnly Property ActiveRowScrollRegion() As RowScrollRegion

        Public Property SyncWithCurrencyManager() As Boolean = True
        Public Property UpdateMode() As UpdateMode
        Public Property StyleSetName() As String = String.Empty
        Public Property UseOsThemes() As DefaultableBoolean

        Friend ReadOnly Property GridRows() As DataGridViewRowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property

        ' The wrapper of a DataGridView row, made on first use.
        Friend Function RowOf(ByVal oGridRow As DataGridViewRow) As UltraGridRow
            Dim oRow As UltraGridRow = TryCast(oGridRow.Tag, UltraGridRow)
            If oRow Is Nothing Then oRow = New UltraGridRow(Me, oGridRow)
            Return oRow
        End Function

        Public Shadows Property DataSource() As Object
            Get
                Return m_oDataSource
            End Get
            Set(ByVal value As Object)
                m_bLayoutPending = True
                m_oDataSource = value
                MyBase.DataSource = If(TypeOf value Is IBindingList, New ListOnGridThread(Me, value), value)
                ' A grid already on a form has its columns now; one not yet on a form gets them
                ' with its binding context, and DataBindingComplete follows.
                If Columns.Count > 0 Then FinishBinding()
            End Set
        End Property

        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            If m_bLayoutPending Then FinishBinding() Else InitializeNewRows()
        End Sub

        ' Mono's grid makes its columns anew when it gets its binding context or handle.
        Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            If m_bLayoutPending Then FinishBinding() Else InitializeNewRows()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            If m_bLayoutPending Then FinishBinding() Else InitializeNewRows()
        End Sub

        ' Applies the layout, then InitializeLayout and InitializeRow for every row.
        Private Sub FinishBinding()
            If Not m_bLayoutPending OrElse MyBase.DataSource Is Nothing Then Return
            m_bLayoutPending = False
            ApplyLayout()
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
            ApplyAutoFit()
            ' Every column gets its wrapper, so a column without one is a new one.
            For Each oColumn As DataGridViewColumn In Columns
                UltraGridColumn.Of(oColumn)
            Next
            FollowList(MyBase.DataSource)
            For Each oRow As UltraGridRow In Rows
                FireInitializeRow(oRow, False)
            Next
        End Sub

        ' The grid hears its list's changes through this, on its own thread. The program changes its
        ' lists from worker threads; Windows hands that on to the window's thread, Mono's X11 driver
        ' waits for it there and hangs.
        Private Class ListOnGridThread
            Inherits BindingSource

            Private ReadOnly m_oGrid As UltraGrid

            Public Sub New(ByVal oGrid As UltraGrid, ByVal oList As Object)
                m_oGrid = oGrid
                DataSource = oList
            End Sub

            Protected Overrides Sub OnListChanged(ByVal e As ListChangedEventArgs)
                If m_oGrid IsNot Nothing AndAlso m_oGrid.InvokeRequired Then
                    m_oGrid.Invoke(New Action(Of ListChangedEventArgs)(AddressOf OnListChanged), e)
                Else
                    MyBase.OnListChanged(e)
                End If
            End Sub
        End Class

        ' Listens to the bound list after the grid itself does, to see the rows its changes made.
        Private Sub FollowList(ByVal oList As Object)
            If m_oFollowedList IsNot Nothing Then RemoveHandler m_oFollowedList.ListChanged, AddressOf List_ListChanged
            m_oFollowedList = TryCast(oList, IBindingList)
            If m_oFollowedList IsNot Nothing Then AddHandler m_oFollowedList.ListChanged, AddressOf List_ListChanged
        End Sub

        Private Sub List_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If InvokeRequired Then
                Invoke(New ListChangedEventHandler(AddressOf List_ListChanged), sender, e)
                Return
            End If
            If e.ListChangedType = ListChangedType.ItemAdded Then MoveRowsDown(e.NewIndex)
            InitializeNewRows()
        End Sub

        ' Mono's grid adds the row of an inserted item at the end and shows each row the item at its
        ' index: the wrappers from the insert on move down a row with their items, as rows do on Windows.
        Private Sub MoveRowsDown(ByVal iIndex As Integer)
            If iIndex < 0 OrElse iIndex >= GridRows.Count OrElse GridRows(iIndex).Tag Is Nothing Then Return
            For i As Integer = GridRows.Count - 1 To iIndex + 1 Step -1
                Dim oRow As UltraGridRow = TryCast(GridRows(i - 1).Tag, UltraGridRow)
                GridRows(i).Tag = oRow
                If oRow IsNot Nothing Then oRow.GridRow = GridRows(i)
            Next
            GridRows(iIndex).Tag = Nothing
            Invalidate()
        End Sub

        ' Rows without a wrapper are new: InitializeRow for each. Columns without one mean the
        ' grid has made its columns anew, which needs InitializeLayout (and all rows) again.
        Private Sub InitializeNewRows()
            If MyBase.DataSource Is Nothing Then Return
            For Each oColumn As DataGridViewColumn In Columns
                If oColumn.Tag Is Nothing Then
                    m_bLayoutPending = True
                    FinishBinding()
                    Return
                End If
            Next
            For i As Integer = 0 To GridRows.Count - 1
                If GridRows(i).Tag Is Nothing Then FireInitializeRow(Rows(i), False)
            Next
        End Sub

        ' Mono's grid only stores FirstDisplayedScrollingRowIndex and shows the rows from where its
        ' scroll bar stands, which it reads again on a resize.
        Friend Sub ScrollToRow(ByVal iIndex As Integer)
            FirstDisplayedScrollingRowIndex = iIndex
            Dim iOffset As Integer = 0
            For i As Integer = 0 To iIndex - 1
                If GridRows(i).Visible Then iOffset += GridRows(i).Height
            Next
            VerticalScrollBar.Value = Math.Max(VerticalScrollBar.Minimum, Math.Min(iOffset, VerticalScrollBar.Maximum))
            OnResize(EventArgs.Empty)
        End Sub

        Friend Sub FireInitializeRow(ByVal oRow As UltraGridRow, ByVal bReInitialize As Boolean)
            RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(oRow, bReInitialize))
        End Sub

        ' Override settings: the band's where set, else the layout's.
        Private Function Setting(Of T)(ByVal oGet As Func(Of UltraGridOverride, T), ByVal oDefault As T) As T
            Dim oBand As T = oGet(DisplayLayout.Band.Override)
            If Not Object.Equals(oBand, oDefault) Then Return oBand
            Return oGet(DisplayLayout.Override)
        End Function

        ' Copies the layout settings that have a DataGridView match onto the grid.
        Private Sub ApplyLayout()
            Dim oOverride As UltraGridOverride = DisplayLayout.Override
            Me.ReadOnly = (Setting(Function(o) o.AllowUpdate, DefaultableBoolean.Default) = DefaultableBoolean.False)
            Dim eClick As CellClickAction = Setting(Function(o) o.CellClickAction, CellClickAction.Default)
            SelectionMode = If(eClick = CellClickAction.RowSelect, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.RowHeaderSelect)
            EditMode = If(eClick = CellClickAction.EditAndSelectText, DataGridViewEditMode.EditOnEnter, DataGridViewEditMode.EditOnKeystrokeOrF2)
            RowHeadersVisible = (Setting(Function(o) o.RowSelectors, DefaultableBoolean.Default) <> DefaultableBoolean.False)
            ColumnHeadersVisible = DisplayLayout.Band.ColHeadersVisible
            If Not DisplayLayout.Appearance.BackColor.IsEmpty Then BackgroundColor = DisplayLayout.Appearance.BackColor
            ApplyToStyle(Setting(Function(o) o.CellAppearance, Nothing), DefaultCellStyle)
            ApplyToStyle(oOverride.HeaderAppearance, ColumnHeadersDefaultCellStyle)
            Dim oSelected As Appearance = Setting(Function(o) o.SelectedRowAppearance, Nothing)
            If oSelected IsNot Nothing AndAlso Not oSelected.BackColor.IsEmpty Then
                DefaultCellStyle.SelectionBackColor = oSelected.BackColor
                DefaultCellStyle.SelectionForeColor = If(oSelected.ForeColor.IsEmpty, DefaultCellStyle.ForeColor, oSelected.ForeColor)
            End If
        End Sub

        ' ExtendLastColumn: the last column shown takes the room left.
        Private Sub ApplyAutoFit()
            If DisplayLayout.AutoFitStyle <> AutoFitStyle.ExtendLastColumn Then Return
            ' (Mono's grid answers GetLastColumn with Nothing.)
            Dim oLast As DataGridViewColumn = Nothing
            For Each oColumn As DataGridViewColumn In Columns
                If oColumn.Visible AndAlso (oLast Is Nothing OrElse oColumn.DisplayIndex > oLast.DisplayIndex) Then oLast = oColumn
            Next
            If oLast Is Nothing Then Return
            Dim iRoom As Integer = ClientSize.Width - 2 - If(RowHeadersVisible, RowHeadersWidth, 0) - SystemInformation.VerticalScrollBarWidth
            For Each oColumn As DataGridViewColumn In Columns
                If oColumn.Visible AndAlso oColumn IsNot oLast Then iRoom -= oColumn.Width
            Next
            If iRoom > oLast.Width Then oLast.Width = iRoom
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            ApplyAutoFit()
        End Sub

        ''' <summary>Copies an appearance's colours, bold and alignment onto a cell style.</summary>
        Friend Shared Sub ApplyToStyle(ByVal oAppearance As Appearance, ByVal oStyle As DataGridViewCellStyle)
            If oAppearance Is Nothing Then Return
            If Not oAppearance.BackColor.IsEmpty AndAlso oAppearance.BackColor.A = 255 Then oStyle.BackColor = oAppearance.BackColor
            If Not oAppearance.ForeColor.IsEmpty Then oStyle.ForeColor = oAppearance.ForeColor
            Dim oAlign As ContentAlignment? = oAppearance.TextAlign()
            If oAlign.HasValue Then oStyle.Alignment = CType(oAlign.Value, DataGridViewContentAlignment)
        End Sub

        Public Property ActiveRow() As UltraGridRow
            Get
                Return If(CurrentRow Is Nothing, Nothing, RowOf(CurrentRow))
            End Get
            Set(ByVal value As UltraGridRow)
                If value IsNot Nothing Then ActivateRow(value)
            End Set
        End Property

        Public ReadOnly Property ActiveCell() As UltraGridCell
            Get
                If CurrentCell Is Nothing OrElse CurrentCell.RowIndex < 0 Then Return Nothing
                Return CellAt(CurrentCell.RowIndex, CurrentCell.ColumnIndex)
            End Get
        End Property

        Private Function CellAt(ByVal iRow As Integer, ByVal iColumn As Integer) As UltraGridCell
            Return Rows(iRow).Cells.OfColumn(UltraGridColumn.Of(Columns(iColumn)))
        End Function

        Friend Sub ActivateRow(ByVal oRow As UltraGridRow)
            If oRow.Index < 0 Then Return
            For Each oCell As DataGridViewCell In oRow.GridRow.Cells
                If oCell.Visible Then
                    CurrentCell = oCell
                    Exit For
                End If
            Next
        End Sub

        ' Removes the row's item through the binding, so a list that raises no ListChanged is reread too.
        Friend Sub DeleteRow(ByVal oRow As UltraGridRow)
            If oRow.Index < 0 Then Return
            Dim oManager As CurrencyManager = CType(BindingContext(MyBase.DataSource, DataMember), CurrencyManager)
            oManager.RemoveAt(oRow.Index)
            If Not TypeOf oManager.List Is IBindingList Then
                oManager.Refresh()
                InitializeNewRows()
            End If
        End Sub

        ' A row put in or taken out above the active one moves it to another index with its item: that
        ' is no activation, as in Infragistics.
        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            Dim iIndex As Integer = If(CurrentRow Is Nothing, -1, CurrentRow.Index)
            Dim oItem As Object = If(CurrentRow Is Nothing, Nothing, CurrentRow.DataBoundItem)
            Dim bActivated As Boolean = iIndex >= 0 AndAlso iIndex <> m_iActiveRowIndex AndAlso (oItem Is Nothing OrElse oItem IsNot m_oActiveItem)
            m_iActiveRowIndex = iIndex
            m_oActiveItem = oItem
            If bActivated Then RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnCellDoubleClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 Then RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(Rows(e.RowIndex)))
        End Sub

        Protected Overrides Sub OnCellContentClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso TypeOf Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
                RaiseEvent ClickCellButton(Me, New CellEventArgs(CellAt(e.RowIndex, e.ColumnIndex)))
            End If
        End Sub

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            Dim oArgs As New CancelEventArgs()
            RaiseEvent BeforeEnterEditMode(Me, oArgs)
            If Not oArgs.Cancel Then
                ' A cell with a value list is edited by picking from the list, not by typing.
                Dim oCell As UltraGridCell = CellAt(e.RowIndex, e.ColumnIndex)
                If oCell.ValueList IsNot Nothing Then
                    oArgs.Cancel = True
                    ShowValueList(oCell)
                End If
            End If
            e.Cancel = oArgs.Cancel
            MyBase.OnCellBeginEdit(e)
        End Sub

        Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
            If IsCurrentCellInEditMode Then
                Dim oArgs As New BeforeExitEditModeEventArgs()
                RaiseEvent BeforeExitEditMode(Me, oArgs)
                e.Cancel = oArgs.Cancel
            End If
            MyBase.OnCellValidating(e)
        End Sub

        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            RaiseEvent AfterExitEditMode(Me, EventArgs.Empty)
        End Sub

        ' Drops the cell's value list down below it; a pick stores the entry's DataValue.
        Private Sub ShowValueList(ByVal oCell As UltraGridCell)
            m_oDropDown.Items.Clear()
            m_oDropDown.Tag = oCell
            For Each oItem As ValueListItem In oCell.ValueList.ValueListItems
                Dim oMenuItem As New ToolStripMenuItem(oItem.DisplayText)
                oMenuItem.Tag = oItem
                oMenuItem.Checked = Object.Equals(oItem.DataValue, oCell.Value)
                m_oDropDown.Items.Add(oMenuItem)
            Next
            Dim oBounds As Rectangle = GetCellDisplayRectangle(oCell.Column.GridColumn.Index, oCell.Row.Index, False)
            m_oDropDown.Show(Me, New Point(oBounds.Left, oBounds.Bottom))
        End Sub

        Private Sub DropDown_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
            Dim oCell As UltraGridCell = DirectCast(m_oDropDown.Tag, UltraGridCell)
            Dim oArgs As New BeforeExitEditModeEventArgs()
            RaiseEvent BeforeExitEditMode(Me, oArgs)
            If oArgs.Cancel Then Return
            oCell.Value = DirectCast(e.ClickedItem.Tag, ValueListItem).DataValue
            RaiseEvent AfterExitEditMode(Me, EventArgs.Empty)
        End Sub

        ' Unbound cells show their stored value, cells with a value list the entry's DisplayText,
        ' and cells with their own appearance its colours.
        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim oColumn As UltraGridColumn = UltraGridColumn.Of(Columns(e.ColumnIndex))
            Dim oCell As UltraGridCell = Rows(e.RowIndex).Cells.Existing(oColumn)
            If Not oColumn.IsBound Then
                e.Value = If(oCell Is Nothing OrElse TypeOf oCell.Value Is Image, Nothing, oCell.Value)
                e.FormattingApplied = True
            End If
            Dim oList As ValueList = If(oCell Is Nothing, oColumn.ValueList, oCell.ValueList)
            If oList IsNot Nothing Then
                Dim oItem As ValueListItem = oList.ValueListItems.FindByDataValue(e.Value)
                If oItem IsNot Nothing Then
                    e.Value = oItem.DisplayText
                    e.FormattingApplied = True
                End If
            End If
            If oCell IsNot Nothing Then ApplyToStyle(oCell.Appearance, e.CellStyle)
        End Sub

        ' A cell whose appearance has an image shows that image, fitted and centred.
        Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.Handled OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim oCell As UltraGridCell = Rows(e.RowIndex).Cells.Existing(UltraGridColumn.Of(Columns(e.ColumnIndex)))
            Dim oImage As Image = If(oCell Is Nothing, Nothing, oCell.Appearance.ImageAsImage)
            If oImage Is Nothing Then Return
            e.PaintBackground(e.ClipBounds, (e.State And DataGridViewElementStates.Selected) <> 0)
            Dim oBounds As Rectangle = e.CellBounds
            Dim dScale As Double = Math.Min(1.0, Math.Min((oBounds.Width - 2) / oImage.Width, (oBounds.Height - 2) / oImage.Height))
            Dim iWidth As Integer = CInt(oImage.Width * dScale)
            Dim iHeight As Integer = CInt(oImage.Height * dScale)
            e.Graphics.DrawImage(oImage, oBounds.X + (oBounds.Width - iWidth) \ 2, oBounds.Y + (oBounds.Height - iHeight) \ 2, iWidth, iHeight)
            e.Handled = True
        End Sub

        ' The element under a point: a cell gives its cell, row and column as context.
        Friend Function ElementAt(ByVal oPoint As Point) As UIElement
            Dim oHit As HitTestInfo = HitTest(oPoint.X, oPoint.Y)
            If oHit.Type <> DataGridViewHitTestType.Cell OrElse oHit.RowIndex < 0 OrElse oHit.ColumnIndex < 0 Then Return Nothing
            Dim oCell As UltraGridCell = CellAt(oHit.RowIndex, oHit.ColumnIndex)
            Return New UIElement(oCell, oCell.Row, oCell.Column)
        End Function

        ' The grid raises DataError for values it cannot show; they are shown as they are.
        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyLayout()
        End Sub

    End Class

End Namespace
