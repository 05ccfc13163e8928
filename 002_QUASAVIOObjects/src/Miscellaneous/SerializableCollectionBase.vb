' Wraps CollectionBase's inner list with an untyped Add and a default indexer, so items of any
' type go in and come out as Object.
Namespace Miscellaneous
    Public Class SerializableCollectionBase
        Inherits System.Collections.CollectionBase

        Public Sub Add(ByVal o As Object)
            MyBase.List.Add(o)
        End Sub

        Default Public Property Item(ByVal index As Integer) As Object
            Get
                Return MyBase.List(index)
            End Get
            Set(ByVal Value As Object)
                MyBase.List(index) = Value
            End Set
        End Property

    End Class
End Namespace
