Public Class clsMotionLogWriter  '2.4.0.27
    Implements IDisposable

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' A second Dispose call skips this block because disposedValue is already True.
        If Not Me.disposedValue Then
            If disposing Then
            End If


        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Dispose(True) already did the cleanup, so the finalizer is not needed.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
