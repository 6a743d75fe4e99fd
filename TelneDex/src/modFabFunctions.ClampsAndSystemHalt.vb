Option Strict Off
Option Explicit On

Imports System.ServiceProcess
Imports Yaskawa.Sigma5Objects

Partial Module modFabFunctions

#Region "Public Variables"
    ''' <summary>
    ''' The running flags decide which stations ResetSystemHalt waits on. The matching status
    ''' strings must read exactly "SYSTEM HALT" for that wait to end.
    ''' </summary>
    Public bTopRunning As Boolean
    Public bBottomRunning As Boolean
    Public bFrontRunning As Boolean
    Public bBackRunning As Boolean
    Public TopFabStatus As String
    Public BottomFabStatus As String
    Public FrontFabStatus As String
    Public BackFabStatus As String
#End Region

#Region "Public Methods"
    Public Sub ClampAsManyAsPossible(Optional ByVal bEjecting As Boolean = False)

        ' On any runtime error the message is shown and the sub exits. Clamps already turned on
        ' before the error stay on.
        On Error GoTo errHandler
        ' This sub in its present state is very inefficient. It tries to turn on every possible clamp every time it runs.
        ' This was required because there was no way to set output status. Now that the RhinoPDL2 DLL
        ' allows us to set outputstatus, it would be better to see if we have turned the clamp on once so we dont
        ' have to try it ever again until we turn it off or we hit a condition where its no longer can be clamped

        'In order to work around the fact that I can't determine the state that the controller asserts
        'breaking the roller, I'll assume that it will be asserted if we're not clamping it when we are supposed to.


        Dim offset As Single
        Dim PosAtLastEnd As Single
        Dim myPosition As Single

        ' When ejecting, or in demo mode, the master position array is used instead of reading the
        ' servo pusher.
        If bEjecting Or modFenveTra.Demo Then
            myPosition = modFenveTra.MASTER_POSITION(0)
        Else
            myPosition = modFenveTra.Yas1.SMPosition(modFenveTra.mPusher, False)
        End If

        Dim iPosition As Single
        ' A trailing position of zero or less means no last part is recorded, so the pusher
        ' position is used instead.
        If modFenveTra.FabRun.LastPartTrailPosition > 0 Then
            iPosition = modFenveTra.FabRun.LastPartTrailPosition
        Else
            iPosition = myPosition
        End If
        ' Machines with both tension roller outputs assigned (-1 means unassigned) are handled
        ' entirely in this block. It always exits at its end, so none of the side-clamp logic
        ' below runs for them.
        If ((modFenveTra.TENSION_ROLLER_IN <> -1 And modFenveTra.TENSION_ROLLER_OUT <> -1) And modFenveTra.bIsOld1400 = False) Then
            'we are cutting the side leaving a tab on the back easter egg
            If modFenveTra.FabRun.CurrentPartLength <> 0 And modFenveTra.SawToTensionRollerOut <> 0 Then
                ' The clamp test compares where the current part ends (iPosition minus its length)
                ' to the clamp distance. For example, 100 - 40 = 60 < 70 means the part still
                ' spans the clamp.
                If (iPosition - modFenveTra.FabRun.CurrentPartLength) < modFenveTra.SawToTensionRollerOut Then
                    If OKToApplyHorizontalClamp(modFenveTra.TENSION_ROLLER_OUT, myPosition, 0) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.TENSION_ROLLER_OUT)
                    If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 3) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)
                    If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 3) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                    If OKToApplyHorizontalClamp(modFenveTra.TENSION_ROLLER_IN, myPosition, 3) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.TENSION_ROLLER_IN)
                    'if the tension rollers are assigned outputs, we are cutting the easter egg, so we are clamped and I just want to wait for the next part in
                    Exit Sub
                End If
            End If
            'if we are using hspusher as the normal clamp
            If modFenveTra.bHasDoorMachineCabinet = True Then
                ' A zero part length or zero saw distance means that clamp is not set up, and the
                ' test is skipped.
                If modFenveTra.FabRun.CurrentPartLength <> 0 And modFenveTra.SawToHFabOut <> 0 Then
                    'we are cutting the door, so if we are clamped, I just want to wait for next part to get in and for us to extend the saw
                    If iPosition - modFenveTra.FabRun.CurrentPartLength < modFenveTra.SawToHFabOut Then
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                        If OKToApplyHorizontalClamp(modFenveTra.TENSION_ROLLER_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.TENSION_ROLLER_IN)
                        Exit Sub
                    End If
                End If

                'we are cutting the side of the jamb
                If modFenveTra.FabRun.CurrentPartLength <> 0 And modFenveTra.SawToHFabIn <> 0 Then
                    'we are cutting the door, so if we are clamped, I just want to wait for next part to get in and for us to extend the saw
                    If iPosition - modFenveTra.FabRun.CurrentPartLength < modFenveTra.SawToHFabIn Then
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                        If OKToApplyHorizontalClamp(modFenveTra.TENSION_ROLLER_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.TENSION_ROLLER_IN)
                        Exit Sub
                    End If
                End If
            End If

            'we are cutting the side of the jamb
            If modFenveTra.FabRun.CurrentPartLength <> 0 And modFenveTra.SawToTensionRollerIn <> 0 Then
                'we are cutting the door, so if we are clamped, I just want to wait for next part to get in and for us to extend the saw
                If iPosition - modFenveTra.FabRun.CurrentPartLength < modFenveTra.SawToTensionRollerIn Then
                    If OKToApplyHorizontalClamp(modFenveTra.TENSION_ROLLER_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.TENSION_ROLLER_IN)
                End If
            End If
            ' Exits whether or not a clamp was applied, so for tension roller machines the later
            ' branches are never reached.
            Exit Sub
        End If

        If modFenveTra.ROLL_S_OUT <> -1 Then 'if the saw architecture has a side movement that isnt IN
            If modFenveTra.FabRun.CurrentPartLength <> 0 And modFenveTra.SawToHSawOut <> 0 Then
                'Calculate the offset from the black saw to the hyd saw when clamps are applied
                If modFenveTra.SawToBlackSawOut <> 0 And modFenveTra.SawHClampAngle <> System.Math.PI / 2 And modFenveTra.SawHClampAngle <> 0 Then
                    'Hold the last position
                    offset = System.Math.Abs((modFenveTra.SawToHSawOut - modFenveTra.SawToBlackSawOut) / System.Math.Tan(modFenveTra.SawHClampAngle))
                    ' This reduces to SawToHSawOut + Tan(angle) * (offset - PartDepth). Example:
                    ' HSawOut 20, BlackSawOut 10, angle PI/4 gives offset 10; with depth 4,
                    ' PosAtLastEnd = 20 + 1 * 6 = 26.
                    PosAtLastEnd = modFenveTra.SawToBlackSawOut + (modFenveTra.SawToHSawOut - modFenveTra.SawToBlackSawOut) + System.Math.Tan(modFenveTra.SawHClampAngle) * (offset - modFenveTra.FabRun.PartDepth)
                    If (iPosition - modFenveTra.FabRun.CurrentPartLength) < PosAtLastEnd Then
                        'turn on the sideOUT clamp
                        modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_S_OUT)

                        'try to run the sideIN clamp, if it is a proximity
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_S_IN, myPosition, 0.0#) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_S_IN)

                        ' Old 1400 machines never get the front clamps from this routine; only the
                        ' side clamps are tried.
                        If Not modFenveTra.bIsOld1400 Then
                            'turn on the saws hclamp out
                            If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)

                            'turn on the black saws hclamp in
                            If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                        End If
                        Exit Sub
                    End If
                Else
                    'figure out the last Position at which I could have cut the part
                    'I need to leave a tab to clamp on, so the tabsize is the amount I can cut without moving beyond the last clamp Position
                    'so PosAtLastEnd equals the clamp out Position minus the amount of part length I can have cut without moving the next part into the clamps any farther
                    If (iPosition - modFenveTra.FabRun.CurrentPartLength) < modFenveTra.SawToHSawOut Then
                        'turn on the sideclamp If we have it
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_S_OUT, myPosition, 1.0#) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_S_OUT)

                        'try to run the side clamp, if it only has vacuum
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_S_IN, myPosition, 1.0#) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_S_IN)

                        'turn on the hyd saw clamps
                        If Not modFenveTra.bIsOld1400 Then
                            If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)

                            'turn on the black saws hclamp in
                            If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                        End If
                        Exit Sub
                    End If

                End If
            Else
                ' The listed models are excluded; every other model clamps as soon as the saw eye
                ' input is on, even with no part length or saw distance set.
                If Not (modFenveTra.RhinoVersion = modFenveTra.RV.v1100 Or modFenveTra.RhinoVersion = RV.v1100_Sigma7 Or modFenveTra.RhinoVersion = RV.v1150 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1350 _
                   Or modFenveTra.RhinoVersion = modFenveTra.RV.v1650 Or modFenveTra.RhinoVersion = modFenveTra.RV.v545_2 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1400_30 Or _
                   modFenveTra.RhinoVersion = modFenveTra.RV.v9600 Or modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS Or modFenveTra.RhinoVersion = modFenveTra.RV.v9700 Or _
                   modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS Or modFenveTra.RhinoVersion = modFenveTra.RV.v345) And modFenveTra.Yas1.SawEyeIN Then
                    modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_S_OUT)
                    'try to run the side clamp, if it only has vacuum

                    If OKToApplyHorizontalClamp(modFenveTra.ROLL_S_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_S_IN)
                    If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)
                    If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                    Exit Sub
                End If
            End If
        End If

        If modFenveTra.ROLL_S_IN <> -1 Then

            If modFenveTra.FabRun.CurrentPartLength <> 0 And modFenveTra.SawToHSawIn <> 0 Then
                'Calculate the offset from the black saw to the hyd saw when clamps are applied
                If modFenveTra.SawToBlackSawIn <> 0 And modFenveTra.SawHClampAngle <> System.Math.PI / 2 And modFenveTra.SawHClampAngle <> 0 Then

                    ' Unlike the side-out branch, offset keeps its sign here. Example: HSawIn 20,
                    ' BlackSawIn 10, Tan 1 gives offset 10; with depth 4, PosAtLastEnd = 20 - 10 -
                    ' 1 * 6 = 4.
                    offset = (modFenveTra.SawToHSawIn - modFenveTra.SawToBlackSawIn) / System.Math.Tan(modFenveTra.SawHClampAngle)
                    PosAtLastEnd = modFenveTra.SawToHSawIn - modFenveTra.SawToBlackSawIn - System.Math.Tan(modFenveTra.SawHClampAngle) * (offset - modFenveTra.FabRun.PartDepth)
                    'figure out the last Position at which I could have cut the part
                    'I need to leave a tab to clamp on, so the tabsize is the amount I can cut without moving beyond the last clamp Position
                    'so PosAtLastEnd equals the clamp out Position minus the amount of part length I can have cut without moving the next part into the clamps any farther
                    If (iPosition - modFenveTra.FabRun.CurrentPartLength) < PosAtLastEnd Then
                        'try to run the sideIN clamp, if it only has vacuum
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_S_IN, myPosition, 0.0#) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_S_IN)
                        'turn on the saws hclamp in
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)
                        'turn on the black saws hclamp out
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                        Exit Sub
                    End If
                Else
                    If (iPosition - modFenveTra.FabRun.CurrentPartLength) < modFenveTra.SawToHSawIn Then
                        'try to run the side clamp, if it only has vacuum
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_S_IN, myPosition, 0.0#) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_S_IN)
                        'turn on the saws hclamp in
                        If Not modFenveTra.bIsOld1400 Then
                            If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)
                            'turn on the black saws hclamp out
                            If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                        End If
                        Exit Sub
                    End If
                End If
            Else
                ' This list also excludes the v145 variants, which the side-out list does not.
                If Not (modFenveTra.RhinoVersion = modFenveTra.RV.v1100 Or modFenveTra.RhinoVersion = RV.v1100_Sigma7 Or modFenveTra.RhinoVersion = RV.v1150 Or modFenveTra.RhinoVersion = modFenveTra.RV.v145 Or modFenveTra.RhinoVersion = modFenveTra.RV.v145_Sigma7Brivatia Or modFenveTra.RhinoVersion = modFenveTra.RV.v145_Sigma7 _
               Or modFenveTra.RhinoVersion = modFenveTra.RV.v1350 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1650 Or modFenveTra.RhinoVersion = modFenveTra.RV.v545_2 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1400_30 Or modFenveTra.RhinoVersion = modFenveTra.RV.v9600 Or modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS Or modFenveTra.RhinoVersion = modFenveTra.RV.v9700 Or modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS Or modFenveTra.RhinoVersion = modFenveTra.RV.v345) And modFenveTra.Yas1.SawEyeIN Then
                    If OKToApplyHorizontalClamp(modFenveTra.ROLL_S_IN, myPosition, 0.0#) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_S_IN)
                    If Not modFenveTra.bIsOld1400 Then
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)
                        If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                    End If
                    Exit Sub
                End If
            End If
        End If

        'if we are still not exiting because we will be clamped next time around
        If Not modFenveTra.bIsOld1400 And modFenveTra.FabRun.CurrentPartLength <> 0 And modFenveTra.SawToHFabOut <> 0 Then
            If (iPosition - modFenveTra.FabRun.CurrentPartLength) < modFenveTra.SawToHFabOut Then

                'try to run the h-clamps
                If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)
                If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)

                Exit Sub
            End If
        Else

            ' The v1400 is excluded separately from the list, so it never takes this early clamp.
            If Not (modFenveTra.RhinoVersion = modFenveTra.RV.v1100 Or modFenveTra.RhinoVersion = RV.v1100_Sigma7 Or modFenveTra.RhinoVersion = RV.v1150 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1350 _
                Or modFenveTra.RhinoVersion = modFenveTra.RV.v1650 Or modFenveTra.RhinoVersion = modFenveTra.RV.v545_2 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1400_30 Or modFenveTra.RhinoVersion = modFenveTra.RV.v345 _
                ) And modFenveTra.Yas1.SawEyeIN And Not modFenveTra.RhinoVersion = modFenveTra.RV.v1400 Then 'this takes the tabs out of the door on the 1400s
                If Not modFenveTra.bIsOld1400 Then
                    If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)
                    If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
                End If
                Exit Sub
            End If
        End If
        If modFenveTra.bHasDoorMachineCabinet Then
            ' The front-in clamp is only retried while Output_Array shows it off, so one already
            ' on is not switched again.
            If Not Output_Array(modFenveTra.ROLL_F_IN) And iPosition - modFenveTra.FabRun.CurrentPartLength < modFenveTra.SawToHFabIn Then
                If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
            End If
        End If

        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next

    End Sub
    ''' <summary>
    ''' For the old 1400 with bClampOnlyFurthest set: of the two saw clamps only the one furthest
    ''' from the blade that may close is turned on, ROLL_F_IN (SawToHFabIn) before ROLL_F_OUT
    ''' (SawToHFabOut). SMMove opens both again before the pusher moves.
    ''' </summary>
    Public Sub ClampOnlyFurthest()
        On Error GoTo errHandler
        Dim myPosition As Single
        If modFenveTra.Demo Then
            myPosition = modFenveTra.MASTER_POSITION(0)
        Else
            myPosition = modFenveTra.Yas1.SMPosition(modFenveTra.mPusher, False)
        End If
        If OKToApplyHorizontalClamp(modFenveTra.ROLL_F_IN, myPosition, 0.25) Then
            modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_IN)
        ElseIf OKToApplyHorizontalClamp(modFenveTra.ROLL_F_OUT, myPosition, 0.25) Then
            modFenveTra.Yas1.TurnOnOutput(modFenveTra.ROLL_F_OUT)
        End If
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' Returns False for unassigned outputs (negative numbers) and for any clamp whose saw distance
    ''' plus BufferDistance has not yet been cleared by the pusher, or by the last part's trailing
    ''' end when that is above zero. Output numbers that match no case return True.
    ''' </summary>
    Private Function OKToApplyHorizontalClamp(ByVal OutputNumber As Integer, ByVal PusherPosition As Single, ByVal BufferDistance As Single) As Boolean

        On Error GoTo errHandler
        'this function will determine if it is OK to turn on a horizonal clamp. If it should be ok, it will check
        'the clamp status input. If the clamp it is OK to turn on that clamp, then it will return true to indicate that
        'the code in the calling program can go ahead and turn on the clamp

        If OutputNumber < 0 Then Return False 'don't try to clamp outputs that don't exist

        ' Select Case takes the first matching case, so if two of these globals share an output
        ' number, only the distance for the earlier case is checked.
        Select Case OutputNumber
            Case Is = modFenveTra.TENSION_ROLLER_IN
                ' Example: trailing end 30, SawToTensionRollerIn 28, buffer 3 gives 30 <= 31, so
                ' the clamp stays off.
                If (modFenveTra.FabRun.LastPartTrailPosition) > 0 And (modFenveTra.FabRun.LastPartTrailPosition <= modFenveTra.SawToTensionRollerIn + BufferDistance) Then Return False
                If PusherPosition <= modFenveTra.SawToTensionRollerIn + BufferDistance Then
                    Return False 'not safe to change the clamp
                End If
            Case Is = modFenveTra.ROLL_F_IN
                If (modFenveTra.FabRun.LastPartTrailPosition) > 0 And modFenveTra.FabRun.LastPartTrailPosition <= modFenveTra.SawToHFabIn + BufferDistance Then Return False
                If PusherPosition <= modFenveTra.SawToHFabIn + BufferDistance Then
                    Return False 'not safe to change the clamp
                End If
            Case Is = modFenveTra.ROLL_F_OUT
                If (modFenveTra.FabRun.LastPartTrailPosition) > 0 And modFenveTra.FabRun.LastPartTrailPosition <= modFenveTra.SawToHFabOut + BufferDistance Then Return False
                If PusherPosition <= modFenveTra.SawToHFabOut + BufferDistance Then
                    Return False 'not safe to change the clamp
                End If
            ' ROLL_S_IN is gated by the SawToHSawIn distance of the side-in clamp.
            Case Is = modFenveTra.ROLL_S_IN
                If (modFenveTra.FabRun.LastPartTrailPosition) > 0 And modFenveTra.FabRun.LastPartTrailPosition <= modFenveTra.SawToHSawIn + BufferDistance Then Return False
                If PusherPosition <= modFenveTra.SawToHSawIn + BufferDistance Then
                    Return False 'not safe to change the clamp
                End If
            Case Is = modFenveTra.ROLL_S_OUT
                If (modFenveTra.FabRun.LastPartTrailPosition) > 0 And modFenveTra.FabRun.LastPartTrailPosition <= modFenveTra.SawToHSawOut + BufferDistance Then Return False
                If PusherPosition <= modFenveTra.SawToHSawOut + BufferDistance Then
                    Return False 'not safe to change the clamp
                End If
            Case Is = modFenveTra.TENSION_ROLLER_OUT
                If (modFenveTra.FabRun.LastPartTrailPosition) > 0 And modFenveTra.FabRun.LastPartTrailPosition <= modFenveTra.SawToTensionRollerOut + BufferDistance Then Return False
                If PusherPosition <= modFenveTra.SawToTensionRollerOut + BufferDistance Then
                    Return False 'not safe to change the clamp
                End If
        End Select
        Return True

errHandler:
        SafelyDisplayError(Err.Description, "")
        ' Any runtime error reports the message and answers False, so a failure never turns a
        ' clamp on.
        Return False
        Resume

    End Function

    ''' <summary>
    ''' Returns True once all running stations have confirmed the halt, or False if a runtime error
    ''' was raised. With Option Strict Off the return type is Object.
    ''' </summary>
    Public Function ResetSystemHalt()
        On Error GoTo errHandler

        'Reset Rhino
        If bTopRunning Then

            ' Each loop keeps raising SystemHalt until that station reports "SYSTEM HALT", so the
            ' status string must be updated from elsewhere (another thread or event) or the loop
            ' spins forever and blocks the caller. Nothing yields or times out inside the loop.
            While (TopFabStatus <> "SYSTEM HALT")
                SystemHalt = True
            End While
        End If

        If bFrontRunning Then
            While (FrontFabStatus <> "SYSTEM HALT")
                SystemHalt = True
            End While
        End If

        If bBottomRunning Then
            While (BottomFabStatus <> "SYSTEM HALT")
                SystemHalt = True
            End While
        End If

        If bBackRunning Then
            While (BackFabStatus <> "SYSTEM HALT")
                SystemHalt = True
            End While
        End If

        ' The halt flag is cleared only after every running station has confirmed the halt; a
        ' station whose running flag is False is not waited for.
        SystemHalt = False
        Return True

errHandler:
        SafelyDisplayError(Err.Description, "")
        Return False
        Resume
        Resume Next

    End Function
    ''' <summary>
    ''' Returns 1 when no runtime error is raised and 0 if one is. Single division by zero gives
    ''' Infinity, and Math.Sqrt of a negative value gives NaN, so neither raises an error.
    ''' </summary>
    Public Function BevelStrokeCalculations(ByVal angle As Single, ByVal stickWidth As Single, ByVal stickHeight As Single, ByVal bladeDiameter As Single, ByVal sawOffset As Single, ByVal zOffset As Single, ByVal CutAngleDegrees As Single, ByVal CutAngle2Degrees As Single, ByVal SawKerf As Single) As Single

        On Error GoTo errHandler
        Dim CutAngleRadians As Single 'angles in radians for calculations
        Dim CutAngle2Radians As Single
        Dim hypThird, hyp, hypFirst, thirdLeg, secondLeg, otherHypThird As Single
        Dim adjThird, adjFirst, otherAdjThird, otherOppThird As Single
        Dim oppThird, oppFirst, HypSum, BottomHypSum As Single
        Dim SawRadiusAreg As Single
        Dim SawRadiusBreg As Single
        Dim Oppsum As Single

        'SawKerf=1 if we want to compensate for the kerf, 0 if not
        CutAngleRadians = System.Math.PI / 180 * CutAngleDegrees
        ' Degrees to radians: 45 degrees gives PI/180 * 45 = 0.7854.
        CutAngle2Radians = System.Math.PI / 180 * CutAngle2Degrees
        ' Only the four ranges below do any work. Angles below 44 or above 136, and values falling
        ' in the gaps between ranges (for example 84.9995 or 95.0005), match no case.
        Select Case angle 'which cut are we making?
            Case 44 To 84.999
                ' Example at 45 degrees with sawOffset 2: oppFirst = 2, hyp = 2.828. With zOffset
                ' 1, secondLeg = 1.828 and hypThird = 2.586.
                hypFirst = sawOffset 'this is hypFirst
                oppFirst = hypFirst * System.Math.Tan(CutAngleRadians)  'this is oppFirst
                hyp = hypFirst / System.Math.Cos(CutAngleRadians) 'This is hyp
                secondLeg = hyp - zOffset 'This is secondLeg
                adjThird = secondLeg / System.Math.Tan(CutAngleRadians) 'this is adjThird
                hypThird = secondLeg / System.Math.Sin(CutAngleRadians) 'this is hypThird
                thirdLeg = stickHeight - secondLeg 'This is thirdleg
                otherAdjThird = thirdLeg / System.Math.Tan(CutAngleRadians) 'this is otherAdjThird
                otherHypThird = thirdLeg / System.Math.Sin(CutAngleRadians) 'this is otherHypThird
                HypSum = oppFirst + otherHypThird
                BottomHypSum = oppFirst - hypThird
                ' If HypSum exceeds the blade radius, the value under the root is negative and the
                ' result is NaN.
                SawRadiusAreg = System.Math.Sqrt((bladeDiameter / 2) ^ 2 - HypSum ^ 2)
                SawRadiusBreg = System.Math.Sqrt((bladeDiameter / 2) ^ 2 - BottomHypSum ^ 2)
            Case 85 To 89.999
                hyp = sawOffset
                ' The 85 to 89.999 case uses the first cut angle, while the 90 to 95 case uses the
                ' second. Both divide by secondLeg, which is zero when zOffset equals hypFirst.
                hypFirst = hyp * System.Math.Cos(CutAngleRadians)
                oppFirst = hyp * System.Math.Sin(CutAngleRadians)
                secondLeg = zOffset - hypFirst
                adjThird = oppFirst
                hypThird = secondLeg / System.Math.Sin(CutAngleRadians) 'this is hypThird
                adjFirst = secondLeg / System.Math.Tan(CutAngleRadians)
                oppThird = adjThird - adjFirst
                thirdLeg = stickHeight
                otherAdjThird = oppThird
                otherHypThird = hypThird * thirdLeg / secondLeg
                otherOppThird = adjFirst * thirdLeg / secondLeg
                Oppsum = otherAdjThird - otherOppThird
                HypSum = hypThird + otherHypThird
                BottomHypSum = hypThird
                SawRadiusAreg = System.Math.Sqrt((bladeDiameter / 2) ^ 2 - HypSum ^ 2)
                SawRadiusBreg = System.Math.Sqrt((bladeDiameter / 2) ^ 2 - BottomHypSum ^ 2)

            Case 90 To 95
                ' In a Bevel 90 case we have a problem, the original calculations were netting the same lengths for
                ' both blades( which was wrong ) so we are compensating by making the SawKerf calculations added to 
                ' correct for the extra blade width
                hyp = sawOffset
                hypFirst = hyp * System.Math.Cos(CutAngle2Radians)
                oppFirst = hyp * System.Math.Sin(CutAngle2Radians)
                secondLeg = zOffset - hypFirst
                adjThird = oppFirst
                hypThird = secondLeg / System.Math.Sin(CutAngle2Radians) 'this is hypThird
                adjFirst = secondLeg / System.Math.Tan(CutAngle2Radians)
                oppThird = adjThird - adjFirst
                thirdLeg = stickHeight
                otherAdjThird = oppThird
                otherHypThird = hypThird * thirdLeg / secondLeg
                otherOppThird = adjFirst * thirdLeg / secondLeg
                Oppsum = otherAdjThird - otherOppThird
                ' The kerf term uses Tan(CutAngleDegrees - 90). At 90 degrees it is 0; at 95
                ' degrees with SawKerf 1 it takes about 0.0875 off HypSum.
                HypSum = hypThird + otherHypThird - (SawKerf * System.Math.Tan(System.Math.PI / 180 * (CutAngleDegrees - 90))) 'The SawKerf calculation is added to 
                ' correct for the extra blade width
                BottomHypSum = ((hypThird - SawKerf) * System.Math.Tan(System.Math.PI / 180 * (CutAngleDegrees - 90)))
                SawRadiusAreg = System.Math.Sqrt((bladeDiameter / 2) ^ 2 - HypSum ^ 2)

            Case 95.001 To 136
                ' The kerf is added to the saw offset only in this range. With SawKerf 0 the
                ' offset is used unchanged.
                hypFirst = sawOffset + SawKerf
                oppFirst = hypFirst * System.Math.Tan(CutAngle2Radians)  'this is oppFirst
                hyp = hypFirst / System.Math.Cos(CutAngle2Radians) 'This is hyp
                secondLeg = hyp - zOffset 'This is secondLeg
                adjThird = secondLeg / System.Math.Tan(CutAngle2Radians) 'this is adjThird
                hypThird = secondLeg / System.Math.Sin(CutAngle2Radians) 'this is hypThird
                thirdLeg = stickHeight - secondLeg 'This is thirdleg
                otherAdjThird = thirdLeg / System.Math.Tan(CutAngle2Radians) 'this is otherAdjThird
                otherHypThird = thirdLeg / System.Math.Sin(CutAngle2Radians) 'this is otherHypThird
                HypSum = oppFirst + otherHypThird
                BottomHypSum = oppFirst - hypThird
                SawRadiusAreg = System.Math.Sqrt((bladeDiameter / 2) ^ 2 - HypSum ^ 2)
                SawRadiusBreg = System.Math.Sqrt((bladeDiameter / 2) ^ 2 - BottomHypSum ^ 2)
        End Select

        Return 1

errHandler:
        SafelyDisplayError(Err.Description, "")
        Return 0
        Resume

    End Function
#End Region
End Module
