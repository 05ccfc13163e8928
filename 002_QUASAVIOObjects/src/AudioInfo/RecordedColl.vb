Option Explicit On

Imports QUASAVIO.Objects.Core

Namespace AudioInfo

    ''' <summary>
    ''' The recordings shown in the history grid, newest first. Saved with XMLToClassConfig to
    ''' Settings\QUASAVIO.Objects.AudioInfo.RecordedColl.config. Add and Insert may be called from
    ''' worker threads; they run on the main form's thread so a bound grid follows safely.
    ''' </summary>
    <Serializable(), _
     BusinessCollectionBaseITypedList.ITypedList_ObjectTypeInsideCollection(GetType(RecordedItem))> _
    Public Class RecordedColl
        Inherits BusinessCollectionBase

        Public Sub New()
        End Sub

        Default Public Property Item(ByVal index As Integer) As RecordedItem
            Get
                Return DirectCast(MyBase.List(index), RecordedItem)
            End Get
            Set(ByVal Value As RecordedItem)
                MyBase.List(index) = Value
            End Set
        End Property

        Private Delegate Sub del_ChildMethod(ByVal Child As RecordedItem)

        Public Sub Add(ByVal Child As RecordedItem)
            If SharedElements.Objects.MDIForm IsNot Nothing AndAlso SharedElements.Objects.MDIForm.InvokeRequired Then
                SharedElements.Objects.MDIForm.Invoke(New del_ChildMethod(AddressOf Add), Child)
            Else
                MyBase.List.Add(Child)
            End If
        End Sub

        ''' <summary>
        ''' Puts the item at the top of the list.
        ''' </summary>
        Public Sub Insert(ByVal Child As RecordedItem)
            If SharedElements.Objects.MDIForm IsNot Nothing AndAlso SharedElements.Objects.MDIForm.InvokeRequired Then
                SharedElements.Objects.MDIForm.Invoke(New del_ChildMethod(AddressOf Insert), Child)
            Else
                MyBase.List.Insert(0, Child)
            End If
        End Sub

        ''' <summary>
        ''' Case-insensitive match on the full path.
        ''' </summary>
        Public Function Exists(ByVal FullPath As String) As Boolean
            For Each child As RecordedItem In MyBase.List
                If UCase(child.Path) = UCase(FullPath) Then Return True
            Next

            Return False
        End Function

        Public Sub Update()
            Miscellaneous.XMLToClassConfig.SaveClass(Me)
        End Sub

    End Class

End Namespace
