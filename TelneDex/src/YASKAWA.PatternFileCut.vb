' Cuts a point pattern and drives the fabrication clamp outputs for the YASKAWA motion class.
' PATTERN_FILE_CUT reads a Chr(253)-separated list of "x|y" fields and converts each point with
' datum and fabrication offsets. It checks each point against MaxDim, then moves the chosen head
' and polls its position until it is within Tol, pulsing lube on a stopwatch interval.
' PATTERN_FILE_CUT_OLD clears the path queues and then adds line and "a"-prefixed arc segments to
' the selected head's queue instead of waiting on each move. FabClampsOn switches roller, tension
' roller and clamp outputs on from MASTER_POSITION(0), pusher position, part length or the fab
' photo eyes.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Threading
Imports System.ServiceProcess

Partial Public Class YASKAWA


    ''' <summary>
    ''' Returns False if a point exceeds MaxDim or a handled error occurs, and True once every field
    ''' has been processed. Only SelectedAxis 1 to 3 move a head; 4 or any other value moves nothing
    ''' yet still returns True.
    ''' </summary>
    Public Function PATTERN_FILE_CUT(ByVal SelectedAxis As Integer, ByVal pattern_data As String, ByVal drill_diam As Single, ByVal xToolIndex As Single, ByVal yToolIndex As Single, ByVal ProbeOffset As Single, Optional ByVal fDataX As Single = 0, Optional ByVal fDataY As Single = 0, Optional ByVal FAB_X As Single = 0, Optional ByVal FAB_Y As Single = 0, Optional ByVal StartPX As Single = 0, Optional ByVal StartPY As Single = 0) As Boolean

        PATTERN_FILE_CUT = False

        Dim dirty, go_command As Boolean
        Dim m, o, r, as_ As Single
        Dim x, y, x2, y2, LastX, LastY As Single
        Dim ci, cj As Integer
        Dim pattern_data_loc As String
        Dim XMLChoice As Integer
        ' Starting from StartPX/StartPY lets the first point's slope be measured from the position
        ' the caller gives.
        LastX = StartPX
        LastY = StartPY

        Dim xdif, ydif As Single
        Dim NC_X, NC_Y As Single
        Dim spos_X As Single
        Dim spos_Y As Single
        Dim vx, vy As Single
        Dim savez As String = ""
        Dim stepsize As Single
        Dim slope As Single
        Dim stick As Boolean
        Dim lube_always As Boolean
        Dim loopX As Single
        Dim startx As Single
        Dim sw As New Stopwatch
        Dim rv As Boolean
        Dim mTop As Boolean

        PATTERN_FILE_CUT = False

        ' Points are separated by Chr(253) and each point's x and y by "|"; if the count is below
        ' 1, the function returns False before touching any queue.
        pattern_data_loc = Chr(253)
        Dim numberPoints As Integer = C_COUNT(pattern_data, pattern_data_loc) 'number of points
        If numberPoints < 1 Then Exit Function

        ' Clears the queues of all nine top, front and bottom path axes before moving; each result
        ' lands in rv and is not checked.
        rv = YasClearPathQueue(mTZ)
        rv = YasClearPathQueue(mTX)
        rv = YasClearPathQueue(mTY) 'clear all path queues
        rv = YasClearPathQueue(mFZ)
        rv = YasClearPathQueue(mFX)
        rv = YasClearPathQueue(mFY) 'clear all path queues
        rv = YasClearPathQueue(mBZ)
        rv = YasClearPathQueue(mBX)
        rv = YasClearPathQueue(mBY) 'clear all path queues

        ' The loop starts at field 2, so the first field is never used as a point; with a count of
        ' 4, fields 2, 3 and 4 are moved to.
        For ci = 2 To C_COUNT(pattern_data, Chr(253))
            ' parse cooridinate pair x/y
            Dim output As String = TEXTRACT(pattern_data, ci, Chr(253))

            If ci = 2 Then
                ' first postion is rapid
                x2 = NCSingle(TEXTRACT(output, 1, "|"), 0)
                y2 = NCSingle(TEXTRACT(output, 2, "|"), 0)
                x = x2
                y = y2

                If x <> 0 Then x = x
                If y <> 0 Then y = y

            Else

                x = NCSingle(TEXTRACT(output, 1, "|"), 0)
                y = NCSingle(TEXTRACT(output, 2, "|"), 0)
                If x <> 0 Then x = x
                If y <> 0 Then y = y
            End If   '2

            ' A point with a negative raw coordinate gets no transform and no motion, but it still
            ' becomes LastX/LastY below.
            If x >= 0 And y >= 0 Then
                ' X is shifted and Y is mirrored about fDataY; with fDataX 10, FAB_X 5 and raw x
                ' 30, x becomes 25; with fDataY 100, FAB_Y 0 and raw y 20, y becomes 80.
                x = x - fDataX + FAB_X
                y = fDataY - y + FAB_Y

                ydif = y - LastY

                xdif = x - LastX
                ' If either delta is zero the slope is 1; otherwise it is the absolute ratio, so
                ' xdif 4 and ydif -2 give 0.5. Only the top head passes this slope; bottom and
                ' front pass 1.
                If (ydif = 0 Or xdif = 0) Then
                    slope = 1
                Else
                    slope = Math.Abs(ydif / xdif)

                End If
                ' Once set, this handler stays active for later points, so a runtime error in any
                ' move sends the function to the label and returns False.
                On Error GoTo PATTERN_FILE_CUT_err
                Select Case SelectedAxis
                    Case 1
                        ' Only the upper bound is checked. On failure the message is shown and the
                        ' function exits with False, and moves already made are left in place.
                        If x > MaxDim(mTX) Or y > MaxDim(mTY) Then
                            Dim s As String = "NUMBERS TOO LARGE FOR TOP X OR TOP Y AXIS"
                            OPTMSG(s, True)
                            Exit Function
                        End If ' x> 2000 Or y> 500
                        ' In Demo mode the point is accepted without motion, and LastX/LastY still
                        ' advance.
                        If Demo = True Then
                        Else
                            'enable/disable Top Lube Timing
                            sw.Reset()
                            ' The stopwatch starts together with an initial top oil pulse, then
                            ' the move is issued at tool(1).StepFeed.
                            sw.Start()
                            PulseTopOil()
                            Y_DualUnattendedMove(mTX, x, mTY, y, tool(1).StepFeed, slope)
                            ' Exits only when both axes are within their Tol. Each pass waits
                            ' 0.125 s, plus 0.07 s when no pulse was sent, and pulses again once
                            ' TopOilInterval seconds have elapsed. lube_always is only ever
                            ' assigned False here, so the timer alone triggers pulses.
                            Do Until Math.Abs(SMPosition(mTX, False) - x) <= Tol(mTX) And Math.Abs(SMPosition(mTY, False) - y) <= Tol(mTY)

                                stick = False
                                If (lube_always = True Or sw.ElapsedMilliseconds >= TopOilInterval * 1000) Then
                                    lube_always = False
                                    PulseTopOil()
                                    sw.Restart()
                                    stick = True
                                End If
                                If (stick = False) Then Wait(0.07)
                                Wait(0.125)
                            Loop
                        End If



                    Case 2
                        If x > MaxDim(mBX) Or y > MaxDim(mBY) Then
                            Dim s As String = "NUMBERS TOO LARGE FOR BOTTOM X OR BOTTOM Y AXIS"
                            OPTMSG(s, True)
                            Exit Function
                        End If 'x> 2000 Or y > 500

                        If Demo = True Then
                        Else

                            sw.Reset()
                            sw.Start()
                            PulseBottomOil()
                            ' Same wait-and-lube pattern as the top head, with bottom oil timing
                            ' and a fixed slope of 1.
                            Y_DualUnattendedMove(mBX, x, mBY, y, tool(2).StepFeed, 1)
                            Do Until Math.Abs(SMPosition(mBX, False) - x) <= Tol(mBX) And Math.Abs(SMPosition(mBY, False) - y) <= Tol(mBY)

                                stick = False
                                If (lube_always = True Or sw.ElapsedMilliseconds >= BottomOilInterval * 1000) Then
                                    lube_always = False
                                    PulseBottomOil()
                                    sw.Restart()
                                    stick = True
                                End If
                                If (stick = False) Then Wait(0.07)
                                Wait(0.125)
                            Loop

                            ' After the bottom head arrives, its oil output is switched off; the
                            ' top case makes no such call.
                            OilPulseOff(OIL_BTM)
                        End If


                    Case 3

                        ' The front head uses mFZ as its X axis in the bound check, the move and
                        ' the position poll.
                        If x > MaxDim(mFZ) Or y > MaxDim(mFY) Then
                            Dim s As String = "NUMBERS TOO LARGE FOR FRONT X OR FRONT Y AXIS"
                            OPTMSG(s, True)
                            Exit Function
                        End If


                        If Demo = True Then

                        Else

                            sw.Reset()
                            sw.Start()
                            PulseFrontOil()
                            Y_DualUnattendedMove(mFZ, x, mFY, y, tool(3).StepFeed, 1)

                            Do Until Math.Abs(SMPosition(mFZ, False) - x) <= Tol(mFZ) And Math.Abs(SMPosition(mFY, False) - y) <= Tol(mFY)
                                stick = False
                                If (lube_always = True Or sw.ElapsedMilliseconds >= FrontOilInterval * 1000) Then
                                    lube_always = False
                                    PulseFrontOil()
                                    sw.Restart()
                                    stick = True
                                End If
                                If (stick = False) Then Wait(0.07)
                                Wait(0.125)
                            Loop
                            OilPulseOff(OIL_FNT)
                        End If


                    ' Case 4 takes no action, so the point is skipped silently.
                    Case 4


                End Select  'selectCase axis
            End If
            ' Updated for every field, including skipped, Demo and out-of-range-negative points,
            ' so the next slope is measured from this value.
            LastX = x
            LastY = y
        Next   'step to next sync move

        Return True

' Reached only through On Error; the error is not displayed.
PATTERN_FILE_CUT_err:
        Return False

    End Function

    ''' <summary>
    ''' Queues motion rather than waiting on it. The first field sets a datum, and each later field
    ''' is either an "a"-prefixed arc (radius|start|end angles) or a line relative to that datum.
    ''' </summary>
    Public Function PATTERN_FILE_CUT_OLD(ByVal SelectedAxis As Integer, ByVal pattern_data As String, ByVal drill_diam As Single, ByVal xToolIndex As Single, ByVal yToolIndex As Single, ByVal ProbeOffset As Single) As Boolean

        ' Until a line segment is reached, errors go to the general handler, which displays
        ' Err.Description.
        On Error GoTo PATTERN_FILE_CUT_err

        Dim m, o As Single
        Dim r, as_ As Single
        Dim x, y, x2, y2, cx, cy As Single
        Dim ci As Integer
        Dim pattern_data_loc As String
        Dim dirty, go_command As Boolean
        PATTERN_FILE_CUT_OLD = False

        pattern_data_loc = Chr(253)

        Dim numberPoints As Integer = C_COUNT(pattern_data, pattern_data_loc) 'number of points

        If numberPoints < 1 Then Exit Function

        Dim xdif, ydif As Single
        Dim NC_X, NC_Y As Single
        Dim spos_X As Single
        Dim spos_Y As Single
        Dim vx, vy As Single
        Dim savez As String = ""
        go_command = YasClearPathQueue(mTZ)
        go_command = YasClearPathQueue(mTX)
        go_command = YasClearPathQueue(mTY) 'clear all path queues
        go_command = YasClearPathQueue(mFZ)
        go_command = YasClearPathQueue(mFX)
        go_command = YasClearPathQueue(mFY) 'clear all path queues
        go_command = YasClearPathQueue(mBZ)
        go_command = YasClearPathQueue(mBX)
        go_command = YasClearPathQueue(mBY) 'clear all path queues
        ' Unlike the newer routine, this also clears the back head's three queues.
        go_command = YasClearPathQueue(mBackZ)
        go_command = YasClearPathQueue(mBackX)
        go_command = YasClearPathQueue(mBackY) 'clear all path queues

        For ci = 1 To C_COUNT(pattern_data, Chr(253))
            ' parse cooridinate pair x/y
            Dim output As String = TEXTRACT(pattern_data, ci, Chr(253))

            ' The first field only fixes the datum x,y used to offset later lines; nothing is
            ' queued for it.
            If ci = 1 Then
                ' first postion is rapid
                x2 = NCSingle(TEXTRACT(output, 1, "|"), 0)
                y2 = NCSingle(TEXTRACT(output, 2, "|"), 0)
                x = x2
                y = y2
            Else 'note delta arc x is based computed 90 deg off in case of first one can Not figure
                ' An empty field makes Substring raise, which jumps to whichever error handler is
                ' active and returns False.
                If output.Substring(0, 1) = "a" Then
                    output = output.Substring(1)
                    Dim arc_radius As Single
                    Dim arc_a1 As Single
                    Dim arc_a2 As Single
                    Dim arc_arcangle As Single
                    arc_radius = NCSingle(TEXTRACT(output, 1, "|"), 0)
                    arc_a1 = NCSingle(TEXTRACT(output, 2, "|"), 0)
                    arc_a2 = NCSingle(TEXTRACT(output, 3, "|"), 0)
                    ' The sweep is the negated span, and the start angle is turned by 90; for a1
                    ' 30 and a2 120 the sweep is -90 and the queued start angle is 120.
                    arc_arcangle = (arc_a2 - arc_a1) * (-1)
                    If arc_arcangle > 360 Then
                        arc_arcangle = arc_arcangle - -360
                    ElseIf arc_arcangle < -360 Then
                        arc_arcangle = arc_arcangle + -360
                    End If
                    arc_a1 = arc_a1 + 90
                    ' Arcs are queued on the selected head's path, as its lines are below.
                    go_command = YasAddPathQueueArc(Choose(SelectedAxis, mTX, mBX, mFZ, mBackZ), arc_radius, arc_a1, arc_arcangle, False)
                Else
                    cx = NCSingle(TEXTRACT(output, 1, "|"), 0)
                    cy = NCSingle(TEXTRACT(output, 2, "|"), 0)

                    'offset datum to drilling DATUM
                    cx = cx - x
                    cy = y - cy

                    If cx <> 0 Then cx = cx
                    If cy <> 0 Then cy = cy

                    ' From the first line segment on, errors use the silent line handler,
                    ' including for any later arcs.
                    On Error GoTo PATTERN_FILE_CUT_line_err
                    Select Case SelectedAxis
                        Case 1
                            If cx > MaxDim(mTX) Or cy > MaxDim(mTY) Then
                                Dim s As String = "NUMBERS TOO LARGE FOR TOP X OR TOP Y AXIS"
                                OPTMSG(s, True)
                                Exit Function
                            End If ' x> 2000 Or y> 500

                            ' The top head queues even in Demo mode; the other heads skip queueing
                            ' when Demo is True.
                            go_command = YasAddPathQueueLine(mTX, cx, cy, False)

                        Case 2
                            If cx > MaxDim(mBX) Or cy > MaxDim(mBY) Then
                                Dim s As String = "NUMBERS TOO LARGE FOR BOTTOM X OR BOTTOM Y AXIS"
                                OPTMSG(s, True)
                                Exit Function
                            End If 'x> 2000 Or y > 500
                            If Demo = True Then
                            Else
                                go_command = YasAddPathQueueLine(mBX, cx, cy, False)

                            End If
                        Case 3
                            If cx > MaxDim(mFZ) Or cy > MaxDim(mFY) Then
                                Dim s As String = "NUMBERS TOO LARGE FOR FRONT X OR FRONT Y AXIS"
                                OPTMSG(s, True)
                                Exit Function
                            End If 'x> 2000 Or y > 500
                            If Demo = True Then
                            Else
                                go_command = YasAddPathQueueLine(mFZ, cx, cy, False)

                            End If
                        Case 4
                            If cx > MaxDim(mBackZ) Or cy > MaxDim(mBackY) Then
                                Dim s As String = "NUMBERS TOO LARGE FOR BACK X OR BACK Y AXIS"
                                OPTMSG(s, True)
                                Exit Function
                            End If 'x> 2000 Or y > 500
                            If Demo = True Then
                            Else
                                go_command = YasAddPathQueueLine(mBackZ, cx, cy, False)

                            End If
                    End Select  'selectCase axis
                End If 'arc true or false
            End If

        Next   'step to next cammand
        ' True only after every field has been queued.
        PATTERN_FILE_CUT_OLD = True
        Exit Function

' Returns False without showing the error.
PATTERN_FILE_CUT_line_err:
        Return False
        Resume

' Reports the error text through SafelyDisplayYasError with -1, then returns False.
PATTERN_FILE_CUT_err:
        SafelyDisplayYasError(Err.Description, -1)
        PATTERN_FILE_CUT_OLD = False
        Exit Function
        Resume
        Resume Next

    End Function
#Region "Fabulate IO"
    ''' <summary>
    ''' Only switches outputs on; each output set to -1 is treated as absent and skipped. Several
    ''' branches pause with Wait(0.25) or Thread.Sleep(500).
    ''' </summary>
    Public Sub FabClampsOn()
        On Error GoTo FabClampsOn_Err
        ' This subroutine is only called by the Fabrication process and turns on the clamps at a certain point in
        ' the part.
        Dim SW As New Stopwatch

        ' With a known part length, a roller turns on once the part's trailing end is within the
        ' saw distance and both the master and pusher are past it. For SawToHFabIn 40, master 100,
        ' length 70 and pusher 50: 30 < 40, 100 > 41 and 50 > 41, so ROLL_F_IN turns on.
        If FabRun.CurrentPartLength <> 0 And SawToHFabIn <> 0 Then
            If ROLL_F_IN <> -1 Then
                If MASTER_POSITION(0) - FabRun.CurrentPartLength < SawToHFabIn Then
                    If MASTER_POSITION(0) > SawToHFabIn + 1 Then
                        If SMPosition(mPusher, False) > SawToHFabIn + 1 Then
                            TurnOnOutput(ROLL_F_IN)
                        End If
                    End If
                End If
            End If

            If ROLL_F_OUT <> -1 Then
                If MASTER_POSITION(0) - FabRun.CurrentPartLength < SawToHFabOut Then
                    If MASTER_POSITION(0) > SawToHFabOut + 1 Then
                        If SMPosition(mPusher, False) > SawToHFabOut + 1 Then
                            TurnOnOutput(ROLL_F_OUT)
                        End If
                    End If
                End If
            End If
        Else
            ' Without a part length, the photo eye decides; a nonzero distance also requires the
            ' pusher to be past it, while a zero distance relies on the eye alone.
            If ROLL_F_IN <> -1 And SawToHFabIn <> 0 Then
                If FabEyeIn() = True Then
                    If SMPosition(mPusher, False) > SawToHFabIn + 1 Then

                        TurnOnOutput(ROLL_F_IN)
                    End If
                End If
            End If
            If ROLL_F_IN <> -1 And SawToHFabIn = 0 Then
                If FabEyeIn() = True Then
                    TurnOnOutput(ROLL_F_IN)
                End If
            End If

            If ROLL_F_OUT <> -1 And SawToHFabOut <> 0 Then
                If FabEyeOUT() = True Then
                    If SMPosition(mPusher, False) > SawToHFabOut + 1 Then

                        TurnOnOutput(ROLL_F_OUT)
                    End If
                End If
            End If
            If ROLL_F_OUT <> -1 And SawToHFabOut = 0 Then
                If FabEyeOUT() = True Then
                    TurnOnOutput(ROLL_F_OUT)
                End If
            End If
        End If


        'turn the tension roller in the front of the machine from out to in on before cutting the beam
        If bHasDoorMachineCabinet = False Then
            ' Without a door cabinet there is only a fixed 500 ms pause. With one, the tension and
            ' saw rollers are handled only in Door mode with a known part length.
            Thread.Sleep(500)
        End If
        If bHasDoorMachineCabinet = True Then
            If FabRun.DoorMachineMode = DoorMode.Door Then
                If FabRun.CurrentPartLength <> 0 Then
                    If TENSION_ROLLER_OUT <> -1 Then
                        ' Skipped if the output is already on; these rollers need the pusher 2
                        ' past the distance and are switched through Yas1 with a 0.25 s settle.
                        If Output_Array(TENSION_ROLLER_OUT) = False And SawToTensionRollerOut <> 0 Then
                            If MASTER_POSITION(0) - FabRun.CurrentPartLength < SawToTensionRollerOut Then
                                If SMPosition(mPusher, False) > SawToTensionRollerOut + 2 Then
                                    Yas1.TurnOnOutput(TENSION_ROLLER_OUT)
                                    Wait(0.25)
                                End If
                            End If
                        End If
                    End If
                    If ROLL_S_OUT <> -1 Then
                        If Output_Array(ROLL_S_OUT) = False And SawToHSawOut <> 0 Then
                            If MASTER_POSITION(0) - FabRun.CurrentPartLength < SawToHSawOut Then
                                If SMPosition(mPusher, False) > SawToHSawOut + 2 Then
                                    Yas1.TurnOnOutput(ROLL_S_OUT)
                                    Wait(0.25)
                                End If
                            End If
                        End If
                    End If
                    If ROLL_S_IN <> -1 Then
                        If Output_Array(ROLL_S_IN) = False And SawToHSawIn <> 0 Then
                            If MASTER_POSITION(0) - FabRun.CurrentPartLength < SawToHSawIn Then
                                If SMPosition(mPusher, False) > SawToHSawIn + 2 Then
                                    Yas1.TurnOnOutput(ROLL_S_IN)
                                    Wait(0.25)
                                End If
                            End If
                        End If
                    End If
                    Wait(0.25)
                End If
            End If
        End If

        ' Door cabinets with part depth under 10 use the _S clamp outputs; any other case,
        ' including a missing CLAMP_F_IN_S, falls to CLAMP_F_IN/CLAMP_F_OUT.
        If bHasDoorMachineCabinet = True And CLAMP_F_IN_S <> -1 And FabRun.PartDepth < 10 Then
            If Output_Array(CLAMP_F_IN_S) = False Then
                ' A zero SawToVFabIn falls back to SAW_TO_DRILL_OFFSET + 5 on the master position
                ' alone, with no pusher check.
                If SawToVFabIn <> 0 Then
                    If MASTER_POSITION(0) >= SawToVFabIn + 1 Then
                        If SMPosition(mPusher, False) > SawToVFabIn + 1 Then

                            TurnOnOutput(CLAMP_F_IN_S)
                        End If
                    End If
                Else

                    If MASTER_POSITION(0) > SAW_TO_DRILL_OFFSET + 5 Then
                        TurnOnOutput(CLAMP_F_IN_S)
                    End If
                End If
                Wait(0.25)
            End If

            If CLAMP_F_OUT_S <> -1 Then
                If Output_Array(CLAMP_F_OUT_S) = False Then
                    ' The out clamp needs the pusher 1.5 past the distance when the part length is
                    ' known; otherwise the out eye decides.
                    If FabRun.CurrentPartLength <> 0 And SawToVFabOut <> 0 Then
                        If MASTER_POSITION(0) - FabRun.CurrentPartLength < SawToVFabOut Then
                            If SMPosition(mPusher, False) > SawToVFabOut + 1.5 Then

                                TurnOnOutput(CLAMP_F_OUT_S)
                            End If
                        End If
                    Else
                        ' AndAlso keeps FabEyeOUT from being read when the distance is zero; that
                        ' case is handled by the eye-only test that follows.
                        If SawToVFabOut <> 0 AndAlso FabEyeOUT() = True Then
                            If SMPosition(mPusher, False) > SawToVFabOut + 1.5 Then

                                TurnOnOutput(CLAMP_F_OUT_S)
                            End If
                        End If
                        If SawToVFabOut = 0 Then
                            If FabEyeOUT() = True Then


                                TurnOnOutput(CLAMP_F_OUT_S)
                            End If
                        End If

                    End If
                    Wait(0.25)
                End If
            End If
        Else

            ' Same in-clamp rules as the _S branch, applied to CLAMP_F_IN.
            If CLAMP_F_IN <> -1 Then
                If Output_Array(CLAMP_F_IN) = False Then

                    If SawToVFabIn <> 0 Then
                        If MASTER_POSITION(0) >= SawToVFabIn + 1 Then
                            If SMPosition(mPusher, False) > SawToVFabIn + 1 Then

                                TurnOnOutput(CLAMP_F_IN)
                            End If
                        End If
                    Else

                        If MASTER_POSITION(0) > SAW_TO_DRILL_OFFSET + 5 Then
                            TurnOnOutput(CLAMP_F_IN)
                        End If
                    End If
                    Wait(0.25)
                End If
            End If

            ' Same out-clamp rules as the _S branch, applied to CLAMP_F_OUT.
            If CLAMP_F_OUT <> -1 Then
                If Output_Array(CLAMP_F_OUT) = False Then
                    If FabRun.CurrentPartLength <> 0 And SawToVFabOut <> 0 Then
                        If MASTER_POSITION(0) - FabRun.CurrentPartLength < SawToVFabOut Then
                            If SMPosition(mPusher, False) > SawToVFabOut + 1.5 Then

                                TurnOnOutput(CLAMP_F_OUT)
                            End If
                        End If
                    Else

                        If SawToVFabOut <> 0 AndAlso FabEyeOUT() = True Then
                            If SMPosition(mPusher, False) > SawToVFabOut + 1.5 Then

                                TurnOnOutput(CLAMP_F_OUT)
                            End If
                        End If
                        If SawToVFabOut = 0 Then
                            If FabEyeOUT() = True Then


                                TurnOnOutput(CLAMP_F_OUT)
                            End If
                        End If

                    End If
                    Wait(0.25)
                End If
            End If
        End If


        Exit Sub
FabClampsOn_Err:
        ' Any runtime error shows Err.Description and leaves whichever outputs were already
        ' switched on.
        SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume

    End Sub
#End Region
End Class
