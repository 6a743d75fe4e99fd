' Shows the hottest of four drill heat sensors with a color cue, and runs a fabrication job
' pattern by pattern. For each pattern the job loads the fab list, sorts it by pusher position
' from highest to lowest, and takes each distinct position in turn: it moves the pusher, switches
' roller and clamp outputs by how far the part has passed the saw, runs the dual saw and removes
' the part. MASTER_POSITION(mPusher), prevPartPosn, BackUpMove, NEXT_MOVE_SLOW, bJustBackedUp and
' FabRun carry state from one step to the next. After each motion the stop button forces an e-stop
' and exit, while SystemHalt retries the current position.
Partial Public Class ctlFab6FabJob
    Inherits BaseUC

    ''' <summary>
    ''' Does nothing for DrillType below 2 or during a test run. The color comes from the highest
    ''' reading: above 110 is red, above 98 up to 110 is yellow, and anything else is white. For
    ''' example, readings 105, 90, 0, 0 give 105 on yellow.
    ''' </summary>
    Public Sub UPDATE_DRILL_TEMPS()
        If DrillType < 2 Then Exit Sub
        If TestSettings.bTestRun Then Exit Sub
        Dim Temps As New List(Of Single)

        Dim i As Integer
        ' Sensors are numbered 1 to 4 but stored at list indexes 0 to 3, which is why the Select
        ' below tests i + 1.
        For i = 1 To 4
            Temps.Add(Yas1.CheckDrillHeatSensor(i))
        Next

        ' The maximum is shown first; the low-reading scan below may replace it with a single
        ' sensor's value.
        txtDrillTemp.Text = Format(Temps.Max, UoMformat)

        ' When no reading is above 0, the Else branch shows a plain "0" instead of the formatted
        ' maximum.
        If Temps.Max > 0 Then

            If Temps.Max > 98 And Temps.Max <= 110 Then
                txtDrillTemp.BackColor = Color.Yellow
            ElseIf Temps.Max > 110 Then
                txtDrillTemp.BackColor = Color.Red
            Else
                txtDrillTemp.BackColor = Color.White
            End If
            ' The low-reading scan runs only while the box is not already red, so a yellow or
            ' white result can still turn red from one low sensor.
            If txtDrillTemp.BackColor <> Color.Red Then
                For i = 0 To Temps.Count - 1
                    ' Any reading above 0 and at or below 80 turns the box red and shows that
                    ' reading instead of the maximum. Readings 95, 70, 0, 0 show 70 in red unless
                    ' the case for sensor 2 finds mBZ at -1, which skips that reading.
                    If Temps(i) > 0 AndAlso Temps(i) <= 80 Then
                        ' Each sensor has its own zone variable, and a value of -1 there makes the
                        ' loop ignore that sensor's low reading.
                        Select Case i + 1
                            Case 1
                                If mTZ = -1 Then GoTo Skip Else Exit Select
                            Case 2
                                If mBZ = -1 Then GoTo Skip Else Exit Select
                            Case 3
                                If mFZ = -1 Then GoTo Skip Else Exit Select
                            Case 4
                                If mBackZ = -1 Then GoTo Skip Else Exit Select
                        End Select

                        txtDrillTemp.BackColor = Color.Red
                        txtDrillTemp.Text = Format(Temps(i), UoMformat)
                        ' Leaving here keeps the first qualifying low reading and its red color on
                        ' screen, so no later sensor can overwrite them.
                        Exit Sub
                    End If
Skip:           Next
                ' Reached only when no low reading qualified, and it resets both colors.
                txtDrillTemp.BackColor = Color.White
                txtDrillTemp.ForeColor = Color.Black
            End If
        Else
            txtDrillTemp.Text = "0"
            txtDrillTemp.BackColor = Color.White
            txtDrillTemp.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Runs every pattern from the current one to the total, cutting each pusher position in turn.
    ''' Any runtime error goes to ErrorHandler, which stops the saw and dust output before showing the error.
    ''' </summary>
    Public Sub DualStrokeEngine()
        ' Every runtime error in the routine jumps to ErrorHandler, which ends the run.
        On Error GoTo ErrorHandler

        ' The tension roller output is switched off once before any pattern runs, and not again
        ' when a halt sends control back to RunStart.
        Yas1.TurnOffOutput(TENSION_ROLLER_IN)

        ' Declared before RunStart, so its value carries across a restart. It is handed to
        ' GetFabListAndLoad for every pattern.
        Dim JustLoaded As Boolean

RunStart:
        ' This loop normally makes a single pass and leaves through Exit While at the end. Halts
        ' during loading re-enter through the RunStart label.
        While True

            ' A halt that sent control back to RunStart is cleared so the new pass is not stopped by it.
            If SystemHalt Then SystemHalt = False

            ' The run stops quietly if the operator has left the job screen.
            If CurScreen <> ShowScreenTypes.Fab6FabJob Then
                Exit Sub
            End If

            Yas1.ClearAllEyes()

            ' Outside v214, MiterFeed is reset here and then reloaded from the part's EXTRUSION
            ' row. On v214 it keeps whatever value it already had.
            If RhinoVersion <> RV.v214 Then
                MiterFeed = 0
            End If

            ' Kerf stays 0 when the part has no EXTRUSION row or its KerfAdd is null.
            Dim Kerf As Single = 0
            Dim dv As DataView = GetDataView("SELECT PART_NAME, KerfAdd, MiterFeed FROM EXTRUSION WHERE (PART_NAME = '" & Replace(FabRun.PartName, "'", "''") & "')", DataDB, "", True)
            If dv.Count > 0 Then
                Kerf = NullCheckSingle(dv(0)("KerfAdd"), 0)
                If RhinoVersion <> RV.v214 Then
                    MiterFeed = NullCheckSingle(dv(0)("MiterFeed"), 0)
                End If
            End If
            dv.Dispose()
            dv = Nothing

            ' Val turns non-numeric text into 0, so the loop can start at pattern 0.
            Dim MPC As Integer = Val(txtCurrentPattern.Text)
            Dim TotPatterns As Integer = txtTotalPatterns.Text
            Dim iPattern As Integer

            ' The body reads txtCurrentPattern rather than iPattern. iPrevPattern skips a pass
            ' whose pattern number matches the one just run, so a pattern is not cut twice when
            ' the text has not moved on.
            For iPattern = MPC To TotPatterns
                FabRun.LastPartTrailPosition = 0
                If Val(txtCurrentPattern.Text) = iPrevPattern Then Continue For
                iPrevPattern = Val(txtCurrentPattern.Text)

                ' A failed load ends the run: the stop button forces an e-stop, a halt restarts
                ' from RunStart, and anything else just returns.
                If Not GetFabListAndLoad(JustLoaded) Then
                    If Stop_Button(mPusher) Then
                        GoToEstop(False)
                        Exit Sub
                    End If
                    If SystemHalt Then
                        GoTo RunStart
                    End If
                    Exit Sub
                End If

                Dim FabIsRunning As Boolean = False
                Dim CellRange As C1.Win.C1FlexGrid.CellRange = Nothing

                PID_TPS.Load_Defaults(False)
                ' Sorting is descending, so the pusher works from the farthest position inward.
                ' The loop below starts at row 1 and never processes row 0 as a position.
                dvFabList.Sort = "[Pusher Position] DESC"

                ' Rows within 0.0005 of the last target are skipped. For example, with
                ' prevPartPosn at 120.0, a row at 120.0003 is passed over.
                Dim prevPartPosn As Single = MASTER_POSITION(mPusher)

                If bMotionLog Then
                    If dvMotionLogMain Is Nothing Then
                        dvMotionLogMain = GetDataView("SELECT * FROM MotionLog WHERE ID = -1", DataDB, "", True)
                    End If
                End If

                Dim i As Integer
                For i = 1 To dvFabList.Count - 1
                    Dim j As Integer

                    If Math.Abs(prevPartPosn - dvFabList(i)("Pusher Position")) < 0.0005 Then
                        Continue For
                    End If

                    If Yas1.SMStop(mPusher, False) Then
                        GoToEstop(False)
                        Exit Sub
                    End If

                    If Stop_Button(mPusher) Then
                        GoToEstop(False)
                        Exit Sub
                    End If

                    ' This loop retries the same row whenever a halt leads to Continue While. It
                    ' ends through Exit While after a part is removed, or through Continue For,
                    ' which goes straight to the next row.
                    While True

                        If SystemHalt Then SystemHalt = False

                        Dim fcol As FormCollection = Application.OpenForms
                        Dim a As Integer
                        ' The loop walks backwards because closing a form removes it from
                        ' OpenForms, which would shift the forward indexes.
                        For a = fcol.Count - 1 To 0 Step -1
                            If fcol(a).Name = frmOPTMSG.Name Or fcol(a).Name = frmConveyorMSG.Name Then
                                fcol(a).Close()
                            End If
                        Next

                        If SystemHalt Then SystemHalt = False

                        ' Holds the CUT and TRIM rows at this pusher position. Exactly one such
                        ' row leads to a saw cycle; zero or several skip to the next row with no
                        ' cut.
                        Dim cuts As New DataView(dvFabList.Table, "([Pusher Position] = " & dvFabList(i)("Pusher Position") & ") AND (TYPE = 'CUT' OR TYPE = 'TRIM')", "YShift DESC, XPosition", DataViewRowState.CurrentRows)
                        If cuts.Count > 0 Then
                            bCutting = True
                        Else
                            bCutting = False
                        End If

                        If RhinoVersion = RV.v214 Then Yas1.TurnOnOutput(DUST_MITER)

                        j = i
                        ' j stops at the first row with a different position. For example, with i
                        ' = 3 and rows 3 and 4 sharing a position, j becomes 5 and grid rows 4 to
                        ' 5 are selected, which is the list index plus one.
                        While dvFabList(j)("Pusher Position") = dvFabList(i)("Pusher Position")
                            j = j + 1
                            If j = dvFabList.Count Then Exit While
                        End While
                        CellRange.r1 = i + 1
                        CellRange.r2 = j
                        fgFabList.Select(CellRange)
                        ' DoEvents lets the grid show the new selection before motion starts.
                        My.Application.DoEvents()

                        Yas1.TurnOnOutput(YELLOW_LIGHT)

                        ' After a back-up, the pusher first returns to just past the last target.
                        ' A halt at this point ends the run instead of retrying.
                        If bJustBackedUp Then
                            Yas1.SMMove(prevPartPosn + 0.1, mPusher, False, False, 0, False, False, 0)
                            If Stop_Button(mPusher) Then
                                GoToEstop(False)
                                Exit Sub
                            End If
                            If SystemHalt Then
                                SystemHalt = False
                                Exit Sub
                            End If
                            bJustBackedUp = False
                        End If

                        Dim LastPartPosn As Single = prevPartPosn

                        ' TRIM rows go to their exact position, while every other type stops short
                        ' by the kerf. For example, 50.0 with a kerf of 0.125 gives 49.875.
                        If NullCheckStr(dvFabList(i)("Type")).ToUpper = "TRIM" Then
                            MASTER_POSITION(mPusher) = NullCheckSingle(dvFabList(i)("Pusher Position"), 0)
                        Else
                            MASTER_POSITION(mPusher) = NullCheckSingle(dvFabList(i)("Pusher Position"), 0) - Kerf
                        End If

                        ' Updated before the move, so the skip test and a later back-up return
                        ' both measure against this new target.
                        prevPartPosn = MASTER_POSITION(mPusher)

                        ' Both are set just before SafeZoneCheckNew. A nonzero BackUpMove read
                        ' below can only have come from the calls in between.
                        BackUpMove = 0
                        PartHeight = FabRun.PartHeight

                        ' With this test setting, every pusher move and safety check is bypassed
                        ' and the code goes straight to outputs and sawing.
                        If TestSettings.bSkipPusherMoves Then GoTo SkipPush

                        SafeZoneCheckNew(MASTER_POSITION(mPusher), False, False)
                        If Stop_Button(mPusher) Then
                            GoToEstop(False)
                            Exit Sub
                        End If
                        If SystemHalt Then
                            Continue While
                        End If

                        bPusherInPosition = False
                        If NEXT_MOVE_SLOW Then
                            ' Within 8.5 the pusher ratchets directly at SlowMoveVelocity. The
                            ' timeout is distance divided by speed, so 6.0 at a speed of 2.0 gives
                            ' 3.0.
                            If Yas1.SMPosition(mPusher, False) - MASTER_POSITION(mPusher) < 8.5 Then
                                'next part is close, so just ratchet over
                                dCheckPusherTimeOut = (Yas1.SMPosition(mPusher, False) - MASTER_POSITION(mPusher)) / SlowMoveVelocity

                                Yas1.SMMove(MASTER_POSITION(mPusher), mPusher, False, False, SlowMoveVelocity, False, False, 0)
                            Else
                                'next part is far so pull it back to 8.5 inches first
                                Yas1.SMVelMove(Yas1.SMPosition(mPusher, False) - 8.5, mPusher, SlowMoveVelocity, False, False, -1)
                                ' The timeout is computed after the 8.5 pull-back, using the
                                ' pusher's normal velocity for the rest of the travel.
                                dCheckPusherTimeOut = (Yas1.SMPosition(mPusher, False) - MASTER_POSITION(mPusher)) / Vel(mPusher)
                                'check for parts
                                SafeZoneCheckNew(MASTER_POSITION(mPusher), False, False)
                                'then ratchet over to slow velocity
                                Yas1.SMMove(MASTER_POSITION(mPusher), mPusher, False, False, 0, False, False, 0)
                            End If

                            If Stop_Button(mPusher) Then
                                GoToEstop(False)
                                Exit Sub
                            End If
                            If SystemHalt Then
                                Continue While
                            End If

                            'BACK UP IF NEEDED
                            If BackUpMove <> 0 Then
                                Yas1.SMMove(BackUpMove, mPusher, False, False, 0, False, False, 0)
                                If Stop_Button(mPusher) Then
                                    GoToEstop(False)
                                    Exit Sub
                                End If
                                If SystemHalt Then
                                    Continue While
                                End If
                            End If

                            prevPartPosn = MASTER_POSITION(mPusher)
                            ' Clearing the flag means only one move runs at the slow speed each
                            ' time it is set.
                            NEXT_MOVE_SLOW = False
                        Else
                            ' When BackUpMove is positive, the pusher goes to BackUpMove, then to
                            ' the target at MeasureVelocity, then back to BackUpMove again, where
                            ' it finishes.
                            dCheckPusherTimeOut = (Yas1.SMPosition(mPusher, False) - MASTER_POSITION(mPusher)) / Vel(mPusher)
                            If BackUpMove > 0 Then
                                'move past the parts with no psh check
                                Yas1.SMMove(BackUpMove, mPusher, False, False, 0, False, False, 0)

                                'move to the psh requested position
                                Yas1.SMMove(MASTER_POSITION(mPusher), mPusher, False, False, MeasureVelocity, False, False, 0)
                            Else
                                Yas1.SMMove(MASTER_POSITION(mPusher), mPusher, False, False, 0, False, False, 0)
                            End If

                            If BackUpMove > 0 Then Yas1.SMMove(BackUpMove, mPusher, False, False, 0, False, False, 0)

                            If Stop_Button(mPusher) Then
                                GoToEstop(False)
                                Exit Sub
                            End If
                            If SystemHalt Then
                                Continue While
                            End If
                        End If

                        bJustBackedUp = False

SkipPush:
                        ' pspos minus CurrentPartLength is compared with each saw distance to
                        ' decide which rollers and clamps close.
                        Dim pspos As Single = Yas1.SMPosition(mPusher, False)

                        'turn off saw out if it's already passed through the blade box
                        If pspos - FabRun.CurrentPartLength < SawToHSawOut Then Yas1.TurnOnOutput(ROLL_S_OUT)

                        ' Rolling in also needs the target to lie more than 2 beyond SawToHSawIn.
                        If pspos - FabRun.CurrentPartLength < SawToHSawIn And MASTER_POSITION(mPusher) > SawToHSawIn + 2 Then
                            Yas1.TurnOnOutput(ROLL_S_IN)
                        End If

                        If RhinoVersion <> RV.v645 Then
                            Wait(0.5)
                        End If

                        If MASTER_POSITION(mPusher) > SawToVSawIn + 2 Then Yas1.TurnOnOutput(CLAMP_SAW_IN)
                        If pspos - FabRun.CurrentPartLength < SawToVSawOut Then Yas1.TurnOnOutput(CLAMP_SAW_OUT)

                        ' Outputs are saved only after every roller and clamp for this position
                        ' has been set.
                        Yas1.SaveOutputs()

                        If CurScreen = ShowScreenTypes.Fab6FabJob Then CurctlFab6FabJob.lblStatus.Text = "POSITION = " & Format(MASTER_POSITION(mPusher), UoMformat) & " - CUTTING PART"

                        If cuts.Count = 1 Then
                            Wait(0.25)
                            ' A TRIM row records the new part length and moves to the next row
                            ' through Continue For, so the record advance after this loop is
                            ' skipped.
                            If NullCheckStr(dvFabList(i)("TYPE")).ToUpper = "TRIM" Then
                                Yas1.RunDualSaw(1, -1, -1)
                                If Stop_Button(mPusher) Then
                                    GoToEstop(False)
                                    Exit Sub
                                End If
                                If SystemHalt Then
                                    Continue While
                                End If

                                FabRun.CurrentPartLength = Yas1.SMPosition(mPusher, False)
                                Continue For
                            Else
                                ' The last row ends with the saw off and the part removed and
                                ' dropped. When the pusher then sits below Backup - 0.125, it
                                ' moves to Backup.
                                If i = dvFabList.Count - 1 Then
                                    Yas1.RunDualSaw(3, -1, -1)
                                    If Stop_Button(mPusher) Then
                                        GoToEstop(False)
                                        Exit Sub
                                    End If
                                    If SystemHalt Then
                                        Continue While
                                    End If

                                    FabRun.CurrentPartLength = Yas1.SMPosition(mPusher, False)

                                    Yas1.SAW_OFF()

                                    If RemovePart(0) Then
                                        If ManageDrop(Drop_Tracking, True, 0, 90, "MITER") Then
                                            If Yas1.SMPosition(mPusher, False) < Backup - 0.125 Then
                                                Yas1.Y_UnattendedMove(mPusher, Backup, dBackupVelocity, False)
                                            End If
                                            Continue For
                                        Else
                                            ' Going to ExitMe turns the saw off and clears
                                            ' bEngineRunning, unlike the plain Exit Sub paths. If
                                            ' RemovePart or ManageDrop fails without the stop
                                            ' button, the While body ends and the whole position
                                            ' is tried again.
                                            If Stop_Button(mPusher) Then
                                                GoToEstop(False)
                                                GoTo ExitMe
                                            End If
                                        End If
                                    Else
                                        If Stop_Button(mPusher) Then
                                            GoToEstop(False)
                                            GoTo ExitMe
                                        End If
                                    End If
                                Else
                                    Yas1.RunDualSaw(3, -1, -1)

                                    If Stop_Button(mPusher) Then
                                        GoToEstop(False)
                                        Exit Sub
                                    End If
                                    If SystemHalt Then
                                        Continue While
                                    End If

                                    ' On v214 and v645 the stroke axes move to 0.125 after the cut
                                    ' and before removal.
                                    If RhinoVersion = RV.v214 OrElse RhinoVersion = RV.v645 Then
                                        Yas1.SMDualMove(mStroke, 0.125, mStroke2, 0.125, False, 0, 0, False, False)
                                        If Stop_Button(mPusher) Then
                                            GoToEstop(False)
                                            Exit Sub
                                        End If
                                        If SystemHalt Then
                                            Continue While
                                        End If
                                    End If

                                    FabRun.CurrentPartLength = Yas1.SMPosition(mPusher, False)

                                    ' A successful removal leaves the retry loop so the record can
                                    ' advance. A failure without the stop button repeats this
                                    ' position.
                                    If Not RemovePart(0) Then
                                        If Stop_Button(mPusher) Then
                                            GoToEstop(False)
                                            GoTo ExitMe
                                        End If
                                    Else
                                        Exit While
                                    End If
                                End If
                            End If
                        Else
                            Continue For
                        End If
                    End While
                    ' Only rows that are neither TRIM nor LOAD advance the grid record.
                    If NullCheckStr(dvFabList(i)("Type")).ToUpper <> "TRIM" AndAlso NullCheckStr(dvFabList(i)("Type")).ToUpper <> "LOAD" Then btnNextRecord_Click(Nothing, Nothing)
                Next

                If RhinoVersion = RV.v214 Then Yas1.TurnOffOutput(DUST_MITER)

                ' Every pattern except the last clears the e-stop resume data, then asks for the
                ' next pattern with "RUNNING" as the sender.
                If iPattern < Val(txtTotalPatterns.Text) Then
                    FabRun.EstopResume = False
                    EStopResume.CurrentPartLength = 0
                    EStopResume.dvFabList = Nothing
                    EStopResume.dvPatternDetails = Nothing
                    EStopResume.dvPatterns = Nothing
                    EStopResume.Finish = ""
                    EStopResume.iPatternDetailsID = -1
                    EStopResume.iPatternRow = -1
                    EStopResume.iPatternNumber = 0
                    EStopResume.OrderID = -1
                    EStopResume.PartName = ""

                    EStopResume = Nothing

                    btnNextPattern_Click("RUNNING", Nothing)
                End If
            Next

            ' After the last pattern, control falls through into ExitMe.
            Exit While
        End While

        'IT RAN OK -----------------------------------------------------------------------------------
ExitMe:
        ' Shared by a normal finish and by the GoTo ExitMe paths.
        Yas1.SAW_OFF()
        If RhinoVersion = RV.v214 Then GET_NEXT_PART_TO_CUT(0)

        ' bEngineRunning is cleared only here. The Exit Sub paths and ErrorHandler leave it as it
        ' was.
        bEngineRunning = False

        If RhinoVersion = RV.v214 Then Yas1.TurnOffOutput(DUST_MITER)
        Exit Sub

ErrorHandler:
        ' The saw is stopped first, then the dust output on v214, and only then is the error
        ' shown.
        Yas1.SAW_OFF()
        If RhinoVersion = RV.v214 Then Yas1.TurnOffOutput(DUST_MITER)
        SafelyDisplayError(Err.Description, "DualStrokeEngine")
        Exit Sub
        Resume
    End Sub

End Class
