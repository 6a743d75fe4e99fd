' Steps through cutting patterns and parts on the fab job screen and keeps stock counts in line
' with each cut. The next-pattern button saves the stock length, may run tool-change and
' door-rotation checks, then moves to the next pattern and reloads its detail grid. The record
' buttons move the grid cursor, and ShowExtrusion draws the stock bar as coloured columns sized by
' trim, part and drop lengths. GET_NEXT_PART_TO_CUT pulls the machine clear and, once nothing is
' left to cut, exports the fab log, closes or deletes the order and picks the next screen.
' REMOVE_DROP takes one piece out of the drops table or else out of stock, and can also lower a
' second inventory database.
Imports System.Data.OleDb
Imports YaskawaControls.modYaskawaNew
Imports TelneDex.modFenveTra
Imports TelneDex.modGeneral
Imports TelneDex.modCoilCut
Imports TelneDex.modRobot
Imports TelneDex.modDbsUtils
Imports TelneDex.modExcel
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports TelneDex.MeasurementSystem
Imports TelneDex.modMessages

Partial Public Class ctlFab6FabJob
    Inherits TelneDex.BaseUC

    ''' <summary>
    ''' Saves the current pattern's stock length, then moves to the next pattern only while the
    ''' current number is below the total. The control stays disabled with a wait cursor until the
    ''' step ends, and the error path puts both back.
    ''' </summary>
    Sub btnNextPattern_Click(sender As System.Object, e As System.EventArgs) Handles btnNextPattern.Click
        On Error GoTo EZError

        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' Val turns blank or non-numeric text into 0, so an empty stock box stores a length of 0.
        ExecuteSQL("UPDATE Patterns SET PatternLength = " & Val(txtStockSize.Text) & " WHERE PatternNumber = " & Val(txtCurrentPattern.Text), DataDB)

        If bRunning = False Then
            ' And binds tighter than OrElse, so this reads as (door machine version And door part)
            ' OrElse door mode; door mode alone is enough to run the checks.
            If (RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS) And FabRun.IsDoorPart OrElse FabRun.DoorMachineMode = DoorMode.Door Then
                ' The tool-change check is skipped when a robot is in use, but the door-rotation
                ' check still runs.
                If FabRun.UseRobot = False Then
                    CheckForToolChange()
                End If
                CheckForDoorRotation()
            End If
        End If

        ' Completed patterns are counted only after the run has been started.
        If bStarted Then
            iPLDPatternsCompleted += 1
        End If

        'Increase the TxtCurrentPattern value by 1 with the current value rounded to a whole number
        If CInt(Val(txtCurrentPattern.Text.Trim)) < CInt(Val(txtTotalPatterns.Text.Trim)) Then
            ' Example: current "3" and total "5" gives "4" and a reload; when current equals total
            ' nothing changes, so the last pattern stays on screen.
            txtCurrentPattern.Text = CInt(Val(txtCurrentPattern.Text.Trim)) + 1
            LoadPatternDetails()
            ' Row 0 is the grid's fixed row, so row 1 is the first detail line of the newly loaded
            ' pattern.
            fgPatternDetails.Row = 1
            fgPatternDetails.Select(1, 1)
        End If

        Me.Cursor = Cursors.Default
        Me.Enabled = True

        Exit Sub

' The cursor and enabled state are restored here too, so a failed step doesn't leave the screen
' locked.
EZError:
        SafelyDisplayError(Err.Description)
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Rebuilds a one-row TableLayoutPanel with one bordered panel per section of the stock: trim,
    ''' each part in the grid, then the drop.
    ''' </summary>
    Private Sub ShowExtrusion(tlpExtrusion As TableLayoutPanel)
        On Error GoTo ezerror
        Dim varDrop As Single
        Dim varPartLength As Single
        Dim varTrim As Single

        Dim myEnum As System.Collections.IEnumerator
        Dim SectionLengths As New List(Of Single)
        Dim oPanel As Panel
        Dim sPanelName As String
        Dim ctrl As Control
        Dim ColumnStyle As System.Windows.Forms.ColumnStyle
        Dim i As Integer
        Dim oPadding As Padding

        'First remove the current panels
        myEnum = tlpExtrusion.Controls.GetEnumerator()
        ' Panels are taken out of the layout, and every child control met here, panel or not, is
        ' disposed.
        Do While myEnum.MoveNext()
            ctrl = myEnum.Current
            If TypeOf ctrl Is Panel Then
                tlpExtrusion.Controls.Remove(ctrl)
            End If
            ctrl.Dispose()
            ctrl = Nothing
        Loop
        If TypeOf myEnum Is IDisposable Then
            DirectCast(myEnum, IDisposable).Dispose()
        End If
        'Add the trim, cut, and drop values


        varTrim = Val(txtTrim.Text)
        varDrop = Val(txtDrop.Text)
        ' The stock length is the base that every section width is taken as a percentage of.
        varPartLength = Val(txtStockSize.Text)

        SectionLengths.Add(Val(txtTrim.Text)) 'add the trim

        ' Grid row 0 is the fixed row, so parts start at row 1; each adds its Length value, with 0
        ' for blank text.
        For i = 1 To fgPatternDetails.Rows.Count - 1
            SectionLengths.Add(Val(fgPatternDetails.Rows.Item(i).Item("Length")))
        Next

        ' The drop section also carries the trailing trim, so the bar covers the leftover end as a
        ' whole.
        SectionLengths.Add(Val(txtDrop.Text) + FabRun.TrailTrim)

        ' Reversing puts the drop first and the trim last, matching material fed from the other
        ' side.
        If FEED_LEFT_TO_RIGHT Then
            SectionLengths.Reverse()
        End If

        tlpExtrusion.SuspendLayout()
        tlpExtrusion.GrowStyle = TableLayoutPanelGrowStyle.AddColumns
        tlpExtrusion.ColumnStyles.Clear()
        ' Layout is suspended while columns and controls are cleared and rebuilt, so the panel is
        ' laid out once at ResumeLayout.
        tlpExtrusion.Controls.Clear()
        tlpExtrusion.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single

        oPadding = New Padding()
        oPadding.All = 0
        oPadding.Left = 1
        oPadding.Right = 1

        ' Colour rules: trim is red, the part next to the trim is blue, other parts are green, and
        ' the drop is yellow when usable or red when not. Example: trim 0.5, parts 40 and 30, drop
        ' 25 gives red, blue, green, yellow or red.
        For i = 0 To SectionLengths.Count - 1
            sPanelName = "panel" & i
            ColumnStyle = New ColumnStyle
            oPanel = New Panel

            If FEED_LEFT_TO_RIGHT = False Then
                If i = 0 Then
                    oPanel.BackColor = Color.Red
                ElseIf i = SectionLengths.Count - 1 Then   'last section should always be the drop
                    If bUsableDrop = False Then
                        oPanel.BackColor = Color.Red
                    Else
                        oPanel.BackColor = Color.Yellow
                    End If
                ElseIf i = 1 Then
                    oPanel.BackColor = Color.Blue
                Else
                    oPanel.BackColor = Color.Green
                End If
            Else 'coming from right side
                ' Mirror of the rules above for reversed feed: index 0 is the drop, the last index
                ' is the trim, and the one before it is the part next to the trim.
                If i = 0 Then 'first section is the drop
                    If bUsableDrop = False Then
                        oPanel.BackColor = Color.Red
                    Else

                        oPanel.BackColor = Color.Yellow
                    End If
                ElseIf i = SectionLengths.Count - 1 Then
                    oPanel.BackColor = Color.Red
                ElseIf i = SectionLengths.Count - 2 Then
                    oPanel.BackColor = Color.Blue
                Else
                    oPanel.BackColor = Color.Green
                End If
            End If


            ColumnStyle.SizeType = System.Windows.Forms.SizeType.Percent
            'make sure that the width is never 0
            If SectionLengths(i) <= 0 Then
                ' A zero or negative section still gets a 1 percent column, so it stays visible as
                ' a thin strip.
                ColumnStyle.Width = 1
            Else

                ' Example: a 72 part on 144 stock gives a 50 percent column. Percent columns share
                ' the space in proportion, so the values need not add up to exactly 100.
                ColumnStyle.Width = SectionLengths(i) / varPartLength * 100
            End If

            tlpExtrusion.ColumnStyles.Add(ColumnStyle)

            oPanel.AutoSize = False
            oPanel.Dock = DockStyle.Fill
            oPanel.BorderStyle = BorderStyle.FixedSingle
            oPanel.Name = sPanelName
            oPanel.Padding = oPadding
            oPanel.Margin = oPadding
            ' Each panel goes into column i of row 0, so column order follows the possibly
            ' reversed section list.
            tlpExtrusion.Controls.Add(oPanel, i, 0)
        Next
        tlpExtrusion.ResumeLayout()

        Exit Sub

EZError:
        SafelyDisplayError(Err.Description)

    End Sub

    ''' <summary>
    ''' Moves only when a later row exists: with Count 4 (fixed row plus three parts), Row 2 moves
    ''' to 3, but Row 3 stays put.
    ''' </summary>
    Sub btnNextRecord_Click(sender As System.Object, e As System.EventArgs) Handles btnNextRecord.Click
        If fgPatternDetails.Row > -1 And fgPatternDetails.Rows.Count - 1 >= fgPatternDetails.Row + 1 Then
            'the rows.count - 1 is beause there is always a hidden row.

            fgPatternDetails.Select(fgPatternDetails.Row + 1, 1)
            ' The run's current cutlist ID follows the selection, so later cut steps use the newly
            ' chosen part.
            FabRun.CurCutlistID = fgPatternDetails.Item(fgPatternDetails.Row, "CutlistID")

        End If
    End Sub
    ''' <summary>
    ''' Moves back no further than row 1, and only when there are at least two rows besides the
    ''' fixed row.
    ''' </summary>
    Private Sub btnPrevRecord_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevRecord.Click
        If fgPatternDetails.Row > -1 And fgPatternDetails.Rows.Count > 2 And fgPatternDetails.Row - 1 >= 1 Then
            'fgPatternDetrails.Rows.Count > 2 there is always a hidden row, and a trim row that should not be cut.
            fgPatternDetails.Select(fgPatternDetails.Row - 1, 1)

        End If
    End Sub

    '---------------------------------------------------------------------------------------
    ' Function   : GET_NEXT_PART_TO_CUT
    ' DateTime   : 11/11/2008 15:54
    ' Purpose    : Finds the next part to cut from the cutlist
    ' Parameters : 
    '---------------------------------------------------------------------------------------
    '
    Sub GET_NEXT_PART_TO_CUT(Index As Int16)
        Dim strMsgBoxValue As String
        On Error GoTo EZError
        ' The job time for this index is logged before any machine action.
        LogJobTime(Index)
        ListCompleted = True

        If Not ListCompleted And Val(fgPatternDetails.Item(fgPatternDetails.Row, "LENGTH")) <> 0 Then
            EngineProcess(Index) = 1
        Else
            EngineProcess(Index) = 1
            ' Drills are pulled out and all outputs switched off before the cutter axes move.
            Yas1.pull_drills_out()
            Yas1.TurnOffAllOutput()
            Yas1.AllDrillsOff()
            'pull cutter all the way out so there is room to rotate the part.
            If mStroke <> -1 Then
                ' A stroke axis of -1 is skipped. After each retract, an E-stop press goes to
                ' emergency stop and a system halt just leaves, so no order or screen changes
                ' happen.
                Yas1.SMMove(0.25, mStroke, False)
                If Stop_Button(0) Then
                    GoToEstop()
                    Exit Sub
                ElseIf SystemHalt Then
                    Exit Sub
                End If
            End If
            If mStroke2 <> -1 Then
                Yas1.SMMove(0.25, mStroke2, False)
                If Stop_Button(0) Then
                    GoToEstop()
                    Exit Sub
                ElseIf SystemHalt Then
                    Exit Sub
                End If
            End If

            '************************************
            'There is no more to cut.
            Dim CutlistDV As DataView
            ' Totals what is still left to cut per name, finish and batch, keeping only groups
            ' above zero; no rows means the whole order is done.
            CutlistDV = GetDataView("SELECT NAME, FINISH, SUM(QTY - QTY_CUT) AS TotalQuantity, BATCH FROM CUTLIST WHERE OrderID = " & _
                                              FabRun.OrderID.ToString & _
                                              " GROUP BY NAME, FINISH, Batch HAVING SUM(QTY - QTY_CUT) > 0", DataDB)
            If CutlistDV.Count = 0 Then

                ' The sheet name comes from the current date and time, with slashes made dashes
                ' and colons swapped for a colon-like character, since Windows file names can't
                ' hold them.
                If AutoExport = "Every Job" Then
                    Dim sSheetName As String
                    sSheetName = ""
                    Dim dtFab As Date = Now()
                    sSheetName = dtFab.ToString()

                    sSheetName = sSheetName.Replace("/", "-")
                    sSheetName = sSheetName.Replace(":", "꞉")
                    Dim dvFab As DataView

                    ' Fab log rows are matched by order name, with single quotes doubled so the
                    ' name can't break the SQL text.
                    dvFab = GetDataView("SELECT * FROM FabLog WHERE JobName = '" & Replace(FabRun.OrderName, "'", "''") & "'", DataDB)
                    fgRawData.DataSource = dvFab

                    ' The raw grid is saved as an .xlsx file that includes fixed cells; the
                    ' formatted log is built from the same data and pointed at that file unless
                    ' only raw data is wanted.
                    fgRawData.SaveExcel(FabLogLocation & "\" & sSheetName & ".xlsx", FileFlags.IncludeFixedCells)
                    If bRawDataOnly = False Then
                        CreateFabLog(dvFab, "", FabLogLocation, True, FabLogLocation & "\" & sSheetName & ".xlsx")
                    End If

                End If

                ' The bevel and saw jogs and the saw output are stopped before the completion
                ' message.
                Yas1.YasTriggerJog(mBevelDrive, False)
                Yas1.YasTriggerJog(SAW_MOTOR, False)
                Yas1.TurnOffOutput(TURN_ON_SAW)

                strMsgBoxValue = "JOB COMPLETED."
                OPTMSG(strMsgBoxValue)

                If Mfg.ToUpper.Contains("EVLETIA") Then CheckForCancelledOrders()

                ' Recut orders are deleted from orders, cutlist, fab data and scan list; normal
                ' orders are only marked complete.
                If FabRun.IsRecut Then
                    ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & FabRun.OrderID.ToString, DataDB)
                    ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & FabRun.OrderID.ToString, DataDB)
                    ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & FabRun.OrderID.ToString, DataDB)
                    ExecuteSQL("DELETE FROM ScanList WHERE OrderID = " & FabRun.OrderID.ToString, DataDB)
                Else
                    ExecuteSQL("UPDATE ORDERS SET IsComplete = 1 WHERE PKey = " & FabRun.OrderID.ToString, DataDB)
                End If
                ' Clears the current order and part and resets the back stack to the main menu
                ' before showing the job screen.
                sCurrentOrder = ""
                sCurrentPart = ""
                ScreenStack.Clear()
                ScreenStack.Push(ShowScreenTypes.MainMenu)
                ShowScreen(ShowScreenTypes.Fab1Job)

                CutlistDV.Dispose()
                CutlistDV = Nothing
                Exit Sub
            ElseIf RhinoVersion = RV.v214 Then
                strMsgBoxValue = FabRun.Color & " BATCH COMPLETED."
                OptOK(strMsgBoxValue)
                sCurrentPart = ""
                ScreenStack.Clear()
                ScreenStack.Push(ShowScreenTypes.MainMenu)
                ScreenStack.Push(ShowScreenTypes.Fab1Job)
                ScreenStack.Push(ShowScreenTypes.Fab2CutList)
                ShowScreen(ShowScreenTypes.Fab3SelectPart)
                CutlistDV.Dispose()
                CutlistDV = Nothing
                Exit Sub
            End If

            CutlistDV.Dispose()
            CutlistDV = Nothing
            ' With no colour set there is no batch to finish, so the operator goes back to
            ' selecting a part.
            If FabRun.Color = "" Then 'no more colored to cut in this job. go to the cutlist
                sCurrentPart = ""
                ScreenStack.Clear()
                ScreenStack.Push(ShowScreenTypes.MainMenu)
                ScreenStack.Push(ShowScreenTypes.Fab1Job)
                ScreenStack.Push(ShowScreenTypes.Fab2CutList)
                ShowScreen(ShowScreenTypes.Fab3SelectPart)
            Else
                Dim strSQLCmd As String
                ' Same remaining-quantity query, narrowed to the current batch, with single quotes
                ' in the batch doubled.
                strSQLCmd = "SELECT NAME, FINISH, SUM(QTY - QTY_CUT) AS TotalQuantity, BATCH FROM CUTLIST WHERE OrderID = " &
                                            FabRun.OrderID.ToString & " AND BATCH = '" & Replace(FabRun.Batch.ToString, "'", "''") &
                                            "' GROUP BY NAME, FINISH, Batch HAVING SUM(QTY - QTY_CUT) > 0"

                CutlistDV = GetDataView(strSQLCmd, DataDB)

                ' A finished batch goes to the colour menu; otherwise the cutlist opens with the
                ' colour menu on the back stack.
                If CutlistDV.Count = 0 Then
                    strMsgBoxValue = FabRun.Color & " BATCH " & FabRun.Batch & " COMPLETED."
                    OptOK(strMsgBoxValue)
                    sCurrentPart = ""
                    ScreenStack.Clear()
                    ScreenStack.Push(ShowScreenTypes.MainMenu)
                    ScreenStack.Push(ShowScreenTypes.Fab1Job)
                    ShowScreen(ShowScreenTypes.ColorMenu)

                    CutlistDV.Dispose()
                    CutlistDV = Nothing
                Else
                    sCurrentPart = ""
                    ScreenStack.Clear()
                    ScreenStack.Push(ShowScreenTypes.MainMenu)
                    ScreenStack.Push(ShowScreenTypes.Fab1Job)
                    ScreenStack.Push(ShowScreenTypes.ColorMenu)
                    ShowScreen(ShowScreenTypes.Fab2CutList)
                End If
                ' The finished-batch branch has already disposed and cleared the view, so this
                ' guard disposes only the one left open by the other branch.
                If Not CutlistDV Is Nothing Then
                    CutlistDV.Dispose()
                End If
                CutlistDV = Nothing
            End If
        End If

EXIT_SUB:
        Exit Sub
EZError:
        SafelyDisplayError(Err.Description)
        ' Errors 3011 and 3356 show the message and resume at the next statement, so the rest of
        ' the end-of-job sequence still runs; any other error shows the message and leaves the sub.
        Select Case Err.Number
            Case 3011
                Resume Next
            Case 3356
                Resume Next
            Case Else
                Resume EXIT_SUB
        End Select
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : REMOVE_DROP
    ' Purpose   : Removes the drop from the drops table.
    '             If the drop isn't found there then we remove it from stock.
    '---------------------------------------------------------------------------------------
    Sub REMOVE_DROP(Index As Integer, Drop_Size As Single, Optional PartName As String = "", Optional Finish As String = "")
        ' Set once a drop or stock row is found and lowered; it decides the stock type and the
        ' final log entry.
        Dim bRemoved As Boolean
        bRemoved = False
        ' While the multiplier is read, a failing statement is skipped and the next one runs;
        ' later errors go to EZError.
        On Error Resume Next

        ' Blank arguments fall back to the current run's part name and finish.
        If PartName = "" Then PartName = FabRun.PartName
        If Finish = "" Then Finish = FabRun.Finish

        Dim dvMult As DataView 'Grab pattern multiple incase extrusion has a multiple
        Dim MULTIPLE As Integer
        dvMult = GetDataView("SELECT * FROM Extrusion Where Part_Name = '" & Replace(PartName, "'", "''") & "'", DataDB)
        ' If there is no Extrusion row for the part, this statement fails and Resume Next skips
        ' it, so MULTIPLE stays 0 and the next line makes it 1.
        MULTIPLE = NullCheckNum(dvMult(0).Item("Multiplier"))
        If MULTIPLE = 0 Then MULTIPLE = 1
        On Error GoTo EZError

        'First, look in the Drops Table
        Dim dcTemp As DataCls
        ' Logging happens only when DROP.Log already exists, since Dir returns an empty string for
        ' a missing file.
        If Dir(GetAppPath() & "\DROP.Log") <> "" Then
            My.Computer.FileSystem.WriteAllText(GetAppPath() & "\DROP.Log", Today & "," & Now.ToString("HH:mm tt") & "," & Drop_Size & "," & Part_Name(Index) & "," & _
                                                FabRun.Finish & vbCrLf, True)
        End If
        Dim strSelect As String
        Dim sLogLine As String

        ' The drops table compares LENGTH as quoted text, so the drop size's string form must
        ' match the stored value; only the first matching row with stock left is used.
        strSelect = "SELECT * FROM DROPS WHERE (LENGTH = '" & Drop_Size & "') AND (PARTNAME = '" & Replace(PartName, "'", "''") & "') AND (FINISH = '" & Replace(Finish, "'", "''") & "') AND (QTY > 0)"
        dcTemp = New DataCls(strSelect, DataDB, False, True, True)
        If dcTemp.DT.Rows.Count > 0 Then

            ' For this version and manufacturer setting the run's multiplier is removed instead of
            ' one. Example: QTY 3 with multiplier 3 deletes the row; QTY 5 leaves 2.
            If RhinoVersion = RV.v145_Sigma7 And Mfg.ToUpper.Contains("TORROLIO") Then  'Removes X multiples
                If NullCheckLong(dcTemp.DT.Rows(0).Item("QTY")) = FabRun.Multiplier Then
                    dcTemp.DT.Rows(0).Delete()
                Else
                    dcTemp.DT.Rows(0).Item("QTY") = NullCheckLong(dcTemp.DT.Rows(0).Item("QTY")) - FabRun.Multiplier
                End If
            Else
                ' Example: QTY 1 deletes the row; QTY 4 leaves 3.
                If NullCheckLong(dcTemp.DT.Rows(0).Item("QTY")) = 1 Then
                    dcTemp.DT.Rows(0).Delete()
                Else
                    dcTemp.DT.Rows(0).Item("QTY") = NullCheckLong(dcTemp.DT.Rows(0).Item("QTY")) - 1
                End If
            End If
            ' Writes the deleted or lowered row back to the drops table.
            dcTemp.UpdateTable()
            bRemoved = True
        Else
            ' No matching drop: the drop size and the failed query are logged.
            If Dir(GetAppPath() & "\DROP.Log") <> "" Then
                sLogLine = "Drop_SIZE= " & Math.Round(Val(txtStockSize.Text), 1) & "  - " & Now.ToString
                sLogLine = sLogLine & "    " & strSelect
                My.Computer.FileSystem.WriteAllText(GetAppPath() & "\DROP.Log", sLogLine & vbCrLf, True)
            End If
        End If
        dcTemp.Dispose()
        dcTemp = Nothing

        ' Records where the piece came from; STOCK is set even when no stock row is found.
        If bRemoved Then
            sCurrentStockType = "DROP"
        Else
            sCurrentStockType = "STOCK"
        End If

        ' Stock is used only when no drop was taken and stock isn't unlimited. Example:
        ' CurMultiples 2 and MULTIPLE 3 take 6 off the first matching row.
        If Not bRemoved And Not bUnlimitedStock Then  'look in the stock table
            strSelect = "SELECT * FROM STOCK WHERE (LENGTH = " & Drop_Size & ") AND (PARTNAME = '" & Replace(PartName, "'", "''") & "') AND (FINISH = '" & Replace(Finish, "'", "''") & "') AND (QTY > 0)"
            dcTemp = New DataCls(strSelect, DataDB, False, True, True)
            If dcTemp.DT.Rows.Count > 0 Then
                If NullCheckLong(dcTemp.DT.Rows(0).Item("QTY")) > 0 Then
                    dcTemp.DT.Rows(0).Item("QTY") = NullCheckLong(dcTemp.DT.Rows(0).Item("QTY")) - (CurMultiples * MULTIPLE)
                End If
                dcTemp.UpdateTable()
                bRemoved = True
            End If
            dcTemp.Dispose()
            dcTemp = Nothing
        End If

        ' Nothing was removed, so the last query tried is logged: the stock query if it ran,
        ' otherwise the drops query.
        If Not bRemoved Then
            If Dir(GetAppPath() & "\DROP.Log") <> "" Then
                sLogLine = "Drop_SIZE= " & Math.Round(Val(txtStockSize.Text), 1) & "  - " & Now.ToString
                sLogLine = sLogLine & "    " & strSelect
                My.Computer.FileSystem.WriteAllText(GetAppPath() & "\DROP.Log", sLogLine & vbCrLf, True)
            End If
        End If

        ' When enabled, the extra inventory database is opened on first use and its first matching
        ' row loses one piece on hand, whether or not a drop or stock row was found.
        If bDepletePPInventory Then
            If PPDB Is Nothing Then
                If Not OpenDatabase(PPDB, "Data Source=SQLOLEDB.1;Password=<password>;Persist Security Info=True;User ID=<user>;Initial Catalog=CALVETOR_DATA;Data Source=" & sPPServerName) Then
                End If
            End If

            Dim dcInventory As DataCls
            dcInventory = New DataCls("SELECT * FROM [PP_EXTRU INVENTORY] WHERE Name = '" & Replace(PartName, "'", "''") & "' AND Finish = '" & Replace(Finish, "'", "''") & "' AND Length = " & Drop_Size, PPDB, True, True, True)
            If Not dcInventory Is Nothing AndAlso dcInventory.DT.Rows.Count > 0 Then

                dcInventory.DT.Rows(0).Item("QUAN HAND") -= 1
                dcInventory.UpdateTable()
            End If
            dcInventory.Dispose()
            dcInventory = Nothing
        End If

EXIT_SUB:
        Exit Sub
' Any error after the multiplier read shows the message and leaves, so later updates don't run.
EZError:
        SafelyDisplayError(Err.Description)
        Resume EXIT_SUB
    End Sub

End Class
