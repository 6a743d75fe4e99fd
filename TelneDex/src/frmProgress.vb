''' <summary>
''' Shows a progress bar that a 10 ms timer advances one step per tick while
''' CurIteration/TotalIterations is ahead of it, capping at 99. Callers set TotalIterations and keep
''' updating CurIteration, and must set UseTimer before the form loads.
''' </summary>
Public Class frmProgress
    Public TotalIterations As Integer
    Public CurIteration As Integer

    Public UseTimer As Boolean = True

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ProgressBar1.Value + 1 > 99 Then
            Me.ProgressBar1.Value = 99
            My.Application.DoEvents()
        Else
            ' Example: CurIteration 30 of 100 with the bar at 28 gives 0.3 > 0.29, so the bar
            ' steps to 29.
            If (Me.CurIteration / Me.TotalIterations <= (Me.ProgressBar1.Value + 1) / 100) Then
            Else
                Me.ProgressBar1.Value += 1
            End If
            My.Application.DoEvents()
            If Me.CurIteration = TotalIterations Then Me.Close()
        End If
    End Sub


    Private Sub frmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If UseTimer Then
            Timer1.Interval = 10
            Timer1.Enabled = True
            My.Application.DoEvents()
        Else
            Timer1.Enabled = False
        End If
        CenterOnPrimaryScreen(Me)
    End Sub

End Class
