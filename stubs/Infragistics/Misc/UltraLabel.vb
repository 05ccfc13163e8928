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

        ' Mono's label draws no line that it can't show whole; one too low for its font shows its
        ' line clipped, as on Windows.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If ClientSize.Height >= Font.Height Then
                MyBase.OnPaint(e)
                Return
            End If
            Dim eFlags As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.NoPadding Or TextFormatFlags.VerticalCenter
            If (TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then eFlags = eFlags Or TextFormatFlags.HorizontalCenter
            If (TextAlign And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then eFlags = eFlags Or TextFormatFlags.Right
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText), eFlags)
        End Sub

    End Class

End Namespace
