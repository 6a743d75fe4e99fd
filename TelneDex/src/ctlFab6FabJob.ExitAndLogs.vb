' Shuts down the fab machine when the operator leaves the job screen, adjusts the stock length
' against reserved drops, records job and pattern timing, and raises quality-control prompts. Each
' exit handler runs the same core sequence: retract drills, switch off outputs, send each
' configured stroke axis to 0.25, stop early on a stop button or SystemHalt, then clear the loader
' flags. Timing flows through the JobTimeLog table: rows are inserted or updated per order, part
' and finish, then exported to a CSV file whose folder is asked for when the saved one is missing.
' All cross-screen state, including flags, axes, the run and the stopwatch, lives in modFenveTra.
Partial Public Class ctlFab6FabJob
    Inherits BaseUC

    ''' <summary>
    ''' Full shutdown before returning to the Fab1Job screen: it stops drills, clamps and oilers,
    ''' clears the skip flags, halts motors, retracts the stroke axes and backs the rollers off. It
    ''' is Public with no event parameters, so it is called directly rather than wired to a control.
    ''' </summary>
    Public Sub Return_to_main_Click()
        On Error GoTo ErrorHandler

        'These lines I added in hopes of fixing some condition where automatic loading was coming back on after the system was in "standby", will monitor and see
        My.Application.DoEvents()
        modFenveTra.Yas1.AllDrillsOff(False)
        modFenveTra.Yas1.TurnOffOutput(ROLL_S_IN)
        modFenveTra.Yas1.ClearAllClamps()
        modFenveTra.Yas1.TurnOffOutput(ROLL_S_OUT)
        modFenveTra.SkipTopFab1 = False
        modFenveTra.SkipBottomFab1 = False
        modFenveTra.SkipFrontFab1 = False
        modFenveTra.Yas1.AllClampsOff()
        modFenveTra.Yas1.pull_drills_out()

        modFenveTra.Yas1.StopAllOilers()
        modFenveTra.Yas1.OilPulseOff(OIL_TOP)
        modFenveTra.Yas1.OilPulseOff(OIL_FNT)
        modFenveTra.Yas1.OilPulseOff(OIL_BTM)
        modFenveTra.Yas1.OilPulseOff(OIL_BACK)

        My.Application.DoEvents()
        ' The stop flag is cleared before the stroke moves, so the checks after each SMMove react
        ' only to a press made during these moves, not to one left over from earlier.
        modFenveTra.Stop_Button(0) = False
        modFenveTra.Yas1.pull_drills_out()
        Call PID_TPS.HaltAllMotors()
        ' A stroke index of -1 skips that axis. After each move, a stop button goes to the estop
        ' routine and a SystemHalt just leaves, so the loader flags and the screen change below
        ' are not reached in either case.
        If modFenveTra.mStroke <> -1 Then
            modFenveTra.Yas1.SMMove(0.25, modFenveTra.mStroke, False, False, 0, False, False, 0)
            If modFenveTra.stop_button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf modFenveTra.SystemHalt Then
                Exit Sub
            End If
        End If
        If modFenveTra.mStroke2 <> -1 Then
            modFenveTra.Yas1.SMMove(0.25, modFenveTra.mStroke2, False, False, 0, False, False, 0)
            If modFenveTra.stop_button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf modFenveTra.SystemHalt Then
                Exit Sub
            End If
        End If
        Dim I As Single
        ' Roller release applies only to roller type 1. For each roller whose index is not -1, it
        ' clears the torque-move flag and output 100 plus the index, then output 104, then backs
        ' the roller off.
        If DoorRollerType = 1 Then
            If mRoller1 > -1 Then InRollerTorqueMove(mRoller1) = False
            If mRoller2 > -1 Then InRollerTorqueMove(mRoller2) = False
            If mRoller3 > -1 Then InRollerTorqueMove(mRoller3) = False
            If mRoller4 > -1 Then InRollerTorqueMove(mRoller4) = False
            If mRoller1 > -1 Then modFenveTra.Output_Array(100 + mRoller1) = False
            If mRoller2 > -1 Then modFenveTra.Output_Array(100 + mRoller2) = False
            If mRoller3 > -1 Then modFenveTra.Output_Array(100 + mRoller3) = False
            If mRoller4 > -1 Then modFenveTra.Output_Array(100 + mRoller4) = False
            modFenveTra.Output_Array(104) = False
            If mRoller1 > -1 Then
                ' Backs the roller off 5 units from its current position, floored at 0.125, at
                ' speed 40. For example, 12.5 gives 7.5 and 3.0 gives -2.0, which is raised to
                ' 0.125.
                I = modFenveTra.Yas1.SMPosition(mRoller1, False) - 5
                If I < 0.125 Then I = 0.125
                modFenveTra.Yas1.Y_UnattendedMove(mRoller1, I, 40, False)
            End If
            If mRoller2 > -1 Then
                I = modFenveTra.Yas1.SMPosition(mRoller2, False) - 5
                If I < 0.125 Then I = 0.125
                modFenveTra.Yas1.Y_UnattendedMove(mRoller2, I, 40, False)
            End If
            If mRoller3 > -1 Then
                I = modFenveTra.Yas1.SMPosition(mRoller3, False) - 5
                If I < 0.125 Then I = 0.125
                modFenveTra.Yas1.Y_UnattendedMove(mRoller3, I, 40, False)
            End If
            If mRoller4 > -1 Then
                I = modFenveTra.Yas1.SMPosition(mRoller4, False) - 5
                If I < 0.125 Then I = 0.125
                modFenveTra.Yas1.Y_UnattendedMove(mRoller4, I, 40, False)
            End If
        End If
        modFenveTra.LOADER_TURNED_ON = False
        modFenveTra.AUTO_LOADER_LOADED = False
        Call Wait(0.1)
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
EndSub:
        Exit Sub
ErrorHandler:
        ' Resume Next continues at the statement after the one that failed, so a single failing
        ' step does not abandon the rest of the shutdown.
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    ''' <summary>
    ''' Retracts drills and stroke axes, turns off all output, saves the saw-info toggle and clears
    ''' the loader flags without changing screens. The button is disabled and the wait cursor shown
    ''' while this runs.
    ''' </summary>
    Private Sub ctlBackButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlBackButton1.MouseClickCustom
        On Error GoTo ErrorHandler
        Me.ctlBackButton1.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor
        modFenveTra.bShowSawinfo = Me.tsSawInfo.Checked

        modFenveTra.Yas1.pull_drills_out()
        modFenveTra.Yas1.TurnOffAllOutput(False)
        If modFenveTra.mStroke <> -1 Then
            modFenveTra.Yas1.SMMove(0.25, modFenveTra.mStroke, False, False, 0, False, False, 0)
            If modFenveTra.stop_button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf modFenveTra.SystemHalt Then
                Exit Sub
            End If
        End If
        If modFenveTra.mStroke2 <> -1 Then
            modFenveTra.Yas1.SMMove(0.25, modFenveTra.mStroke2, False, False, 0, False, False, 0)
            If modFenveTra.stop_button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf modFenveTra.SystemHalt Then
                Exit Sub
            End If
        End If

        modFenveTra.LOADER_TURNED_ON = False
        modFenveTra.AUTO_LOADER_LOADED = False
        Me.txtFinish.Height = Me.itxtFinishHeight
        Me.ctlBackButton1.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
' Re-enables the button and restores the cursor, so the control is usable again after a failure.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")

        Me.ctlBackButton1.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Runs the same sequence as the back button for the main-menu button, also without changing
    ''' screens.
    ''' </summary>
    Private Sub ctlMainMenuButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlMainMenuButton1.MouseClickCustom
        On Error GoTo ErrorHandler
        Me.ctlMainMenuButton1.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor
        modFenveTra.bShowSawinfo = tsSawInfo.Checked

        modFenveTra.Yas1.pull_drills_out()
        modFenveTra.Yas1.TurnOffAllOutput(False)
        If modFenveTra.mStroke <> -1 Then
            modFenveTra.Yas1.SMMove(0.25, modFenveTra.mStroke, False, False, 0, False, False, 0)
            If modFenveTra.stop_button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf modFenveTra.SystemHalt Then
                Exit Sub
            End If
        End If
        If modFenveTra.mStroke2 <> -1 Then
            modFenveTra.Yas1.SMMove(0.25, modFenveTra.mStroke2, False, False, 0, False, False, 0)
            If modFenveTra.stop_button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf modFenveTra.SystemHalt Then
                Exit Sub
            End If
        End If

        modFenveTra.LOADER_TURNED_ON = False
        modFenveTra.AUTO_LOADER_LOADED = False
        Me.txtFinish.Height = Me.itxtFinishHeight
        Me.ctlMainMenuButton1.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")

        Me.ctlMainMenuButton1.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The button caption selects the mode. A caption containing DROP, in any case, picks an
    ''' existing drop from the Drops table. Any other caption opens a free keypad entry.
    ''' </summary>
    Private Sub btnChangeMillSize_Click(sender As Object, e As EventArgs) Handles btnChangeMillSize.Click
        ' Change stock length, and update reserved qty
        On Error GoTo ErrorHandler
        Dim dcDrops As DataCls = Nothing
        'Shortening stock length may be allowed (e.g. Hammer damage on log end)
        If Me.btnChangeMillSize.Text.ToUpper().Contains("DROP") Then
            'SELECT A DROP QUANTITY FOR THE FINISHED PART....:
            Dim drv As DataRowView 'Modified for MySQL
            Dim dOldStockLength As Double = modDbsUtils.NullCheckNum(Me.txtStockSize.Text, 0)

            ' Doubling single quotes keeps part names and finishes that contain apostrophes inside
            ' their SQL literals. The filter offers only drops of this part and finish that are
            ' longer than the minimum and still have unreserved quantity.
            frmSelectDrop.sFilter = "(PartName = '" & Replace(modFenveTra.FabRun.PartName, "'", "''") & "'" &
                " AND (CAST(Length AS REAL) > " & Val(Me.txtMinLength.Text) & ")" &
                " AND QtyReserved < Qty" &
                " AND Finish = '" & Replace(modFenveTra.FabRun.Finish, "'", "''") & "')"
            Call frmSelectDrop.ShowDialog()
            ' Only a chosen length greater than 24 replaces the stock size. Otherwise the text box
            ' keeps its old value and no reservation changes.
            If modDbsUtils.NullCheckNum(frmSelectDrop.sDropLength, 0) > 24 Then
                Me.txtStockSize.Text = frmSelectDrop.sDropLength
                ' Reservations move only when the length actually changed. For example, changing
                ' from 144 to 120 takes one reservation off a 144 row that has one, then adds one
                ' to a 120 row with spare quantity.
                If dOldStockLength <> modDbsUtils.NullCheckNum(Me.txtStockSize.Text, 0) Then
                    'Update stock length and (un)reserve drops:
                    dcDrops = New DataCls("SELECT * FROM Drops WHERE PartName = '" & Replace(modFenveTra.FabRun.PartName, "'", "''") & "'", modDbsUtils.DataDB, True, False, False) 'Modified for MySQL
                    ' Releases one reservation on the old length before reserving the new one. If
                    ' no reserved row has the old length, nothing is released and the new drop is
                    ' still reserved.
                    dcDrops.DT.DefaultView.RowFilter = "Length = '" & dOldStockLength & "' AND QtyReserved > 0"
                    If dcDrops.DT.DefaultView.Count > 0 Then
                        drv = dcDrops.DT.DefaultView(0)
                        drv("QtyReserved") -= 1
                        drv.EndEdit()
                        dcDrops.UpdateTable()
                    End If
                    ' The new length is matched using the text placed in txtStockSize, so it must
                    ' equal the stored Length value as text.
                    dcDrops.DT.DefaultView.RowFilter = "Length = '" & Me.txtStockSize.Text & "' AND QtyReserved < Qty"
                    drv = dcDrops.DT.DefaultView(0)
                    drv("QtyReserved") += 1
                    drv.EndEdit()
                    dcDrops.UpdateTable()
                    ' The data object is disposed after both updates. If an error occurs part-way,
                    ' the error handler disposes it instead.
                    dcDrops.Dispose() : dcDrops = Nothing
                End If
            End If
        Else
            frmKeypad.sValue = Me.txtStockSize.Text
            frmKeypad.bPassCode = False
            Call frmKeypad.ShowDialog()
            ' The keypad value is compared with the numeric minimum length. A smaller value shows
            ' the message and is not applied, while a value equal to the minimum is accepted.
            If frmKeypad.sValue < Val(Me.txtMinLength.Text) Then
                OPTMSG("STOCK SIZE MUST BE GREATER THAN MINIMUM LENGTH", False)
            Else
                Me.txtStockSize.Text = frmKeypad.sValue
            End If
        End If

        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        If dcDrops IsNot Nothing Then dcDrops.Dispose() : dcDrops = Nothing
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Runs the same retract and flag-clear sequence as the other exits and then switches to the
    ''' Fab1Job screen. An estop or SystemHalt leaves before the switch.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        modFenveTra.Yas1.pull_drills_out()
        modFenveTra.Yas1.TurnOffAllOutput(False)
        If modFenveTra.mStroke <> -1 Then
            modFenveTra.Yas1.SMMove(0.25, modFenveTra.mStroke, False, False, 0, False, False, 0)
            If modFenveTra.stop_button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf modFenveTra.SystemHalt Then
                Exit Sub
            End If
        End If
        If modFenveTra.mStroke2 <> -1 Then
            modFenveTra.Yas1.SMMove(0.25, modFenveTra.mStroke2, False, False, 0, False, False, 0)
            If modFenveTra.stop_button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf modFenveTra.SystemHalt Then
                Exit Sub
            End If
        End If

        modFenveTra.LOADER_TURNED_ON = False
        modFenveTra.AUTO_LOADER_LOADED = False
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
    End Sub

    ''' <summary>
    ''' Does nothing unless time logging is on. It loads this order's rows for the current part and
    ''' looks up the run's finish. A found row gets its EndTime set and is marked Complete.
    ''' Otherwise a new row is added with the StartTime kept by the class and the current EndTime.
    ''' Times are stored as MM/dd/yyyy HH:mm text, so 2:05 PM is stored as 14:05.
    ''' </summary>
    Private Sub LogJobTime(ByVal index As Integer)
        On Error GoTo ErrorHandler
        Dim didx As Integer
        If modFenveTra.bTimeLog = False Then Exit Sub
        EndTime = Now
        With New DataCls("SELECT * FROM JobTimeLog WHERE OrderID = " & modFenveTra.FabRun.OrderID & " AND PartName = '" & Replace(modFenveTra.FabRun.PartName, "'", "''") & "'", modDbsUtils.DataDB, True, True, True)
            ' DataView.Find searches only the Sort column, so Sort must be set to Finish first.
            ' Find returns -1 when no row has that finish.
            .DT.DefaultView.Sort = "Finish"
            didx = .DT.DefaultView.Find(modFenveTra.FabRun.Finish)
            If didx <> -1 Then
                With .DT.DefaultView.Item(didx)
                    .Item("EndTime") = EndTime.ToString("MM/dd/yyyy HH:mm")
                    .Item("Complete") = True
                    .EndEdit()
                End With
            Else
                Dim drNew As DataRow = .DT.NewRow()
                With drNew
                    .Item("OrderID") = modFenveTra.FabRun.OrderID
                    .Item("OrderName") = modFenveTra.FabRun.OrderName
                    .Item("PartName") = modFenveTra.FabRun.PartName
                    .Item("Finish") = modFenveTra.FabRun.Finish
                    .Item("StartTime") = StartTime.ToString("MM/dd/yyyy HH:mm")
                    .Item("EndTime") = EndTime.ToString("MM/dd/yyyy HH:mm")
                End With
                .AddRow(drNew)
            End If
            .UpdateTable()
            .Dispose()
        End With
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Adds pattern seconds and quantity to today's row for this order, part and finish. The
    ''' StartTime filter begins at midnight of the current date, so a row from an earlier day is not
    ''' found and a new row starts.
    ''' </summary>
    Private Sub LogPatternTime(ByVal SecondsTaken As Double, ByVal Quantity As Integer)
        On Error GoTo ErrorHandler
        Dim didx As Integer
        If modFenveTra.bTimeLog = False Then Exit Sub
        EndTime = Now
        With New DataCls("SELECT * FROM JobTimeLog WHERE OrderID = " & modFenveTra.FabRun.OrderID & " AND PartName = '" & Replace(modFenveTra.FabRun.PartName, "'", "''") & "' AND StartTime >= '" & FormatDateTime(Now(), DateFormat.ShortDate) & " 12:00:00 AM'", modDbsUtils.DataDB, True, True, True)
            .DT.DefaultView.Sort = "Finish"
            didx = .DT.DefaultView.Find(modFenveTra.FabRun.Finish)
            If didx <> -1 Then
                With .DT.DefaultView.Item(didx)
                    .Item("EndTime") = EndTime.ToString("MM/dd/yyyy HH:mm")
                    ' Values are accumulated, using 0 when a column is empty. For example, 90
                    ' seconds and quantity 4 plus a call with 30 and 2 gives 120 and 6. TimeTaken
                    ' is then rebuilt from the new total.
                    .Item("SecondsTaken") = modDbsUtils.NullCheckNum(.Item("SecondsTaken"), 0) + SecondsTaken
                    .Item("TimeTaken") = CALTENIX.SecondsToString(.Item("SecondsTaken"))
                    .Item("Quantity") = Val(modDbsUtils.NullCheckNum(.Item("Quantity"), 0)) + Quantity
                    .EndEdit()
                End With
            Else
                Dim drNew As DataRow = .DT.NewRow()
                With drNew
                    .Item("OrderID") = modFenveTra.FabRun.OrderID
                    .Item("OrderName") = modFenveTra.FabRun.OrderName
                    .Item("PartName") = modFenveTra.FabRun.PartName
                    .Item("Finish") = modFenveTra.FabRun.Finish
                    .Item("StartTime") = StartTime.ToString("MM/dd/yyyy HH:mm")
                    .Item("EndTime") = EndTime.ToString("MM/dd/yyyy HH:mm")
                    .Item("TimeTaken") = CALTENIX.SecondsToString(SecondsTaken)
                    .Item("SecondsTaken") = SecondsTaken
                    .Item("Quantity") = Quantity
                End With
                .AddRow(drNew)
            End If
            .UpdateTable()
            .Dispose()
        End With
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Builds CSV text from every JobTimeLog row of the order, using the columns at positions 2 to
    ''' 7 of the table. The header line is written only together with the first row, so an order
    ''' with no rows produces an empty file. Stopwatch1 is stopped here.
    ''' </summary>
    Private Sub CreateLogFile()
        On Error GoTo ErrorHandler
        Dim rowstring As String = ""
        Dim dv As DataView
        Dim i, ii As Integer
        Dim cols() As Integer
        Dim FabItems() As Integer = {2, 3, 4, 5, 6, 7}
        If modFenveTra.bTimeLog = False Then Exit Sub

        dv = GetDataView("SELECT * FROM JobTimeLog WHERE OrderID = " & modFenveTra.FabRun.OrderID, modDbsUtils.DataDB, "", True)
        Stopwatch1.Stop()

        cols = FabItems
        dv.RowFilter = ""
        For i = 0 To dv.Count - 1
            If i = 0 Then
                'Put in the column names
                For ii = 0 To cols.Count - 1
                    If ii = 0 Then rowstring = dv.Table.Columns(cols(ii)).ColumnName Else rowstring &= "," & dv.Table.Columns(cols(ii)).ColumnName
                Next
                rowstring &= vbCrLf
            End If
            'Doing this one column at a time forces Excel to treat it as text, not as a date
            For ii = 0 To cols.Count - 1
                If ii = 0 Then rowstring &= "'" & dv.Item(i).Item(cols(ii)).ToString Else rowstring &= "," & dv.Item(i).Item(cols(ii)).ToString
            Next
            rowstring &= vbCrLf
        Next
        ' When the saved log folder does not exist, CreateLogPath asks for a location and writes
        ' the file there. Otherwise the file is named from the order name plus the short date with
        ' slashes replaced by dashes, and any existing file of that name is overwritten.
        If My.Computer.FileSystem.DirectoryExists(modFenveTra.FabLogLocation) = False Then
            CreateLogPath(rowstring)
        Else
            My.Computer.FileSystem.WriteAllText(modFenveTra.FabLogLocation & "\" & modFenveTra.FabRun.OrderName & "-Date " & Now.Date.ToShortDateString.Replace("/", "-") & ".csv", rowstring, False)
        End If
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Asks for a file location with a save dialog. If the dialog is cancelled, nothing is written
    ''' and FabLogLocation keeps its value. Otherwise FabLogLocation is rebuilt from every path
    ''' segment except the file name, Update_defaults is called, and the CSV text is written to the
    ''' chosen file.
    ''' </summary>
    Private Sub CreateLogPath(ByVal ExportFile As String)
        On Error GoTo ErrorHandler
        Dim strarray() As String
        Dim strFile As String
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim i As Integer
        SaveFileDialog1.FileName = modFenveTra.FabRun.OrderName & "-Date " & Now.Date.ToShortDateString.Replace("/", "-") & ".csv"
        SaveFileDialog1.DefaultExt = ".csv"
        SaveFileDialog1.Filter = "CSV Files (*.CSV)|*.csv"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.Title = "Set Time Log Location:"
        SaveFileDialog1.InitialDirectory = "C:\"
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            SaveFileDialog1.Dispose()
            Exit Sub
        End If

        strFile = SaveFileDialog1.FileName
        strarray = strFile.Split("\"c)
        modFenveTra.FabLogLocation = ""
        ' Example: C:\Logs\Fab\job.csv gives C:\Logs\Fab. A UNC path \\srv\share\job.csv splits
        ' into two empty segments followed by srv, share and job.csv. Segment 0 sets an empty
        ' string and segment 1 adds a backslash, which rebuilds \\srv\share.
        For i = 0 To strarray.Count - 2
            If i = 0 Then
                If strFile.Substring(0, 2) = "\\" Then
                    modFenveTra.FabLogLocation = ""
                Else
                    modFenveTra.FabLogLocation = strarray(i)
                End If

            Else
                modFenveTra.FabLogLocation = modFenveTra.FabLogLocation & "\" & strarray(i)
            End If
        Next
        PID_TPS.Update_defaults()
        SaveFileDialog1.Dispose()

        My.Computer.FileSystem.WriteAllText(strFile, ExportFile, False)
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Does nothing unless QC is enabled. QCType is compared in upper case, so any letter case
    ''' matches. Values other than PARTS or TIME do nothing.
    ''' </summary>
    Private Sub QCCheck()
        On Error GoTo ErrorHandler
        If modFenveTra.bQCEnabled = False Then Exit Sub

        If modFenveTra.QCType.ToUpper = "PARTS" Then

            ' The comparison is strict, so with QCAmount 10 the dialog appears when the count
            ' reaches 11. The count is reset to 0 after the modal dialog closes. The expected
            ' length comes from the selected row of fgPatternDetails.
            If modFenveTra.CurQCAmount > modFenveTra.QCAmount Then
                'Part Count reached QC Limit
                Dim frmQC As New frmQCMessage
                frmQC.sQCCTime = Now.ToString
                frmQC.lblMsg.Text = "QUALITY CONTROL CHECK " & frmQC.sQCCTime
                frmQC.dExpectedLength = fgPatternDetails.Item(fgPatternDetails.Row, "Length")
                frmQC.lblMsg.BackColor = Color.Red
                frmQC.lblMsg.ForeColor = Color.White
                frmQC.lblMsg.Visible = True
                frmQC.ShowDialog()
                modFenveTra.CurQCAmount = 0
            End If
        ElseIf modFenveTra.QCType.ToUpper = "TIME" Then

            ' A zero elapsed time means the stopwatch has not run yet, so timing starts from the
            ' first call. After a Restart it keeps running and is not started again here.
            If modFenveTra.swQuality.ElapsedMilliseconds = 0 Then
                modFenveTra.swQuality.Start()
            End If
            ' QCAmount is read as minutes. For example, 30 gives 1,800,000 milliseconds. Restart
            ' resets the stopwatch to zero and keeps it running, so the next interval begins when
            ' the dialog closes.
            If modFenveTra.swQuality.ElapsedMilliseconds > (modFenveTra.QCAmount * 60 * 1000) Then
                'Time Reached QC Limit
                Dim frmQC As New frmQCMessage
                frmQC.sQCCTime = Now.ToString
                frmQC.lblMsg.Text = "QUALITY CONTROL CHECK " & frmQC.sQCCTime
                frmQC.dExpectedLength = fgPatternDetails.Item(fgPatternDetails.Row, "Length")
                frmQC.lblMsg.BackColor = Color.Red
                frmQC.lblMsg.ForeColor = Color.White
                frmQC.lblMsg.Visible = True
                frmQC.ShowDialog()
                modFenveTra.swQuality.Restart()
            End If
        End If
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
