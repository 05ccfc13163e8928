Option Explicit On

''' <summary>
''' One queued request to load a history row: item 0 is the grid row, item 1 whether to show the
''' file details tab. Made from the Object array the main form stores.
''' </summary>
Public Class LoadItem

    Private m_oValues() As Object

    Private Sub New(ByVal Values() As Object)
        m_oValues = Values
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Object
        Get
            Return m_oValues(index)
        End Get
    End Property

    Public Shared Widening Operator CType(ByVal Values() As Object) As LoadItem
        Return New LoadItem(Values)
    End Operator

End Class
