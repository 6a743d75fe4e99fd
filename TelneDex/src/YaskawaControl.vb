' Cuts front-face fabrications on spindle tool 3, one DataView row at a time, turning each row's
' sizes, offsets and flags into a pierce point on mFY and mFZ and a start position and depth on
' mFX. Each row follows the same order: read its values, handle a pending halt, back off to the
' clearance plane, move to the pierce point, clamp, probe the face when tapping is on, check
' spindle speed, feed to the first depth, cut the shape with further depth steps between passes,
' then retract and switch dust. Stop_Button(0) and SystemHalt are polled after most moves.
' bStoppedDrills and IsComplete decide whether the pass repeats.
Imports YaskawaControls
Imports YaskawaControlsInterpolated
Imports MSI.Yaskawa.YRC1000u
Imports MSI.Yaskawa.Comm

Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.Object

Imports System.Net.Sockets

Partial Public Class YASKAWA

    ''' <summary>
    ''' Runs every row of dvFrontFabs not yet marked IsComplete through the front spindle, tool 3.
    ''' For each row it positions the two face axes, optionally probes the face and feeds to depth.
    ''' It then slots, routs or cuts a circle as the row's sizes require, retracts and switches dust
    ''' collection. Stop_Button(0) returns at once, and SystemHalt restarts the current row from
    ''' ResumeAfterHalt.
    ''' </summary>
    Public Sub RunFrontFabs(ByVal dvFrontFabs As DataView)
        ' Any runtime error below, including a failed column read or a motion call that throws,
        ' jumps to ErrorHandler, which reports the message and returns without retrying the row.
        On Error GoTo ErrorHandler

        ' bFrontRunning stays True while this method works. It is cleared in ErrorHandler and
        ' after the final pass on the Fab6FabJob and FabTestNew screens. It is not cleared on a
        ' return through Stop_Button(0) or on other screens.
        bFrontRunning = True
        FrontFabStatus = "FRONT FAB STARTED"

        Dim bSRC, bPiercePoint, bComp As Boolean
        Dim dDia, dWid, dHite, dZ, dHitAbs, dCalcHite, dWidAbs, PierceWid, dZOffset As Single
        Dim dDepth, dFabHite, drDepth, dYAbs, dStepMove As Single
        Dim dDrillPos As Single
        Dim dRetract As Double
        Dim sPocket As String
        ' Caches the probed face position for each start position on mFX. With
        ' bTapOncePerFaceHeight set, the face is probed once for rows that share the same dWidAbs.
        ' Keys are Single values matched exactly, so starts that differ by any rounding each get
        ' their own probe.
        Dim dicTapFrontHeight As New Dictionary(Of Single, Single)
        Dim iNumSteps, transFabRet, iBatchNum As Integer
        ' Holds one flag per row, indexed like the view: a view of 5 rows gives indexes 0 to 4,
        ' and an empty view gives an empty array and no loop passes. A row is flagged when it is
        ' abandoned after a failed move or bad data. The flags are cleared on a halt resume and
        ' read at the end.
        Dim bStoppedDrills(dvFrontFabs.Count - 1) As Boolean

        ' On Sigma7 hardware the controller object is created here when no earlier call has done
        ' so, before any of the motion calls below.
        If bIsSigma7 AndAlso YasControlSigma7 Is Nothing Then
            InitializeYaskawa()
        End If

        ' The six optional columns are added to the underlying table when absent, so the per-row
        ' reads at the top of the loop can index them. The type codes passed are "B" for the flag
        ' columns, "S" for Pocket and "I" for Steps.
        If Not dvFrontFabs.Table.Columns.Contains("SRaC") Then
            AddDataViewColumns(dvFrontFabs, "SRaC", "B")
        End If

        If Not dvFrontFabs.Table.Columns.Contains("Clockwise") Then
            AddDataViewColumns(dvFrontFabs, "Clockwise", "B")
        End If

        If Not dvFrontFabs.Table.Columns.Contains("Tap") Then
            AddDataViewColumns(dvFrontFabs, "Tap", "B")
        End If

        If Not dvFrontFabs.Table.Columns.Contains("2ndPass") Then
            AddDataViewColumns(dvFrontFabs, "2ndPass", "B")
        End If

        If Not dvFrontFabs.Table.Columns.Contains("Pocket") Then
            AddDataViewColumns(dvFrontFabs, "Pocket", "S")
        End If

        If Not dvFrontFabs.Table.Columns.Contains("Steps") Then
            AddDataViewColumns(dvFrontFabs, "Steps", "I")
        End If

        ' AIR_KNIFE_2 is switched on for the run and off after the last pass or in ErrorHandler. A
        ' return through Stop_Button(0) leaves it as it is.
        TurnOnOutput(AIR_KNIFE_2)

' Target of the repeat at the end of the method. The row loop starts again from row 0 and again
' skips only rows marked IsComplete, so rows flagged in bStoppedDrills are attempted once more.
Spin:

        ' x indexes both the view and bStoppedDrills. GoTo ResumeAfterHalt keeps x, so a halt
        ' restarts the same row rather than moving on to the next one.
        For x = 0 To dvFrontFabs.Count - 1
            If NCBool(dvFrontFabs(x)("IsComplete")) Then Continue For

            ' Row values are copied once per row. ClockwiseFront, SkipFrontTap1 and
            ' SecondPassRoutFRONT1 are not declared in this method, so their values outlive the
            ' row and are overwritten by the next one.
            dWid = NCSingle(dvFrontFabs(x)("Width"))
            dHite = NCSingle(dvFrontFabs(x)("Height"))
            dDia = NCSingle(dvFrontFabs(x)("C-Diameter"))
            bSRC = NCBool(dvFrontFabs(x)("SRaC"))
            ClockwiseFront = NCBool(dvFrontFabs(x)("Clockwise"))
            SkipFrontTap1 = Not NCBool(dvFrontFabs(x)("Tap"))
            SecondPassRoutFRONT1 = NCBool(dvFrontFabs(x)("2ndPass"))
            sPocket = NCStr(dvFrontFabs(x)("Pocket"))
            iNumSteps = NCLong(dvFrontFabs(x)("Steps"))

            'need to change drill to cutter in case need for pocket
            If sPocket <> "" And sPocket <> "N/A" Then bSRC = True

            ' bComp and bPiercePoint are reset for each row. They are set True only in the non-SRC
            ' rectangle case, where they steer which rectangle routine runs later.
            bComp = False
            ' Stamps the row's start time in the fab log, keyed by FabID, while the Fab6FabJob
            ' screen is showing. The matching end time is written at FinishFab.
            If Not (curctlFab6FabJob Is Nothing) And CurScreen = ShowScreenTypes.Fab6FabJob Then UpdateFabLog(NCLong(dvFrontFabs(x)("FabID")), Now.ToString("MM/dd/yyyy HH:mm:ss"))
            ' When the pusher is already in position and the plunger is in use, the part is
            ' clamped and probed before the offsets below are computed, so PlungerAdjustment is
            ' known for dZOffset. bPlunged keeps later rows from probing again.
            If bPusherInPosition And bUsePlunger And Not bPlunged Then
                FabClampsOn()
                PlungerAdjustment = GetProbDistance()
                bPlunged = True
            End If

            bPiercePoint = False
            ' dZOffset is the row's XPosition shifted by the plunger reading, and it feeds every
            ' start, clearance and retract position on mFX. Example: XPosition 2.0 with
            ' PlungerAdjustment 0.05 gives 2.05.
            dZOffset = NCSingle(dvFrontFabs(x)("XPosition")) + PlungerAdjustment
            ' When mFY is -1, dYAbs is not refreshed and keeps the value it had for the previous
            ' row.
            If mFY <> -1 Then dYAbs = NCSingle(dvFrontFabs(x)("YShift")) + ToolIndex(mFY)

            dZ = NCSingle(dvFrontFabs(x)("ZPosition")) + ToolIndex(mFZ)

            'some countersinks cut different with "step" ie 45° cut more than part depth (drilldepth)

            If NCStr(dvFrontFabs(x)("Type")).ToUpper().Trim() = "CTSK" And tool(3).CSAngle > 0 Then
                ' For CTSK rows on a countersink with an angle, the feed depth is the step length
                ' plus the axial distance that a cone of that angle needs to widen from the drill
                ' diameter to DrillDepth. Example: StepLen 0.1, DrillDepth 0.5, DrillDia 0.25 and
                ' CSAngle 90 give (0.5 - 0.25) / 2 = 0.125 and tan 45° = 1, so drDepth = 0.225.
                drDepth = tool(3).StepLen + (NCSingle(dvFrontFabs(x)("DrillDepth")) - tool(3).DrillDia) / 2 / Math.Tan(tool(3).CSAngle / 2 * (3.14159 / 180))
            Else
                drDepth = NCSingle(dvFrontFabs(x)("DrillDepth"))
            End If

            ' A zero Height is taken as the drill diameter, so a row may leave Height empty for a
            ' round hole or a slot along mFY and still match the size cases below.
            If dHite = 0 Then dHite = tool(3).DrillDia
            If iNumSteps = 0 Then iNumSteps = 1
            ' The first depth step is taken before the shape is cut, and each later step advances
            ' mFX by dStepMove, so iNumSteps steps reach drDepth in total. Example: drDepth 0.6
            ' with Steps 3 gives 0.2 per step. Steps 0 is read as 1, which gives a single
            ' full-depth feed.
            dStepMove = drDepth / iNumSteps

' Reached when the row starts and from any halt check later in the row. With SystemHalt set, all
' row flags are cleared, so rows abandoned earlier count as pending again. mFX is then sent home,
' the halt is cleared and the pusher is checked. The row's computed values are kept, and the row
' restarts from the clearance move.
ResumeAfterHalt:
            If SystemHalt Then
                'reset DrillsStopped
                For yy = 0 To bStoppedDrills.Count - 1
                    bStoppedDrills(yy) = False
                Next

                SMMoveAxisToHomePosition(mFX, 0.125)
                FrontFabStatus = "SYSTEM HALT"
                FrontFabStatus = "FRONT FAB RESUMED"
                SystemHalt = False
                CheckPusherPosition()
            End If

            'rapid to passZ
            If IPlane(3) > 0 Then
                ' With a clearance plane set for tool 3, mFX is backed off before the lateral
                ' move. On a shared front drill, depth moves subtract, so larger positions lie
                ' further out. The move is made only when mFX is short of the target, and never
                ' below MinDim(mFX) + 0.125.
                If bHasSharedFrontDrill Then
                    dHitAbs = ToolIndex(mFX) + tool(3).DrillLen + PreDrillOffset + chuck(3).Dim2 + dZOffset + IPlane(3)
                    If SMPosition(mFX) < dHitAbs Then
                        SMMove(Math.Max(dHitAbs, MinDim(mFX) + 0.125), mFX)
                    End If
                Else
                    ' Without a shared front drill the axis runs the other way, so the test uses
                    ' dWidAbs minus the clearance plane. dWidAbs still holds the previous row's
                    ' start position here, because it is set for this row only after the pierce
                    ' move.
                    dHitAbs = ToolIndex(mFX) - tool(3).DrillLen - PreDrillOffset - SMPosition(mFX) - chuck(3).Dim2

                    If dHitAbs < dWidAbs - IPlane(3) Then
                        SMMove(Math.Max(dWidAbs - IPlane(3), MinDim(mFX) + 0.125), mFX)
                    End If
                End If

                ' First of the stop and halt polls that follow motion. Stop_Button(0) returns at
                ' once and leaves axes, spindle and outputs as they are. SystemHalt jumps back to
                ' ResumeAfterHalt for the same row.
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo ResumeAfterHalt
            End If

            ' PA rows skip the size cases. The pierce point is the row's raw position, and
            ' RunPattern does the cutting further down.
            If NCStr(dvFrontFabs(x)("FabCode")).ToUpper().Trim() = "PA" Then
                dDrillPos = dZ
                PierceWid = dYAbs
            Else

                ' Select Case True runs the first case whose condition is True, so the order
                ' matters. Sizes are compared with the drill diameter within 0.001: all three
                ' equal is a round hole, wider only is a slot along mFY, taller only is a slot
                ' along mFZ, wider and taller is a rectangle whatever the diameter, and a larger
                ' diameter with FabCode CL is a circle.
                Select Case True

                    Case (Math.Abs(dHite - tool(3).DrillDia) < 0.001 And _
                    Math.Abs(dWid - tool(3).DrillDia) < 0.001 And _
                    Math.Abs(dDia - tool(3).DrillDia) < 0.001)
                        'Round Drill Operation
                        PierceWid = dYAbs
                        dDrillPos = dZ

                    Case (Math.Abs(dHite - tool(3).DrillDia) < 0.001 And _
                    dWid - tool(3).DrillDia > 0.001 And _
                    Math.Abs(dDia - tool(3).DrillDia) < 0.001)
                        'slot drill oper:ation
                        PierceWid = dWid + dYAbs - tool(3).DrillDia
                        ' The pierce is at the far end of the slot, one drill diameter short of
                        ' the full width, and the later passes run back to dYAbs. Example: Width
                        ' 1.0, DrillDia 0.25 and dYAbs 2.0 give PierceWid 2.75, so the tool centre
                        ' travels between 2.0 and 2.75.
                        dDrillPos = dZ

                    Case (dHite - tool(3).DrillDia > 0.001 And _
                            Math.Abs(dWid - tool(3).DrillDia) < 0.001 And _
                            Math.Abs(dDia - tool(3).DrillDia) < 0.001)
                        'slot drill oper:ation

                        PierceWid = dYAbs
                        ' Here dZ is the middle of the slot, and the pierce is at the end with the
                        ' larger mFZ value. Example: dZ 5.0, Height 1.0 and DrillDia 0.25 give
                        ' 5.375. The opposite end used later is 5.0 - 0.5 + 0.125 = 4.625.
                        dDrillPos = dZ + dHite / 2 - tool(3).DrillDia / 2

                    Case (dHite - tool(3).DrillDia > 0.001 And _
                            dWid - tool(3).DrillDia > 0.001)
                        'can't drill from this side

                        If bSRC Then
                            bComp = False
                            ' The test is True when FEED_LEFT_TO_RIGHT and ClockwiseFront are
                            ' equal. It picks the side of the rectangle for the pierce, and the
                            ' same test picks the matching return points between depth steps and
                            ' before the final pass.
                            If (FEED_LEFT_TO_RIGHT And ClockwiseFront) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseFront) Then
                                If SecondPassRoutFRONT1 Then
                                    ' A second-pass row pierces further inside the outline by
                                    ' twice FirstPassDeduction, so the first passes leave stock
                                    ' for the last full-size pass. Example: Width 2.0, DrillDia
                                    ' 0.25, FirstPassDeduction 0.02 and dYAbs 0 give 2.0 - 0.25 -
                                    ' 0.04 = 1.71 instead of 1.75.
                                    PierceWid = dWid - tool(3).DrillDia - (FirstPassDeduction * 2) + dYAbs
                                    dDrillPos = dZ + dHite / 2 - tool(3).DrillDia / 2 - (FirstPassDeduction * 2)
                                Else
                                    PierceWid = dWid - tool(3).DrillDia + dYAbs
                                    dDrillPos = dZ + dHite / 2 - tool(3).DrillDia / 2
                                End If
                            Else
                                If SecondPassRoutFRONT1 Then
                                    PierceWid = dYAbs + (FirstPassDeduction * 2)
                                    dDrillPos = dZ + dHite / 2 - tool(3).DrillDia / 2 - (FirstPassDeduction * 2)
                                Else
                                    PierceWid = dYAbs
                                    dDrillPos = dZ + dHite / 2 - tool(3).DrillDia / 2
                                End If

                            End If
                        Else
                            ' Outside SRC mode, bComp is set when the row's diameter differs from
                            ' the drill, and the rectangle routines later receive True and half
                            ' that diameter. bPiercePoint marks a rectangle narrower than two
                            ' drill diameters.
                            If Math.Abs(dDia - tool(3).DrillDia) > 0.001 Then bComp = True
                            If dWid < tool(3).DrillDia * 2 Then bPiercePoint = True

                            dDrillPos = dZ

                            If bPiercePoint Then
                                ' A narrow rectangle is pierced in the middle of its width.
                                ' Example: Width 0.4 and DrillDia 0.25 (0.4 < 0.5) give dYAbs +
                                ' 0.075.
                                PierceWid = dYAbs + ((dWid - tool(3).DrillDia) / 2)
                            Else
                                ' Otherwise the pierce is half a drill diameter in from one side,
                                ' at dZ. Example: Width 2.0, DrillDia 0.25 and dYAbs 0 give 0.125
                                ' when the direction flags agree and 2.0 - 0.375 = 1.625 when they
                                ' differ. Second-pass rows move either point inward by twice
                                ' FirstPassDeduction.
                                If (FEED_LEFT_TO_RIGHT And ClockwiseFront) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseFront) Then
                                    If SecondPassRoutFRONT1 Then
                                        PierceWid = dYAbs + (FirstPassDeduction * 2) + (tool(3).DrillDia / 2)
                                    Else
                                        PierceWid = dYAbs + (tool(3).DrillDia / 2)
                                    End If
                                Else
                                    If SecondPassRoutFRONT1 Then
                                        PierceWid = dWid + dYAbs - tool(3).DrillDia * 1.5 - (FirstPassDeduction * 2)
                                    Else
                                        PierceWid = dWid + dYAbs - tool(3).DrillDia * 1.5
                                    End If
                                End If
                            End If
                        End If

                    Case (dDia - tool(3).DrillDia > 0.001 And _
                            NCStr(dvFrontFabs(x)("FabCode")).ToUpper().Trim() = "CL")
                        ' The circle is pierced one drill diameter short of its full diameter on
                        ' mFY, at dZ. Example: C-Diameter 1.0 and DrillDia 0.25 give dYAbs + 0.75,
                        ' and the later RoutCircle calls use radius 1.0 / 2 - 0.125 = 0.375.
                        PierceWid = dDia + dYAbs - tool(3).DrillDia
                        dDrillPos = dZ

                    Case Else
                        ' Sizes that match no case are reported, flagged in bStoppedDrills and
                        ' skipped. The only motion made for the row so far is the clearance move.
                        CALTENIX.OPTMSG("INVALID FAB DATA, CHECK HEIGHT/WIDTH/DIAMETER OF A FRONT " + NCStr(dvFrontFabs(x)("Type")).Trim())
                        bStoppedDrills(x) = True
                        Continue For
                End Select
            End If


            'drill 3 for fab
            'move to drill position
            If Not SMDualMove(mFY, PierceWid, mFZ, dDrillPos, False) Then
                ' This failure pattern follows most motion calls in this method. A failed move
                ' returns on Stop_Button(0) and restarts the row on SystemHalt. Otherwise it parks
                ' the front drills, flags the row and goes on to the next row without reaching
                ' FinishFab. Inside the depth-step loops, Exit For takes the place of Continue
                ' For. It leaves only that inner loop, so the row carries on with the statements
                ' after it.
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo ResumeAfterHalt

                ParkDrills("FRONT")
                bStoppedDrills(x) = True
                Continue For
            End If

            ' After a successful move the stop and halt flags are polled again, because either may
            ' have been set while the axes were moving.
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo ResumeAfterHalt

            'wait till pusher in position
            If Not (curctlFab6FabJob Is Nothing) And CurScreen = ShowScreenTypes.Fab6FabJob AndAlso _
            curctlFab6FabJob.FabThreads.Count > 0 AndAlso bMultiThreading Then
                ' With multithreading on the job screen, this waits for the first fab thread to
                ' end before clamping. Thread.Join blocks the calling thread until that thread
                ' finishes.
                If curctlFab6FabJob.FabThreads(0).IsAlive Then
                    curctlFab6FabJob.FabThreads(0).Join()
                End If
            End If

            ' The pusher is checked here when running single-threaded or with ordered fabs, except
            ' on the FABTest screen.
            If (Not bMultiThreading OrElse FabRun.bOrderedFabs) And CurScreen <> ShowScreenTypes.FABTest Then
                CheckPusherPosition()
            End If

            ' Clamps go on before probing and cutting. The door machine cabinet variant adds a
            ' wait of 0.75 after them.
            FabClampsOn()

            If bHasDoorMachineCabinet Then CALTENIX.Wait(0.75)

            ' If no probe was taken before the row started, it is taken now with the part clamped
            ' and added to dZOffset. Later rows add PlungerAdjustment at the top of the loop and
            ' get the same offset.
            If Not bPlunged Then
                PlungerAdjustment = GetProbDistance()
                bPlunged = True
                dZOffset = dZOffset + PlungerAdjustment
            End If

            ' dWidAbs is the mFX start position: the tool index less drill length, pre-drill
            ' offset, chuck size and row offset, with the signs flipped for a shared front drill.
            ' Example without a shared drill: 20 - 3 - 0.1 - 1 - 2.05 = 13.85.
            If bHasSharedFrontDrill Then
                dWidAbs = ToolIndex(mFX) + tool(3).DrillLen + PreDrillOffset + chuck(3).Dim2 + dZOffset
            Else
                dWidAbs = ToolIndex(mFX) - tool(3).DrillLen - PreDrillOffset - chuck(3).Dim2 - dZOffset
            End If


            ' With tapping on, the face is found by probing instead of being computed. dCalcHite
            ' holds the found face, and the start position is then set PreDrillOffset away from
            ' it.
            If Not SkipFrontTap1 Then

                If Demo Then dCalcHite = dZOffset

                ' When bTapOncePerFaceHeight is set, a cached face for this start position is
                ' reused, which skips the spindle stop, the waits and the probe.
                If bTapOncePerFaceHeight AndAlso dicTapFrontHeight.ContainsKey(dWidAbs) Then
                    dCalcHite = dicTapFrontHeight(dWidAbs)
                Else
                    ' The spindle is switched off and given time before probing.
                    ' CheckDrillVelocity is asked for speed 0, and its result is not tested,
                    ' unlike the speed check after the spindle is started again.
                    Drill_OFF(3)
                    CALTENIX.Wait(1)

                    CheckDrillVelocity(3, 0)

                    CALTENIX.Wait(4)

                    If Not SMMove(dWidAbs, mFX) Then
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo ResumeAfterHalt

                        ParkDrills("FRONT")
                        bStoppedDrills(x) = True
                        Continue For
                    End If

                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo ResumeAfterHalt

                    ' The search starts from dWidAbs with 0.5, and dCalcHite is read afterwards as
                    ' the face position, both for the approach move and for the first depth.
                    SMFindPartNew(mFX, 0.5, dCalcHite)
                    ' The face is stored only when its key is absent, so the first probe at a
                    ' start position is the one reused.
                    If bTapOncePerFaceHeight AndAlso Not dicTapFrontHeight.ContainsKey(dWidAbs) Then
                        dicTapFrontHeight.Add(dWidAbs, dCalcHite)
                    End If
                End If

                ' The approach stops PreDrillOffset short of the found face. The offset is added
                ' on a shared front drill and subtracted otherwise, matching the direction of the
                ' depth moves.
                If bHasSharedFrontDrill Then
                    If Not SMMove(dCalcHite + PreDrillOffset, mFX) Then
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo ResumeAfterHalt

                        ParkDrills("FRONT")
                        bStoppedDrills(x) = True
                        Continue For
                    End If

                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo ResumeAfterHalt
                Else
                    If Not SMMove(dCalcHite - PreDrillOffset, mFX) Then
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo ResumeAfterHalt

                        ParkDrills("FRONT")
                        bStoppedDrills(x) = True
                        Continue For
                    End If

                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo ResumeAfterHalt
                End If

                ' dWidAbs is replaced by the position actually reached. The later start move, peck
                ' retracts and final retract then use the probed approach point instead of the
                ' computed one.
                dWidAbs = SMPosition(mFX)


                ' In a test run the spindle is not started. Otherwise a failed start follows the
                ' usual failure pattern.
                If Not TestSettings.bTestRun AndAlso Not Drill_ON(3, tool(3).DrillRPM) Then
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo ResumeAfterHalt
                    ParkDrills("FRONT")
                    bStoppedDrills(x) = True
                    Continue For
                End If

                ' On the probed path the first depth is measured from the found face, so
                ' PreDrillOffset is not added. Example: a face at 10.0 and dStepMove 0.2 give 9.8
                ' on a shared front drill and 10.2 otherwise.
                If bHasSharedFrontDrill Then
                    dDepth = dCalcHite - dStepMove
                Else
                    dDepth = dCalcHite + dStepMove
                End If
            Else
                ' Without probing, the start is recomputed, and the first depth is one step past
                ' the face, taken as dWidAbs plus PreDrillOffset. Example without a shared drill:
                ' dWidAbs 13.85, PreDrillOffset 0.1 and drDepth 0.5 give 14.45 in one step, or
                ' 14.2 as the first of two. With one step dStepMove equals drDepth, so both
                ' branches agree.
                If bHasSharedFrontDrill Then
                    dWidAbs = ToolIndex(mFX) + tool(3).DrillLen + PreDrillOffset + chuck(3).Dim2 + dZOffset
                    If iNumSteps > 1 Then
                        dDepth = dWidAbs - dStepMove - PreDrillOffset
                    Else
                        dDepth = dWidAbs - drDepth - PreDrillOffset
                    End If
                Else
                    dWidAbs = ToolIndex(mFX) - tool(3).DrillLen - PreDrillOffset - chuck(3).Dim2 - dZOffset
                    If iNumSteps > 1 Then
                        dDepth = dWidAbs + dStepMove + PreDrillOffset
                    Else
                        dDepth = dWidAbs + drDepth + PreDrillOffset
                    End If
                End If
            End If

            ' Outside a test run the spindle must report tool speed before cutting. If it does
            ' not, the stop flag is set as a Stop press would set it, and the method returns with
            ' axes and outputs unchanged.
            If Not TestSettings.bTestRun Then
                If Not CheckDrillVelocity(3, tool(3).DrillRPM) Then
                    CALTENIX.OPTMSG("FRONT SPINDLE UNABLE TO GET TO SPEED.")
                    Stop_Button(0) = True
                    Exit Sub
                End If
            End If

            ' The pierce point is approached again only if mFY or mFZ is more than 0.003 away from
            ' it.
            If Math.Abs(SMPosition(mFY) - PierceWid) > 0.003 Or Math.Abs(SMPosition(mFZ) - dDrillPos) > 0.003 Then
                If Not SMDualMove(mFY, PierceWid, mFZ, dDrillPos, False) Then
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo ResumeAfterHalt

                    ParkDrills("FRONT")
                    bStoppedDrills(x) = True
                    Continue For
                End If

                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo ResumeAfterHalt
            End If


            ' Pattern rows pass all the computed positions and step values to RunPattern and skip
            ' the drilling and shape cases. They still go through FinishFab.
            If NCStr(dvFrontFabs(x)("FabCode")).ToUpper().Trim() = "PA" Then
                'run program
                RunPattern(dvFrontFabs(x), dWidAbs, dDepth, dDrillPos, PierceWid, iNumSteps, dStepMove)
            Else
GoToDrilling:
                'drill hole
                If Not SMMove(dWidAbs, mFX) Then
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo ResumeAfterHalt

                    ParkDrills("FRONT")
                    bStoppedDrills(x) = True
                    Continue For
                End If

                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo ResumeAfterHalt

                ' A STEP row deeper than the tool's step length is fed in two stages. It goes
                ' first to StepLen past the start at the drill feed and speed, then to the first
                ' depth at the step feed and speed. Example: start 13.85, PreDrillOffset 0.1 and
                ' StepLen 0.2 give a first target of 14.15, or 13.55 on a shared front drill.
                If NCStr(dvFrontFabs(x)("Type")).ToUpper().Trim() = "STEP" And drDepth > tool(3).StepLen Then
                    If bHasSharedFrontDrill Then
                        If Not SMDrillMove(mFX, dWidAbs - PreDrillOffset - tool(3).StepLen, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_TOP) Then
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo ResumeAfterHalt

                            ParkDrills("FRONT")
                            bStoppedDrills(x) = True
                            Continue For
                        End If

                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo ResumeAfterHalt
                    Else
                        If Not SMDrillMove(mFX, dWidAbs + PreDrillOffset + tool(3).StepLen, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_TOP) Then
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo ResumeAfterHalt

                            ParkDrills("FRONT")
                            bStoppedDrills(x) = True
                            Continue For
                        End If

                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo ResumeAfterHalt
                    End If

                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo ResumeAfterHalt

                    If Not SMDrillMove(mFX, dDepth, tool(3).StepFeed, tool(3).StepRPM, DRILL_FNT) Then
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo ResumeAfterHalt

                        ParkDrills("FRONT")
                        bStoppedDrills(x) = True
                        Continue For
                    End If

                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo ResumeAfterHalt
                Else
                    ' Any other row feeds straight to the first depth at the drill feed and speed.
                    If Not SMDrillMove(mFX, dDepth, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_FNT) Then
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo ResumeAfterHalt

                        ParkDrills("FRONT")
                        bStoppedDrills(x) = True
                        Continue For
                    End If

                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo ResumeAfterHalt
                End If

                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo ResumeAfterHalt


                ' This second selection repeats the size cases from the pierce computation in the
                ' same order, so each row cuts the shape its pierce point was chosen for.
                Select Case True
                    Case (Math.Abs(dHite - tool(3).DrillDia) < 0.001 And _
                    Math.Abs(dWid - tool(3).DrillDia) < 0.001 And _
                    Math.Abs(dDia - tool(3).DrillDia) < 0.001)

                        ' A round hole with several steps is peck drilled: each pass returns mFX
                        ' to the start and, except after the last pass, feeds one step deeper.
                        ' Example with 3 steps: depth 1 is reached before this loop, pass 1
                        ' retracts and feeds to depth 2, pass 2 retracts and feeds to depth 3, and
                        ' pass 3 only retracts. A single-step hole stays at depth for FinishFab to
                        ' retract.
                        If iNumSteps > 1 Then
                            'go back up to start
                            For i = 1 To iNumSteps
                                If Not SMMove(dWidAbs, mFX) Then
                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    ParkDrills("FRONT")
                                    bStoppedDrills(x) = True
                                    Exit For
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt


                                If Stop_Button(0) = True Then Exit Sub
                                'if last drill dont drill anymore
                                If iNumSteps > 1 And i < iNumSteps Then
                                    If bHasSharedFrontDrill Then
                                        dDepth -= dStepMove
                                    Else
                                        dDepth += dStepMove
                                    End If

                                    If Not SMDrillMove(mFX, dDepth, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_FNT) Then
                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt

                                        ParkDrills("FRONT")
                                        bStoppedDrills(x) = True
                                        Exit For
                                    End If

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    If Stop_Button(0) = True Then Exit Sub
                                End If
                            Next
                        End If

                    ' Trace with 3 steps: the slot is pierced at the far end at depth 1, and the
                    ' first RoutSlot runs to dYAbs. Step 1 repeats that target, feeds to depth 2
                    ' and runs back to the far end. Step 2 feeds to depth 3 there, and step 3 runs
                    ' to dYAbs again.
                    Case (Math.Abs(dHite - tool(3).DrillDia) < 0.001 And _
                            dWid - tool(3).DrillDia > 0.001 And _
                            Math.Abs(dDia - tool(3).DrillDia) < 0.001)
                        'slot drill oper:ation

                        'go to 1/2 width
                        If Not RoutSlot(mFY, dYAbs, tool(3).StepFeed, tool(3).StepRPM, DRILL_FNT) Then
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo ResumeAfterHalt

                            ParkDrills("FRONT")
                            bStoppedDrills(x) = True
                            Continue For
                        End If

                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo ResumeAfterHalt


                        If Stop_Button(0) = True Then Exit Sub
                        ' Odd steps run toward dYAbs and bring mFZ back to dZ. The depth feed and
                        ' the run to the far end happen on every step except the last.
                        For i = 1 To iNumSteps
                            'if multiple drills then move between both width points for everydrill
                            If i Mod 2 > 0 Then
                                'go to location 2
                                If Not RoutSlot(mFY, dYAbs, tool(3).StepFeed, tool(3).StepRPM, DRILL_FNT) Then
                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    ParkDrills("FRONT")
                                    bStoppedDrills(x) = True
                                    Exit For
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                'go to location 1
                                If Stop_Button(0) = True Then Exit Sub
                                If Not RoutSlot(mFZ, dZ, tool(3).StepFeed, tool(3).StepRPM, DRILL_FNT) Then
                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    ParkDrills("FRONT")
                                    bStoppedDrills(x) = True
                                    Exit For
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                If Stop_Button(0) = True Then Exit Sub
                            End If

                            If iNumSteps > 1 And i < iNumSteps Then
                                If bHasSharedFrontDrill Then
                                    dDepth -= dStepMove
                                Else
                                    dDepth += dStepMove
                                End If
                                If Not SMDrillMove(mFX, dDepth, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_FNT) Then
                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    ParkDrills("FRONT")
                                    bStoppedDrills(x) = True
                                    Exit For
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                If Stop_Button(0) = True Then Exit Sub
                                'go to width
                                If Not SMDrillMove(mFY, dWid + dYAbs - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM, DRILL_FNT) Then
                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    ParkDrills("FRONT")
                                    bStoppedDrills(x) = True
                                    Exit For
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                If Stop_Button(0) = True Then Exit Sub
                            End If
                        Next

                    ' The mFZ slot works the same way, with its ends at dZ minus and plus half the
                    ' height less half the drill. Example: dZ 5.0, Height 1.0, DrillDia 0.25 and 3
                    ' steps. The slot is pierced at 5.375 at depth 1 and runs to 4.625. Step 1
                    ' repeats that target, feeds to depth 2 and runs back to 5.375. Step 2 feeds
                    ' to depth 3 there, and step 3 runs to 4.625.
                    Case (dHite - tool(3).DrillDia > 0.001 And _
                            Math.Abs(dWid - tool(3).DrillDia) < 0.001 And _
                            Math.Abs(dDia - tool(3).DrillDia) < 0.001)
                        'slot drill oper:ation

                        'go to 1/2 height

                        If Not RoutSlot(mFZ, dZ - dHite / 2 + tool(3).DrillDia / 2, tool(3).StepFeed, tool(3).StepRPM, DRILL_FNT) Then
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo ResumeAfterHalt

                            ParkDrills("FRONT")
                            bStoppedDrills(x) = True
                            Continue For
                        End If

                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo ResumeAfterHalt

                        If Stop_Button(0) = True Then Exit Sub
                        For i = 1 To iNumSteps
                            'if multiple drills then move between both height points for everydrill
                            If i Mod 2 > 0 Then
                                'go to location 2

                                If Not RoutSlot(mFZ, dZ - dHite / 2 + tool(3).DrillDia / 2, tool(3).StepFeed, tool(3).StepRPM, DRILL_FNT) Then
                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    ParkDrills("FRONT")
                                    bStoppedDrills(x) = True
                                    Exit For
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                'go to location 1

                                If Stop_Button(0) = True Then Exit Sub
                            End If

                            If iNumSteps > 1 And i < iNumSteps Then
                                If bHasSharedFrontDrill Then
                                    dDepth -= dStepMove
                                Else
                                    dDepth += dStepMove
                                End If

                                If Not SMDrillMove(mFX, dDepth, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_FNT) Then
                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    ParkDrills("FRONT")
                                    bStoppedDrills(x) = True
                                    Exit For
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                If Stop_Button(0) = True Then Exit Sub
                                'go to height
                                If Not SMDrillMove(mFZ, dZ + dHite / 2 - tool(3).DrillDia / 2, tool(3).StepFeed, tool(3).StepRPM, DRILL_FNT) Then
                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    ParkDrills("FRONT")
                                    bStoppedDrills(x) = True
                                    Exit For
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                If Stop_Button(0) = True Then Exit Sub
                            End If
                        Next

                    Case (dHite - tool(3).DrillDia > 0.001 And _
                            dWid - tool(3).DrillDia > 0.001)
                        ' A rectangle with a Pocket value other than empty or N/A is routed as a
                        ' pocket, and any other rectangle goes to CutNotch. Every pocket row has
                        ' bSRC set at the top of the loop, so the pocket branch below runs.
                        If sPocket <> "" And sPocket <> "N/A" Then

                            If bSRC Then
                                'routing rectangle minus 1 diameter to center drill
                                For IntRunAtHeight = 1 To iNumSteps
                                    ' Each step routes the pocket at the current depth. Between
                                    ' steps the tool returns to the pierce point and feeds one
                                    ' step deeper, so the next pocket pass starts from the hole
                                    ' already drilled.
                                    If Not RoutRectanglePocket("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, sPocket, tool(3).StepFeed, tool(3).StepRPM) Then
                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt


                                        ParkDrills("FRONT")

                                        bStoppedDrills(x) = True
                                        Exit For
                                    End If

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    If iNumSteps > 1 And IntRunAtHeight < iNumSteps Then
                                        'go back cut of pierce hole
                                        If Not SMDualMove(mFZ, dDrillPos, mFY, PierceWid) Then
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt

                                            ParkDrills("FRONT")
                                            bStoppedDrills(x) = True
                                            Exit For
                                        End If

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt


                                        If bHasSharedFrontDrill Then
                                            dDepth -= dStepMove
                                        Else
                                            dDepth += dStepMove
                                        End If
                                        If Not SMDrillMove(mFX, dDepth, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_FNT) Then
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt

                                            ParkDrills("FRONT")
                                            bStoppedDrills(x) = True
                                        Else
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt
                                        End If
                                    End If
                                Next
                            End If

                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo ResumeAfterHalt

                        Else 'not a pocket
' Cuts the outline. With SecondPassRoutFRONT1 set, every step routes the outline reduced by twice
' FirstPassDeduction. The tool then moves to the full-size pierce point and routes the full
' outline once at the final depth. Without it, the full outline is routed at every step.
CutNotch:
                            'routing rectangle minus 1 diameter to center drill
                            If SecondPassRoutFRONT1 Then

                                For IntRunAtHeight = 1 To iNumSteps
                                    If bSRC Then
                                        ' SRC rows use RoutRectangle. Other rows use
                                        ' RoutRectangleCenter when bPiercePoint is set and
                                        ' RoutRectangleNew otherwise, passing True and half the
                                        ' row diameter when bComp is set and False when it is not.
                                        ' The same choice is repeated for the full-size pass and
                                        ' in the single-pass loop.
                                        If Not RoutRectangle("FRONT", dWid - tool(3).DrillDia - FirstPassDeduction * 2, dHite - tool(3).DrillDia - FirstPassDeduction * 2, tool(3).StepFeed, tool(3).StepRPM) Then
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt


                                            ParkDrills("FRONT")

                                            bStoppedDrills(x) = True
                                            Exit For
                                        End If

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt
                                    Else
                                        If bComp Then
                                            If bPiercePoint Then
                                                If Not RoutRectangleCenter("FRONT", dWid - tool(3).DrillDia - FirstPassDeduction * 2, dHite - tool(3).DrillDia - FirstPassDeduction * 2, tool(3).StepFeed, tool(3).StepRPM, True, dDia / 2) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            Else
                                                If Not RoutRectangleNew("FRONT", dWid - tool(3).DrillDia - FirstPassDeduction * 2, dHite - tool(3).DrillDia - FirstPassDeduction * 2, tool(3).StepFeed, tool(3).StepRPM, True, dDia / 2) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            End If
                                        Else
                                            If bPiercePoint Then
                                                If Not RoutRectangleCenter("FRONT", dWid - tool(3).DrillDia - FirstPassDeduction * 2, dHite - tool(3).DrillDia - FirstPassDeduction * 2, tool(3).StepFeed, tool(3).StepRPM, False) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            Else
                                                If Not RoutRectangleNew("FRONT", dWid - tool(3).DrillDia - FirstPassDeduction * 2, dHite - tool(3).DrillDia - FirstPassDeduction * 2, tool(3).StepFeed, tool(3).StepRPM, False) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            End If
                                        End If
                                    End If

                                    ' Between steps the tool returns to this row's pierce point
                                    ' before feeding deeper. Each return target equals the
                                    ' PierceWid and dDrillPos chosen at the top for the same
                                    ' flags, so the new depth starts inside the drilled hole.
                                    If iNumSteps > 1 And IntRunAtHeight < iNumSteps Then
                                        If bSRC Then
                                            'go back cut of pierce hole
                                            If (FEED_LEFT_TO_RIGHT And ClockwiseFront) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseFront) Then
                                                If Not SMDualMove(mFZ, dDrillPos, mFY, PierceWid) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            Else
                                                If Not SMDualMove(mFZ, dDrillPos, mFY, PierceWid) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            End If
                                        Else
                                            If bPiercePoint Then
                                                If Not SMDualMove(mFY, dYAbs + ((dWid - tool(3).DrillDia) / 2), mFZ, dZ) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            Else
                                                If (FEED_LEFT_TO_RIGHT And ClockwiseFront) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseFront) Then
                                                    If Not SMDualMove(mFZ, dZ, mFY, dYAbs + FirstPassDeduction * 2 + tool(3).DrillDia / 2) Then
                                                        If Stop_Button(0) = True Then Exit Sub
                                                        If SystemHalt = True Then GoTo ResumeAfterHalt

                                                        ParkDrills("FRONT")
                                                        bStoppedDrills(x) = True
                                                        Exit For
                                                    End If

                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt
                                                Else
                                                    If Not SMDualMove(mFZ, dZ, mFY, dWid + dYAbs - tool(3).DrillDia * 1.5 - (FirstPassDeduction * 2)) Then
                                                        If Stop_Button(0) = True Then Exit Sub
                                                        If SystemHalt = True Then GoTo ResumeAfterHalt

                                                        ParkDrills("FRONT")
                                                        bStoppedDrills(x) = True
                                                        Exit For
                                                    End If

                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt
                                                End If
                                            End If
                                        End If

                                        If bHasSharedFrontDrill Then
                                            dDepth -= dStepMove
                                        Else
                                            dDepth += dStepMove
                                        End If

                                        If Not SMDrillMove(mFX, dDepth, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_FNT) Then
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt

                                            ParkDrills("FRONT")
                                            bStoppedDrills(x) = True
                                            Exit For
                                        End If

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt
                                    End If
                                Next


                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                ' Before the full-size pass the tool moves to the pierce point
                                ' that a row without the second pass would use. This code is
                                ' outside the step loop, so its failures leave the row with
                                ' Continue For.
                                If bSRC Then
                                    'go back cut of pierce hole
                                    If (FEED_LEFT_TO_RIGHT And ClockwiseFront) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseFront) Then
                                        If Not SMDualMove(mFZ, dZ + dHite / 2 - tool(3).DrillDia / 2, _
                                                          mFY, dWid - tool(3).DrillDia + dYAbs) Then
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt

                                            ParkDrills("FRONT")
                                            bStoppedDrills(x) = True
                                            Continue For
                                        End If

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt
                                    Else
                                        If Not SMDualMove(mFZ, dZ + dHite / 2 - tool(3).DrillDia / 2, _
                                                          mFY, dYAbs) Then
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt

                                            ParkDrills("FRONT")
                                            bStoppedDrills(x) = True
                                            Continue For
                                        End If

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt
                                    End If
                                Else
                                    If bPiercePoint Then
                                        If Not SMDualMove(mFZ, dZ, mFY, dYAbs + (dWid - tool(3).DrillDia) / 2) Then
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt

                                            ParkDrills("FRONT")
                                            bStoppedDrills(x) = True
                                            Continue For
                                        End If

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt
                                    Else
                                        If (FEED_LEFT_TO_RIGHT And ClockwiseFront) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseFront) Then
                                            If Not SMDualMove(mFZ, dZ, mFY, dYAbs + tool(3).DrillDia / 2) Then
                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                                ParkDrills("FRONT")
                                                bStoppedDrills(x) = True
                                                Continue For
                                            End If

                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt
                                        Else
                                            If Not SMDualMove(mFZ, dZ, mFY, dWid + dYAbs - tool(3).DrillDia * 1.5) Then
                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                                ParkDrills("FRONT")
                                                bStoppedDrills(x) = True
                                                Continue For
                                            End If

                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt
                                        End If
                                    End If
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                ' The full-size outline is routed once, at the last depth reached.
                                If bSRC Then
                                    If Not RoutRectangle("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM) Then
                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt

                                        ParkDrills("FRONT")
                                        bStoppedDrills(x) = True
                                        Continue For
                                    End If

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt
                                Else
                                    If bComp Then
                                        If bPiercePoint Then
                                            If Not RoutRectangleCenter("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM, True, dDia / 2) Then
                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                                ParkDrills("FRONT")
                                                bStoppedDrills(x) = True
                                                Continue For
                                            End If

                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt
                                        Else
                                            If Not RoutRectangleNew("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM, True, dDia / 2) Then
                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                                ParkDrills("FRONT")
                                                bStoppedDrills(x) = True
                                                Continue For
                                            End If

                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt
                                        End If
                                    Else
                                        If bPiercePoint Then
                                            If Not RoutRectangleCenter("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM, False) Then
                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                                ParkDrills("FRONT")
                                                bStoppedDrills(x) = True
                                                Continue For
                                            End If

                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt
                                        Else
                                            If Not RoutRectangleNew("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM, False) Then
                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                                ParkDrills("FRONT")
                                                bStoppedDrills(x) = True
                                                Continue For
                                            End If

                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt
                                        End If
                                    End If
                                End If

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt

                            Else
                                'make hole bigger
                                For IntRunAtHeight = 1 To iNumSteps
                                    If bSRC Then
                                        If Not RoutRectangle("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM) Then
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt

                                            ParkDrills("FRONT")
                                            bStoppedDrills(x) = True
                                            Exit For
                                        End If

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt
                                    Else
                                        If bComp Then
                                            If bPiercePoint Then
                                                If Not RoutRectangleCenter("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM, True, dDia / 2) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            Else
                                                If Not RoutRectangleNew("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM, True, dDia / 2) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            End If
                                        Else
                                            If bPiercePoint Then
                                                If Not RoutRectangleCenter("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM, False) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            Else
                                                If Not RoutRectangleNew("FRONT", dWid - tool(3).DrillDia, dHite - tool(3).DrillDia, tool(3).StepFeed, tool(3).StepRPM, False) Then
                                                    If Stop_Button(0) = True Then Exit Sub
                                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                                    ParkDrills("FRONT")
                                                    bStoppedDrills(x) = True
                                                    Exit For
                                                End If

                                                If Stop_Button(0) = True Then Exit Sub
                                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                            End If
                                        End If
                                    End If

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt


                                    'if last drill dont drill anymore
                                    If iNumSteps > 1 And IntRunAtHeight < iNumSteps Then
                                        'go back to the pierce point before going further down

                                        If Not SMDualMove(mFZ, dDrillPos, mFY, PierceWid) Then
                                            ' The tool goes back to the pierce point before
                                            ' feeding deeper, so each depth step starts in the
                                            ' drilled hole.
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt

                                            ParkDrills("FRONT")
                                            bStoppedDrills(x) = True
                                            Exit For
                                        End If

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt

                                        If bHasSharedFrontDrill Then
                                            dDepth -= dStepMove
                                        Else
                                            dDepth += dStepMove
                                        End If

                                        If Not SMDrillMove(mFX, dDepth, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_FNT) Then
                                            If Stop_Button(0) = True Then Exit Sub
                                            If SystemHalt = True Then GoTo ResumeAfterHalt

                                            ParkDrills("FRONT")
                                            bStoppedDrills(x) = True
                                            Exit For
                                        End If

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt

                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt
                                    End If
                                Next
                            End If
                        End If

                    ' Circle rows route full turns with RoutCircle, always with the same -360
                    ' argument. The results of these RoutCircle calls are not tested, so only the
                    ' stop and halt polls follow them.
                    Case (dDia - tool(3).DrillDia > 0.001 And _
                            NCStr(dvFrontFabs(x)("FabCode")).ToUpper().Trim() = "CL")

                        If SecondPassRoutFRONT1 Then

                            ' Second-pass circles are routed at each step with a radius taken from
                            ' the diameter less FirstPassDeduction. Example: C-Diameter 1.0,
                            ' FirstPassDeduction 0.05 and DrillDia 0.25 give 0.95 / 2 - 0.125 =
                            ' 0.35, against the final 0.375.
                            For IntRunAtHeight = 1 To iNumSteps
                                'one cutter diameter and centerline take center
                                RoutCircle(mFZ, (dDia - FirstPassDeduction) / 2 - tool(3).DrillDia / 2, tool(3).StepFeed, -360)

                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt
                                If iNumSteps > 1 And IntRunAtHeight < iNumSteps Then
                                    If bHasSharedFrontDrill Then
                                        dDepth -= dStepMove
                                    Else
                                        dDepth += dStepMove
                                    End If
                                    If Not SMDrillMove(mFX, dDepth, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_FNT) Then
                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt

                                        ParkDrills("FRONT")
                                        bStoppedDrills(x) = True
                                        Exit For
                                    End If

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                End If
                            Next


                            ' After the reduced passes the tool returns to the circle's pierce
                            ' point at dZ and routes the full radius once at the final depth.
                            If Not SMDualMove(mFZ, dZ, mFY, dDia + dYAbs - tool(3).DrillDia, False) Then
                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo ResumeAfterHalt

                                ParkDrills("FRONT")
                                bStoppedDrills(x) = True
                                ' This row is abandoned and the loop goes on with the next row.
                                Continue For
                            End If

                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo ResumeAfterHalt

                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo ResumeAfterHalt

                            'cut circle out
                            RoutCircle(mFZ, dDia / 2 - tool(3).DrillDia / 2, tool(3).StepFeed, -360)

                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo ResumeAfterHalt
                        Else

                            ' Single-pass circles route the full radius at every step and feed one
                            ' step deeper between turns.
                            For IntRunAtHeight = 1 To iNumSteps
                                'one cutter diameter and centerline take center
                                RoutCircle(mFZ, dDia / 2 - tool(3).DrillDia / 2, tool(3).StepFeed, -360)

                                If Stop_Button(0) = True Then Exit Sub
                                If iNumSteps > 1 And IntRunAtHeight < iNumSteps Then
                                    If bHasSharedFrontDrill Then
                                        dDepth -= dStepMove
                                    Else
                                        dDepth += dStepMove
                                    End If
                                    If Not SMDrillMove(mFX, dDepth, tool(3).DrillFeed, tool(3).DrillRPM, DRILL_FNT) Then
                                        If Stop_Button(0) = True Then Exit Sub
                                        If SystemHalt = True Then GoTo ResumeAfterHalt

                                        bStoppedDrills(x) = True
                                        Exit For
                                    End If

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then GoTo ResumeAfterHalt

                                End If
                            Next
                        End If

                    Case Else
                        Stop
                End Select

            End If

' FinishFab is reached after each shape case and after RunPattern, and again from the halt checks
' during the retract below. The end time is logged on the job screen, and MarkFabTestFabComplete
' is called for the row on the FabTestNew screen.
FinishFab:
            If Not (curctlFab6FabJob Is Nothing) And CurScreen = ShowScreenTypes.Fab6FabJob AndAlso iBatchNum <> -1 Then UpdateFabLog(NCLong(dvFrontFabs(x)("FabID")), "", Now.ToString("MM/dd/yyyy HH:mm:ss"))

            If Not (curctlFabTestNew Is Nothing) And CurScreen = ShowScreenTypes.FabTestNew Then
                MarkFabTestFabComplete(dvFrontFabs(x))
            End If

            ' A stop here returns with the tool still at depth. A halt restarts the row.
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo ResumeAfterHalt

            ' DUST goes on before the retract. DUST_FAB goes on when dDustFabTime is positive or
            ' DUST_FAB is not -1.
            TurnOnOutput(DUST)
            If dDustFabTime > 0 Then TurnOnOutput(DUST_FAB)
            If DUST_FAB <> -1 Then TurnOnOutput(DUST_FAB)
            'pull drill back
            If bHasSharedFrontDrill Then
                ' On a shared front drill the retract goes back to the start position, plus the
                ' clearance plane when one is set. On the tapping path dWidAbs is the probed
                ' approach point.
                If IPlane(3) > 0 Then
                    SMMove(dWidAbs + IPlane(3), mFX)
                Else
                    SMMove(dWidAbs, mFX)
                End If
            Else
                ' Without a shared front drill, the clearance-plane retract is used when dHitAbs
                ' falls short of dWidAbs minus IPlane(3), and it is held at least 0.125 above
                ' MinDim(mFX). Otherwise mFX retracts clear of the part depth.
                dHitAbs = ToolIndex(mFX) - tool(3).DrillLen - PreDrillOffset - chuck(3).Dim2 - SMPosition(mFX)
                If dHitAbs < dWidAbs - IPlane(3) Then
                    SMMove(Math.Max(dWidAbs - IPlane(3), MinDim(mFX) + 0.125), mFX)

                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo FinishFab
                Else
                    ' The retract clears the larger of the job's PartDepth and the row offset,
                    ' clamped to MinDim(mFX) + 0.0625. Example: index 20, DrillLen 3,
                    ' PreDrillOffset 0.1, chuck 1 and PartDepth 4 with dZOffset 2.05 give 20 - 3 -
                    ' 0.1 - 1 - 4 = 11.9.
                    If (FabRun.PartDepth > dZOffset) Then
                        dRetract = ToolIndex(mFX) - tool(3).DrillLen - PreDrillOffset - chuck(3).Dim2 - FabRun.PartDepth
                        If dRetract < MinDim(mFX) Then
                            dRetract = MinDim(mFX) + 0.0625
                        End If
                        SMMove(dRetract, mFX)
                    Else
                        dRetract = ToolIndex(mFX) - tool(3).DrillLen - PreDrillOffset - chuck(3).Dim2 - dZOffset
                        If dRetract < MinDim(mFX) Then
                            dRetract = MinDim(mFX) + 0.0625
                        End If
                        SMMove(dRetract, mFX)
                    End If


                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo FinishFab
                End If
            End If

            ' A non-zero ExtraRetract moves mFX further out by that amount, added on a shared
            ' front drill and subtracted otherwise. If the result would not stay above
            ' MinDim(mFX), the shared drill goes home and the other layout goes to MinDim + 0.125.
            If bHasSharedFrontDrill Then
                If NCSingle(dvFrontFabs(x)("ExtraRetract")) <> 0 Then
                    If SMPosition(mFX) + NCSingle(dvFrontFabs(x)("ExtraRetract")) > MinDim(mFX) Then
                        SMMove(SMPosition(mFX) + NCSingle(dvFrontFabs(x)("ExtraRetract")), mFX)
                    Else
                        SMMoveAxisToHomePosition(mFX)
                    End If
                End If
            Else
                If NCSingle(dvFrontFabs(x)("ExtraRetract")) <> 0 Then
                    If SMPosition(mFX) - NCSingle(dvFrontFabs(x)("ExtraRetract")) > MinDim(mFX) Then
                        SMMove(SMPosition(mFX) - NCSingle(dvFrontFabs(x)("ExtraRetract")), mFX)
                    Else
                        SMMove(MinDim(mFX) + 0.125, mFX)
                    End If
                End If
            End If

            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo FinishFab

            'system bounce fab over drill if halted for restart
            If SystemHalt = True Then
                SystemHalt = False
                If bHasSharedFrontDrill Then
                    If dWidAbs > 1 Then
                        SMMove(dWidAbs + 1, mFX)
                    End If
                Else
                    If dWidAbs > 1 Then
                        SMMove(dWidAbs - 1, mFX)
                    End If
                End If
            End If

            ' A stop at this point switches DUST and DUST_FAB off before returning, unlike the
            ' earlier stop returns.
            If Stop_Button(0) = True Then
                TurnOffOutput(DUST)
                TurnOffOutput(DUST_FAB)
                Exit Sub
            End If

            ' When the Mfg test matches and the version is not RV.v1250, this block switches
            ' nothing. DUST is still switched off on the statement after it.
            If Mfg.ToUpper.Contains("BRIVATIA") And Not RhinoVersion = RV.v1250 Then
            Else
                'safe to turn off dust
                If DUST_FAB <> -1 Then TurnOffOutput(DUST_FAB)
                TurnOffOutput(DUST)
            End If

            TurnOffOutput(DUST)

            'added to run 1350 stoppable dust collector
            If RhinoVersion = RV.v1350 OrElse RhinoVersion = RV.v1650 Then
                ' On RV.v1350 and RV.v1650, DUST_FAB is switched off only when it is not -1 and
                ' dDustFabTime is non-zero, and swDustFab is restarted. On other versions DUST_FAB
                ' is switched off here.
                If DUST_FAB <> -1 AndAlso dDustFabTime <> 0 Then
                    TurnOffOutput(DUST_FAB)
                End If

                swDustFab.Restart()
            Else
                TurnOffOutput(DUST_FAB)
            End If
        Next

        TurnOffOutput(AIR_KNIFE_2)

        ' The pass is repeated only on these two screens. Control returns to Spin while any row is
        ' neither IsComplete nor flagged in bStoppedDrills. This method never writes IsComplete
        ' itself. bFrontRunning is cleared here and in ErrorHandler.
        If CurScreen = ShowScreenTypes.Fab6FabJob OrElse CurScreen = ShowScreenTypes.FabTestNew Then
            For i = 0 To dvFrontFabs.Count - 1
                If Not NCBool(dvFrontFabs(i)("IsComplete")) And Not bStoppedDrills(i) Then
                    GoTo Spin
                End If
            Next

            bFrontRunning = False
        End If


        ' On a shared front drill the method ends with mFX at home and mFZ at 0.125. The spindle
        ' is switched off only when bTurnOffDrillsBetweenSets is set, and otherwise this method
        ' leaves it as it is.
        If bHasSharedFrontDrill Then
            SMMoveAxisToHomePosition(mFX)
            SMMove(0.125, mFZ)
        End If
        If bTurnOffDrillsBetweenSets Then Drill_OFF(3)
        Exit Sub
' Any runtime error in the method lands here. The message is shown, AIR_KNIFE_2 is switched off,
' bFrontRunning is cleared, the spindle goes off as at the normal end when drills are turned off
' between sets, and the method returns, leaving the axes as they were.
ErrorHandler:

        SafelyDisplayYasError(Err.Description)
        bFrontRunning = False
        TurnOffOutput(AIR_KNIFE_2)
        If bTurnOffDrillsBetweenSets Then Drill_OFF(3)
        Exit Sub
        Resume
        Resume Next
    End Sub

End Class
