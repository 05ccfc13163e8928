Imports QUASAVIO.Objects.SharedElements

Namespace Core

    ''' <summary>
    ''' Instances are created only through GetNewProgressItem.
    ''' </summary>
    Public Class ProgressItem

#Region " Member Variables/Properties "

        ''' <summary>
        ''' Builds progress messages for asynchronous editor events: each item holds a description,
        ''' an event type fixed at creation and a percentage that callers update. The private
        ''' constructor means instances come only from GetNewProgressItem, which sets the
        ''' description and type and resets the percentage. DescriptionFormatted joins the
        ''' description and percentage into display text.
        ''' </summary>
        Private m_iPerc As Integer
        Private m_sDescription As String
        Private m_eType As AsyncEditorEventItem.eEventType = AsyncEditorEventItem.eEventType.None
#End Region

#Region " Private Members "


        ''' <summary>
        ''' Private, so Type can be set only inside GetNewProgressItem and cannot change afterwards.
        ''' </summary>
        Private Sub New()
        End Sub

#End Region

#Region " Public Properties "


        Public ReadOnly Property Type() As AsyncEditorEventItem.eEventType
            Get
                Return m_eType
            End Get
        End Property

        ''' <summary>
        ''' Not range-checked; DescriptionFormatted shows any positive value as given, so 150
        ''' becomes "(150%)".
        ''' </summary>
        Public Property Perc() As Integer
            Get
                Return m_iPerc
            End Get
            Set(ByVal Value As Integer)
                m_iPerc = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return m_sDescription
            End Get
            Set(ByVal Value As String)
                m_sDescription = Value
            End Set
        End Property

        Public ReadOnly Property DescriptionFormatted() As String
            Get
                ' For example, "Saving" at 40 gives "Saving (40%)". At 0 or below only "Saving" is
                ' shown, so 0% looks the same as no progress.
                Return m_sDescription & IIf(m_iPerc > 0, " (" & m_iPerc & "%)", "")
            End Get
        End Property


#End Region

#Region " Public Shared Function "

        Public Shared Function GetNewProgressItem(ByVal Description As String, ByVal Type As AsyncEditorEventItem.eEventType) As ProgressItem
            Try
                Dim newProgressItem As New ProgressItem

                newProgressItem.m_sDescription = Description
                newProgressItem.m_eType = Type
                ' Starts at 0, so no percentage is shown until Perc is set.
                newProgressItem.m_iPerc = 0

                Return newProgressItem
            Catch ex As Exception
                ' The exception is passed to Methods.RaiseQuickError and execution falls through
                ' to return Nothing, so callers should check the result for Nothing.
                Methods.RaiseQuickError(ex)
            End Try

            Return Nothing
        End Function


#End Region

    End Class

End Namespace
