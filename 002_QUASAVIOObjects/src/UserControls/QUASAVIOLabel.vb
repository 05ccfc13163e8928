Imports Infragistics.Win.Misc

Namespace UserControls
''' <summary>
''' Label with the QUASAVIO tooltip handling: TooltipText shows while the mouse is over it.
''' </summary>
Public Class QUASAVIOLabel
    Inherits UltraLabel

    Sub New()
        SharedElements.Methods.ShowTooltipWhileOver(Me, Function() TooltipText)
    End Sub

    Public Property TooltipText() As String
    Public Property TooltipsAlwaysShow() As Boolean = False

End Class
End Namespace
