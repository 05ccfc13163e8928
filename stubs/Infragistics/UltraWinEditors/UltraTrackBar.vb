' Stand-in for Infragistics' Infragistics.Win.UltraWinEditors.UltraTrackBar: a thin class over
' Windows Forms' TrackBar (which already implements ISupportInitialize). MinValue/MaxValue
' are the TrackBar's range, the major tick settings its ticks; the thumb appearances and view
' settings are kept as plain values (a TrackBar draws its own thumb).
Namespace Infragistics.Win.UltraWinEditors

    Public Enum TickmarkLocation
        [Default]
        BelowTrack
    End Enum

    Public Enum TrackBarViewStyle
        [Default]
        Office2007
    End Enum

    Public Enum TrackClickAction
        [Default]
        SetValue
    End Enum

    Public Class TickmarkSettings

        Friend Event Changed As EventHandler

        Private m_iFrequency As Integer = 1
        Private m_eVisible As DefaultableBoolean = DefaultableBoolean.Default
        Private m_eLocation As TickmarkLocation = TickmarkLocation.Default

        Public Property Frequency() As Integer
            Get
                Return m_iFrequency
            End Get
            Set(ByVal value As Integer)
                m_iFrequency = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible() As DefaultableBoolean
            Get
                Return m_eVisible
            End Get
            Set(ByVal value As DefaultableBoolean)
                m_eVisible = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Location() As TickmarkLocation
            Get
                Return m_eLocation
            End Get
            Set(ByVal value As TickmarkLocation)
                m_eLocation = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

    End Class

    Public Class UltraTrackBar
        Inherits System.Windows.Forms.TrackBar

        Private WithEvents m_oMajor As New TickmarkSettings
        Private WithEvents m_oMinor As New TickmarkSettings

        Public Event ValueObjectChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property MinValue() As Integer
            Get
                Return Minimum
            End Get
            Set(ByVal value As Integer)
                ' A minimum above the old maximum moves the maximum up with it.
                SetRange(value, Math.Max(value, Maximum))
            End Set
        End Property

        Public Property MaxValue() As Integer
            Get
                Return Maximum
            End Get
            Set(ByVal value As Integer)
                SetRange(Math.Min(value, Minimum), value)
            End Set
        End Property

        Public Property ValueObject() As Object
            Get
                Return Value
            End Get
            Set(ByVal value As Object)
                Me.Value = Math.Min(Math.Max(CInt(value), Minimum), Maximum)
            End Set
        End Property

        Public ReadOnly Property TickmarkSettingsMajor() As TickmarkSettings
            Get
                Return m_oMajor
            End Get
        End Property

        Public ReadOnly Property TickmarkSettingsMinor() As TickmarkSettings
            Get
                Return m_oMinor
            End Get
        End Property

        Public Property ThumbAppearance() As New Appearance
        Public Property ThumbHotTrackAppearance() As New Appearance
        Public Property ThumbPressedAppearance() As New Appearance
        ' The space around the track, a Size (not Control.Padding); kept as a plain value.
        Public Shadows Property Padding() As Size
        Public Property TrackThickness() As Integer
        Public Property ViewStyle() As TrackBarViewStyle
        Public Property TrackClickAction() As TrackClickAction
        Public Property UseAppStyling() As Boolean = True
        Public Property UseOsThemes() As DefaultableBoolean

        Public Property BackColorInternal() As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property

        ' Major ticks give the TrackBar's tick frequency, drawn below the track; no visible ticks hide them.
        Private Sub Tickmarks_Changed() Handles m_oMajor.Changed, m_oMinor.Changed
            TickFrequency = Math.Max(1, m_oMajor.Frequency)
            If m_oMajor.Visible = DefaultableBoolean.False AndAlso m_oMinor.Visible <> DefaultableBoolean.True Then
                TickStyle = System.Windows.Forms.TickStyle.None
            Else
                TickStyle = System.Windows.Forms.TickStyle.BottomRight
            End If
        End Sub

        ' Taken from the event: Mono's TrackBar raises ValueChanged without calling OnValueChanged.
        Private Sub UltraTrackBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ValueChanged
            RaiseEvent ValueObjectChanged(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
