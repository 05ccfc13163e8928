' Stand-in for Infragistics' application styling: Infragistics.Win.AppStyling.StyleManager
' (loading a style library file) and Infragistics.Win.AppStyling.Runtime.AppStylistRuntime
' (the run-time style editor). They are a styling tool and renderer; here they only let the
' code run: the library file must exist and the editor is not shown.
Namespace Infragistics.Win.AppStyling

    Public NotInheritable Class StyleManager

        Private Sub New()
        End Sub

        Public Shared Sub Load(ByVal fileName As String)
            If Not IO.File.Exists(fileName) Then Throw New IO.FileNotFoundException("Style library not found", fileName)
        End Sub

    End Class

End Namespace

Namespace Infragistics.Win.AppStyling.Runtime

    Public Class AppStylistRuntime
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub ShowRuntimeApplicationStylingEditor(ByVal owner As Form, ByVal caption As String)
        End Sub

    End Class

End Namespace
