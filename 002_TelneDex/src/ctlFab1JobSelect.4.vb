Imports System.Data
Imports System.Data.SqlClient
Partial Public Class ctlFab1JobSelect
    Inherits TelneDex.BaseUC

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        ' Disabled so repeat taps can't start a second delete. Every exit path re-enables it.
        Me.Enabled = False

        On Error GoTo ErrHand


        ' Row 0 is the header row, so anything below 1 means no order is selected.
        If fg1.Row < 1 Then
            Me.Enabled = True
            Exit Sub
        End If
        ' Defaults to No, so a stray Enter keeps the order.
        If System.Windows.Forms.MessageBox.Show("Are you sure you want to delete the order: " & NullCheckStr(fg1.Item(fg1.Row, "NAME")) & "?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            ' Each delete runs as its own statement. An error partway jumps to ErrHand, and the
            ' deletes that already ran stay applied.
            ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & NullCheckLong(fg1.Item(fg1.Row, "PKey")).ToString, DataDB)
            ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & NullCheckLong(fg1.Item(fg1.Row, "PKey")).ToString, DataDB)
            ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & NullCheckLong(fg1.Item(fg1.Row, "PKey")).ToString, DataDB)
            ExecuteSQL("DELETE FROM ScanList WHERE OrderID = " & NullCheckLong(fg1.Item(fg1.Row, "PKey")).ToString, DataDB)
            ' Reached only if all four deletes succeeded, so the grid row stays when any of them
            ' fails.
            fg1.Rows.Remove(fg1.Rows(fg1.Row))
        End If
        Me.Enabled = True

        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Checks that merged batches need at most one tool per axis. FabRem holds batches split by
    ''' Chr(255), each with fields split by Chr(250): field 4 is the axis and field 5 is the tool.
    ''' Shows a message and returns "Error" on the first clash.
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
            ' A tool field equal to the whole input counts as no tool, the same as "NO FAB".
            If sTool = FabRem Then sTool = ""
            If sTool = "NO FAB" Then sTool = ""


            Dim sLoc As String = TEXTRACT(sBatch, 4, Chr(250)).Trim
            ' The axis name is trimmed and matched without regard to case. Any other axis value is
            ' ignored.
            Select Case UCase(sLoc)
                Case "TOP"
                    ' The first non-empty tool claims the axis. An empty tool leaves the axis open
                    ' for a later batch.
                    If TopTool = "" Then
                        TopTool = sTool
                    Else
                        ' With chkMergeToUseRobot checked, a differing tool is accepted and the
                        ' first tool stays recorded.
                        If chkMergeToUseRobot.Checked OrElse sTool = TopTool Then
                            'do nothing
                        Else
                            ' A batch without a tool never clashes with the tool already recorded.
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

        ' This is the value returned: the four tools in Top, Front, Bottom, Back order, each
        ' followed by a backtick. For example, Top "T1" and Bottom "B2" give "T1``B2``".
        GetFabBatch = TopTool & "`" & FrontTool & "`" & BottomTool & "`" & BackTool & "`"


    End Function


    Private Sub btnScrollDown_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseDown

        ScrollDirection1 = ScrollDirection.ScrollDown
        ' Moves down only when a next row exists. On the last row the selection stays put.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then fg1.Select(fg1.Row + 1, 1)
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
        ' Never moves above row 1, so the header row can't be selected.
        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then fg1.Select(fg1.Row - 1, 1)
        MousedownStopWatch.Start()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
    End Sub

    Private Sub btnScrollUp_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseUp

        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()

    End Sub

    ''' <summary>
    ''' Runs when the grid itself deletes a row. Answering No sets e.Cancel, which keeps the row.
    ''' </summary>
    Private Sub fg1_BeforeDeleteRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.BeforeDeleteRow

        On Error GoTo ErrHand

        If fg1.Row > 0 Then
            ' Unlike the Delete button, this prompt defaults to Yes.
            If MessageBox.Show("Are you sure you want to delete this job?", "Delete Row", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                ' A row without a positive PKey has no stored order, so it only leaves the grid.
                If NullCheckLong(fg1.Item(fg1.Row, "PKey")) > 0 Then
                    ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & NullCheckLong(fg1.Item(e.Row, "PKey")).ToString, DataDB)
                    ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & NullCheckLong(fg1.Item(e.Row, "PKey")).ToString, DataDB)
                    ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & NullCheckLong(fg1.Item(e.Row, "PKey")).ToString, DataDB)
                    ExecuteSQL("DELETE FROM ScanList WHERE OrderID = " & NullCheckLong(fg1.Item(fg1.Row, "PKey")).ToString, DataDB)

                End If
            End If
        End If
        Exit Sub

ErrHand:
        SafelyDisplayError(Err.Description, "")
        Exit Sub

    End Sub

    Private Sub fg1_DoubleClick(sender As Object, e As EventArgs) Handles fg1.DoubleClick
        ' Double-clicking an order acts like pressing the select button.
        btnSelectList_Click(Nothing, Nothing)

    End Sub

    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click

        On Error GoTo ErrHand

        ' A data row must be selected even though every order is deleted.
        If fg1.Row < 1 Then
            Exit Sub
        End If
        If System.Windows.Forms.MessageBox.Show("Are you sure you want to delete ALL the orders?", "Delete All", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' Starts at 1 to skip the header row.
            For iNdx As Integer = 1 To fg1.Rows.Count - 1
                ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & NullCheckLong(fg1.Item(iNdx, "PKey")).ToString, DataDB)
                ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & NullCheckLong(fg1.Item(iNdx, "PKey")).ToString, DataDB)
                ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & NullCheckLong(fg1.Item(iNdx, "PKey")).ToString, DataDB)
                ExecuteSQL("DELETE FROM ScanList WHERE OrderID = " & NullCheckLong(fg1.Item(iNdx, "PKey")).ToString, DataDB)
            Next
            bDeleting = True
            ' The grid is refilled from the database rather than by removing rows one by one.
            LoadOrders(False)

        End If
        Exit Sub

ErrHand:
        SafelyDisplayError(Err.Description, "")
        Exit Sub

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        Update_defaults()
        ShowScreen(modScreens.ShowScreenTypes.MainSelectScreen, True, False, True)

    End Sub

    Private Sub fg1_MouseEnter(sender As Object, e As EventArgs) Handles fg1.MouseEnter
        ' Taking focus on hover lets the grid receive mouse-wheel scrolling without a click first.
        fg1.Focus()
    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click

        On Error GoTo ErrHand

        Dim sName As String
        ' The box opens with the current name. InputBox returns an empty string on Cancel, so
        ' cancelling and clearing the box both leave the name unchanged.
        sName = InputBox("NEW ORDER NAME", "CHANGE ORDER NAME", fg1.Item(fg1.Selection.r1, "NAME"))

        If sName <> "" Then
            ' Single quotes are doubled so the name stays inside the SQL string literal. ORDERS,
            ' CUTLIST and ScanList each hold a copy of the name, and all three are updated.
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

End Class
