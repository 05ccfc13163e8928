Option Explicit On

Imports System.ComponentModel
Imports QUASAVIO.Objects.SharedElements

Namespace Core
    ''' <summary>
    ''' Lets a grid list the properties of the items even when the collection is empty and has no
    ''' item to inspect. The item type comes from the first item, then from an
    ''' ITypedList_ObjectTypeInsideCollection attribute on the class, then falls back to
    ''' ITypedList_EmptyClass.
    ''' </summary>
    <Serializable()> _
    Public Class BusinessCollectionBaseITypedList
        Inherits CSLA.Core.BindableCollectionBase
        Implements System.ComponentModel.ITypedList


        <NonSerialized()> Private properties As PropertyDescriptorCollection = Nothing


#Region " ITypedList (To display various objects & child objects in Infragistic Editor ) "

        ''' <summary>
        ''' The first item is checked before the attribute, so a list holding derived items shows
        ''' the derived properties and not the declared type.
        ''' </summary>
        Private Function ITypedList_GetCollectionType() As Type
            Try
                'Attempt retrieval by reading value from specified class attribute'
                Dim oAtts As Array = Me.GetType.GetCustomAttributes(GetType(ITypedList_ObjectTypeInsideCollection), True)
                Dim oType As Type

                'If the count is greather than 0 then check the type of the item for the first list item'
                If MyBase.List.Count > 0 Then
                    oType = MyBase.List(0).GetType
                ElseIf oAtts.Length > 0 Then
                    'If the count is zero then get class attribute value'
                    oType = CType(oAtts(0), ITypedList_ObjectTypeInsideCollection).ObjectTypeInsideColl
                Else
                    'If all else fails - return our empty object type'
                    oType = GetType(ITypedList_EmptyClass)
                End If

                Return oType

            Catch ex As Exception
                Methods.RaiseQuickError(ex)
            End Try

            ' This line is reached only after an exception has been reported in the Catch.
            Return GetType(ITypedList_EmptyClass)

        End Function
        ''' <summary>
        ''' With no accessors this describes this collection's own items. Otherwise it describes the
        ''' child list named by the last accessor, using the attribute on that property's type and
        ''' then the value read from the first item.
        ''' </summary>
        Public Function GetItemProperties(ByVal listAccessors() As System.ComponentModel.PropertyDescriptor) As System.ComponentModel.PropertyDescriptorCollection Implements System.ComponentModel.ITypedList.GetItemProperties
            Dim oProp As PropertyDescriptorCollection = Nothing
            Dim oType As Type = Me.GetType

            'If there is nothing in the List Accessor => determine the binding type & return that'
            'Otherwise, determine the type of the last item in the list accessor and display the items within that type'
            If listAccessors Is Nothing OrElse listAccessors.Length = 0 Then
                oType = ITypedList_GetCollectionType()
            Else


                'Otherwise - we need to return all the properties for a specific control'
                oType = GetType(ITypedList_EmptyClass)

                'Return last item in the list type'
                Dim ctl As PropertyDescriptor = listAccessors(listAccessors.Length - 1)
                ' The attribute is looked up on the property's type, because it can only be placed
                ' on classes.
                Dim lType As Type = ctl.PropertyType

                'Attempt the get custom attribute on this'
                'This should be the type restriction on this object'
                Dim oAtts As Array = lType.GetCustomAttributes(GetType(ITypedList_ObjectTypeInsideCollection), True)
                If Not oAtts Is Nothing AndAlso oAtts.Length > 0 Then
                    oType = CType(oAtts(0), ITypedList_ObjectTypeInsideCollection).ObjectTypeInsideColl
                End If

                'If we still do not have a declared type -then look at binding list object'
                If oType Is GetType(ITypedList_EmptyClass) Then

                    ' The value lookup below only runs when this collection has items or declares
                    ' an item type.
                    Dim tType As Type = Me.ITypedList_GetCollectionType
                    If Not tType Is GetType(ITypedList_EmptyClass) Then
                        'If the type of this collection is not my empty class (if specified) => then get that first'
                        Dim lItemType As Type = listAccessors(listAccessors.Length - 1).PropertyType

                        If Not lItemType Is Nothing AndAlso MyBase.List.Count > 0 Then
                            'If the previous item is not a 'El Nothing' => then check type of object'
                            Dim oParent As Object = MyBase.List(0)

                            Dim oObj As Object
                            ' The first accessor is read against the first item. Any exception
                            ' gives Nothing, which leaves the empty class as the result.
                            Try
                                'Attempt query of the specified object'
                                oObj = listAccessors(0).GetValue(oParent)

                            Catch ex As Exception
                                oObj = Nothing
                            End Try

                            If Not oObj Is Nothing Then
                                'If we have determined the object to check type on then'
                                'check its type

                                'If the object derives from a collection - then determine collection base type'
                                If GetType(BusinessCollectionBaseITypedList).IsAssignableFrom(oObj.GetType) Then
                                    'Collection relent upon other sub-collection to determine type
                                    oType = DirectCast(oObj, BusinessCollectionBaseITypedList).ITypedList_GetCollectionType
                                Else
                                    'If variable is an expression itself - (i.e. A/R Object) then get type normally'
                                    oType = oObj.GetType
                                End If

                            End If
                        End If

                    End If

                End If

            End If

            'Now display the item'
            oProp = TypeDescriptor.GetProperties(oType, New Attribute() {New BrowsableAttribute(True)})
            ' The Browsable(True) filter above leaves out properties marked Browsable(False), so
            ' they never show up as grid columns.
            Return oProp

        End Function
        ''' <summary>
        ''' The name is always the runtime class name, whatever the accessors are.
        ''' </summary>
        Public Function GetListName(ByVal listAccessors() As System.ComponentModel.PropertyDescriptor) As String Implements System.ComponentModel.ITypedList.GetListName
            Return Me.GetType.Name
        End Function

#Region " ITypedList Class Attributes "

        ''' <summary>
        ''' Declares the item type for collections that may be empty. It is looked up with inherit =
        ''' True, so derived collection classes pick it up too.
        ''' </summary>
        <AttributeUsage(AttributeTargets.Class)> _
        Public Class ITypedList_ObjectTypeInsideCollection
            Inherits System.Attribute

            Dim m_oType As Type
            Public Sub New(ByVal type As Type)
                m_oType = type
            End Sub

            Public ReadOnly Property ObjectTypeInsideColl() As Type
                Get
                    Return m_oType
                End Get
            End Property

        End Class

        ''' <summary>
        ''' Gives the grid one placeholder property instead of an empty property list.
        ''' </summary>
        Private Class ITypedList_EmptyClass
            Public ReadOnly Property Empty_ITypedListCollection() As String
                Get
                    Return Nothing
                End Get
            End Property

        End Class

#End Region

#End Region

    End Class
End Namespace
