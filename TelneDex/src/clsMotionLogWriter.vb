Public Class clsMotionLogWriter  '2.4.0.27
    Implements IDisposable

    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Adds one move to dvLog (a station's motion log view, written to MotionLog by
    ''' SaveMotionLog). A view that is Nothing is made from the MotionLog table first, so its
    ''' columns are in the table's order.
    ''' </summary>
    Public Sub LogMotion(ByRef dvLog As DataView, ByVal Motor As Integer, ByVal Position As Double, Optional ByVal IsDual As Boolean = False)
        Dim drLog As DataRow

        If dvLog Is Nothing Then dvLog = GetDataView("SELECT * FROM MotionLog WHERE ID = -1", DataDB, "", True)
        drLog = dvLog.Table.NewRow
        drLog("TimeOfMove") = Now
        drLog("OrderName") = FabRun.OrderName
        drLog("PartName") = FabRun.PartName
        drLog("MotorName") = GetMotorNameFromIndex(Motor)
        If Motor >= 0 AndAlso Motor <= AXIS_NAME.GetUpperBound(0) Then drLog("AxisName") = AXIS_NAME(Motor)
        drLog("Position") = Position
        drLog("IsDual") = IsDual
        drLog("ScreenName") = CurScreen.ToString
        If Motor >= 0 AndAlso Motor <= ToolIndex.GetUpperBound(0) Then drLog("ToolIndex") = ToolIndex(Motor)
        drLog("SawToDrillOffset") = SAW_TO_DRILL_OFFSET
        dvLog.Table.Rows.Add(drLog)
    End Sub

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
