''' <summary>
''' Declares a form class whose body adds no members or event handlers.
''' </summary>
Public Class FrmDesignTimeAppStylist
End Class
