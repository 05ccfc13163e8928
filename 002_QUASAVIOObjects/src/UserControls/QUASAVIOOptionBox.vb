Imports Infragistics.Win.UltraWinEditors

Namespace UserControls
''' <summary>
''' Option box: checking one unchecks every other option box with the same GroupName on the same
''' form, whatever their parents. Clicking a checked box leaves it checked. CheckedChanged fires
''' for the box unchecked and for the one checked.
''' </summary>
Public Class QUASAVIOOptionBox
    Inherits UltraCheckEditor

    Sub New()
        ' Clicks are handled below, so a click never unchecks.
        Me.AutoCheck = False
    End Sub

    Public Property GroupName() As String
        Get
            Return m_sGroupName
        End Get
        Set(ByVal value As String)
            m_sGroupName = value
        End Set
    End Property
    ''' <summary>
    ''' The name is empty by default. A box with an empty or unset GroupName unchecks no others when
    ''' checked.
    ''' </summary>
    Private m_sGroupName As String = String.Empty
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
    Private m_bTooltipsAlwaysShow As Boolean = False

    Private Sub QUASAVIOOptionBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Try
            If TooltipText <> String.Empty Then
                SharedElements.Methods.ShowTooltipOnControl(Me, Replace(TooltipText, "#", vbCrLf))
            End If
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub QUASAVIOOptionBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Try
            SharedElements.Methods.HideTooltipIfVisible(Me)
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    Private Sub QUASAVIOOptionBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' With AutoCheck off, this is what checks the box. When the state changes it raises
        ' CheckedChanged, which clears the rest of the group.
        Me.Checked = True
    End Sub

    Private Sub QUASAVIOOptionBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CheckedChanged
        Try
            ' Only a change to checked clears the group. The unchecks done below re-enter this
            ' handler with Checked False and stop here, so there is no loop.
            If Me.Checked AndAlso Me.GroupName <> String.Empty Then
                ' Climbs to the topmost parent so boxes in any container of the form, such as
                ' separate panels, are searched.
                Dim oTop As Control = Me
                Do While oTop.Parent IsNot Nothing
                    oTop = oTop.Parent
                Loop
                UncheckGroup(oTop.Controls)
            End If
        Catch ex As Exception
            SharedElements.Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first search of every control and its descendants under the given collection.
    ''' </summary>
    Private Sub UncheckGroup(ByVal oControls As Control.ControlCollection)
        For Each oControl As Control In oControls
            ' Skips itself so the box just checked stays checked.
            If oControl IsNot Me AndAlso TypeOf oControl Is QUASAVIOOptionBox Then
                With DirectCast(oControl, QUASAVIOOptionBox)
                    ' Only checked boxes are changed, so boxes already unchecked raise no event.
                    If .Checked AndAlso .GroupName = Me.GroupName Then .Checked = False
                End With
            End If
            ' Recurses into every control, not only option boxes, because containers hold the
            ' nested ones.
            UncheckGroup(oControl.Controls)
        Next
    End Sub

End Class
End Namespace
