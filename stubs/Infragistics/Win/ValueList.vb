' Stand-in for Infragistics' Infragistics.Win.ValueList, ValueListItem and
' ValueListItemsCollection: a list of (DataValue, DisplayText) pairs for combos and grid cells.
Namespace Infragistics.Win

    Public Class ValueListItem

        Public Sub New(ByVal dataValue As Object, ByVal displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub

        Public Property DataValue() As Object
        Public Property DisplayText() As String

        ' A Windows Forms list shows an item by its ToString.
        Public Overrides Function ToString() As String
            Return DisplayText
        End Function

    End Class

    Public Class ValueListItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of ValueListItem)

        ' Raised on every change so a combo showing these items can refill itself.
        Friend Event Changed As EventHandler

        Public Overloads Function Add(ByVal dataValue As Object, ByVal displayText As String) As ValueListItem
            Dim oItem As New ValueListItem(dataValue, displayText)
            Add(oItem)
            Return oItem
        End Function

        ''' <summary>The first item whose DataValue equals value (numbers compared by value), or Nothing.</summary>
        Friend Function FindByDataValue(ByVal value As Object) As ValueListItem
            For Each oItem As ValueListItem In Me
                If Object.Equals(oItem.DataValue, value) Then Return oItem
                If oItem.DataValue IsNot Nothing AndAlso value IsNot Nothing AndAlso
                   CStr(oItem.DataValue) = CStr(value) Then Return oItem
            Next
            Return Nothing
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

    End Class

    Public Class ValueList

        Private ReadOnly m_oItems As New ValueListItemsCollection

        Public ReadOnly Property ValueListItems() As ValueListItemsCollection
            Get
                Return m_oItems
            End Get
        End Property

    End Class

End Namespace
