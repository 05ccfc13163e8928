' Stand-in for CSLA's CSLA.Core.BindableCollectionBase: a CollectionBase that implements
' IBindingList and raises ListChanged on insert, remove, set and clear, so bound grids follow
' the list. Sorting and searching are not supported.
Namespace CSLA.Core

    <Serializable()>
    Public MustInherit Class BindableCollectionBase
        Inherits CollectionBase
        Implements IBindingList

        <NonSerialized()> Private m_oListChanged As ListChangedEventHandler

        ' What a bound grid may do with the rows: edit and delete them, not add new ones.
        Protected AllowNew As Boolean = False
        Protected AllowEdit As Boolean = True
        Protected AllowRemove As Boolean = True

        Protected Sub New()
        End Sub

        Public Custom Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged
            AddHandler(ByVal value As ListChangedEventHandler)
                m_oListChanged = CType([Delegate].Combine(m_oListChanged, value), ListChangedEventHandler)
            End AddHandler
            RemoveHandler(ByVal value As ListChangedEventHandler)
                m_oListChanged = CType([Delegate].Remove(m_oListChanged, value), ListChangedEventHandler)
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As ListChangedEventArgs)
                If m_oListChanged IsNot Nothing Then m_oListChanged.Invoke(sender, e)
            End RaiseEvent
        End Event

        Protected Overridable Sub OnListChanged(ByVal e As ListChangedEventArgs)
            RaiseEvent ListChanged(Me, e)
        End Sub

        Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
            OnListChanged(New ListChangedEventArgs(ListChangedType.ItemAdded, index))
        End Sub

        Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
            OnListChanged(New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
        End Sub

        Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
            OnListChanged(New ListChangedEventArgs(ListChangedType.ItemChanged, index))
        End Sub

        Protected Overrides Sub OnClearComplete()
            OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
        End Sub

        Private ReadOnly Property IBindingList_AllowNew() As Boolean Implements IBindingList.AllowNew
            Get
                Return AllowNew
            End Get
        End Property

        Private ReadOnly Property IBindingList_AllowEdit() As Boolean Implements IBindingList.AllowEdit
            Get
                Return AllowEdit
            End Get
        End Property

        Private ReadOnly Property IBindingList_AllowRemove() As Boolean Implements IBindingList.AllowRemove
            Get
                Return AllowRemove
            End Get
        End Property

        Private ReadOnly Property SupportsChangeNotification() As Boolean Implements IBindingList.SupportsChangeNotification
            Get
                Return True
            End Get
        End Property

        Private ReadOnly Property SupportsSearching() As Boolean Implements IBindingList.SupportsSearching
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property SupportsSorting() As Boolean Implements IBindingList.SupportsSorting
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property IsSorted() As Boolean Implements IBindingList.IsSorted
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property SortProperty() As PropertyDescriptor Implements IBindingList.SortProperty
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property SortDirection() As ListSortDirection Implements IBindingList.SortDirection
            Get
                Return ListSortDirection.Ascending
            End Get
        End Property

        Private Function AddNew() As Object Implements IBindingList.AddNew
            Throw New NotSupportedException()
        End Function

        Private Sub AddIndex(ByVal [property] As PropertyDescriptor) Implements IBindingList.AddIndex
        End Sub

        Private Sub RemoveIndex(ByVal [property] As PropertyDescriptor) Implements IBindingList.RemoveIndex
        End Sub

        Private Sub ApplySort(ByVal [property] As PropertyDescriptor, ByVal direction As ListSortDirection) Implements IBindingList.ApplySort
            Throw New NotSupportedException()
        End Sub

        Private Sub RemoveSort() Implements IBindingList.RemoveSort
            Throw New NotSupportedException()
        End Sub

        Private Function Find(ByVal [property] As PropertyDescriptor, ByVal key As Object) As Integer Implements IBindingList.Find
            Throw New NotSupportedException()
        End Function

    End Class

End Namespace
