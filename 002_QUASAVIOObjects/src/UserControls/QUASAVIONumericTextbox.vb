Imports Infragistics.Win.UltraWinEditors

Namespace UserControls
''' <summary>
''' Numeric editor with the QUASAVIO tooltip handling.
''' </summary>
Public Class QUASAVIONumericTextbox
    Inherits UltraNumericEditor

    Sub New()
        SharedElements.Methods.ShowTooltipWhileOver(Me, Function() TooltipText)
    End Sub

    Public Property TooltipText() As String
    Public Property TooltipsAlwaysShow() As Boolean = False

End Class
End Namespace
