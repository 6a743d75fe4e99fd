' Drives one paired fabrication on a machine with a top and a bottom spindle, taking a top row and
' a bottom row that describe holes, slots, rectangles or circles. The routine reads both rows and
' the shared tool, chuck and offset tables, then computes Z depths and XY start points for each
' spindle. It moves the axes, optionally probes the part surface, and drills both spindles
' together. It then routs the shape chosen from the top row's dimensions, retracts, and switches
' dust and oil outputs. After every motion it checks the module-wide Stop_Button(0) and SystemHalt
' flags: a stop exits at once, and a halt jumps back to the Retry or Retry2 label to park and
' resume.
Partial Module modFabFunctions

#Region "MISC Fabs "
    'fab functions:
    Public Sub RunTopAndBottomFabs(ByVal drvTopFab As DataRowView, ByVal drvBottomFab As DataRowView)
        ' Any runtime error in the routine jumps to ErrorHandler, which shows the message and
        ' leaves; the running flags set below are then not cleared.
        On Error GoTo ErrorHandler
        ' bTopRunning stays True until the normal end of the routine; each early Exit Sub leaves
        ' it set.
        bTopRunning = True
        TopFabStatus = "TOP FAB STARTED"
        Dim tPX1, tPY1 As Single
        Dim tPX2, tPY2 As Single
        Dim sZDepth As String
        Dim dXPosition, dZPosition, dYShift As Single
        Dim dBottomXPosition, dBottomZPosition, dBottomYShift As Single
        Dim topZDrillPosition1, bottomZDrillPosition1 As Single
        Dim tpUseRaC As Boolean
        Dim mYZmove As Single
        Dim dPkt, dPocketDepth As String
        Dim iBottomSteps As Integer
        Dim bUseRackAndPinion As Boolean
        Dim iSteps As Integer
        Dim bTopParalCLear, bBottomParalCLear As Boolean
        Dim ibTopParalCLear As Boolean
        Dim ibBottomParalCLear As Boolean
        Dim BottomDrillDepth As Single
        Dim topDrillStep As Single
        Dim bottomDrillStep As Single
        Dim drillPos As Single, tapPosT As Single
        Dim drillPos2 As Single, tapPosB As Single
        ' The two dictionaries map a commanded Z start to the probed surface Z, so that with
        ' bTapOncePerFaceHeight a face height is probed once. They are created before the Retry
        ' label, so their entries survive a GoTo Retry within this call.
        Dim dictTopTapZLoc As New Dictionary(Of Single, Single)
        tapPosB = 0
        Dim dictBottomTapZLoc As New Dictionary(Of Single, Single)
        bTopParalCLear = False

        Dim DrillDepth As String
        Dim id As Integer
        Dim r As Integer = 1
        ' Loads fab data for tool(1) and then reads the top row's flags. The values set here
        ' (ClockwiseTop, SkipTopTap1, SecondPassRoutTOP1) are module-level and are read again in
        ' the positioning and routing steps below.
        PID_TPS.GetFabData(tool(1).DrillName, 1, "")
        tpUseRaC = NullCheckBool(drvTopFab("SRaC"))
        ClockwiseTop = NullCheckBool(drvTopFab("Clockwise"))
        ' The Tap column is inverted: a row with Tap False sets SkipTopTap1, so the top Z start is
        ' computed rather than probed.
        SkipTopTap1 = Not (NullCheckBool(drvTopFab("Tap")))
        SecondPassRoutTOP1 = NullCheckBool(drvTopFab("2ndPass"))
        dPkt = NullCheckStr(drvTopFab("Pocket"))
        ' CType throws on a null Steps value, which sends control to ErrorHandler before any
        ' motion.
        iSteps = CType((drvTopFab("Steps")), Integer)

        ' A Pocket value other than empty or "N/A" forces tpUseRaC on, whatever the SRaC column
        ' says; the pocket branch of the rout step also tests dPkt directly.
        If (dPkt <> "") And (dPkt <> "N/A") Then tpUseRaC = True
        bBottomParalCLear = False

        r = 2
        ' Same reading as for the top row, this time for tool(2) and the bottom row; the bottom
        ' flag is held in bUseRackAndPinion.
        PID_TPS.GetFabData(tool(2).DrillName, 2, "")
        bUseRackAndPinion = NullCheckBool(drvBottomFab("SRaC"))
        ClockwiseBottom = NullCheckBool(drvBottomFab("Clockwise"))
        SkipBottomTap1 = Not (NullCheckBool(drvBottomFab("Tap")))
        SecondPassRoutBOTTOM1 = NullCheckBool(drvBottomFab("2ndPass"))
        dPocketDepth = NullCheckStr(drvBottomFab("Pocket"))
        iBottomSteps = CType((drvBottomFab("Steps")), Integer)
        If (dPocketDepth <> "") And (dPocketDepth <> "N/A") Then bUseRackAndPinion = True
        ibTopParalCLear = False
        ' When the fab job screen is current, both rows get a start timestamp in the fab log; the
        ' matching end timestamps are written after Retry2.
        If CurctlFab6FabJob IsNot Nothing And CurScreen = ShowScreenTypes.Fab6FabJob Then
            If CurScreen = ShowScreenTypes.Fab6FabJob Then
                UpdateFabLog(NullCheckLong(drvTopFab("FabID")), Now.ToString("MM/dd/yyyy HH:mm:ss"), "")
                UpdateFabLog(NullCheckLong(drvBottomFab("FabID")), Now.ToString("MM/dd/yyyy HH:mm:ss"), "")
            End If
        End If
        ' With the pusher in place and the plunger in use, the clamps close and the probe distance
        ' is measured once; bPlunged stops a second measurement later in this call.
        If bPusherInPosition And bUsePlunger = True And bPlunged = False Then
            Yas1.FabClampsOn()
            PlungerAdjustment = Yas1.GetProbDistance()
            bPlunged = True
        End If
        ' A zero Height is written back into the row as the drill diameter, so the shape tests
        ' below treat that dimension as a plain drill width.
        If drvTopFab("Height") = 0 Then drvTopFab("Height") = tool(1).DrillDia
        ' Start X is the row offset plus the axis tool index plus the plunger offset; if the
        ' plunger has not yet been measured, the offset is added again after clamping further
        ' down.
        dXPosition = Val(drvTopFab("XPosition")) + ToolIndex(mTX) + PlungerAdjustment

        ' When mTY is -1, dYShift keeps its default of 0 and every Y target is measured from zero.
        If mTY <> -1 Then dYShift = Val(drvTopFab("YShift")) + ToolIndex(mTY)

        dZPosition = Val(drvTopFab("ZPosition"))
        DrillDepth = Val(drvTopFab("DrillDepth"))
        ' For a countersink with a known angle the depth is converted from the countersink
        ' diameter in the row. Example: StepLen 0.1, row depth 0.5, DrillDia 0.25 and CSAngle 90
        ' give 0.1 + (0.5 - 0.25) / 2 / tan(45°) = 0.225.
        If drvTopFab("Type") = "CTSK" And tool(1).CSAngle > 0 Then
            DrillDepth = tool(1).StepLen + (DrillDepth - tool(1).DrillDia) / 2 / Math.Tan(tool(1).CSAngle / 2 * (3.14159 / 180))
        Else 'Drill Depth Calculations
            DrillDepth = Val(drvTopFab("DrillDepth"))
        End If
        ' A zero step count becomes 1, which keeps the division below away from zero and makes the
        ' whole depth a single plunge.
        If iSteps = 0 Then
            iSteps = 1
        End If
        ' Depth per peck: a depth of 0.75 with 3 steps gives a topDrillStep of 0.25.
        topDrillStep = DrillDepth / iSteps
        'bottom parts setup
        If drvBottomFab("Height") = 0 Then drvBottomFab("Height") = tool(2).DrillDia
        dBottomXPosition = Val(drvBottomFab("XPosition")) + ToolIndex(mBX) + PlungerAdjustment
        If mBY <> -1 Then dBottomYShift = Val(drvBottomFab("YShift")) + ToolIndex(mBY)
        dBottomZPosition = Val(drvBottomFab("ZPosition"))
        sZDepth = Val(drvBottomFab("DrillDepth"))
        If drvBottomFab("Type") = "CTSK" And tool(2).CSAngle > 0 Then
            sZDepth = tool(2).StepLen + (sZDepth - tool(2).DrillDia) / 2 / Math.Tan(tool(2).CSAngle / 2 * (3.14159 / 180))
        Else
            sZDepth = Val(drvBottomFab("DrillDepth"))
        End If
        If iBottomSteps = 0 Then
            iBottomSteps = 1
        End If
        bottomDrillStep = sZDepth / iBottomSteps
' Every GoTo Retry lands here. While SystemHalt is set, the top drills are parked and the bottom Z
' is raised before anything else runs.
Retry:  'if fab was stopped because of a probe stop
        ' After SystemHalt is cleared, the jump back to Retry skips this block and re-runs the
        ' whole positioning and drilling sequence from the top.
        If SystemHalt = True Then

            ' Each status is set to the halt text and then straight to the resumed text, so only
            ' the resumed text is left in TopFabStatus and BottomFabStatus.
            Yas1.ParkDrills("TOP")

            TopFabStatus = "SYSTEM HALT"
            TopFabStatus = "TOP FAB RESUMED"


            BottomFabStatus = "SYSTEM HALT"
            BottomFabStatus = "BOTTOM FAB RESUMED"


            'go completely up
            Yas1.SMMove(ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2, mBZ)
            'if we want to stop after a probe stop (for operator cleaning, exit)
            If Stop_Button(0) = True Then Exit Sub

            'if the program should resume then continue
            If SystemHalt = True Then
                SystemHalt = False
                GoTo Retry
            Else
                SystemHalt = False
            End If
        End If

        'move to 1 inch above part plus safe height
        If IPlane(1) > 0 Then
            ' mYZmove is the current top Z measured from the axis reference (tool index less drill
            ' length, pre-drill offset and chuck size). The top Z is lifted only when that value
            ' is below the clearance-plane target.
            mYZmove = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - Yas1.SMPosition(mTZ) - chuck(1).Dim2
            If mYZmove < topZDrillPosition1 - IPlane(1) Then
                Yas1.SMMove(topZDrillPosition1 - IPlane(1), mTZ)
            End If

            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo Retry
        End If


        ' Select Case True takes the first case whose test holds, with 0.001 as the tolerance for
        ' comparing a dimension to the drill diameter. These cases set only the top XY start
        ' (tPX1, tPY1) and decide which clearance style the routing step uses.
        Select Case True
            ' A single hole, where both dimensions equal the drill. C-Diameter is compared without
            ' Abs, so any value not more than the drill diameter, including 0, passes.
            Case (Math.Abs(drvTopFab("Height") - tool(1).DrillDia) < 0.001 And Math.Abs(drvTopFab("Width") - tool(1).DrillDia) < 0.001 And drvTopFab("C-Diameter") - tool(1).DrillDia < 0.001)
                tPX1 = dXPosition            'Xposition
                tPY1 = dYShift               'Yposition

            ' A slot along Y. The start is at the far Y end: Width 1.0 with a 0.25 drill puts tPY1
            ' at dYShift + 0.75.
            Case (Math.Abs(drvTopFab("Height") - tool(1).DrillDia) < 0.001 And drvTopFab("Width") - tool(1).DrillDia > 0.001 And drvTopFab("C-Diameter") - tool(1).DrillDia < 0.001)
                tPX1 = dXPosition            'Xposition
                tPY1 = drvTopFab("Width") + dYShift - tool(1).DrillDia 'Yposition

            ' A slot along X. The start is at the far X end: Height 1.0 with a 0.25 drill gives
            ' tPX1 = dXPosition + 0.5 - 0.125 = dXPosition + 0.375.
            Case (drvTopFab("Height") - tool(1).DrillDia > 0.001 And Math.Abs(drvTopFab("Width") - tool(1).DrillDia) < 0.001 And drvTopFab("C-Diameter") - tool(1).DrillDia < 0.001)
                tPX1 = dXPosition + (drvTopFab("Height") / 2) - (tool(1).DrillDia / 2)            'Xposition
                tPY1 = dYShift               'Yposition

            ' Rectangle case, where both dimensions differ from the drill in either direction. It
            ' is tested before the circle case, so a row whose width and height both differ from
            ' the drill ends here even with FabCode "CL".
            Case (Math.Abs(drvTopFab("Height") - tool(1).DrillDia) > 0.001 And Math.Abs(drvTopFab("Width") - tool(1).DrillDia) > 0.001)
                If tpUseRaC = True Then
                    bTopParalCLear = False
                    ' The condition holds when the feed direction and the rotation agree
                    ' (left-to-right with clockwise, or neither). It picks the far Y corner;
                    ' otherwise the start is at dYShift.
                    If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
                        If SecondPassRoutTOP1 Then
                            ' On a second pass the start is pulled inward by twice
                            ' FirstPassDeduction on X and on Y, matching the smaller first-pass
                            ' rectangle routed below.
                            tPX1 = (dXPosition + (drvTopFab("Height") / 2) - (tool(1).DrillDia / 2)) - (FirstPassDeduction * 2)            'Xposiition
                            tPY1 = (drvTopFab("Width") - tool(1).DrillDia - (FirstPassDeduction * 2)) + dYShift               'Yposiition
                        Else
                            tPX1 = (dXPosition + (drvTopFab("Height") / 2) - (tool(1).DrillDia / 2))            'Xposiition
                            tPY1 = (drvTopFab("Width") - tool(1).DrillDia) + dYShift               'Yposiition
                        End If
                    Else
                        If SecondPassRoutTOP1 Then
                            tPX1 = (dXPosition + (drvTopFab("Height") / 2) - (tool(1).DrillDia / 2)) - (FirstPassDeduction * 2)            'Xposiition
                            tPY1 = dYShift + (FirstPassDeduction * 2)               'Yposiition
                        Else
                            tPX1 = (dXPosition + (drvTopFab("Height") / 2) - (tool(1).DrillDia / 2))            'Xposiition
                            tPY1 = dYShift               'Yposiition
                        End If
                    End If

                Else

                    ' A C-Diameter other than the drill sets bTopParalCLear, which makes the rout
                    ' calls pass the corner radius C-Diameter / 2.
                    If Math.Abs(drvTopFab("C-Diameter") - tool(1).DrillDia) > 0.001 Then

                        bTopParalCLear = True

                    End If


                    ' A width narrower than two drill diameters sets ibTopParalCLear, so the start
                    ' and the rout are centred in Y.
                    If drvTopFab("Width") < tool(1).DrillDia * 2 Then
                        ibTopParalCLear = True
                    End If

                    tPX1 = dXPosition
                    If ibTopParalCLear = True Then
                        ' Centred start: Width 0.4 with a 0.25 drill gives tPY1 = dYShift + 0.075.
                        tPY1 = dYShift + (Val(drvTopFab("Width")) - tool(1).DrillDia) / 2
                    Else
                        If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then

                            If SecondPassRoutTOP1 Then
                                ' The start is half a drill in from the far side: Width 2.0 with a
                                ' 0.25 drill gives dYShift + 1.625, less 2 × FirstPassDeduction on
                                ' a second pass.
                                tPY1 = drvTopFab("Width") + dYShift - (tool(1).DrillDia * 1.5) - (FirstPassDeduction * 2)
                            Else
                                tPY1 = drvTopFab("Width") + dYShift - (tool(1).DrillDia * 1.5)

                            End If

                        Else
                            If SecondPassRoutTOP1 Then
                                tPY1 = dYShift + (FirstPassDeduction * 2) + (tool(1).DrillDia / 2)             'Yposiition
                            Else
                                tPY1 = dYShift + (tool(1).DrillDia / 2)
                            End If


                        End If

                    End If

                End If

            ' Circle case. The start is at the far edge in Y: C-Diameter 1.0 with a 0.25 drill
            ' gives tPY1 = dYShift + 0.75.
            Case (drvTopFab("C-Diameter") - tool(1).DrillDia > 0.001 And drvTopFab("FabCode") = "CL")
                'Xposiition
                tPX1 = dXPosition
                'Yposiition
                tPY1 = drvTopFab("C-Diameter") + dYShift - tool(1).DrillDia

            Case Else
                Debugger.Break()
                ' The fallback moves the top Y and X straight to the row offsets and leaves tPX1
                ' and tPY1 at 0.
                Yas1.SMDualMove(mTY, dYShift, mTX, dXPosition)
        End Select
        'bottom parts locations
        Select Case True
            Case (Math.Abs(drvBottomFab("Height") - tool(2).DrillDia) < 0.001 And Math.Abs(drvBottomFab("Width") - tool(2).DrillDia) < 0.001 And drvBottomFab("C-Diameter") - tool(2).DrillDia < 0.001)
                tPX2 = dBottomXPosition           'Xposiition
                tPY2 = dBottomYShift              'Yposiition
            Case (Math.Abs(drvBottomFab("Height") - tool(2).DrillDia) < 0.001 And drvBottomFab("Width") - tool(2).DrillDia > 0.001 And drvBottomFab("C-Diameter") - tool(2).DrillDia < 0.001)
                tPX2 = dBottomXPosition           'Xposiition
                tPY2 = drvBottomFab("Width") + dBottomYShift - tool(2).DrillDia               'Yposiition
            Case (drvBottomFab("Height") - tool(2).DrillDia > 0.001 And Math.Abs(drvBottomFab("Width") - tool(2).DrillDia) < 0.001 And drvBottomFab("C-Diameter") - tool(2).DrillDia < 0.001)
                tPX2 = dBottomXPosition + (drvBottomFab("Height") / 2) - (tool(2).DrillDia / 2)    'Xposiition
                tPY2 = dBottomYShift              'Yposiition
            ' Unlike the top rectangle test, this one needs both dimensions larger than the drill,
            ' not just different from it.
            Case (drvBottomFab("Height") - tool(2).DrillDia > 0.001 And drvBottomFab("Width") - tool(2).DrillDia > 0.001)
                If bUseRackAndPinion = True Then
                    bBottomParalCLear = False
                    If (FEED_LEFT_TO_RIGHT And ClockwiseBottom) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseBottom) Then
                        If SecondPassRoutBOTTOM1 Then
                            tPX2 = (dBottomXPosition + (drvBottomFab("Height") / 2) - (tool(2).DrillDia / 2)) - (Val(FirstPassDeduction) * 2)            'Xposiition
                            tPY2 = (drvBottomFab("Width") - tool(2).DrillDia - (Val(FirstPassDeduction) * 2)) + dBottomYShift               'Yposition

                        Else
                            tPX2 = (dBottomXPosition + (drvBottomFab("Height") / 2) - (tool(2).DrillDia / 2))            'Xposiition
                            tPY2 = (drvBottomFab("Width") - tool(2).DrillDia) + dBottomYShift               'Yposition

                        End If
                    Else
                        If SecondPassRoutBOTTOM1 Then
                            tPX2 = (dBottomXPosition + (drvBottomFab("Height") / 2) - (tool(2).DrillDia / 2)) - (Val(FirstPassDeduction) * 2)            'Xposiition
                            tPY2 = dBottomYShift + (Val(FirstPassDeduction) * 2)               'Yposition
                        Else
                            tPX2 = (dBottomXPosition + (drvBottomFab("Height") / 2) - (tool(2).DrillDia / 2))            'Xposiition
                            tPY2 = dBottomYShift               'Yposition
                        End If
                    End If
                Else

                    If Math.Abs(drvBottomFab("C-Diameter") - tool(2).DrillDia) > 0.001 Then

                        bBottomParalCLear = True

                    End If

                    If drvBottomFab("Width") < tool(2).DrillDia * 2 Then ibBottomParalCLear = True
                    tPX2 = dBottomXPosition   'Xposiition
                    If ibBottomParalCLear = True Then
                        tPY2 = dBottomYShift + (Val(drvBottomFab("Width")) - tool(2).DrillDia) / 2               'Yposition
                    Else

                        ' In the non-RaC branch the bottom mirrors the top: when direction and
                        ' rotation agree, the start is near dBottomYShift rather than at the far
                        ' side.
                        If (FEED_LEFT_TO_RIGHT And ClockwiseBottom) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseBottom) Then

                            If SecondPassRoutBOTTOM1 Then
                                tPY2 = dBottomYShift + (FirstPassDeduction * 2) + (tool(2).DrillDia / 2)
                            Else
                                tPY2 = dBottomYShift + (tool(2).DrillDia / 2)

                            End If

                        Else
                            'Yposition
                            If SecondPassRoutBOTTOM1 Then
                                tPY2 = drvBottomFab("Width") + dBottomYShift - (tool(2).DrillDia * 1.5) - (FirstPassDeduction * 2)
                            Else
                                tPY2 = drvBottomFab("Width") + dBottomYShift - (tool(2).DrillDia * 1.5)
                            End If

                        End If

                    End If
                End If


            Case (drvBottomFab("C-Diameter") > tool(2).DrillDia And drvBottomFab("FabCode") = "CL")
                tPX2 = dBottomXPosition           'Xposiition
                tPY2 = drvBottomFab("C-Diameter") + dBottomYShift - tool(2).DrillDia

            Case Else
                Debugger.Break()
                Yas1.SMDualMove(mBY, dBottomYShift, mBX, dBottomXPosition)
        End Select

        ' X for both spindles moves first, then Y, each as one dual move; a stop or halt is
        ' checked between the two.
        Yas1.SMDualMove(mTX, tPX1, mBX, tPX2)
        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then GoTo Retry
        Yas1.SMDualMove(mTY, tPY1, mBY, tPY2)
        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then GoTo Retry

        ' The clamps close after the XY moves. On a door-cabinet machine there is a 0.75 wait
        ' through CALTENIX.Wait before the probe read.
        Yas1.CheckPusherPosition()
        Yas1.FabClampsOn()
        If bHasDoorMachineCabinet = True Then CALTENIX.Wait(0.75)
        ' If the plunger was not measured before positioning, it is measured now, and the offset
        ' is added to every X value already computed so that later moves use it.
        If bPlunged = False Then
            PlungerAdjustment = Yas1.GetProbDistance()
            bPlunged = True
            dXPosition += PlungerAdjustment
            dBottomXPosition += PlungerAdjustment
            tPX1 += PlungerAdjustment
            tPX2 += PlungerAdjustment
        End If
        'test for spindles not getting up to speed here.
        If TestSettings.bTestRun = False Then
            If Yas1.CheckDrillVelocity(1, tool(1).DrillRPM) = False Then
                CALTENIX.OPTMSG("TOP SPINDLE UNABLE TO GET TO SPEED.", False)
                Stop_Button(0) = True
                Exit Sub
            End If
            If Yas1.CheckDrillVelocity(2, tool(2).DrillRPM) = False Then
                CALTENIX.OPTMSG("BOTTOM SPINDLE UNABLE TO GET TO SPEED.", False)
                Stop_Button(0) = True
                Exit Sub
            End If
        End If

        If Not SkipTopTap1 Then
            ' Z start = axis tool index - drill length - pre-drill offset - row Z position - chuck
            ' Dim2. A larger row Z therefore gives a smaller Z value, that is, a start nearer the
            ' retracted end.
            topZDrillPosition1 = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - dZPosition - chuck(1).Dim2
            Yas1.SMMove(topZDrillPosition1, mTZ)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then
                SystemHalt = False
                GoTo Retry
            End If
            ' A cached surface for this exact Z start is reused only when bTapOncePerFaceHeight is
            ' on; otherwise the surface is probed each time.
            If bTapOncePerFaceHeight AndAlso dictTopTapZLoc.ContainsKey(topZDrillPosition1) Then
                tapPosT = dictTopTapZLoc(topZDrillPosition1)
            Else
                ' The spindle is switched off and its velocity checked against 0 before probing;
                ' the value left in tapPosT by SMFindPartNew is taken as the surface.
                Yas1.Drill_OFF(1)
                Yas1.CheckDrillVelocity(1, 0)
                Yas1.SMFindPartNew(mTZ, 0.5, tapPosT)
                If bTapOncePerFaceHeight AndAlso Not dictTopTapZLoc.ContainsKey(topZDrillPosition1) Then dictTopTapZLoc.Add(topZDrillPosition1, tapPosT)

            End If
            ' The drill stops PreDrillOffset short of the probed surface, and the actual Z reached
            ' is read back as the new start position.
            Yas1.SMMove(tapPosT - PreDrillOffset, mTZ)

            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then
                SystemHalt = False
                GoTo Retry
            End If
            topZDrillPosition1 = Yas1.SMPosition(mTZ)
            ' The spindle is restarted only outside a test run, since the probe sequence switched
            ' it off.
            If TestSettings.bTestRun = False Then Yas1.Drill_ON(1, tool(1).DrillRPM, True)
            ' Z grows deeper. The target is the probed surface plus the drill depth, e.g. surface
            ' 10.0 and depth 0.75 give 10.75. With several steps the first target is one step deep.
            If iSteps > 1 Then
                drillPos = tapPosT + topDrillStep
            Else
                drillPos = tapPosT + DrillDepth
            End If
        Else
            ' Without probing, the nominal start plus PreDrillOffset stands in for the surface.
            ' Example: start 5.0, PreDrillOffset 0.1 and a step of 0.25 give drillPos 5.35.
            topZDrillPosition1 = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - dZPosition - chuck(1).Dim2
            If iSteps > 1 Then
                drillPos = topZDrillPosition1 + topDrillStep + PreDrillOffset
            Else
                drillPos = topZDrillPosition1 + DrillDepth + PreDrillOffset
            End If
        End If

        If Not SkipBottomTap1 Then
            ' The bottom start adds dBottomZPosition, where the top start subtracts dZPosition.
            bottomZDrillPosition1 = ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2 + dBottomZPosition
            Yas1.SMMove(bottomZDrillPosition1, mBZ)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then
                SystemHalt = False
                GoTo Retry
            End If
            If bTapOncePerFaceHeight AndAlso dictBottomTapZLoc.ContainsKey(bottomZDrillPosition1) Then
                tapPosB = dictBottomTapZLoc(bottomZDrillPosition1)
            Else
                Yas1.Drill_OFF(2)
                Yas1.CheckDrillVelocity(2, 0)
                ' The bottom probe follows the same pattern as the top, with spindle 2, mBZ and
                ' its own cache dictionary.
                Yas1.SMFindPartNew(mBZ, 0.5, tapPosB)
                If bTapOncePerFaceHeight AndAlso Not dictBottomTapZLoc.ContainsKey(bottomZDrillPosition1) Then dictBottomTapZLoc.Add(bottomZDrillPosition1, tapPosB)

            End If
            Yas1.SMMove(tapPosB - PreDrillOffset, mBZ)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then
                SystemHalt = False
                GoTo Retry
            End If
            bottomZDrillPosition1 = Yas1.SMPosition(mBZ)
            If TestSettings.bTestRun = False Then Yas1.Drill_ON(2, tool(2).DrillRPM, True)
            If iBottomSteps > 1 Then
                drillPos2 = tapPosB + bottomDrillStep
            Else
                drillPos2 = tapPosB + sZDepth
            End If

        Else
            ' Bottom counterpart of the unprobed top start, built from the nominal bottom start
            ' and sZDepth or bottomDrillStep.
            bottomZDrillPosition1 = ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2 + dBottomZPosition
            If iBottomSteps > 1 Then
                drillPos2 = bottomZDrillPosition1 + bottomDrillStep + PreDrillOffset
            Else
                drillPos2 = bottomZDrillPosition1 + sZDepth + PreDrillOffset
            End If
        End If


        'new position check order based on difference between positions (don't allow tool to hit tool)
        If Math.Abs(Yas1.SMPosition(mTY) - tPY1) > 0.003 Or Math.Abs(Yas1.SMPosition(mTX) - tPX1) > 0.003 Then
            Yas1.SMDualMove(mTX, tPX1, mTY, tPY1)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo Retry
        End If

        If Math.Abs(Yas1.SMPosition(mBY) - tPY2) > 0.003 Or Math.Abs(Yas1.SMPosition(mBX) - tPX2) > 0.003 Then
            Yas1.SMDualMove(mBX, tPX2, mBY, tPY2)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo Retry
        End If


        ' Both Z axes go to their start positions together before the first plunge.
        Yas1.SMDualMove(mTZ, topZDrillPosition1, mBZ, bottomZDrillPosition1)
        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then GoTo Retry
        'If drill isn't completes short don't do step with ticker
        If drvTopFab("Type") = "STEP" And DrillDepth > tool(1).StepLen Then
            Yas1.DualDrillMove(mTZ, topZDrillPosition1 + PreDrillOffset + tool(1).StepLen, tool(1).DrillFeed, tool(1).DrillRPM, DrillDepth, mBZ, bottomZDrillPosition1 + PreDrillOffset + tool(2).StepLen, tool(2).DrillFeed, tool(2).DrillRPM, sZDepth)
            '1 = top drill; 2 = bottom drill
            Yas1.DualDrillMove(mTZ, drillPos, tool(1).DrillFeed, tool(1).StepRPM, DrillDepth, mBZ, drillPos2, tool(2).DrillFeed, tool(2).StepRPM, sZDepth)
        Else
            ' drillPos and drillPos2 are one step deep when steps are set, or the full depth when
            ' not; later steps add to these same variables.
            Yas1.DualDrillMove(mTZ, drillPos, tool(1).DrillFeed, tool(1).DrillRPM, DrillDepth, mBZ, drillPos2, tool(2).DrillFeed, tool(2).DrillRPM, sZDepth)
        End If
        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then GoTo Retry

        'ROUT the part to width height and c-diameter
        Select Case True
            ' Routing is chosen from the top row's dimensions only. A plain hole needs no routing.
            Case (Math.Abs(drvTopFab("Height") - tool(1).DrillDia) < 0.001 And Math.Abs(drvTopFab("Width") - tool(1).DrillDia) < 0.001 And Math.Abs(drvTopFab("C-Diameter")) - tool(1).DrillDia < 0.001)

            Case (Math.Abs(drvTopFab("Height") - tool(1).DrillDia) < 0.001 And drvTopFab("Width") - tool(1).DrillDia > 0.001 And Math.Abs(drvTopFab("C-Diameter")) - tool(1).DrillDia < 0.001)
                ' The first call cuts the Y slot back toward dYShift at step feed and RPM, with
                ' both spindles moving together.
                Yas1.RoutSlot(mTY, dYShift, tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP, mBY, dBottomYShift, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM)
                If Stop_Button(0) = True Then Exit Sub
                ' Passes alternate direction. Odd cycles rout back to the start line. Between
                ' cycles each spindle with steps left steps down by its own step and cuts back to the
                ' far end, so each depth level is crossed once.
                For cycleSlot = 1 To Math.Max(iSteps, iBottomSteps)
                    If cycleSlot Mod 2 > 0 Then
                        Yas1.RoutSlot(mTY, dYShift, tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP, mBY, dBottomYShift, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM)
                        If Stop_Button(0) = True Then Exit Sub
                        Yas1.RoutSlot(mTX, dXPosition, tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP, mBX, dBottomXPosition, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM)
                        If Stop_Button(0) = True Then Exit Sub
                    End If
                    ' A spindle keeps stepping while its own count is not used up. With iSteps 3
                    ' and iBottomSteps 2, cycle 1 steps both, cycle 2 steps only the top, and
                    ' cycle 3 steps neither.
                    If (iSteps > 1 And cycleSlot < iSteps) Or (iBottomSteps > 1 And cycleSlot < iBottomSteps) Then
                        If cycleSlot < iSteps Then drillPos = drillPos + topDrillStep
                        If cycleSlot < iBottomSteps Then drillPos2 = drillPos2 + bottomDrillStep
                        Yas1.DualDrillMove(mTZ, drillPos, tool(1).DrillFeed, tool(1).DrillRPM, DrillDepth, mBZ, drillPos2, tool(2).DrillFeed, tool(2).DrillRPM, sZDepth)
                        If Stop_Button(0) = True Then Exit Sub
                        ' After each step down, both spindles cut back out along Y to the far slot
                        ' end, Width + YShift - DrillDia.
                        Yas1.DualDrillMove(mTY, drvTopFab("Width") + dYShift - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, DrillDepth, mBY, drvBottomFab("Width") + dBottomYShift - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, sZDepth)
                        If Stop_Button(0) = True Then Exit Sub
                    End If
                Next
            Case (drvTopFab("Height") - tool(1).DrillDia > 0.001 And Math.Abs(drvTopFab("Width") - tool(1).DrillDia) < 0.001)
                ' X slot: the cut runs toward the near end, centre - Height / 2 + DrillDia / 2,
                ' and returns to the far end after each step.
                Yas1.RoutSlot(mTX, dXPosition - drvTopFab("Height") / 2 + tool(1).DrillDia / 2, tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP, mBX, dBottomXPosition - drvBottomFab("Height") / 2 + tool(2).DrillDia / 2, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM)
                If Stop_Button(0) = True Then Exit Sub

                For islot = 1 To Math.Max(iSteps, iBottomSteps)
                    If islot Mod 2 > 0 Then
                        Yas1.RoutSlot(mTX, dXPosition - drvTopFab("Height") / 2 + tool(1).DrillDia / 2, tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP, mBX, dBottomXPosition - drvBottomFab("Height") / 2 + tool(2).DrillDia / 2, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM)
                        If Stop_Button(0) = True Then Exit Sub
                    End If
                    If (iSteps > 1 And islot < iSteps) Or (iBottomSteps > 1 And islot < iBottomSteps) Then
                        If islot < iSteps Then drillPos = drillPos + topDrillStep
                        If islot < iBottomSteps Then drillPos2 = drillPos2 + bottomDrillStep
                        Yas1.DualDrillMove(mTZ, drillPos, tool(1).DrillFeed, tool(1).DrillRPM, DrillDepth, mBZ, drillPos2, tool(2).DrillFeed, tool(2).DrillRPM, sZDepth)
                        If Stop_Button(0) = True Then Exit Sub
                        Yas1.DualDrillMove(mTX, dXPosition + drvTopFab("Height") / 2 - tool(1).DrillDia / 2, tool(1).StepFeed, tool(1).StepRPM, DrillDepth, mBX, dBottomXPosition + drvBottomFab("Height") / 2 - tool(2).DrillDia / 2, tool(2).StepFeed, tool(2).StepRPM, sZDepth)
                        If Stop_Button(0) = True Then Exit Sub
                    End If


                Next
            ' Rectangle routing calls in this case pass "TOP" only. Each step routs the full
            ' outline, returns to the start corner, and drills one step deeper.
            Case (drvTopFab("Height") - tool(1).DrillDia > 0.001 And drvTopFab("Width") - tool(1).DrillDia > 0.001)
                If dPkt <> "" And dPkt <> "N/A" Then
                    If tpUseRaC = True Then
                        For icycleslot = 1 To iSteps
                            ' Pocket branch: the pocket spec dPkt goes to RoutRectanglePocket with
                            ' the rectangle reduced by one drill diameter on each axis.
                            Yas1.RoutRectanglePocket("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, dPkt, tool(1).StepFeed, tool(1).StepRPM)
                            If Stop_Button(0) = True Then
                                Exit Sub
                            End If
                            If SystemHalt = True Then
                                GoTo Retry
                            End If
                            ' The return to tPX1, tPY1 before stepping down puts the drill back at
                            ' the corner where the outline started.
                            If iSteps > 1 And icycleslot < iSteps Then
                                Yas1.SMDualMove(mTX, tPX1, mTY, tPY1)

                                drillPos = drillPos + topDrillStep
                                Yas1.SMDrillMove(mTZ, drillPos, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP)
                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo Retry
                            End If
                        Next
                    End If
                    If Stop_Button(0) = True Then
                        Exit Sub
                    End If
                    If SystemHalt = True Then
                        GoTo Retry
                    End If
                Else
                    ' Second-pass mode routs every step at the size reduced by 2 ×
                    ' FirstPassDeduction, then returns to the full-size start and makes one final
                    ' outline at full depth.
                    If SecondPassRoutTOP1 Then
                        For icycleslot = 1 To iSteps
                            ' Routine choice: RoutRectangleCenter when the width is narrow,
                            ' RoutRectangleNew otherwise; with bTopParalCLear set, the corner
                            ' radius C-Diameter / 2 is passed as well.
                            If bTopParalCLear = True Then
                                If ibTopParalCLear = True Then
                                    Yas1.RoutRectangleCenter("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, Val(drvTopFab("Height")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, tool(1).StepFeed, tool(1).StepRPM, True, drvTopFab("C-Diameter") / 2)
                                Else
                                    Yas1.RoutRectangleNew("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, Val(drvTopFab("Height")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, tool(1).StepFeed, tool(1).StepRPM, True, drvTopFab("C-Diameter") / 2)
                                End If
                            Else
                                If tpUseRaC = True Then
                                    Yas1.RoutRectangle("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, Val(drvTopFab("Height")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, tool(1).StepFeed, tool(1).StepRPM, False)
                                Else
                                    If ibTopParalCLear = True Then
                                        Yas1.RoutRectangleCenter("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, Val(drvTopFab("Height")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, tool(1).StepFeed, tool(1).StepRPM, False)
                                    Else
                                        Yas1.RoutRectangleNew("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, Val(drvTopFab("Height")) - tool(1).DrillDia - Val(FirstPassDeduction) * 2, tool(1).StepFeed, tool(1).StepRPM, False)
                                    End If
                                End If
                            End If

                            '''''''''''''''''''''''''''''''''''''''''''''''''
                            If iSteps > 1 And icycleslot < iSteps Then

                                ' The return move repeats the second-pass start formulas from the
                                ' positioning step, so the next deeper outline begins at the same
                                ' corner.
                                If tpUseRaC = True Then
                                    bTopParalCLear = False
                                    If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
                                        Yas1.SMDualMove(mTX, dXPosition + drvTopFab("Height") / 2 - tool(1).DrillDia / 2 - (FirstPassDeduction * 2), mTY, drvTopFab("Width") - tool(1).DrillDia - FirstPassDeduction * 2 + dYShift)
                                    Else
                                        Yas1.SMDualMove(mTX, dXPosition + drvTopFab("Height") / 2 - tool(1).DrillDia / 2, mTY, dYShift)
                                    End If
                                Else
                                    If ibTopParalCLear = True Then
                                        ' Here the narrow-width return goes to dYShift + Width /
                                        ' 2, which is not the start tPY1 = dYShift + (Width -
                                        ' DrillDia) / 2 set during positioning.
                                        Yas1.SMDualMove(mTX, dXPosition, mTY, dYShift + drvTopFab("Width") / 2)

                                    Else
                                        If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then

                                            Yas1.SMDualMove(mTX, dXPosition, mTY, drvTopFab("Width") + dYShift - tool(1).DrillDia * 1.5 - (FirstPassDeduction * 2))
                                        Else

                                            Yas1.SMDualMove(mTX, dXPosition, mTY, dYShift + FirstPassDeduction * 2 + (tool(1).DrillDia / 2))
                                        End If

                                    End If
                                End If


                                drillPos = drillPos + topDrillStep
                                Yas1.SMDrillMove(mTZ, drillPos, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP)
                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo Retry

                            End If
                            '''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        Next

                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo Retry
                        ' Before the final outline the drill moves from the reduced-size corner to
                        ' the full-size start that matches the rout routine used next.
                        If tpUseRaC = True Then
                            bTopParalCLear = False
                            If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
                                Yas1.SMDualMove(mTX, dXPosition + drvTopFab("Height") / 2 - tool(1).DrillDia / 2, mTY, drvTopFab("Width") - tool(1).DrillDia + dYShift)

                            Else
                                Yas1.SMDualMove(mTX, dXPosition + drvTopFab("Height") / 2 - tool(1).DrillDia / 2, mTY, dYShift)

                            End If
                        Else


                            If ibTopParalCLear = True Then
                                Yas1.SMDualMove(mTX, dXPosition, mTY, dYShift + drvTopFab("Width") / 2)

                            Else

                                If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
                                    Yas1.SMDualMove(mTX, dXPosition, mTY, drvTopFab("Width") + dYShift - tool(1).DrillDia * 1.5)

                                Else
                                    Yas1.SMDualMove(mTX, dXPosition, mTY, dYShift + tool(1).DrillDia / 2)

                                End If


                            End If


                        End If
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo Retry
                        ' The final outline uses Width - DrillDia and Height - DrillDia with no
                        ' deduction; the Z depth is still the last drillPos reached.
                        If tpUseRaC = True Then
                            Yas1.RoutRectangle("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, False)
                        Else
                            If bTopParalCLear = True Then
                                If ibTopParalCLear = True Then
                                    Yas1.RoutRectangleCenter("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, True, drvTopFab("C-Diameter") / 2)

                                Else


                                    Yas1.RoutRectangleNew("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, True, drvTopFab("C-Diameter") / 2)

                                End If
                            Else
                                If ibTopParalCLear = True Then
                                    Yas1.RoutRectangleCenter("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, False)

                                Else
                                    Yas1.RoutRectangleNew("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, False)
                                End If

                            End If
                        End If

                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo Retry
                    Else
                        ' Single-pass mode: each step routs the full-size outline and then drills
                        ' one step deeper at the start corner.
                        For icycleslot = 1 To iSteps

                            If tpUseRaC = True Then
                                Yas1.RoutRectangle("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, False)
                            Else
                                If bTopParalCLear = True Then
                                    If ibTopParalCLear = True Then

                                        Yas1.RoutRectangleCenter("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, True, drvTopFab("C-Diameter") / 2)
                                    Else


                                        Yas1.RoutRectangleNew("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, True, drvTopFab("C-Diameter") / 2)
                                    End If
                                Else
                                    If ibTopParalCLear = True Then

                                        Yas1.RoutRectangleCenter("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, False)
                                    Else

                                        Yas1.RoutRectangleNew("TOP", Val(drvTopFab("Width")) - tool(1).DrillDia, Val(drvTopFab("Height")) - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, False)
                                    End If
                                End If
                            End If

                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo Retry
                            ''''''''''''''''''''''''''''''''''''''''''''''''

                            If iSteps > 1 And icycleslot < iSteps Then
                                Yas1.SMDualMove(mTX, tPX1, mTY, tPY1)

                                drillPos = drillPos + topDrillStep
                                Yas1.SMDrillMove(mTZ, drillPos, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP)
                                If Stop_Button(0) = True Then Exit Sub
                                If SystemHalt = True Then GoTo Retry
                            End If
                        Next

                    End If
                End If

            ' Circle routing is tested only after the rectangle case, and it runs the top circle
            ' and then the bottom circle. The radius given is C-Diameter / 2 - DrillDia / 2:
            ' C-Diameter 1.0 with a 0.25 drill gives 0.375.
            Case drvTopFab("C-Diameter") > tool(1).DrillDia And drvTopFab("FabCode") = "CL"
                If SecondPassRoutTOP1 Then

                    For icycleslot = 1 To iSteps
                        ' On a second pass the diameter is reduced once by FirstPassDeduction.
                        ' With C-Diameter 1.0, FirstPassDeduction 0.02 and a 0.25 drill the radius
                        ' is 0.365; the final full-size circle follows after the return move.
                        Yas1.RoutCircle(mTX, ((drvTopFab("C-Diameter") - Val(FirstPassDeduction)) / 2 - (tool(1).DrillDia / 2)), tool(1).StepFeed, -360)
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo Retry
                        If iSteps > 1 And icycleslot < iSteps Then
                            drillPos = drillPos + topDrillStep
                            Yas1.SMDrillMove(mTZ, drillPos, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo Retry
                        End If

                    Next
                    ' The return to the full-circle start uses the same far-edge Y as the
                    ' positioning step (C-Diameter + YShift - DrillDia).
                    Yas1.SMDualMove(mTX, dXPosition, mTY, drvTopFab("C-Diameter") + dYShift - tool(1).DrillDia)
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo Retry

                    Yas1.RoutCircle(mTX, ((drvTopFab("C-Diameter")) / 2 - (tool(1).DrillDia / 2)), tool(1).StepFeed, -360)
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo Retry


                Else

                    For icycleslot = 1 To iSteps

                        ' Without a second pass, each step routs the full circle and then drills
                        ' deeper at the current XY.
                        Yas1.RoutCircle(mTX, ((drvTopFab("C-Diameter")) / 2 - (tool(1).DrillDia / 2)), tool(1).StepFeed, -360)
                        If Stop_Button(0) = True Then Exit Sub

                        If iSteps > 1 And icycleslot < iSteps Then

                            drillPos = drillPos + topDrillStep
                            Yas1.SMDrillMove(mTZ, drillPos, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo Retry
                        End If


                    Next

                End If

                ' The bottom circle runs after the top circle has finished, on its own step count
                ' iBottomSteps and its own depth drillPos2.
                If SecondPassRoutBOTTOM1 Then
                    For icycleslot = 1 To iBottomSteps

                        ' Bottom second-pass circle: same reduced radius formula with the bottom
                        ' row, tool(2) and mBX, stepping drillPos2 by bottomDrillStep.
                        Yas1.RoutCircle(mBX, ((drvBottomFab("C-Diameter") - Val(FirstPassDeduction)) / 2 - (tool(2).DrillDia / 2)), tool(2).StepFeed, -360)
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then GoTo Retry
                        If iBottomSteps > 1 And icycleslot < iBottomSteps Then
                            drillPos2 = drillPos2 + bottomDrillStep

                            Yas1.SMDrillMove(mBZ, drillPos2, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo Retry

                        End If

                    Next
                    Yas1.SMDualMove(mBX, dBottomXPosition, mBY, drvBottomFab("C-Diameter") + dBottomYShift - tool(2).DrillDia)
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo Retry

                    Yas1.RoutCircle(mBX, ((drvBottomFab("C-Diameter")) / 2 - (tool(2).DrillDia / 2)), tool(2).StepFeed, -360)
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo Retry

                Else
                    For icycleslot = 1 To iBottomSteps

                        Yas1.RoutCircle(mBX, ((drvBottomFab("C-Diameter")) / 2 - (tool(2).DrillDia / 2)), tool(2).StepFeed, -360)
                        If Stop_Button(0) = True Then Exit Sub
                        If iBottomSteps > 1 And icycleslot < iBottomSteps Then
                            drillPos2 = drillPos2 + bottomDrillStep
                            Yas1.SMDrillMove(mBZ, drillPos2, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo Retry
                        End If
                    Next
                End If

            Case Else
                ' The fallback case leaves the drills at depth without routing and carries on to
                ' the retract.
                Debugger.Break()
                'this should never happen


        End Select

' Every GoTo Retry2 lands here, so after a halt during retract the end log and the retract moves
' run again without re-drilling.
Retry2: 'if retry was required, then same step will be rerun
        ' The end timestamps go into the same fab log entries that were stamped at the start, on
        ' the same screen condition.
        If (Not CurctlFab6FabJob Is Nothing And CurScreen = ShowScreenTypes.Fab6FabJob) AndAlso Not id = -1 Then
            UpdateFabLog(NullCheckLong(drvTopFab("FabID")), "", Now.ToString("MM/dd/yyyy HH:mm:ss"))
            UpdateFabLog(NullCheckLong(drvBottomFab("FabID")), "", Now.ToString("MM/dd/yyyy HH:mm:ss"))
        End If
        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then GoTo Retry

        ' BRIVATIA machines other than v1250 switch only DUST_FAB, and only when dDustFabTime is
        ' above zero. Others switch DUST, and DUST_FAB too when it is not -1.
        If Mfg.ToUpper.Contains("BRIVATIA") And RhinoVersion <> RV.v1250 Then
            If dDustFabTime > 0 Then Yas1.TurnOnOutput(DUST_FAB)
        Else
            If DUST_FAB <> -1 Then Yas1.TurnOnOutput(DUST_FAB)
            Yas1.TurnOnOutput(DUST)
        End If

        ' mYZmove is recomputed from the actual top Z so that the retract choice below uses the
        ' position reached after routing.
        mYZmove = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - Yas1.SMPosition(mTZ) - chuck(1).Dim2
        'move up 1" above part or move a safe distance above

        If mYZmove < topZDrillPosition1 - IPlane(1) Then
            Yas1.SMMove(topZDrillPosition1 - IPlane(1), mTZ)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo Retry2
        Else
            Yas1.SMMove(ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - PartHeight - chuck(1).Dim2, mTZ)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo Retry2
        End If

        ' Both branches of the bottom check move the bottom Z to the same retract position: tool
        ' index - drill length - pre-drill offset - chuck Dim2.
        BottomDrillDepth = Yas1.SMPosition(mBZ)

        If BottomDrillDepth < ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2 Then
            Yas1.SMMove(ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2, mBZ)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo Retry2
        Else
            Yas1.SMMove(ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2, mBZ)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo Retry2
        End If
        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then GoTo Retry2
        ' Top oil is switched off next. A halt raised by then is cleared here and the top Z is
        ' moved 1 above its start position, without jumping back.
        Yas1.OilPulseOff(OIL_TOP)
        If SystemHalt = True Then
            SystemHalt = False
            Yas1.SMMove(topZDrillPosition1 - 1, mTZ)
        End If
        ' A stop at this point switches off both dust outputs before leaving, unlike the earlier
        ' exits.
        If Stop_Button(0) = True Then
            Yas1.TurnOffOutput(DUST)
            Yas1.TurnOffOutput(DUST_FAB)
            Exit Sub
        End If
        ' The bottom oil goes off in the same pattern; on a halt the bottom Z returns to its
        ' retract position.
        Yas1.OilPulseOff(OIL_BTM)
        If SystemHalt = True Then
            SystemHalt = False
            Yas1.SMMove(ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2, mBZ)
        End If
        If Stop_Button(0) = True Then
            Yas1.TurnOffOutput(DUST)
            Yas1.TurnOffOutput(DUST_FAB)
            Exit Sub
        End If
        ' On normal completion DUST is switched off. Outside the manufacturer and version excluded
        ' by the test, DUST_FAB is switched on when defined and DUST is switched off again.
        Yas1.TurnOffOutput(DUST)
        If Mfg.ToUpper.Contains("BRIVATIA") And RhinoVersion <> RV.v1250 Then
        Else
            If DUST_FAB <> -1 Then Yas1.TurnOnOutput(DUST_FAB)
            Yas1.TurnOffOutput(DUST)
        End If
        ' The dust-fab stopwatch restarts at the end of each completed fab, and both running flags
        ' are cleared only on this path.
        swDustFab.Restart()
        bTopRunning = False
        bBottomRunning = False

        Exit Sub
ErrorHandler:
        ' The error handler reports Err.Description through SafelyDisplayError and exits; no axes
        ' are moved and no outputs are changed.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next
    End Sub

#End Region
End Module
