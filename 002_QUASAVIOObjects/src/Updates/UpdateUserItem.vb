Imports QUASAVIO.Objects.Core

Namespace Updates
    ''' <summary>
    ''' Names UpdateUserItem as the element type for this collection.
    ''' </summary>
    <BusinessCollectionBaseITypedList.ITypedList_ObjectTypeInsideCollection(GetType(UpdateUserItem))> _
    Public Class UpdateUserColl
        Inherits BusinessCollectionBase

#Region " Private Constructor "

        ''' <summary>
        ''' Instances come only from GetBlankColl.
        ''' </summary>
        Private Sub New()
            ' Can't create one of these items manually
        End Sub

#End Region

#Region " Add and Insert Methods "

        Public Sub Add(ByVal Child As UpdateUserItem)
            ' Simply Adds a child to this collection
            List.Add(Child)
        End Sub

        ''' <summary>
        ''' The index must be from 0 to Count, otherwise the underlying list throws.
        ''' </summary>
        Public Sub Insert(ByVal index As Integer, ByVal Child As UpdateUserItem)
            ' Simply Adds a child to this collection
            List.Insert(index, Child)
        End Sub

#End Region

#Region " Public Shared Constructor "

        Public Shared Function GetBlankColl() As UpdateUserColl
            Return New UpdateUserColl
        End Function

#End Region

    End Class

    Public Class UpdateUserItem
        Inherits BusinessBase


#Region " Private Constructors "

        ''' <summary>
        ''' Instances come only from the shared GetNew methods.
        ''' </summary>
        Private Sub New()
        End Sub

#End Region

#Region " Private Enums "

        ' If the update requires a certain amount of action to be completed
        Public Enum eAction
            NoAction = 0
            TrialExpired = 1
            OpenSettingsTray = 2
        End Enum

        Public Enum eUpdateUserType
            Normal = 0
            Information = 1
            Warning = 2
            Success = 3
        End Enum

#End Region

#Region " Private Properties "

        Private m_eUpdateUserType As eUpdateUserType

        ' Information is the text of the update which the user will see
        Private m_sBody As String


        ' Just a place holder - Not used at the moment 
        Private m_eAction As eAction

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Hidden from property grids. Body stays visible.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public Property Action() As eAction
            Get
                Return m_eAction
            End Get
            Set(ByVal value As eAction)
                m_eAction = value
            End Set
        End Property

        <System.ComponentModel.Browsable(False)> Public Property UpdateUserType() As eUpdateUserType
            Get
                Return m_eUpdateUserType
            End Get

            Set(ByVal value As eUpdateUserType)
                m_eUpdateUserType = value
            End Set

        End Property

        ' If the update user requires a certain amount of action performed from the client (see the enums above)
        ' The action will tell the product what to do - Always the body should tell the rest
        Public Property Body() As String
            Get
                Return m_sBody
            End Get
            Set(ByVal value As String)
                m_sBody = value
            End Set
        End Property

#End Region

#Region " Public Shared Methods "

        Public Shared Function GetNew(ByVal Body As String, ByVal Type As eUpdateUserType) As UpdateUserItem
            ' Defaults the action to NoAction.
            Return GetNew(Body, Type, eAction.NoAction)

        End Function

        ''' <summary>
        ''' Nothing is validated, so Body may be Nothing or empty.
        ''' </summary>
        Public Shared Function GetNew(ByVal Body As String, ByVal Type As eUpdateUserType, ByVal Action As eAction) As UpdateUserItem
            ' Get a new instance of an update user item
            Dim objItem As New UpdateUserItem
            objItem.m_sBody = Body
            objItem.m_eUpdateUserType = Type
            objItem.m_eAction = Action
            Return objItem
        End Function

#End Region

    End Class
End Namespace
