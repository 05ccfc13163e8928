' Stand-in for Infragistics' Infragistics.Win.Misc.UltraGroupBox: a thin class over Windows
' Forms' GroupBox that designers may initialise through ISupportInitialize.
Namespace Infragistics.Win.Misc

    Public Class UltraGroupBox
        Inherits System.Windows.Forms.GroupBox
        Implements ISupportInitialize

        Public Property StyleSetName() As String = String.Empty

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
