''' <summary>
''' Hosts a door-selection screen around grid fg1: on load it registers itself with modScreens,
''' optionally puts the fence label before the die picture, stores the finish box height and calls
''' LoadScreen. Holding a scroll button steps the grid selection one row per MouseDownTimer tick
''' once MousedownStopWatch passes 250 ms. Back and main-menu clicks restore the stored height.
''' </summary>
Public Class ctlDoorSelect
    Dim MousedownStopWatch As Stopwatch = New Stopwatch
    Dim ScrollDirection1 As modScreens.ScrollDirection
    Dim itxtFinishHeight As Integer

    Public Sub New()
        InitializeComponent()
        AddHandler btnScrollDown.MouseDown, AddressOf btnScrollDown_MouseDown
        AddHandler btnScrollUp.MouseUp, AddressOf btnScrollUp_MouseUp
        AddHandler btnScrollUp.MouseDown, AddressOf btnScrollUp_MouseDown
        AddHandler fg1.RowColChange, AddressOf fg1_RowColChange
        AddHandler btnSelect.Click, AddressOf btnSelect_Click
    End Sub

    Private Sub ctlFab5DoorSelect_Load(sender As Object, e As EventArgs) Handles Me.Load

        modScreens.CurctlFab5DoorSelect = Me
        If modFenveTra.bPlaceFenceOnLeft Then
            ' Order matters: the label takes the picture's old left edge first, then the picture
            ' is placed just past the label's right edge.
            lblFence.Left = picDie.Left
            picDie.Left = lblFence.Left + lblFence.Width
        End If
        itxtFinishHeight = txtFinish.Height
        LoadScreen()
    End Sub

    Private WithEvents MouseDownTimer As New Timer
    Private Sub MouseDownTimer_Tick(sender As Object, e As EventArgs) Handles MouseDownTimer.Tick

        If MousedownStopWatch.ElapsedMilliseconds > 250 Then
            ' From here ticks repeat every 100 ms.
            MouseDownTimer.Interval = 100
            If ScrollDirection1 = modScreens.ScrollDirection.ScrollDown Then
                ' Moves down only while a next row exists; with 5 rows and Row 4, 5 exceeds 4 and
                ' nothing happens.
                If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
                    fg1.Select(fg1.Row + 1, 1)
                End If
            Else
                ' Requires Row of at least 2, so scrolling up never selects above row 1.
                If (fg1.Row > -1 And (fg1.Rows.Count > 2) And fg1.Row - 1 >= 1) Then fg1.Select(fg1.Row - 1, 1) Else Exit Sub
            End If

        End If
    End Sub

    Private Sub btnScrollDown_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseUp
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()
    End Sub

    Private Sub ctlBackButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlBackButton1.MouseClickCustom
        txtFinish.Height = itxtFinishHeight
    End Sub

    Private Sub ctlMainMenuButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlMainMenuButton1.MouseClickCustom
        txtFinish.Height = itxtFinishHeight
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        modScreens.ShowScreen(ShowScreenTypes.MAIN_MENU, True, True, True)
    End Sub
End Class
