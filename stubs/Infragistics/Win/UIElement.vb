' Stand-in for Infragistics' Infragistics.Win.UIElement: the part of a control under a point,
' asked for the object it shows (e.g. the grid cell under the mouse).
Namespace Infragistics.Win

    Public Class UIElement

        Private ReadOnly m_oHitTest As Func(Of Point, UIElement)
        Private ReadOnly m_oContexts As Object()

        ' An element that finds the element under a point of its control.
        Friend Sub New(ByVal hitTest As Func(Of Point, UIElement))
            m_oHitTest = hitTest
            m_oContexts = New Object() {}
        End Sub

        ' An element showing these objects.
        Friend Sub New(ByVal ParamArray contexts As Object())
            m_oContexts = contexts
        End Sub

        ''' <summary>The element under point (client co-ordinates), or Nothing.</summary>
        Public Function ElementFromPoint(ByVal point As Point) As UIElement
            If m_oHitTest Is Nothing Then Return Nothing
            Return m_oHitTest(point)
        End Function

        ''' <summary>The object of the given type this element shows, or Nothing.</summary>
        Public Function GetContext(ByVal type As Type) As Object
            For Each oContext As Object In m_oContexts
                If oContext IsNot Nothing AndAlso type.IsInstanceOfType(oContext) Then Return oContext
            Next
            Return Nothing
        End Function

    End Class

End Namespace
