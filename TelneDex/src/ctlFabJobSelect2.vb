''' <summary>
''' Moves the selected row of grid fg1 up or down with press-and-hold buttons. Each MouseDown moves
''' the selection one row, records the direction, restarts a stopwatch and starts a 250 ms timer.
''' The timer's Tick repeats the move every 100 ms once the button has been held past 250 ms,
''' wrapping between row 1 and the last row. MouseUp on either button stops the repetition.
''' </summary>
Public Class ctlFabJobSelect2

    Private WithEvents MouseDownTimer As New Timer
    Private MousedownStopWatch As New Stopwatch
    ''' <summary>
    ''' Set by whichever button was pressed last; MouseDownTimer_Tick reads it to choose the
    ''' direction.
    ''' </summary>
    Private ScrollDirection1 As modScreens.ScrollDirection

    Private Sub btnScrollDown_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseDown
        ScrollDirection1 = modScreens.ScrollDirection.ScrollDown

        ' Steps down only when a row is selected and a row exists below it.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then

            fg1.Select(fg1.Row + 1, 1)


        End If
        ' Restart zeroes the elapsed time, so the hold delay counts from this press.
        MousedownStopWatch.Restart()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()

    End Sub

    Private Sub MouseDownTimer_Tick(sender As Object, e As EventArgs) Handles MouseDownTimer.Tick
        On Error GoTo localerror
        ' The first tick comes near 250 ms, when the elapsed time may not yet exceed 250.
        ' Repeating therefore starts between 250 and 500 ms after the press, then runs every 100
        ' ms.
        If MousedownStopWatch.ElapsedMilliseconds > 250 Then
            MouseDownTimer.Interval = 100

            If ScrollDirection1 = modScreens.ScrollDirection.ScrollDown Then
                If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then

                    fg1.Select(fg1.Row + 1, 1)


                End If
                ' On reaching the last row, the selection wraps to row 1.
                If fg1.Row = fg1.Rows.Count - 1 Then

                    fg1.Select(1, 1)

                End If

            Else
                ' The Row - 1 >= 1 check keeps the selection from going above row 1.
                If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then

                    fg1.Select(fg1.Row - 1, 1)

                End If
                ' On reaching row 1, the selection wraps to the last row.
                If fg1.Row = 1 Then

                    fg1.Select(fg1.Rows.Count - 1, 1)

                End If

            End If

        End If

        Exit Sub
localerror:
        SafelyDisplayError(Err.Description, "")
    End Sub


    Private Sub btnScrollDown_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseUp
        On Error GoTo localerror

        ' Stopping both timers ends the repeat; the next MouseDown restarts them.
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()

        Exit Sub
localerror:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnScrollUp_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseDown
        On Error GoTo localerror
        ScrollDirection1 = modScreens.ScrollDirection.ScrollUp

        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then

            fg1.Select(fg1.Row - 1, 1)

        End If
        MousedownStopWatch.Restart()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
        Exit Sub
localerror:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnScrollUp_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseUp
        On Error GoTo localerror

        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()

        Exit Sub
localerror:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub ctlFabJobSelect2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BottomMenu = Me.tlpBottomMenu
    End Sub
End Class
