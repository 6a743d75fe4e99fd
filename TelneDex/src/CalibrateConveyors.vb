''' <summary>
''' Declares a class that adds no members or behavior of its own.
''' </summary>
Public Class CalibrateConveyors

End Class
