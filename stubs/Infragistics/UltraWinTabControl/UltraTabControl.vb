' Stand-in for Infragistics' Infragistics.Win.UltraWinTabControl: UltraTabControl is a thin
' class over Windows Forms' TabControl. Each UltraTab names its page (an UltraTabPageControl,
' a TabPage); only the pages of visible tabs are in TabPages, in the order of Tabs. The
' controls of the shared-controls page move to whichever page is selected, so they show on
' every tab. SelectedTabChanging is raised while SelectedTab is still the tab being left.
Namespace Infragistics.Win.UltraWinTabControl

    Public Class UltraTab

        Private m_oTabPage As UltraTabPageControl
        Private m_sText As String = String.Empty
        Private m_bVisible As Boolean = True
        Private m_bEnabled As Boolean = True

        Friend Owner As UltraTabControl

        Public Property Key() As String = String.Empty
        ''' <summary>
        ''' AllowClosing is only stored: no tab in this stub shows a close button or can be closed
        ''' by the user, unlike Infragistics, where this setting governs closing a tab.
        ''' </summary>
        Public Property AllowClosing() As DefaultableBoolean

        Public Property TabPage() As UltraTabPageControl
            Get
                Return m_oTabPage
            End Get
            Set(ByVal value As UltraTabPageControl)
                m_oTabPage = value
                If value IsNot Nothing Then
                    value.Tab = Me
                    value.Text = m_sText
                    value.Enabled = m_bEnabled
                End If
                If Owner IsNot Nothing Then Owner.ShowVisibleTabs()
            End Set
        End Property

        Public Property Text() As String
            Get
                Return m_sText
            End Get
            Set(ByVal value As String)
                m_sText = If(value, String.Empty)
                If m_oTabPage IsNot Nothing Then m_oTabPage.Text = m_sText
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return m_bVisible
            End Get
            Set(ByVal value As Boolean)
                m_bVisible = value
                If Owner IsNot Nothing Then Owner.ShowVisibleTabs()
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return m_bEnabled
            End Get
            Set(ByVal value As Boolean)
                m_bEnabled = value
                If m_oTabPage IsNot Nothing Then m_oTabPage.Enabled = value
            End Set
        End Property

        ' Every visible tab header is always in view in a TabControl.
        Public Sub EnsureTabInView()
        End Sub

    End Class

    Public Class UltraTabPageControl
        Inherits System.Windows.Forms.TabPage

        Public Property Tab() As UltraTab
    End Class

    ''' <summary>Holds the controls shown on every tab; it is never a tab itself.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits System.Windows.Forms.Panel
    End Class

    ''' <summary>
    ''' Tabs here can be reached only by index or by the tab object itself, unlike the Infragistics
    ''' tabs collection, which also finds a tab by its Key.
    ''' </summary>
    Public Class UltraTabsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraTab)

        Private ReadOnly m_oOwner As UltraTabControl

        Friend Sub New(ByVal owner As UltraTabControl)
            m_oOwner = owner
        End Sub

        Public Sub AddRange(ByVal tabs As UltraTab())
            For Each oTab As UltraTab In tabs
                Items.Add(oTab)
                oTab.Owner = m_oOwner
            Next
            m_oOwner.ShowVisibleTabs()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraTab)
            MyBase.InsertItem(index, item)
            item.Owner = m_oOwner
            m_oOwner.ShowVisibleTabs()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            m_oOwner.ShowVisibleTabs()
        End Sub

    End Class

    Public Class SelectedTabChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(ByVal tab As UltraTab)
            Me.Tab = tab
        End Sub

        ''' <summary>The tab about to be selected.</summary>
        Public ReadOnly Property Tab() As UltraTab
    End Class

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal tab As UltraTab, ByVal previousSelectedTab As UltraTab)
            ' The previousSelectedTab argument is dropped and the args expose only Tab, unlike
            ' Infragistics, whose SelectedTabChangedEventArgs also offers the earlier tab as
            ' PreviousSelectedTab.
            Me.Tab = tab
        End Sub

        Public ReadOnly Property Tab() As UltraTab
    End Class

    Public Delegate Sub SelectedTabChangingEventHandler(ByVal sender As Object, ByVal e As SelectedTabChangingEventArgs)
    Public Delegate Sub SelectedTabChangedEventHandler(ByVal sender As Object, ByVal e As SelectedTabChangedEventArgs)

    Public Class UltraTabControl
        Inherits System.Windows.Forms.TabControl
        Implements ISupportInitialize

        Private ReadOnly m_oTabs As UltraTabsCollection
        Private ReadOnly m_oSharedControls As New List(Of Control)
        Private m_oSharedControlsPage As UltraTabSharedControlsPage
        Private m_oSelectedTab As UltraTab
        Private m_bSyncing As Boolean

        Public Event SelectedTabChanging As SelectedTabChangingEventHandler
        Public Event SelectedTabChanged As SelectedTabChangedEventHandler

        Public Sub New()
            m_oTabs = New UltraTabsCollection(Me)
        End Sub

        Public ReadOnly Property Tabs() As UltraTabsCollection
            Get
                Return m_oTabs
            End Get
        End Property

        Public ReadOnly Property SharedControls() As List(Of Control)
            Get
                Return m_oSharedControls
            End Get
        End Property

        Public Property SharedControlsPage() As UltraTabSharedControlsPage
            Get
                Return m_oSharedControlsPage
            End Get
            Set(ByVal value As UltraTabSharedControlsPage)
                m_oSharedControlsPage = value
                MoveSharedControls()
            End Set
        End Property

        Public Shadows Property SelectedTab() As UltraTab
            Get
                Return m_oSelectedTab
            End Get
            Set(ByVal value As UltraTab)
                If value IsNot Nothing AndAlso value.TabPage IsNot Nothing AndAlso TabPages.Contains(value.TabPage) Then
                    MyBase.SelectedTab = value.TabPage
                End If
            End Set
        End Property

        ' One tab is both the selected and the active one.
        Public Property ActiveTab() As UltraTab
            Get
                Return SelectedTab
            End Get
            Set(ByVal value As UltraTab)
                SelectedTab = value
            End Set
        End Property

        ''' <summary>
        ''' StyleSetName is only stored and changes nothing that is drawn, whereas in Infragistics
        ''' it picks a style set from the application's style library.
        ''' </summary>
        Public Property StyleSetName() As String = String.Empty

        ' A TabControl takes only TabPages: the shared page is kept aside and the Controls
        ' collection accepts it without making it a tab.
        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New UltraTabControlControls(Me)
        End Function

        Private Class UltraTabControlControls
            Inherits System.Windows.Forms.TabControl.ControlCollection

            Private ReadOnly m_oOwner As UltraTabControl

            Public Sub New(ByVal owner As UltraTabControl)
                MyBase.New(owner)
                m_oOwner = owner
            End Sub

            Public Overrides Sub Add(ByVal value As Control)
                If TypeOf value Is UltraTabSharedControlsPage Then
                    m_oOwner.m_oSharedControlsPage = DirectCast(value, UltraTabSharedControlsPage)
                Else
                    MyBase.Add(value)
                End If
            End Sub

        End Class

        ''' <summary>Makes TabPages the pages of the visible tabs, in the order of Tabs.</summary>
        Friend Sub ShowVisibleTabs()
            Dim oWanted As New List(Of TabPage)
            For Each oTab As UltraTab In m_oTabs
                If oTab.Visible AndAlso oTab.TabPage IsNot Nothing Then oWanted.Add(oTab.TabPage)
            Next
            ' Pages added straight to Controls but not named by any tab stay where they are.
            For Each oPage As TabPage In TabPages
                If Not TypeOf oPage Is UltraTabPageControl OrElse DirectCast(oPage, UltraTabPageControl).Tab Is Nothing Then oWanted.Add(oPage)
            Next

            m_bSyncing = True
            Try
                For i As Integer = TabPages.Count - 1 To 0 Step -1
                    If Not oWanted.Contains(TabPages(i)) Then TabPages.RemoveAt(i)
                Next
                For i As Integer = 0 To oWanted.Count - 1
                    If i >= TabPages.Count OrElse TabPages(i) IsNot oWanted(i) Then
                        If TabPages.Contains(oWanted(i)) Then TabPages.Remove(oWanted(i))
                        TabPages.Insert(i, oWanted(i))
                    End If
                Next
            Finally
                m_bSyncing = False
            End Try
            OnSelectedIndexChanged(EventArgs.Empty)
        End Sub

        Private Function TabOf(ByVal oPage As TabPage) As UltraTab
            Dim oTabPage As UltraTabPageControl = TryCast(oPage, UltraTabPageControl)
            Return If(oTabPage Is Nothing, Nothing, oTabPage.Tab)
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            If m_bSyncing Then Return
            Dim oNew As UltraTab = TabOf(MyBase.SelectedTab)
            If oNew Is m_oSelectedTab Then Return
            Dim oOld As UltraTab = m_oSelectedTab
            Dim oChanging As New SelectedTabChangingEventArgs(oNew)
            RaiseEvent SelectedTabChanging(Me, oChanging)
            If oChanging.Cancel AndAlso oOld IsNot Nothing AndAlso TabPages.Contains(oOld.TabPage) Then
                m_bSyncing = True
                Try
                    MyBase.SelectedTab = oOld.TabPage
                Finally
                    m_bSyncing = False
                End Try
                Return
            End If
            m_oSelectedTab = oNew
            MoveSharedControls()
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedTabChanged(Me, New SelectedTabChangedEventArgs(oNew, oOld))
        End Sub

        ' The shared controls (those listed, or else all on the shared page) go onto the selected page.
        Private Sub MoveSharedControls()
            Dim oPage As TabPage = MyBase.SelectedTab
            If oPage Is Nothing Then Return
            Dim oControls As New List(Of Control)(m_oSharedControls)
            If oControls.Count = 0 AndAlso m_oSharedControlsPage IsNot Nothing Then
                For Each oControl As Control In m_oSharedControlsPage.Controls
                    oControls.Add(oControl)
                Next
            End If
            For Each oControl As Control In oControls
                If oControl.Parent IsNot oPage Then
                    oPage.Controls.Add(oControl)
                    oControl.BringToFront()
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowVisibleTabs()
        End Sub

    End Class

End Namespace
