' Drives the pull-list screen. The constructor attaches click, mouse and grid handlers, and Load
' adapts the layout before calling LoadPullList. Editing the lead or trail trim, or flipping
' either drop toggle, disables Next and turns Re-Optimize green, so the operator has to
' re-optimize before moving on. While MouseDownTimer runs, it steps the grid selection one row per
' tick in ScrollDirection1 once its stopwatch passes 250 ms. A separate one-shot timer calls the
' Next handler after half a second.
Partial Public Class ctlFab5PullList

    Public Sub New()
        InitializeComponent()
        AddHandler btnPrint.Click, AddressOf btnPrint_Click
        AddHandler btnNext.Click, AddressOf btnNext_Click
        AddHandler btnDropLibrary.Click, AddressOf btnDropLibrary_Click
        AddHandler btnStockLibrary.Click, AddressOf btnStockLibrary_Click
        AddHandler btnScrollDown.MouseDown, AddressOf btnScrollDown_MouseDown
        AddHandler btnScrollUp.MouseUp, AddressOf btnScrollUp_MouseUp
        AddHandler btnScrollUp.MouseDown, AddressOf btnScrollUp_MouseDown
        AddHandler btnDelete.Click, AddressOf btnDelete_Click
        AddHandler btnReOptimize.Click, AddressOf btnReOptimize_Click
        AddHandler btnExport.Click, AddressOf btnExport_Click
        AddHandler fg1.RowColChange, AddressOf fg1_RowColChange
    End Sub

    Private Sub ctlFab6PullList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' On the door-machine variant, GroupBox1 and both trim buttons and text boxes are hidden,
        ' so the trims keep whatever FabRun already holds.
        If RhinoVersion = RV.vDoorMachine Then
            GroupBox1.Visible = False
            btnLeadTrim.Visible = False
            txtLeadTrim.Visible = False
            btnTrailTrim.Visible = False
            txtTrailTrim.Visible = False
        End If

        ' Exposes this instance through CurCtlFab5PullList so other code can reach the current
        ' pull list.
        CurCtlFab5PullList = Me

        ' Puts the fence label where the die picture was and shifts the picture right by the
        ' label's width, e.g. picDie.Left 100 and label width 40 give label 100 and picture 140.
        If bPlaceFenceOnLeft Then
            panFenceSideLabel.Left = picDie.Left
            picDie.Left = panFenceSideLabel.Left + panFenceSideLabel.Width
        End If

        Me.BottomMenu = Me.tlpBottomMenu

        ' Keeps the designed height of txtFinish so the back and main-menu handlers can restore it
        ' when leaving the screen.
        itxtFinishHeight = txtFinish.Height

        SetupToggleSwitches(tsDepleteDrops, False)
        SetupToggleSwitches(tsUseDrops, False)

        ' Runs after the toggles are set up, so the loaded list sees their initial unchecked
        ' state.
        LoadPullList()
    End Sub

    Private Sub MouseDownTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownTimer.Tick
        ' Nothing happens for the first 250 ms after the stopwatch starts, then the interval drops
        ' to 100 ms for steady repeat scrolling.
        If MousedownStopWatch.ElapsedMilliseconds > 250 Then
            MouseDownTimer.Interval = 100
            If ScrollDirection1 = ScrollDirection.ScrollDown Then
                ' Moves down only if a later row exists, e.g. with 6 rows, row 4 selects 5 and row
                ' 5 stays put.
                If fg1.Row > -1 And (fg1.Rows.Count - 1 >= fg1.Row + 1) Then fg1.Select(fg1.Row + 1, 1)
            Else
                ' Moving up never goes past row 1: row 2 selects 1, and row 1 stays put.
                If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then fg1.Select(fg1.Row - 1, 1)
            End If
        End If
    End Sub

    Private Sub btnScrollDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnScrollDown.MouseUp
        ' The stopwatch is stopped but not reset, so its elapsed time carries over unless it is
        ' restarted with a reset.
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()
    End Sub

    Private Sub ctlBackButton1_MouseClickCustom(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlBackButton1.MouseClickCustom
        txtFinish.Height = itxtFinishHeight
    End Sub

    Private Sub ctlMainMenuButton1_MouseClickCustom(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlMainMenuButton1.MouseClickCustom
        txtFinish.Height = itxtFinishHeight
    End Sub
    Private Sub btnLeadTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeadTrim.Click
        ' The keypad is modal, so its sValue is read back only after the operator closes it. Val
        ' then takes the leading number, e.g. "12.5x" gives 12.5 and text with no leading number
        ' gives 0.
        With frmKeypad
            .sValue = txtLeadTrim.Text
            .bPassCode = False
            .ShowDialog()
            txtLeadTrim.Text = .sValue
        End With
        FabRun.LeadTrim = Val(txtLeadTrim.Text)
    End Sub

    Private Sub btnTrailTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrailTrim.Click
        With frmKeypad
            .sValue = txtTrailTrim.Text
            .bPassCode = False
            .ShowDialog()
            txtTrailTrim.Text = .sValue
        End With
        FabRun.TrailTrim = Val(txtTrailTrim.Text)

    End Sub

    Private Sub txtLeadTrim_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeadTrim.TextChanged
        TurnOnOptimizeOnly()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        modScreens.ShowScreen(modScreens.ShowScreenTypes.OperationSelection, True, True, True)
    End Sub

    Private Sub txtTrailTrim_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrailTrim.TextChanged
        TurnOnOptimizeOnly()
    End Sub

    Private Sub TurnOnOptimizeOnly()
        ' Skipped in FabOnly mode and while bLoadingData is set, so trim text filled during
        ' loading does not force a re-optimize.
        If Not FabOnly And Not bLoadingData Then
            btnNext.Enabled = False
            btnNext.BackColor = Color.DimGray
            btnReOptimize.Enabled = True
            btnReOptimize.BackColor = Color.Green
        End If
    End Sub

    Private Sub fg1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.MouseEnter
        fg1.Focus()
    End Sub

    ''' <summary>
    ''' This uses bLoading rather than bLoadingData, so the two guards are set independently.
    ''' </summary>
    Private Sub tsUseDrops_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsUseDrops.CheckedChanged
        If Not bLoading Then
            btnReOptimize.Enabled = True
            btnReOptimize.BackColor = Color.Green
            btnNext.Enabled = False
            btnNext.BackColor = Color.DimGray
            If tsUseDrops.Checked Then
                tsDepleteDrops.Enabled = True
            Else
                ' Turning Use Drops off also clears and disables Deplete Drops, so depleting can
                ' only be chosen while drops are in use.
                tsDepleteDrops.Enabled = False
                tsDepleteDrops.Checked = False
            End If
        End If
    End Sub

    Private Sub tsDepleteDrops_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsDepleteDrops.CheckedChanged
        If Not bLoading Then
            btnReOptimize.Enabled = True
            btnReOptimize.BackColor = Color.Green
            btnNext.Enabled = False
            btnNext.BackColor = Color.DimGray
        End If
    End Sub

    Private Sub btnLoadTools_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadTools.Click
        modScreens.ShowScreen(modScreens.ShowScreenTypes.AssignTools, True, False, True)
    End Sub

    Private Sub tmrAutoSelectPart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoSelectPart.Tick
        ' Works as a one-shot. The timer is disabled and the stopwatch is cleared before Next
        ' runs, passing Nothing for sender and args.
        If swAutoSelectPart.Elapsed.TotalSeconds > 0.5 Then
            tmrAutoSelectPart.Enabled = False
            swAutoSelectPart.Reset()
            swAutoSelectPart.Stop()
            btnNext_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub CheckForDuplicateCuts()
        Try
            ' Counts PatternDetails rows per CutlistID for the current order, with the OrderID
            ' text concatenated into the SQL.
            Dim dvPath As DataView = GetDataView("SELECT COUNT(CutlistID), CutlistID FROM PatternDetails WHERE OrderID = " & FabRun.OrderID.ToString & " GROUP BY CutlistID", DataDB, "", True)
            Dim sMessage As String = ""
        Catch ex As Exception
            ' Reports the line of the top stack frame, which is 0 when no debug symbols are
            ' available.
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Sub

End Class
