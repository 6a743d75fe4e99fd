''' <summary>
''' A user control whose scroll buttons move the selection in grid fg1. Pressing the down button
''' selects the next row at column 1, then starts a stopwatch and a 250 ms timer; the constructor
''' wires the timer tick and the mouse-up handlers.
''' </summary>
Public Class ctlFabJobSelect2
    Private WithEvents MouseDownTimer As New Timer()
    Private MousedownStopWatch As New Stopwatch()
    Private ScrollDirection1 As ScrollDirection

    Public Sub New()
        InitializeComponent()
        AddHandler btnScrollUp.MouseUp, AddressOf btnScrollUp_MouseUp
        AddHandler btnScrollUp.MouseDown, AddressOf btnScrollUp_MouseDown
        AddHandler btnScrollDown.MouseUp, AddressOf btnScrollDown_MouseUp
        AddHandler MouseDownTimer.Tick, AddressOf MouseDownTimer_Tick
    End Sub

    Private Sub btnScrollDown_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseDown
        ScrollDirection1 = ScrollDirection.ScrollDown
        ' With 5 rows and Row 3, 4 >= 4 holds, so row 4 is selected; at Row 4 the test fails, and
        ' Row -1 (no selection) moves nothing.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
        End If
        MousedownStopWatch.Start()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()

    End Sub

    Private Sub ctlFabJobSelect2_Load(sender As Object, e As EventArgs) Handles Me.Load
        BottomMenu = tlpBottomMenu
    End Sub

End Class
