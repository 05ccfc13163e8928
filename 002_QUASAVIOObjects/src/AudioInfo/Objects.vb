Imports System.Drawing
Imports System.ComponentModel
Imports CSLA
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors

#Region "StopRecordingArgs"
Namespace AudioInfo
    Public Class StopRecordingArgs
        Public Enum eSourceOfStop
            [Default]
            SilenceDetected        'SilenceDetection - SilenceTimeOut
            StopImmediately        'Immediate Stop, FadeOut always = false
            DelayedRecording       'FadeOut always = true
        End Enum

        ''' <summary>
        ''' The underlying values are True = 0, False = 1 and Default = 2, so a numeric cast
        ''' does not give a Boolean; compare with the members instead.
        ''' </summary>
        Public Enum eDefaultOrBoolean
            [True]
            [False]
            [Default]       'Depending on source of stop
        End Enum

        Private m_eFadeOut As eDefaultOrBoolean = eDefaultOrBoolean.Default
        Private m_eSourceOfStop As eSourceOfStop = eSourceOfStop.Default

        ''' <summary>
        ''' Private, so instances only come from GetArgs, which sets the source and leaves
        ''' FadeOut at Default.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Stays Default until ProcessDefaultValues has been called.
        ''' </summary>
        Public ReadOnly Property FadeOut() As eDefaultOrBoolean
            Get
                Return m_eFadeOut
            End Get
        End Property

        Public ReadOnly Property SourceOfStop() As eSourceOfStop
            Get
                Return m_eSourceOfStop
            End Get
        End Property

        Public Sub ProcessDefaultValues()
            ' FadeOut has no setter and starts as Default, so only the first call resolves it.
            ' Later calls keep that result even if the silence-detection setting has changed
            ' since.
            If m_eFadeOut = eDefaultOrBoolean.Default Then
                Select Case m_eSourceOfStop
                    ' A stop with no particular source fades out, the same as a delayed
                    ' recording.
                    Case eSourceOfStop.Default, eSourceOfStop.DelayedRecording
                        m_eFadeOut = eDefaultOrBoolean.True
                    Case eSourceOfStop.SilenceDetected
                        ' The setting is read at the moment of this call. IIf returns Object,
                        ' hence the cast back to the enum.
                        m_eFadeOut = CType(IIf(SharedElements.Objects.MySettings.SilenceDetectionUseFadeOut, eDefaultOrBoolean.True, eDefaultOrBoolean.False), eDefaultOrBoolean)
                    Case eSourceOfStop.StopImmediately
                        m_eFadeOut = eDefaultOrBoolean.False
                    ' Sources not listed above do not fade out.
                    Case Else
                        m_eFadeOut = eDefaultOrBoolean.False
                End Select
            End If
        End Sub

        Public Shared Function GetArgs(ByVal Source As eSourceOfStop) As StopRecordingArgs
            Dim oInstance As New StopRecordingArgs()
            oInstance.m_eSourceOfStop = Source
            Return oInstance
        End Function

    End Class
End Namespace
#End Region

#Region "MyCustomControls"
Namespace UserControls

    Public Class QUASAVIOButton
        Inherits UltraButton

        Private m_oOriginalBackgroundImage As System.Drawing.Image
        Private m_oSelectedBackgroundImage As System.Drawing.Image

        Private m_oSelectedImage As System.Drawing.Image
        Private m_oOriginalImage As System.Drawing.Image

        Private m_bIsSelected As Boolean
        <System.ComponentModel.Browsable(False)> _
        Public Property IsSelected() As Boolean
            Get
                Return Me.m_bIsSelected
            End Get
            Set(ByVal value As Boolean)
                ' Assigning the current value again does nothing, so images are only touched
                ' on an actual change.
                If value <> Me.m_bIsSelected Then
                    Me.m_bIsSelected = value
                    ' The unselected images are captured only on the first selection, while
                    ' still Nothing. Later changes to Appearance are not picked up, and
                    ' deselecting puts the captured image back.
                    If Me.m_bIsSelected AndAlso Me.m_oOriginalBackgroundImage Is Nothing Then
                        Me.m_oOriginalBackgroundImage = Me.Appearance.ImageBackground
                    End If
                    If Me.m_bIsSelected AndAlso Me.m_oOriginalImage Is Nothing Then
                        Me.m_oOriginalImage = Me.Appearance.Image
                    End If

                    ' The background swap takes precedence: when both background images are
                    ' known, the foreground image is not swapped. A swap also needs a captured
                    ' original, so nothing changes while the appearance has no image of that
                    ' kind.
                    If Not Me.m_oOriginalBackgroundImage Is Nothing AndAlso Not Me.m_oSelectedBackgroundImage Is Nothing Then
                        Me.Appearance.ImageBackground = CType(IIf(Me.m_bIsSelected, Me.m_oSelectedBackgroundImage, Me.m_oOriginalBackgroundImage), System.Drawing.Image)
                    ElseIf Not Me.m_oOriginalImage Is Nothing AndAlso Not Me.m_oSelectedImage Is Nothing Then
                        Me.Appearance.Image = IIf(Me.m_bIsSelected, Me.m_oSelectedImage, Me.m_oOriginalImage)
                    End If
                End If
            End Set
        End Property

        Sub New()
            Me.m_oOriginalBackgroundImage = Nothing
            Me.m_oSelectedBackgroundImage = Nothing
            Me.m_oSelectedImage = Nothing
            Me.m_oOriginalImage = Nothing
            Me.m_bTooltipsAlwaysShow = False
        End Sub

        ''' <summary>
        ''' Takes effect only at the next change of IsSelected.
        ''' </summary>
        Public Property SelectedBackgroundImage() As System.Drawing.Image
            Get
                Return Me.m_oSelectedBackgroundImage
            End Get
            Set(ByVal value As System.Drawing.Image)
                Me.m_oSelectedBackgroundImage = value
            End Set
        End Property

        Public Property SelectedImage() As System.Drawing.Image
            Get
                Return Me.m_oSelectedImage
            End Get
            Set(ByVal value As System.Drawing.Image)
                Me.m_oSelectedImage = value
            End Set
        End Property

        ''' <summary>
        ''' Runs on every layout pass, so the base focus rectangle is switched off again after
        ''' any other assignment.
        ''' </summary>
        Private Sub QUASAVIOButton_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout
            MyBase.ShowFocusRect = False
        End Sub


        ''' <summary>
        ''' Text is passed ByRef so subscribers can rewrite the tooltip before it is shown.
        ''' </summary>
        Public Event BeforeTooltipIsShown(ByVal sender As Object, ByRef Text As String)
        Public Property TooltipText() As String
            Get
                Return m_sTooltipText
            End Get
            Set(ByVal value As String)
                m_sTooltipText = value
            End Set
        End Property
        Private m_sTooltipText As String
        Public Property TooltipsAlwaysShow() As Boolean
            Get
                Return m_bTooltipsAlwaysShow
            End Get
            Set(ByVal value As Boolean)
                m_bTooltipsAlwaysShow = value
            End Set
        End Property
        Private m_bTooltipsAlwaysShow As Boolean

        Private Sub QUASAVIOButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
            Try
                ' VB compares Nothing as equal to String.Empty, so a Nothing tooltip also
                ' shows nothing.
                If TooltipText <> String.Empty Then
                    Dim sText As String = TooltipText
                    ' A '#' in TooltipText becomes a line break, e.g. "Play#Space" shows on
                    ' two lines.
                    sText = Replace(sText, "#", vbCrLf)
                    RaiseEvent BeforeTooltipIsShown(Me, sText)
                    SharedElements.Methods.ShowTooltipOnControl(Me, sText)
                End If
            Catch ex As Exception
                ' Errors are reported through RaiseQuickError instead of leaving the mouse
                ' event handler.
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

        Private Sub QUASAVIOButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
            Try
                SharedElements.Methods.HideTooltipIfVisible(Me)
            Catch ex As Exception
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' Button whose effective enabled state combines Enabled with a counter of restrictions
    ''' that may be changed from other threads.
    ''' </summary>
    Public Class QUASAVIOButtonEnabledRestricted
        Inherits QUASAVIOButton

        Private m_iEnabledRestrictions As Integer = 0
        Private m_bEnabled As Boolean = True

        Sub New()
            Me.m_bShowFocusRect = False
        End Sub

        Private m_bShowFocusRect As Boolean
        Public Overloads Property ShowFocusRect() As Boolean
            Get
                Return Me.m_bShowFocusRect
            End Get
            Set(ByVal value As Boolean)
                If Me.m_bShowFocusRect <> value Then
                    Me.m_bShowFocusRect = value
                    MyBase.ShowFocusRect = Me.m_bShowFocusRect
                End If
            End Set
        End Property

        ''' <summary>
        ''' Overloads shadows the base property, so only calls made through this type go through
        ''' the restriction count. Code holding the button as an UltraButton or Control sets the
        ''' base Enabled directly.
        ''' </summary>
        Public Overloads Property Enabled() As Boolean
            Get
                Return Me.m_bEnabled
            End Get
            Set(ByVal value As Boolean)
                Me.m_bEnabled = value
                Me.RefreshEnabledButtonState()
            End Set
        End Property

        Public ReadOnly Property EnabledRestrictionCount() As Integer
            Get
                Return System.Threading.Interlocked.Read(Me.m_iEnabledRestrictions)
            End Get
        End Property

        Private Delegate Sub del_RefreshEnabledButtonState()

        Private Sub RefreshEnabledButtonState()
            Try
                ' When MDIForm is Nothing, nothing is refreshed, so the base Enabled keeps its
                ' last value until a later call finds the form set.
                If Not SharedElements.Objects.MDIForm Is Nothing Then
                    ' Marshals through the MDI form rather than the button itself. Invoke
                    ' waits until the refresh has run on that form's thread.
                    If SharedElements.Objects.MDIForm.InvokeRequired Then
                        Dim oDel As New del_RefreshEnabledButtonState(AddressOf Me.RefreshEnabledButtonState)
                        SharedElements.Objects.MDIForm.Invoke(oDel)
                    Else
                        ' Any outstanding restriction wins over Enabled. The stored Enabled
                        ' value only reaches the base control when the count is zero or below,
                        ' so a count pushed negative by extra decrements also enables the
                        ' button.
                        If EnabledRestrictionCount > 0 Then
                            MyBase.Enabled = False
                        Else
                            MyBase.Enabled = Me.m_bEnabled
                        End If
                    End If
                End If
            Catch ex As Exception
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Each increment must be matched by exactly one EnabledRestrictionDecrement. The
        ''' button stays disabled while any caller still holds a restriction.
        ''' </summary>
        Public Sub EnabledRestrictionIncrement()
            Try
                System.Threading.Interlocked.Increment(m_iEnabledRestrictions)
                RefreshEnabledButtonState()
            Catch ex As Exception
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

        Public Sub EnabledRestrictionDecrement()
            Try
                System.Threading.Interlocked.Decrement(m_iEnabledRestrictions)
                Me.RefreshEnabledButtonState()
            Catch ex As Exception
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

    End Class


    ''' <summary>
    ''' Check editor with the same tooltip handling as QUASAVIOButton: '#' becomes a line break
    ''' and BeforeTooltipIsShown may rewrite the text.
    ''' </summary>
    Public Class QUASAVIOCheckEditor
        Inherits UltraCheckEditor

        Sub New()
            Me.m_bTooltipsAlwaysShow = False
        End Sub

        Public Event BeforeTooltipIsShown(ByVal sender As Object, ByRef Text As String)
        Public Property TooltipText() As String
            Get
                Return m_sTooltipText
            End Get
            Set(ByVal value As String)
                m_sTooltipText = value
            End Set
        End Property
        Private m_sTooltipText As String
        Public Property TooltipsAlwaysShow() As Boolean
            Get
                Return m_bTooltipsAlwaysShow
            End Get
            Set(ByVal value As Boolean)
                m_bTooltipsAlwaysShow = value
            End Set
        End Property
        Private m_bTooltipsAlwaysShow As Boolean

        Private Sub QUASAVIOButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
            Try
                If TooltipText <> String.Empty Then
                    Dim sText As String = TooltipText
                    sText = Replace(sText, "#", vbCrLf)
                    RaiseEvent BeforeTooltipIsShown(Me, sText)
                    SharedElements.Methods.ShowTooltipOnControl(Me, sText)
                End If
            Catch ex As Exception
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

        Private Sub QUASAVIOButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
            Try
                SharedElements.Methods.HideTooltipIfVisible(Me)
            Catch ex As Exception
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' Combo editor with the same tooltip handling as QUASAVIOButton: '#' becomes a line break
    ''' and BeforeTooltipIsShown may rewrite the text.
    ''' </summary>
    Public Class QUASAVIOComboEditor
        Inherits UltraComboEditor

        Sub New()
            Me.m_bTooltipsAlwaysShow = False
        End Sub

        Public Event BeforeTooltipIsShown(ByVal sender As Object, ByRef Text As String)
        Public Property TooltipText() As String
            Get
                Return m_sTooltipText
            End Get
            Set(ByVal value As String)
                m_sTooltipText = value
            End Set
        End Property
        Private m_sTooltipText As String
        Public Property TooltipsAlwaysShow() As Boolean
            Get
                Return m_bTooltipsAlwaysShow
            End Get
            Set(ByVal value As Boolean)
                m_bTooltipsAlwaysShow = value
            End Set
        End Property
        Private m_bTooltipsAlwaysShow As Boolean

        Private Sub QUASAVIOButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
            Try
                If TooltipText <> String.Empty Then
                    Dim sText As String = TooltipText
                    sText = Replace(sText, "#", vbCrLf)
                    RaiseEvent BeforeTooltipIsShown(Me, sText)
                    SharedElements.Methods.ShowTooltipOnControl(Me, sText)
                End If
            Catch ex As Exception
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

        Private Sub QUASAVIOButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
            Try
                SharedElements.Methods.HideTooltipIfVisible(Me)
            Catch ex As Exception
                SharedElements.Methods.RaiseQuickError(ex)
            End Try
        End Sub

    End Class


End Namespace
#End Region

#Region "ComboCollection"

Namespace ComboCollection

    ''' <summary>
    ''' Typed list of ComboItem. The constructor is private, so instances come from
    ''' GetBlankColl.
    ''' </summary>
    Public Class ComboItemColl
        Inherits System.Collections.CollectionBase

        Private Sub New()
        End Sub

        Public Sub Add(ByVal item As ComboItem)
            List.Add(item)
        End Sub

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws from the underlying list.
        ''' </summary>
        Default Property Item(ByVal index As Integer) As ComboItem
            Get
                Return CType(List(index), ComboItem)
            End Get
            Set(ByVal value As ComboItem)
                List(index) = value
            End Set
        End Property

        ''' <summary>
        ''' Linear search returning the first item with this ID, or Nothing when none matches.
        ''' Duplicate IDs are accepted by Add, and later duplicates are never returned here.
        ''' </summary>
        Public Function Find(ByVal ID As Integer) As ComboItem
            For Each item As ComboItem In List
                If item.ID = ID Then Return item
            Next
            Return Nothing
        End Function

        Public Shared Function GetBlankColl() As ComboItemColl
            Dim oColl As New ComboItemColl()
            Return oColl
        End Function

    End Class

    Public Class ComboItem
        Private m_iID As Integer
        Private m_sDisplay As String

        Public Sub New(ByVal ID As Integer, ByVal Display As String)
            Me.m_iID = ID
            Me.m_sDisplay = Display
        End Sub

        Public Property ID() As Integer
            Get
                Return Me.m_iID
            End Get
            Set(ByVal value As Integer)
                Me.m_iID = value
            End Set
        End Property

        Public Property Display() As String
            Get
                Return Me.m_sDisplay
            End Get
            Set(ByVal value As String)
                Me.m_sDisplay = value
            End Set
        End Property
    End Class

End Namespace

#End Region
