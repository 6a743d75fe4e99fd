' Holds the shared state and routines for stopping a fab run and for keeping the drilling heads
' clear of a part before a pre-drill. CheckForHomedMotors homes each fitted motor whose homed flag
' is false, asking the operator at most once. Halt_ALL_Runs pulls the drills out, stops the oilers
' and withdraws the cut strokes before it halts the pusher, and it tests the stop button and
' SystemHalt after each stroke move. ExecuteCutorTrim hands a cut to the cut test form.
' CheckForPreDrillCollisions compares each face's feature extremes with the clearance the other
' heads leave, moves any head that would touch them back, and records that distance in
' dExtraRetract. An axis index of -1 marks a motor that is not fitted, and every routine here
' skips it.
Imports System.ServiceModel.Diagnostics
Imports ToggleSwitch
Imports TelneDex.YaskawaControls
Imports System.Windows.Forms

Partial Module modFabFunctions
    Public bPusherInPosition As Boolean
    Public bBackedUp As Boolean
    Public bFabRunning As Boolean
    Public bPlunged As Boolean
    Public bConveyorCurtainTripped As Boolean

    Dim tSaw As Threading.Thread
    Dim tPusher As Threading.Thread
    Dim tTop As Threading.Thread
    Dim tFront As Threading.Thread
    Dim tBottom As Threading.Thread
    Dim tBack As Threading.Thread

#Region "Estop START"
    'THIS MUST ALL BE IN MODULE TO BE ABLE TO HALT ALL FOR EMERGENCY STOP
    Public SystemHaltThread As New System.Threading.Thread(AddressOf ResetSystemHalt)
    Public HomeThreads As New List(Of Threading.Thread)
    ''' <summary>
    ''' VB array bounds are upper bounds, so this holds 31 strings, indexes 0 to 30.
    ''' </summary>
    Public aHomeStatus(30) As String
    ''' <summary>
    ''' Has five slots, 0 to 4, and slot 0 is never written here because Locations starts at 1.
    ''' CheckForPreDrillCollisions writes a slot only when it finds an overlap for that head, so a
    ''' slot with no overlap in the current call keeps whatever value it had before.
    ''' </summary>
    Public dExtraRetract(4) As Double
    ''' <summary>
    ''' The dExtraRetract slot of each head: 1 top (mTZ), 2 bottom (mBZ), 3 front (mFX), 4 back
    ''' (mBackX), the order ctlFab6FabJob reads them in.
    ''' </summary>
    Public Enum Locations
        mtTop = 1
        mtBack = 2
        mtLeft = 3
        mtLeftBack = 4
    End Enum
    ''' <summary>
    ''' Set on the first prompt and not cleared in this module. After one prompt, whether it was
    ''' answered YES or NO, later calls home unhomed motors without asking.
    ''' </summary>
    Private bAskedToHome As Boolean
    ''' <summary>
    ''' True when every fitted motor of the groups named in Group ("PUSHER", "SAW" for miter angle,
    ''' stroke and bevel, "TOP", "FRONT", "BOTTOM", "BACK" for that head's X, Y and Z; several may
    ''' be listed) is homed by its HomedMotors flag. Motors not homed are homed with SMHome; with
    ''' bAsk the operator is asked first, once (bAskedToHome), and a NO returns False. False too
    ''' when stop is pressed or a halt comes while homing.
    ''' </summary>
    Public Function CheckForHomedMotors(ByVal Group As String, Optional ByVal bAsk As Boolean = True) As Boolean
        ' Any runtime error, such as a failing SMHome call, jumps to EZError, which shows the
        ' message and returns False.
        On Error GoTo EZError
        ' Motors and Homed are parallel lists, so Homed(i) is the flag for Motors(i). The flags
        ' are Boolean values copied in at this moment, so homing a motor in the loop does not
        ' change them.
        Dim Motors As New List(Of Integer), Homed As New List(Of Boolean), i As Integer

        ' Upper-casing lets callers pass any case, and because the tests use Contains, one string
        ' such as "TOP FRONT" selects several groups. The order in the list is pusher, saw, top,
        ' front, bottom, back, whatever the order of the words in Group.
        Group = Group.ToUpper
        If Group.Contains("PUSHER") Then Motors.AddRange({mPusher}) : Homed.AddRange({HomedMotors.bHomedPusher})
        If Group.Contains("SAW") Then Motors.AddRange({mMiter, mStroke, mBevelStroke}) : Homed.AddRange({HomedMotors.bHomedMiterAngle, HomedMotors.bHomedMiterStroke, HomedMotors.bHomedBevel})
        If Group.Contains("TOP") Then Motors.AddRange({mTX, mTY, mTZ}) : Homed.AddRange({HomedMotors.bHomedTopX, HomedMotors.bHomedTopY, HomedMotors.bHomedTopZ})
        If Group.Contains("FRONT") Then Motors.AddRange({mFX, mFY, mFZ}) : Homed.AddRange({HomedMotors.bHomedFrontX, HomedMotors.bHomedFrontY, HomedMotors.bHomedFrontZ})
        If Group.Contains("BOTTOM") Then Motors.AddRange({mBX, mBY, mBZ}) : Homed.AddRange({HomedMotors.bHomedBottomX, HomedMotors.bHomedBottomY, HomedMotors.bHomedBottomZ})
        If Group.Contains("BACK") Then Motors.AddRange({mBackX, mBackY, mBackZ}) : Homed.AddRange({HomedMotors.bHomedBackX, HomedMotors.bHomedBackY, HomedMotors.bHomedBackZ})

        ' For example, with Group "top", mTX = -1 and only bHomedTopZ False, X is skipped as not
        ' fitted, Y is skipped as homed, and only Z is homed.
        For i = 0 To Motors.Count - 1
            ' A motor that is not fitted counts as done, so a group with no fitted motors returns
            ' True without doing anything.
            If Motors(i) = -1 OrElse Homed(i) Then Continue For
            ' The prompt shows the Group text as it was passed, upper-cased, and not the name of
            ' the single motor that is not homed.
            If bAsk AndAlso Not bAskedToHome Then
                bAskedToHome = True
                If Not OptYesNo("THE " & Group & " MOTORS ARE NOT HOMED." & vbCrLf & "HOME THEM NOW?") Then Return False
            End If
            ' Motors are homed one at a time, in list order. Because the stop check comes after
            ' each one, a stop partway through leaves the earlier motors homed.
            Yas1.SMHome(Motors(i))
            If Stop_Button(0) OrElse SystemHalt Then Return False
        Next
        ' Reached only after every listed motor was either skipped or homed without a stop or
        ' halt.
        Return True
EZError:
        SafelyDisplayError(Err.Description)
        Return False
    End Function
    ''' <summary>
    ''' Stops a run: drills out, oilers off, cutters retracted, then the pusher halted and the
    ''' loader flags cleared. A stop or system halt on the way ends it early, with the fab job
    ''' screen's e-stop when that screen is shown.
    ''' </summary>
    Public Sub Halt_ALL_Runs()

        ' Any runtime error jumps to EZError, which shows the message and skips every remaining
        ' step, including halting the pusher.
        On Error GoTo EZError
        ' The drills are withdrawn and the oilers stopped first and unconditionally, before any
        ' stop or halt test can end the sub.
        Yas1.pull_drills_out()
        Yas1.StopAllOilers()
        Dim bStopPressed As Boolean
        ' The stop state is read after the drills and oilers and before the stroke moves, and it
        ' is written back at the recovery step below.
        bStopPressed = Stop_Button(0)
        'pull cutter all the way out so there is room to rotate the part.
        If mStroke <> -1 Then
            ' Moves the stroke to position 0.25. Right after the move, a pressed stop sends the
            ' fab job screen to its e-stop and ends the sub, and a system halt ends it quietly.
            Yas1.SMMove(0.25, mStroke, False)
            If Stop_Button(0) Then
                If CurScreen = ShowScreenTypes.Fab6FabJob Then CurctlFab6FabJob.GoToEstop()
                Exit Sub
            ElseIf SystemHalt Then
                Exit Sub
            End If
        End If
        ' The second stroke motor, when fitted, gets the same move to 0.25 and the same stop and
        ' halt tests as the first.
        If mStroke2 <> -1 Then
            Yas1.SMMove(0.25, mStroke2, False)
            If Stop_Button(0) Then
                If CurScreen = ShowScreenTypes.Fab6FabJob Then CurctlFab6FabJob.GoToEstop()
                Exit Sub
            ElseIf SystemHalt Then
                Exit Sub
            End If
        End If

        ' Puts the stop flag back to the value it had before the strokes moved. If it was already
        ' set then, the sub ends here with the fab job screen's e-stop, and the pusher is not
        ' halted.
        Stop_Button(0) = bStopPressed
        If Stop_Button(0) Then
            If CurScreen = ShowScreenTypes.Fab6FabJob Then CurctlFab6FabJob.GoToEstop()
            Exit Sub
        ElseIf SystemHalt Then
            Exit Sub
        End If
        ' The pusher is halted only after both strokes have been withdrawn and no stop or halt was
        ' seen.
        Yas1.SMHalt(mPusher, False)
        If CurScreen = ShowScreenTypes.Fab6FabJob Then CurctlFab6FabJob.lblStatus.Text = "PATTERN STOPPED"
        ' Clearing both loader flags here means that after a normal stop the loader is treated as
        ' off and unloaded.
        LOADER_TURNED_ON = False
        AUTO_LOADER_LOADED = False
        Exit Sub
EZError:
        SafelyDisplayError(Err.Description)
    End Sub
    ''' <summary>
    ''' Makes one cut or trim of a run, calibration or part end with the pusher where the caller
    ''' put it: the Location saw ("MITER" or "BEVEL") goes to CutAngle and cuts, through the cut
    ''' test's ExecuteCut, which holds that whole sequence. False when the cut did not finish
    ''' (stop pressed, angle not reached, saw failed). MiterAngle, the two flags before Location,
    ''' LastCutPosition, StickEnd, PusherPosition and the last flag are as the callers know the
    ''' cut; the saw sequence needs none of them.
    ''' </summary>
    Public Function ExecuteCutorTrim(ByVal CutAngle As Single, ByVal MiterAngle As Single, ByVal bTrim As Boolean, ByVal bPartCut As Boolean, ByVal Location As String, ByVal LastCutPosition As Single, ByVal StickEnd As String, ByVal PusherPosition As Single, Optional ByVal bLastFlag As Boolean = False) As Boolean
        ' Any runtime error raised by ExecuteCut is shown and reported as an unfinished cut
        ' (False).
        On Error GoTo EZError
        ' Only CutAngle and Location are passed on. The result is exactly what ExecuteCut returns.
        Return frmCutTest.ExecuteCut(CutAngle, Location)
EZError:
        SafelyDisplayError(Err.Description)
        Return False
    End Function
#End Region

    Public PrevOrientation As String

    'This fucntion works great for parts, but we need something for frames...
    Public Sub CheckForPreDrillCollisions(dvTopExtremes As DataView, dvFrontExtremes As DataView, dvBottomExtremes As DataView, dvBackExtremes As DataView)
        ' dTest holds the target position for each head move. It is clamped so it never goes below
        ' that motor's MinDim.
        Dim dTest As Double
        Dim i As Integer
        ' These are clearance limits in part coordinates: Posz is the top limit, Posy the front
        ' limit, Negz the bottom limit and Negy the back limit. A feature extreme that comes
        ' within 0.125 of a limit is treated as a collision.
        Dim dTestPosz As Double, dTestPosy As Double, dTestPosx As Double, dTestNegz As Double, dTestNegy As Double, dTestNegx As Double
        ' These are threshold axis positions for each head. Each is the tool index less the drill
        ' length, PreDrillOffset and chuck Dim2, and for top and front also less the part height
        ' or part depth.
        Dim mTZPosition As Double, mFXPosition As Double, mBZPosition As Double, mBackXPosition As Double
        Dim sMessage As String
        Dim iCurRowTopCT As Integer
        Dim iCurRowFrontCT As Integer
        Dim iCurRowBottomCT As Integer
        Dim iCurRowBackCT As Integer
        Try
            ' Worked example: ToolIndex 20, DrillLen 4, PreDrillOffset 0.5, PartHeight 3 and Dim2
            ' 2 give a top threshold of 20-4-0.5-3-2 = 10.5.
            If mTZ <> -1 Then
                'if the top tool retracts and hits the part, stop
                mTZPosition = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - FabRun.PartHeight - chuck(1).Dim2
            End If
            If mFX <> -1 Then
                mFXPosition = ToolIndex(mFX) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2 - FabRun.PartDepth 'for surface only...
            End If
            If mBZ <> -1 Then
                mBZPosition = ToolIndex(mBZ) - tool(3).DrillLen - PreDrillOffset - chuck(3).Dim2 'If the Pfb_index down back tool reaches for the part, stop...
            End If
            If mBackX <> -1 Then
                mBackXPosition = ToolIndex(mBackX) - tool(4).DrillLen - PreDrillOffset - chuck(4).Dim2
            End If
            ' The top limit starts at PartHeight + PreDrillOffset. It is lowered by however far
            ' the live Z is past its threshold. With the numbers above and SMPosition 11.5, the
            ' limit is 3.5 - (11.5 - 10.5) = 2.5.
            If mTZ <> -1 Then
                dTestPosz = FabRun.PartHeight + PreDrillOffset 'Dont go smaller than this, or it hits the part
                If Yas1.SMPosition(mTZ) > mTZPosition Then
                    dTestPosz = dTestPosz - (Yas1.SMPosition(mTZ) - mTZPosition)
                End If
            End If
            ' The front limit works the same way on PartDepth and the mFX axis.
            If mFX <> -1 Then
                dTestPosy = FabRun.PartDepth + PreDrillOffset
                If Yas1.SMPosition(mFX) > mFXPosition Then
                    dTestPosy = dTestPosy - (Yas1.SMPosition(mFX) - mFXPosition)
                End If
            End If
            ' The bottom and back limits start at -PreDrillOffset and are raised by how far their
            ' axis is past its threshold. For example, offset 0.5 and an axis 0.3 past its
            ' threshold give -0.5 + 0.3 = -0.2.
            If mBZ <> -1 Then
                dTestNegz = (-1 * PreDrillOffset)
                If Yas1.SMPosition(mBZ) > mBZPosition Then
                    dTestNegz = dTestNegz + (Yas1.SMPosition(mBZ) - mBZPosition)
                End If
            End If
            If mBackX <> -1 Then
                dTestNegy = (-1 * PreDrillOffset)
                If Yas1.SMPosition(mBackX) > mBackXPosition Then
                    dTestNegy = dTestNegy + (Yas1.SMPosition(mBackX) - mBackXPosition)
                End If
            End If
            ' Rows on the top face are checked against the bottom, front and back heads, but not
            ' the top head. Each of the other faces likewise skips the head that faces it. The
            ' rows need MinZ, MaxX and MinX columns, and a missing column throws into the Catch.
            If Not dvTopExtremes Is Nothing AndAlso dvTopExtremes.Count > 0 Then
                For iCurRowTopCT = 0 To dvTopExtremes.Count - 1
                    If Not mBZ = -1 Then
                        ' With dTestNegz -0.2 and MinZ -0.1: -0.1 - 0.125 = -0.225 is below -0.2,
                        ' so the retract is -0.2 - (-0.1) + 0.125 = 0.025.
                        If dvTopExtremes(iCurRowTopCT)("MinZ") - 0.125 < dTestNegz Then
                            dExtraRetract(Locations.mtBack) = dTestNegz - dvTopExtremes(iCurRowTopCT)("MinZ") + 0.125
                            ' Showing the message and leaving with Exit Sub also skips every head
                            ' and row not yet checked.
                            If dExtraRetract(Locations.mtBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            ' In Demo the target is worked out from the computed threshold
                            ' position rather than from the position the motor reports.
                            If Demo Then
                                dTest = mBZPosition - dExtraRetract(Locations.mtBack)
                            Else
                                dTest = Yas1.SMPosition(mBZ) - dExtraRetract(Locations.mtBack)
                            End If
                            ' A target below MinDim is replaced by MinDim plus 1/64 (0.015625).
                            ' When that happens the head moves less than dExtraRetract, although
                            ' the slot still records the full amount.
                            If dTest < MinDim(mBZ) Then dTest = MinDim(mBZ) + 0.015625
                            ' The limits are not recomputed after a move. In live mode, a later
                            ' row that also overlaps is measured from the newly reported position,
                            ' so the head retracts again from there.
                            Yas1.SMMove(dTest, mBZ)
                        End If
                    End If
                    If Not mFX = -1 Then
                        ' With dTestPosy 2.5 and MaxX 2.6: 2.725 is greater than 2.5, so the front
                        ' head retracts by 0.1 + 0.125 = 0.225 from its position.
                        If dvTopExtremes(iCurRowTopCT)("MaxX") + 0.125 > dTestPosy Then
                            dExtraRetract(Locations.mtLeft) = (dvTopExtremes(iCurRowTopCT)("MaxX") - dTestPosy) + 0.125
                            If dExtraRetract(Locations.mtLeft) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mFXPosition - dExtraRetract(Locations.mtLeft)
                            Else
                                dTest = Yas1.SMPosition(mFX) - dExtraRetract(Locations.mtLeft)
                            End If
                            If dTest < MinDim(mFX) Then dTest = MinDim(mFX) + 0.015625
                            Yas1.SMMove(dTest, mFX)
                        End If
                    End If
                    If Not mBackX = -1 Then
                        ' The back head uses the same test as the bottom head, but applied to MinX
                        ' and dTestNegy.
                        If dvTopExtremes(iCurRowTopCT)("MinX") - 0.125 < dTestNegy Then
                            dExtraRetract(Locations.mtLeftBack) = dTestNegy - dvTopExtremes(iCurRowTopCT)("MinX") + 0.125
                            If dExtraRetract(Locations.mtLeftBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBackXPosition - dExtraRetract(Locations.mtLeftBack)
                            Else
                                dTest = Yas1.SMPosition(mBackX) - dExtraRetract(Locations.mtLeftBack)
                            End If
                            If dTest < MinDim(mBackX) Then dTest = MinDim(mBackX) + 0.015625
                            Yas1.SMMove(dTest, mBackX)
                        End If
                    End If
                Next
            End If
            ' Rows on the front face are checked against the top, bottom and back heads, so they
            ' need MaxZ, MinZ and MinX columns.
            If Not dvFrontExtremes Is Nothing AndAlso dvFrontExtremes.Count > 0 Then
                For iCurRowFrontCT = 0 To dvFrontExtremes.Count - 1
                    If Not mTZ = -1 Then
                        ' With the top limit at 2.5 and MaxZ 2.6, the top head retracts by 0.225.
                        ' From a live position of 11.5 the target is 11.275, unless MinDim(mTZ) is
                        ' above that.
                        If dvFrontExtremes(iCurRowFrontCT)("MaxZ") + 0.125 > dTestPosz Then
                            dExtraRetract(Locations.mtTop) = (dvFrontExtremes(iCurRowFrontCT)("MaxZ") - dTestPosz) + 0.125
                            If dExtraRetract(Locations.mtTop) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            Else
                                If Demo Then
                                    dTest = mTZPosition - dExtraRetract(Locations.mtTop)
                                Else
                                    dTest = Yas1.SMPosition(mTZ) - dExtraRetract(Locations.mtTop)
                                End If
                                If dTest < MinDim(mTZ) Then dTest = MinDim(mTZ) + 0.015625
                                Yas1.SMMove(dTest, mTZ)
                            End If
                        End If
                    End If
                    If Not mBZ = -1 Then
                        If dvFrontExtremes(iCurRowFrontCT)("MinZ") - 0.125 < dTestNegz Then
                            dExtraRetract(Locations.mtBack) = dTestNegz - dvFrontExtremes(iCurRowFrontCT)("MinZ") + 0.125
                            If dExtraRetract(Locations.mtBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBZPosition - dExtraRetract(Locations.mtBack)
                            Else
                                dTest = Yas1.SMPosition(mBZ) - dExtraRetract(Locations.mtBack)
                            End If
                            If dTest < MinDim(mBZ) Then dTest = MinDim(mBZ) + 0.015625
                            Yas1.SMMove(dTest, mBZ)
                        End If
                    End If
                    If Not mBackX = -1 Then
                        If dvFrontExtremes(iCurRowFrontCT)("MinX") - 0.125 < dTestNegy Then
                            dExtraRetract(Locations.mtLeftBack) = dTestNegy - dvFrontExtremes(iCurRowFrontCT)("MinX") + 0.125
                            If dExtraRetract(Locations.mtLeftBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBackXPosition - dExtraRetract(Locations.mtLeftBack)
                            Else
                                dTest = Yas1.SMPosition(mBackX) - dExtraRetract(Locations.mtLeftBack)
                            End If
                            If dTest < MinDim(mBackX) Then dTest = MinDim(mBackX) + 0.015625
                            Yas1.SMMove(dTest, mBackX)
                        End If
                    End If
                Next
            End If
            ' Rows on the bottom face are checked against the top, front and back heads, so they
            ' need MaxZ, MaxX and MinX columns.
            If Not dvBottomExtremes Is Nothing AndAlso dvBottomExtremes.Count > 0 Then
                For iCurRowBottomCT = 0 To dvBottomExtremes.Count - 1
                    If Not mTZ = -1 Then
                        If dvBottomExtremes(iCurRowBottomCT)("MaxZ") + 0.125 > dTestPosz Then
                            dExtraRetract(Locations.mtTop) = (dvBottomExtremes(iCurRowBottomCT)("MaxZ") - dTestPosz) + 0.125
                            If dExtraRetract(Locations.mtTop) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            Else
                                If Demo Then
                                    dTest = mTZPosition - dExtraRetract(Locations.mtTop)
                                Else
                                    dTest = Yas1.SMPosition(mTZ) - dExtraRetract(Locations.mtTop)
                                End If
                                If dTest < MinDim(mTZ) Then dTest = MinDim(mTZ) + 0.015625
                                Yas1.SMMove(dTest, mTZ)
                            End If
                        End If
                    End If
                    If Not mFX = -1 Then
                        If dvBottomExtremes(iCurRowBottomCT)("MaxX") + 0.125 > dTestPosy Then
                            dExtraRetract(Locations.mtLeft) = (dvBottomExtremes(iCurRowBottomCT)("MaxX") - dTestPosy) + 0.125
                            If dExtraRetract(Locations.mtLeft) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mFXPosition - dExtraRetract(Locations.mtLeft)
                            Else
                                dTest = Yas1.SMPosition(mFX) - dExtraRetract(Locations.mtLeft)
                            End If
                            If dTest < MinDim(mFX) Then dTest = MinDim(mFX) + 0.015625
                            Yas1.SMMove(dTest, mFX)
                        End If
                    End If
                    If Not mBackX = -1 Then
                        If dvBottomExtremes(iCurRowBottomCT)("MinX") - 0.125 < dTestNegy Then
                            dExtraRetract(Locations.mtLeftBack) = dTestNegy - dvBottomExtremes(iCurRowBottomCT)("MinX") + 0.125
                            If dExtraRetract(Locations.mtLeftBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBackXPosition - dExtraRetract(Locations.mtLeftBack)
                            Else
                                dTest = Yas1.SMPosition(mBackX) - dExtraRetract(Locations.mtLeftBack)
                            End If
                            If dTest < MinDim(mBackX) Then dTest = MinDim(mBackX) + 0.015625
                            Yas1.SMMove(dTest, mBackX)
                        End If
                    End If
                Next
            End If
            ' Rows on the back face are checked against the top, front and bottom heads, so they
            ' need MaxZ, MaxX and MinZ columns.
            If Not dvBackExtremes Is Nothing AndAlso dvBackExtremes.Count > 0 Then
                For iCurRowBackCT = 0 To dvBackExtremes.Count - 1
                    If Not mTZ = -1 Then
                        If dvBackExtremes(iCurRowBackCT)("MaxZ") + 0.125 > dTestPosz Then
                            dExtraRetract(Locations.mtTop) = (dvBackExtremes(iCurRowBackCT)("MaxZ") - dTestPosz) + 0.125
                            If dExtraRetract(Locations.mtTop) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            Else
                                If Demo Then
                                    dTest = mTZPosition - dExtraRetract(Locations.mtTop)
                                Else
                                    dTest = Yas1.SMPosition(mTZ) - dExtraRetract(Locations.mtTop)
                                End If
                                If dTest < MinDim(mTZ) Then dTest = MinDim(mTZ) + 0.015625
                                Yas1.SMMove(dTest, mTZ)
                            End If
                        End If
                    End If
                    If Not mFX = -1 Then
                        If dvBackExtremes(iCurRowBackCT)("MaxX") + 0.125 > dTestPosy Then
                            dExtraRetract(Locations.mtLeft) = (dvBackExtremes(iCurRowBackCT)("MaxX") - dTestPosy) + 0.125
                            If dExtraRetract(Locations.mtLeft) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mFXPosition - dExtraRetract(Locations.mtLeft)
                            Else
                                dTest = Yas1.SMPosition(mFX) - dExtraRetract(Locations.mtLeft)
                            End If
                            If dTest < MinDim(mFX) Then dTest = MinDim(mFX) + 0.015625
                            Yas1.SMMove(dTest, mFX)
                        End If
                    End If
                    If Not mBZ = -1 Then
                        If dvBackExtremes(iCurRowBackCT)("MinZ") - 0.125 < dTestNegz Then
                            dExtraRetract(Locations.mtBack) = dTestNegz - dvBackExtremes(iCurRowBackCT)("MinZ") + 0.125
                            If dExtraRetract(Locations.mtBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBZPosition - dExtraRetract(Locations.mtBack)
                            Else
                                dTest = Yas1.SMPosition(mBZ) - dExtraRetract(Locations.mtBack)
                            End If
                            If dTest < MinDim(mBZ) Then dTest = MinDim(mBZ) + 0.015625
                            Yas1.SMMove(dTest, mBZ)
                        End If
                    End If
                Next
            End If


        Catch ex As Exception
            ' Adds the position of the innermost frame of the exception's stack trace to the
            ' message, so the report shows where in this sub the failure happened.
            Dim st As New System.Diagnostics.StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message)
        End Try
    End Sub

#Region "Structures"


#End Region

#Region "Sync Objects"
    ''' <summary>
    ''' A plain object created once for the module. Every SyncLock on it, from anywhere in the
    ''' program, therefore shares one lock.
    ''' </summary>
    Public SyncObjectCheckForUsableDrops As New Object
    Public SyncObjectStoreDrops As New Object
#End Region

End Module
