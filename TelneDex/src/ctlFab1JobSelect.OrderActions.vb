' Carries out the operator's actions on the order list in fg1: deleting, renaming, completing,
' cancelling, sending and recutting orders, along with scrolling, filtering, door/stick mode and
' run-time estimates. Most actions take the order's PKey and NAME from the selected fg1 row, where
' row 0 is never treated as an order. They write ORDERS plus the CUTLIST, FabData and ScanList
' rows keyed by OrderID on DataDB, and then usually call LoadOrders to rebuild the list.
' bShowCompletedOrders is shared by the show-complete box and FilterOrders. EstimateRow,
' sEstimateStatus and EstimateThread pass a run-time estimate from the click handler to
' tmrEstimate. GetFabBatch separately reduces a merge's fab data to one tool per axis.
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class ctlFab1JobSelect
    Inherits TelneDex.BaseUC

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        ' The control stays disabled while the deletes run so the operator cannot act on the grid
        ' meanwhile; both the normal path and ErrHand turn it back on.
        Me.Enabled = False

        On Error GoTo ErrHand


        If fg1.Row < 1 Then
            Me.Enabled = True
            Exit Sub
        End If
        If System.Windows.Forms.MessageBox.Show("Are you sure you want to delete the order: " & NullCheckStr(fg1.Item(fg1.Row, "NAME")) & "?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            ' The four deletes run one after another with no transaction. If a later statement
            ' fails, the earlier deletes stay done and the grid row is not removed, because
            ' control jumps to ErrHand before the Rows.Remove.
            ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & NullCheckLong(fg1.Item(fg1.Row, "PKey")).ToString, DataDB)
            ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & NullCheckLong(fg1.Item(fg1.Row, "PKey")).ToString, DataDB)
            ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & NullCheckLong(fg1.Item(fg1.Row, "PKey")).ToString, DataDB)
            ExecuteSQL("DELETE FROM ScanList WHERE OrderID = " & NullCheckLong(fg1.Item(fg1.Row, "PKey")).ToString, DataDB)
            fg1.Rows.Remove(fg1.Rows(fg1.Row))
        End If
        Me.Enabled = True

        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Splits FabRem into Chr(255)-separated batches and reads each batch's location (field 4) and
    ''' tool (field 5), both split by Chr(250). The first non-empty tool seen for TOP, BOTTOM, FRONT
    ''' or BACK becomes that axis's tool. Any later, different, non-empty tool on the same axis
    ''' shows a message and returns "Error", unless chkMergeToUseRobot is checked, in which case the
    ''' first tool is kept. Example: TOP/A, TOP/A, FRONT/B returns "A`B```".
    ''' </summary>
    Private Function GetFabBatch(FabRem As String) As String
        Dim TopTool As String = ""
        Dim BottomTool As String = ""
        Dim FrontTool As String = ""
        Dim BackTool As String = ""
        Dim i As Integer = 1
        Dim iCt As Integer = CountOf(FabRem, Chr(255))

        For iNdx As Integer = i To iCt
            Dim sBatch As String = TEXTRACT(FabRem, iNdx, Chr(255))
            Dim sTool As String = TEXTRACT(sBatch, 5, Chr(250))
            ' A tool field equal to the whole FabRem, or the text NO FAB, counts as no tool.
            ' Because an empty tool never changes a stored tool or raises the conflict, the next
            ' non-empty tool on that axis can still fill it.
            If sTool = FabRem Then sTool = ""
            If sTool = "NO FAB" Then sTool = ""


            Dim sLoc As String = TEXTRACT(sBatch, 4, Chr(250)).Trim
            ' The location is trimmed and compared in upper case, so "top " matches TOP. Any other
            ' location is ignored.
            Select Case UCase(sLoc)
                Case "TOP"
                    If TopTool = "" Then
                        TopTool = sTool
                    Else
                        If chkMergeToUseRobot.Checked OrElse sTool = TopTool Then
                            'do nothing
                        Else
                            If sTool <> "" Then
                                'Can't Change Tools for the same Axis
                                MessageBox.Show("Multiple Tools Required for Top Axis!" & vbCrLf & TopTool & " and " & sTool, "ERROR IN MERGE FILE!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return "Error"
                            End If
                        End If
                    End If
                Case "BOTTOM"
                    If BottomTool = "" Then
                        BottomTool = sTool
                    Else
                        If chkMergeToUseRobot.Checked OrElse sTool = BottomTool Then
                            'do nothing
                        Else
                            If sTool <> "" Then
                                'Can't Change Tools for the same Axis
                                MessageBox.Show("Multiple Tools Required for Bottom Axis!" & vbCrLf & BottomTool & " and " & sTool, "ERROR IN MERGE!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return "Error"
                            End If
                        End If
                    End If

                Case "FRONT"
                    If FrontTool = "" Then
                        FrontTool = sTool

                    Else
                        If chkMergeToUseRobot.Checked OrElse sTool = FrontTool Then
                            'do nothing
                        Else
                            If sTool <> "" Then
                                'Can't Change Tools for the same Axis
                                MsgBox("Multiple Tools Required for Front Axis!" & vbCrLf & FrontTool & " and " & sTool, vbCritical, "ERROR IN MERGE!")
                                Return "Error"
                            End If
                        End If
                    End If
                Case "BACK"
                    If BackTool = "" Then
                        BackTool = sTool
                    Else
                        If chkMergeToUseRobot.Checked OrElse sTool = BackTool Then
                            'Do nothing
                        Else
                            If sTool <> "" Then
                                'Can't change tools for the same axis.
                                MsgBox("Multiple Tools Required for Back Axis!" & vbCrLf & BackTool & " and " & sTool, vbCritical, "ERROR IN MERGE!")
                                Return "Error"
                            End If
                        End If
                    End If
            End Select
        Next
        If TopTool = "" And FrontTool = "" And BottomTool = "" And BottomTool = "" Then    'No Fab at all
            GetFabBatch = "0"

        Else  'at least one tool must be required if we get here, to either weld it there or install something like a support plate
            GetFabBatch = ""
            If TopTool <> "" Then
                If FrontTool <> "" Then
                    GetFabBatch &= TopTool & "`"
                Else
                    GetFabBatch = TopTool
                End If
            End If
            If FrontTool <> "" Then
                If BottomTool <> "" Then
                    GetFabBatch &= FrontTool & "`"
                Else
                    GetFabBatch &= FrontTool
                End If
            End If
            If BottomTool <> "" Then
                If TopTool <> "" And FrontTool = "" Then
                    GetFabBatch &= "`" & BottomTool
                Else
                    GetFabBatch &= BottomTool
                End If
            End If
            If BackTool <> "" Then
                If BottomTool <> "" Then
                    GetFabBatch &= BackTool & "`"
                Else
                    GetFabBatch &= BackTool
                End If
            End If
        End If

        ' This is the value the function returns: the four axis tools in the fixed order Top,
        ' Front, Bottom, Back, each followed by a backtick, with an empty slot for an axis without
        ' a tool. A merge with no tools at all gives "````".
        GetFabBatch = TopTool & "`" & FrontTool & "`" & BottomTool & "`" & BackTool & "`"


    End Function


    Private Sub btnScrollDown_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseDown

        ScrollDirection1 = ScrollDirection.ScrollDown
        ' Moves the selection one row down only when a row below exists. On the last row, nothing
        ' moves.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then fg1.Select(fg1.Row + 1, 1)
        ' The stopwatch and the 250 ms timer run only while the button is held; the MouseUp
        ' handler stops both.
        MousedownStopWatch.Start()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()


    End Sub


    Private Sub MouseDownTimer_Tick(sender As Object, e As EventArgs) Handles MouseDownTimer.Tick

    End Sub

    Private Sub btnScrollDown_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseUp

        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()

    End Sub

    Private Sub btnScrollUp_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseDown

        ScrollDirection1 = ScrollDirection.ScrollUp
        ' Moves up only from row 2 or lower, so the selection never lands on row 0.
        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then fg1.Select(fg1.Row - 1, 1)
        MousedownStopWatch.Start()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
    End Sub

    Private Sub btnScrollUp_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseUp

        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()

    End Sub

    Private Sub fg1_BeforeDeleteRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.BeforeDeleteRow

        On Error GoTo ErrHand

        ' Nothing is asked or deleted while the current row is 0. Answering No cancels the grid's
        ' own row removal, so the grid and the database stay in step.
        If fg1.Row > 0 Then
            If MessageBox.Show("Are you sure you want to delete this job?", "Delete Row", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                ' The database rows are deleted only for a positive PKey. A row with no stored key
                ' is still removed from the grid once the operator confirms.
                If NullCheckLong(fg1.Item(e.Row, "PKey")) > 0 Then
                    ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & NullCheckLong(fg1.Item(e.Row, "PKey")).ToString, DataDB)
                    ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & NullCheckLong(fg1.Item(e.Row, "PKey")).ToString, DataDB)
                    ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & NullCheckLong(fg1.Item(e.Row, "PKey")).ToString, DataDB)
                    ExecuteSQL("DELETE FROM ScanList WHERE OrderID = " & NullCheckLong(fg1.Item(e.Row, "PKey")).ToString, DataDB)

                End If
            End If
        End If
        Exit Sub

ErrHand:
        SafelyDisplayError(Err.Description, "")
        Exit Sub

    End Sub

    Private Sub fg1_DoubleClick(sender As Object, e As EventArgs) Handles fg1.DoubleClick
        ' A double click acts exactly like the select-list button.
        btnSelectList_Click(Nothing, Nothing)

    End Sub

    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click

        On Error GoTo ErrHand

        ' The delete-all prompt appears only while an order row is selected, even though every row
        ' is deleted.
        If fg1.Row < 1 Then
            Exit Sub
        End If
        If System.Windows.Forms.MessageBox.Show("Are you sure you want to delete ALL the orders?", "Delete All", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' Deletes every grid row's order, starting at row 1. An error stops the loop at that
            ' row: rows before it are already gone, and LoadOrders is not reached.
            For iNdx As Integer = 1 To fg1.Rows.Count - 1
                ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & NullCheckLong(fg1.Item(iNdx, "PKey")).ToString, DataDB)
                ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & NullCheckLong(fg1.Item(iNdx, "PKey")).ToString, DataDB)
                ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & NullCheckLong(fg1.Item(iNdx, "PKey")).ToString, DataDB)
                ExecuteSQL("DELETE FROM ScanList WHERE OrderID = " & NullCheckLong(fg1.Item(iNdx, "PKey")).ToString, DataDB)
            Next
            ' bDeleting is set before the reload; LoadOrders(False) then rebuilds the list from
            ' the database.
            bDeleting = True
            LoadOrders(False)

        End If
        Exit Sub

ErrHand:
        SafelyDisplayError(Err.Description, "")
        Exit Sub

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        ' The defaults are saved before switching to the main menu, so they are written every time
        ' this screen is left through Exit.
        Update_defaults()
        ShowScreen(modScreens.ShowScreenTypes.MainMenu, True, False, True)

    End Sub

    Private Sub fg1_MouseEnter(sender As Object, e As EventArgs) Handles fg1.MouseEnter
        fg1.Focus()
    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click

        On Error GoTo ErrHand

        Dim sName As String
        ' The current name is offered as the default. InputBox returns an empty string on Cancel,
        ' so Cancel, like an emptied box, changes nothing.
        sName = InputBox("NEW ORDER NAME", "CHANGE ORDER NAME", fg1.Item(fg1.Selection.r1, "NAME"))

        If sName <> "" Then
            ' Single quotes are doubled because the name is placed inside SQL string literals. The
            ' same name goes to ORDERS, CUTLIST.OrderName and ScanList.[Order] so all three tables
            ' agree.
            ExecuteSQL("UPDATE ORDERS SET Name = '" & sName.Replace("'", "''") & "' WHERE PKey = " & NullCheckLong(fg1.Item(fg1.Selection.r1, "PKey")).ToString, DataDB)
            ExecuteSQL("UPDATE CUTLIST SET OrderName = '" & sName.Replace("'", "''") & "' WHERE OrderID = " & NullCheckLong(fg1.Item(fg1.Selection.r1, "PKey")).ToString, DataDB)
            ExecuteSQL("UPDATE ScanList SET [Order] = '" & sName.Replace("'", "''") & "' WHERE OrderID = " & NullCheckLong(fg1.Item(fg1.Selection.r1, "PKey")).ToString, DataDB)
            fg1.Item(fg1.Row, "Name") = sName
        End If
        Exit Sub

ErrHand:
        SafelyDisplayError(Err.Description, "")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Puts a 9600/9700 machine into door or stick work. With bAsk the operator confirms a change of
    ''' mode first; False is returned when it is declined.
    ''' </summary>
    Private Function SetMachineMode(ByVal NewMode As DoorMode, ByVal bAsk As Boolean) As Boolean
        ' The question is asked only when bAsk is set and the mode really changes. Choosing the
        ' mode already in use sets it again, repaints the buttons and returns True without asking.
        If bAsk AndAlso FabRun.DoorMachineMode <> NewMode Then
            If Not OptYesNo("SWITCH THE MACHINE TO " & If(NewMode = DoorMode.Door, "DOOR", "STICK") & " MODE?", False, 0) Then Return False
        End If
        FabRun.DoorMachineMode = NewMode
        SetDoorModeButtonColor()
        Return True
    End Function

    ''' <summary>
    ''' The button of the current door/stick mode is green, the other one grey.
    ''' </summary>
    Private Sub SetDoorModeButtonColor()
        btnDoorMode.BackColor = If(FabRun.DoorMachineMode = DoorMode.Door, Color.Green, Color.DimGray)
        btnStickMode.BackColor = If(FabRun.DoorMachineMode = DoorMode.Stick, Color.Green, Color.DimGray)
    End Sub

    Private Sub btnDoorMode_Click(sender As Object, e As EventArgs) Handles btnDoorMode.Click
        SetMachineMode(DoorMode.Door, True)
    End Sub

    Private Sub btnStickMode_Click(sender As Object, e As EventArgs) Handles btnStickMode.Click
        SetMachineMode(DoorMode.Stick, True)
    End Sub

    ''' <summary>
    ''' Clears the match-part state of the previous job, so the fab job asks for match parts only
    ''' when a part of the newly selected list sets them.
    ''' </summary>
    Private Sub RemoveMatchParts()
        FabRun.MatchPart = ""
        FabRun.MatchPartCIDs = Nothing
    End Sub

    ''' <summary>
    ''' Called by frmNewParts once the parts gathered during the merges have been handled; the next
    ''' LoadOrders starts an empty list again.
    ''' </summary>
    Public Sub ClearPartsToAdd()
        dvPartsToCheck = Nothing
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        LoadOrders(False)
    End Sub

    Private Sub chkShowComplete_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowComplete.CheckedChanged
        ' LoadOrders sets the box from bShowCompletedOrders itself, so only a change by the operator
        ' reloads the list.
        If chkShowComplete.Checked = bShowCompletedOrders Then Exit Sub
        bShowCompletedOrders = chkShowComplete.Checked
        LoadOrders(True)
    End Sub

    Private Sub chkDefaultMerge_CheckedChanged(sender As Object, e As EventArgs) Handles chkDefaultMerge.CheckedChanged
        ' MERGE LIST reads the box when it runs; the custom-merge box only applies to the maker's
        ' own merge, so it is offered only while the default merge is off.
        chkUseCustom.Enabled = Not chkDefaultMerge.Checked
    End Sub

    Private Sub btnMarkComplete_Click(sender As Object, e As EventArgs) Handles btnMarkComplete.Click
        On Error GoTo ErrHand
        ' Row 0 and an answer of No both leave the order untouched.
        If fg1.Row < 1 Then Exit Sub
        If Not OptYesNo("MARK THE ORDER " & NullCheckStr(fg1.Item(fg1.Row, "NAME")) & " AS COMPLETE?", False, 0) Then Exit Sub
        ' The key is passed as a parameter. After the update, LoadOrders(True) rebuilds the list
        ' so it reflects the new IsComplete value.
        Dim cmd As New SqlCommand("UPDATE ORDERS SET IsComplete = 1 WHERE PKey = @PKey", DataDB)
        cmd.Parameters.AddWithValue("@PKey", NullCheckLong(fg1.Item(fg1.Row, "PKey")))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        LoadOrders(True)
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Cancels the selected order on the PrideLix network: it is listed in RhinoCancelledOrders, and
    ''' CheckForCancelledOrders then removes its cut list here and on every machine that checks.
    ''' </summary>
    Private Sub btnCancelOrder_Click(sender As Object, e As EventArgs) Handles btnCancelOrder.Click
        On Error GoTo ErrHand
        If fg1.Row < 1 Then Exit Sub
        Dim sOrder As String = NullCheckStr(fg1.Item(fg1.Row, "NAME"))
        If Not OptYesNo("CANCEL THE ORDER " & sOrder & " ON ALL MACHINES?", False, 0) Then Exit Sub
        ' A connection is attempted only when none exists. If it still fails, the handler returns
        ' without saying so and nothing is recorded.
        If RSMultiDataDB Is Nothing Then ConnectToPrideLix()
        If RSMultiDataDB Is Nothing Then Exit Sub
        ' The cancellation is recorded by order name, not by PKey, with RecordsDeleted starting at
        ' 0.
        Dim cmd As New SqlCommand("INSERT INTO RhinoCancelledOrders (OrderName, RecordsDeleted) VALUES (@OrderName, 0)", RSMultiDataDB)
        cmd.Parameters.AddWithValue("@OrderName", sOrder)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' Runs the cancel check at once, so this machine drops the order before the list is
        ' reloaded.
        CheckForCancelledOrders()
        LoadOrders(True)
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnSendOrder_Click(sender As Object, e As EventArgs) Handles btnSendOrder.Click
        If fg1.Row < 1 Then Exit Sub
        Dim frm As New frmSendOrder
        frm.OrderID = NullCheckLong(fg1.Item(fg1.Row, "PKey"))
        ' The dialog is modal and is disposed here once it closes; the form owns no state after
        ' that.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnRecut_Click(sender As Object, e As EventArgs) Handles btnRecut.Click
        ' The recut screen lists the cut-list lines of the selected order.
        If CurctlRecut IsNot Nothing Then CurctlRecut.sWhere = ""
        If fg1.Row > 0 Then
            ctlRecut.OrderLineWindow = NullCheckStr(fg1.Item(fg1.Row, "NAME"))
        Else
            ' With no order row selected, the recut screen gets an empty order name.
            ctlRecut.OrderLineWindow = ""
        End If
        ShowScreen(ShowScreenTypes.Recut, True, False, True)
    End Sub

    ''' <summary>
    ''' Estimates the run time of the selected order on a worker thread; tmrEstimate shows the
    ''' progress in the ESTIMATE column until the thread ends.
    ''' </summary>
    Private Sub btnRunTime_Click(sender As Object, e As EventArgs) Handles btnRunTime.Click
        If fg1.Row < 1 Then Exit Sub
        ' Only one estimate runs at a time: a click while tmrEstimate is running is ignored.
        If tmrEstimate.Enabled Then Exit Sub
        ' The row is fixed here, so progress is written to that row even if the selection moves
        ' during the estimate.
        EstimateRow = fg1.Row
        ' The key is read from the grid on the UI thread and captured by the lambda, so the worker
        ' thread never reads fg1.
        Dim iOrderID As Integer = NullCheckLong(fg1.Item(EstimateRow, "PKey"))
        sEstimateStatus = "Estimating... "
        EstimateThread = New Threading.Thread(Sub() EstimateRunTime(iOrderID))
        ' As a background thread, it does not keep the process alive when the application closes.
        EstimateThread.IsBackground = True
        EstimateThread.Start()
        tmrEstimate.Start()
    End Sub

    Private Sub tmrEstimate_Tick(sender As Object, e As EventArgs) Handles tmrEstimate.Tick
        ' The bounds check stops a write to a row that no longer exists after the grid has been
        ' reloaded or shrunk.
        If EstimateRow > 0 AndAlso EstimateRow < fg1.Rows.Count Then fg1.Item(EstimateRow, "EstimatedRunTime") = sEstimateStatus
        ' When the thread has ended, the timer stops and the fields are cleared, so a new estimate
        ' can start. LoadOrders then shows the stored result.
        If EstimateThread Is Nothing OrElse Not EstimateThread.IsAlive Then
            tmrEstimate.Stop()
            EstimateThread = Nothing
            LoadOrders(True)
        End If
    End Sub

    Private Sub ctlBackButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlBackButton1.MouseClickCustom
        ' Only the timer is stopped here. A running estimate thread is left to finish, and the
        ' reload in tmrEstimate_Tick does not happen.
        tmrEstimate.Stop()
    End Sub

    Private Sub ctlMainMenuButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlMainMenuButton1.MouseClickCustom
        tmrEstimate.Stop()
    End Sub

    Private Sub txtFilter_Enter(sender As Object, e As EventArgs) Handles txtFilter.Enter
        ' Selecting the whole text on entry lets the operator type a new filter over the old one.
        ' The GotFocus handler does the same for focus that arrives without Enter.
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_GotFocus(sender As Object, e As EventArgs) Handles txtFilter.GotFocus
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_Leave(sender As Object, e As EventArgs) Handles txtFilter.Leave
        txtFilter.DeselectAll()
    End Sub

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        ' The list is refiltered on every change of text, with no delay.
        FilterOrders()
    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown
        ' Enter selects the first order left by the filter.
        If e.KeyCode = Keys.Enter AndAlso fg1.Rows.Count > 1 Then fg1.Select(1, 1)
    End Sub

    ''' <summary>
    ''' Shows only the orders whose name contains the filter text, keeping completed orders hidden
    ''' unless they are shown.
    ''' </summary>
    Private Sub FilterOrders()
        ' With no data source, for example before the first LoadOrders, filtering does nothing.
        If fg1.DataSource Is Nothing Then Exit Sub
        ' Example: with completed orders hidden and the text A'B, the filter becomes IsComplete =
        ' 0 AND NAME LIKE '%A''B%'. With completed orders shown and an empty box, the filter is
        ' empty and every row shows.
        Dim sFilter As String = If(bShowCompletedOrders, "", "IsComplete = 0")
        Dim FS As String = txtFilter.Text.Trim.Replace("'", "''")
        If FS <> "" Then
            If sFilter <> "" Then sFilter &= " AND "
            sFilter &= "NAME LIKE '%" & FS & "%'"
        End If
        ' BeginUpdate and EndUpdate surround the filter change so the grid redraws once rather
        ' than at each intermediate state.
        fg1.BeginUpdate()
        ' The grid's own view: LoadOrders leaves dvOrders a fresh, unbound copy.
        CType(fg1.DataSource, DataView).RowFilter = sFilter
        fg1.EndUpdate()
    End Sub

End Class
