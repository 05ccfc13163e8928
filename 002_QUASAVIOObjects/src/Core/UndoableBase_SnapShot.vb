Option Strict On
Option Explicit On

Imports QUASAVIO.Objects.SharedElements

Namespace Core

    ''' <summary>
    ''' Keeps one serialized snapshot per object. Child business objects and collections snapshot
    ''' themselves, so only plain value fields go into this object's stream.
    ''' </summary>
    <Serializable()> _
    Public MustInherit Class UndoableBase_SnapShot
        Inherits CSLA.Core.BindableBase

#Region " Member Constants & Variables "

        ''' <summary>
        ''' The walk up the class hierarchy stops at this type, so fields declared here or in its
        ''' bases are never captured.
        ''' </summary>
        Private Shared UndoableType As Type = GetType(UndoableBase_SnapShot)

        Private Shared BusinessType As Type = GetType(BusinessBase)
        Private Shared CollectionType As Type = GetType(BusinessCollectionBase)


        Private m_oSnapShot As IO.MemoryStream


#End Region

#Region " Public Shared Properties & Functions "

        'To prevent a single snapshot from storing an undefined # of snapshots => only stores 1 per object '
        <AttributeUsage(AttributeTargets.Field Or AttributeTargets.Event)> _
        Public Class NotUndoableAttribute
            Inherits System.Attribute
        End Class

#End Region

#Region " Public Properties "

        <System.ComponentModel.Browsable(False)> _
        Protected Property AllowUndoFunctionality() As Boolean
            Get
                Return m_bAllowUndoFunctionality
            End Get
            Set(ByVal Value As Boolean)
                m_bAllowUndoFunctionality = Value
            End Set
        End Property
        ''' <summary>
        ''' Marked NotUndoable so that reverting cannot reset the flag that allows reverting.
        ''' </summary>
        <NotUndoable()> Private m_bAllowUndoFunctionality As Boolean = False

        <System.ComponentModel.Browsable(False)> _
        Public Property IsChildInSnapshot() As Boolean
            Get
                Return m_bChildInSnapshot
            End Get
            Set(ByVal Value As Boolean)
                m_bChildInSnapshot = Value
            End Set
        End Property
        ''' <summary>
        ''' Marked NotUndoable so the flag survives a revert.
        ''' </summary>
        <NotUndoable()> Private m_bChildInSnapshot As Boolean = False

#End Region

#Region " Public Methods "

        'Basic functions that DEFINE the undo functionality.  Since by default all objects dont implement an undostack'
        Protected Friend Shadows Sub Undo_TakeSnapShot()
            ' A new snapshot replaces the old one, so only one level of undo exists.
            If Not m_oSnapShot Is Nothing Then
                m_oSnapShot.Close()
                m_oSnapShot.Dispose()
                m_oSnapShot = Nothing

            End If
            ' Until this runs, Undo_RevertToSnapshot does nothing.
            Me.AllowUndoFunctionality = True

            Dim oType As Type = Me.GetType
            Dim oFld As System.Reflection.FieldInfo
            Dim Key As String
            Dim ht As New Hashtable
            ' GetFields also returns inherited non-private fields, so each field is handled only
            ' at the level that declares it. The key carries the declaring class name, e.g.
            ' "Child!m_sName", so same-named fields at different levels stay apart.
            Do
                'Get the FieldInfo for each field in the type'
                For Each oFld In oType.GetFields(System.Reflection.BindingFlags.Instance Or _
                                                  System.Reflection.BindingFlags.Public Or _
                                                  System.Reflection.BindingFlags.NonPublic)

                    'Key for the Hashtable is the DeclaringType concatenated with the FieldName'
                    Key = oFld.DeclaringType.Name & "!" & oFld.Name

                    'Ignore the field if it is from a base type'
                    'that does not inherit from UndoableObject'
                    If oFld.DeclaringType Is oType AndAlso Not NotUndoableField(oFld) Then
                        'Special handling needed for for fields that are'
                        'collections or other undoable objects'
                        If TypeInheritsFrom(oFld.FieldType, CollectionType) Then
                            'This is a collection'
                            'Snapshot must be asked to copy its own state'
                            'since a collection has a variable number of items'
                            If Not oFld.GetValue(Me) Is Nothing Then
                                ' Collections copy their own state. They are reverted later with
                                ' UndoChanges.
                                DirectCast(oFld.GetValue(Me), BusinessCollectionBase).CopyState()
                            End If
                        ElseIf TypeInheritsFrom(oFld.FieldType, BusinessType) Then

                            'This is an undoable child object'
                            'Take a snapshot of that object'
                            If Not oFld.GetValue(Me) Is Nothing Then
                                DirectCast(oFld.GetValue(Me), BusinessBase).Undo_TakeSnapShot()
                            End If

                        Else
                            'This is a value item (or a collection of value items)'
                            'Store it's value directly into the snapshot'
                            If Not oFld.GetValue(Me) Is Nothing Then
                                ' Fields that are Nothing get no key, and on revert they are set
                                ' back to Nothing.
                                ht.Add(Key, oFld.GetValue(Me))
                            End If
                        End If
                    End If
                Next
                oType = oType.BaseType
            Loop Until oType Is UndoableType

            ' Every stored value must be serializable, or Serialize throws and no snapshot is
            ' kept.
            Dim bStream As New IO.MemoryStream
            Dim serializer As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Try
                'Serialize the Hashtable'
                serializer.Serialize(bStream, ht)
            Catch ex As Exception
                Throw ex
            End Try

            ' Assigned only after serialization succeeds. The old snapshot was already cleared, so
            ' a failure leaves none.
            m_oSnapShot = bStream

        End Sub

        'Basic functions that DEFINE the undo functionality.  Since by default all objects dont implement an undostack'
        Protected Friend Shadows Sub Undo_RevertToSnapshot()

            Try
                ' Returns quietly when undo was never enabled or no snapshot exists.
                If Not Me.m_bAllowUndoFunctionality OrElse m_oSnapShot Is Nothing Then Exit Sub

                Dim bStream As IO.MemoryStream = Me.m_oSnapShot
                Dim oType As Type = Me.GetType
                Dim oFld As Reflection.FieldInfo
                Dim Key As String

                ' Serialization left the position at the end. Rewinding also lets the same
                ' snapshot be reverted to more than once.
                bStream.Position = 0
                Dim deserializer As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                Dim ht As Hashtable = DirectCast(deserializer.Deserialize(bStream), System.Collections.Hashtable)

                Do
                    For Each oFld In oType.GetFields(Reflection.BindingFlags.Instance Or _
                                                       Reflection.BindingFlags.Public Or _
                                                       Reflection.BindingFlags.NonPublic)

                        Key = oFld.DeclaringType.Name & "!" & oFld.Name

                        If oFld.DeclaringType Is oType AndAlso Not NotUndoableField(oFld) Then


                            'Special handling needed for for fields that are'
                            'collections or other undoable objects'
                            If TypeInheritsFrom(oFld.FieldType, CollectionType) Then
                                'This is a collection'
                                If Not oFld.GetValue(Me) Is Nothing Then
                                    ' Pairs with the CopyState call made when the snapshot was
                                    ' taken.
                                    DirectCast(oFld.GetValue(Me), BusinessCollectionBase).UndoChanges()
                                End If
                            ElseIf TypeInheritsFrom(oFld.FieldType, BusinessType) Then

                                'This is an undoable child object'
                                If Not oFld.GetValue(Me) Is Nothing Then
                                    DirectCast(oFld.GetValue(Me), BusinessBase).Undo_RevertToSnapshot()
                                End If

                            Else
                                'This is a value item (or a collection of value items)'
                                Key = oFld.DeclaringType.Name & "!" & oFld.Name
                                oFld.SetValue(Me, ht.Item(Key))

                            End If

                        End If

                    Next
                    oType = oType.BaseType
                Loop Until oType Is UndoableType

            Catch ex As Exception
                ' Errors are reported, not thrown. Fields already restored before the failure stay
                ' restored.
                Methods.RaiseQuickError(ex)
            End Try

        End Sub

#End Region

#Region " Private Functions "

        Private Function NotUndoableField(ByVal Field As System.Reflection.FieldInfo) As Boolean
            Return System.Attribute.IsDefined(Field, GetType(NotUndoableAttribute))
        End Function

        ''' <summary>
        ''' Returns True when TypeToCheck is CheckAgainst itself. The loop stops before
        ''' System.Object, so Object never matches.
        ''' </summary>
        Private Function TypeInheritsFrom(ByVal TypeToCheck As Type, ByVal CheckAgainst As Type) As Boolean

            Dim oType As Type = TypeToCheck
            Do While Not oType.BaseType Is Nothing
                If oType Is CheckAgainst Then Return True

                oType = oType.BaseType
            Loop

            Return False
        End Function

#End Region

    End Class

End Namespace
