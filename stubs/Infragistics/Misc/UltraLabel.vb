' Stand-in for Infragistics' Infragistics.Win.Misc.UltraLabel: a thin class over Windows Forms'
' Label; Appearance (colours, bold, image, alignment) shows on the Label.
Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits System.Windows.Forms.Label

        Private WithEvents m_oAppearance As New Appearance

        Public Property Appearance() As Appearance
            Get
                Return m_oAppearance
            End Get
            Set(ByVal value As Appearance)
                m_oAppearance = If(value, New Appearance)
                ApplyAppearance()
            End Set
        End Property

        Public Property UseAppStyling() As Boolean = True

        Private Sub ApplyAppearance() Handles m_oAppearance.Changed
            m_oAppearance.ApplyTo(Me)
            If m_oAppearance.ImageAsImage IsNot MyBase.Image Then MyBase.Image = m_oAppearance.ImageAsImage
            Dim oTextAlign As ContentAlignment? = m_oAppearance.TextAlign()
            If oTextAlign.HasValue Then TextAlign = oTextAlign.Value
            Dim oImageAlign As ContentAlignment? = m_oAppearance.ImageAlign()
            If oImageAlign.HasValue Then ImageAlign = oImageAlign.Value
        End Sub

    End Class

End Namespace
