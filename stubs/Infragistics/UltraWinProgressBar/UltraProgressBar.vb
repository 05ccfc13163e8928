' Stand-in for Infragistics' Infragistics.Win.UltraWinProgressBar.UltraProgressBar: a thin
' class over Windows Forms' ProgressBar that also draws its Text over the bar, with
' "[Formatted]" replaced by the percentage done.
Namespace Infragistics.Win.UltraWinProgressBar

    Public Class UltraProgressBar
        Inherits System.Windows.Forms.ProgressBar

        Public Sub New()
            ' The bar is drawn here so the text can go on top of it.
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim oBounds As Rectangle = ClientRectangle
            Dim iRange As Integer = Math.Max(1, Maximum - Minimum)
            Dim dDone As Double = (Value - Minimum) / iRange
            e.Graphics.Clear(BackColor)
            Dim oDone As New Rectangle(oBounds.X, oBounds.Y, CInt(oBounds.Width * dDone), oBounds.Height)
            e.Graphics.FillRectangle(SystemBrushes.Highlight, oDone)
            ControlPaint.DrawBorder(e.Graphics, oBounds, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            Dim sText As String = Replace(Text, "[Formatted]", CInt(dDone * 100) & "%", , , CompareMethod.Text)
            TextRenderer.DrawText(e.Graphics, sText, Font, oBounds, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Public Shadows Property Value() As Integer
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Integer)
                MyBase.Value = value
                Invalidate()
            End Set
        End Property

    End Class

End Namespace
