' Stand-in for Infragistics' Infragistics.Win.UltraWinEditors.UltraCheckEditor: a thin class
' over Windows Forms' CheckBox; Appearance (colours, bold, image, alignment) shows on it.
Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraCheckEditor
        Inherits System.Windows.Forms.CheckBox

        Private WithEvents m_oAppearance As New Appearance

        ' Mono's standard style draws no caption in a box lower than the font's line (the designer
        ' sizes some 14 pixels high); its system style draws it, as Infragistics does.
        Public Sub New()
            FlatStyle = FlatStyle.System
        End Sub

        ' Shadows CheckBox.Appearance (button or normal look) with the style holder.
        Public Shadows Property Appearance() As Appearance
            Get
                Return m_oAppearance
            End Get
            Set(ByVal value As Appearance)
                m_oAppearance = If(value, New Appearance)
                ApplyAppearance()
            End Set
        End Property

        Public Property BackColorInternal() As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property

        Private Sub ApplyAppearance() Handles m_oAppearance.Changed
            m_oAppearance.ApplyTo(Me)
            If m_oAppearance.ImageAsImage IsNot MyBase.Image Then MyBase.Image = m_oAppearance.ImageAsImage
            Dim oTextAlign As ContentAlignment? = m_oAppearance.TextAlign()
            If oTextAlign.HasValue Then TextAlign = oTextAlign.Value
        End Sub

    End Class

End Namespace
