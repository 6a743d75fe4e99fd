''' <summary>
''' Declares a form class that adds no fields, methods or handlers.
''' </summary>
Public Class frmHelp

End Class
