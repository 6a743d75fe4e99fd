' Handles the Home button: it checks cutting oil and heat-exchanger fluid, homes each enabled axis
' through Yas1, parks the gripper and pusher, starts the conveyors and returns to the main menu.
' Axis homing runs one of two ways. It can run inline in a fixed order, with drill heads, saws,
' miter and bevel first and the pusher and gripper last. Or it can run on a background thread
' running MultiThreadingHome while this method polls the shared aHomeStatus array. The shared
' flags Stop_Button(0) and SystemHalt are cleared at the start and checked after each move: a stop
' abandons the home and restores the controls, while a halt clears itself and restarts the drill
' section from hmDR. A low heat-exchanger reading that the operator retries jumps back to
' Hydraulic_retry.
Imports System.Threading

Partial Public Class ctlHomeMultiThreading
    Inherits TelneDex.BaseUC


    ''' <summary>
    ''' btnHome stays disabled while the sequence runs and most exits below re-enable it, so
    ''' repeated clicks cannot start a second home on top of a running one.
    ''' </summary>
    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click

        ' Count and Count2 count sensor polls in the two heat-exchanger fluid checks.
        Dim Count As Integer
        Dim Count2 As Integer

        ' unset these so we don't stop midway thru home
        Stop_Button(0) = False
        SystemHalt = False
        ' Disabled here and re-enabled at each normal or stop exit.
        btnHome.Enabled = False

        ' checking cutting oil level
        If Not RhinoVersion = RV.vRhinoPusher_1 And Not RhinoVersion = RV.vRhinoStop_1 And Not RhinoVersion = RV.vRhinoPusher_2 And Not RhinoVersion = RV.vRhinoStop_2 And Yas1.check_oil() Then 'Changed to add G2 12/13/99
            CALTENIX.OPTMSG("CUTTING OIL IS LOW OR EMPTY - ADD OIL!")
        End If

' Retry target for both fluid checks; jumping here from the later check repeats the status clear
' and the whole homing sequence, but not the oil check.
Hydraulic_retry:

        ' check hydraulic flow
        If DrillType = 2 Then ' spindlespeed drills
            ' The message form is shown without buttons, and DoEvents lets it paint before the
            ' blocking sensor poll starts.
            frmOPTMSG.lblMessageLabel.Text = "CHECKING HEAT EXCHANGER FLUID LEVEL"
            frmOPTMSG.btnAffirmative.Visible = False
            frmOPTMSG.btnNegative.Visible = False
            frmOPTMSG.Show()
            frmOPTMSG.TopMost = True
            Application.DoEvents()
            Yas1.TURN_HEAT_EXCHANGER_ON()
            Count = 0
            ' Polls while the exchanger runs, every 0.3 s; Count exits after the 21st wait, so the
            ' level gets about 6.3 s to come up before the final read below.
            Do While Yas1.LOW_FLUID_SENSOR()
                Wait(0.3)
                Count = Count + 1
                If Count > 20 Then
                    Exit Do
                End If
            Loop
            If Yas1.LOW_FLUID_SENSOR() Then
                ' On retry the fluid check starts over; otherwise homing carries on with low fluid
                ' and the exchanger is switched off.
                If OptRetry("HEAT EXCHANGER FLUID IS LOW OR EMPTY - ADD FLUID!") Then GoTo Hydraulic_retry
            End If
            Yas1.TURN_HEAT_EXCHANGER_OFF()
            If Not frmOPTMSG Is Nothing Then
                frmOPTMSG.Dispose()
                frmOPTMSG = Nothing
            End If
        End If

        ' CLEAR STATUS MESSAGES
        For X As Integer = 0 To aHomeStatus.Count - 1
            ' Blanking every slot matters for the threaded branch, which waits while any slot
            ' still reads "Homing...".
            aHomeStatus(X) = ""
        Next X

        ' A true result from Yas1.SMStop(0) ends the home before any axis moves.
        If Yas1.SMStop(0) Then
            btnHome.Enabled = True
            Exit Sub
        End If

        ' Stop_Button(0) was cleared at the start, so it is true here only if it was set again
        ' during the oil or fluid checks.
        If Stop_Button(0) Then
            btnHome.Enabled = True
            Exit Sub
        End If

        ' A halt raised before homing is cleared and the home continues instead of exiting.
        If SystemHalt Then
            btnHome.Enabled = True
            SystemHalt = False
        End If

        ' unconditionally disable multithreading during this upgrade
        If RhinoVersion = RV.v545_2 Then
            tsMultithreading.Checked = False
        End If

        SkipHomeToggles = False

        ' Sequential branch: taken when multithreading is off, which is always the case for v545_2
        ' after the line above, or on v345 whatever the toggle says.
        If tsMultithreading.Checked = False Or RhinoVersion = RV.v345 Then

            ' NOTE THAT THIS SECTION DOES NOT WORK IN CURRENT FORM - MOVE/COPY MODULES IN REVISED FORM TO MATCH MULITHREADING
            '   "IF" OTHERWISE WILL GIVE PROBLEMS.

            hmDR:

            ' Each axis follows one pattern: mark its aHomeStatus slot "Homing...", call
            ' Yas1.SMHome, mark "Complete", then test stop and halt. A stop exits and restores
            ' btnHome, the cursor and the control. A halt clears SystemHalt and jumps to hmDR, so
            ' the drill axes are homed again from the top Z axis. The top and bottom heads home Z,
            ' X, Y; the front and back heads home X, Z, Y.
            If bHasDrills Then
                If tsTopOn.Checked = True Then
                    aHomeStatus(mTZ) = "Homing..."
                    Yas1.SMHome(mTZ)
                    aHomeStatus(mTZ) = "Complete"

                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If

                    aHomeStatus(mTX) = "Homing..."
                    Yas1.SMHome(mTX)
                    aHomeStatus(mTX) = "Complete"

                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If

                    aHomeStatus(mTY) = "Homing..."
                    Yas1.SMHome(mTY)
                    aHomeStatus(mTY) = "Complete"

                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If

                End If
                If tsBottomOn.Checked Then
                    aHomeStatus(mBZ) = "Homing..."
                    Yas1.SMHome(mBZ)
                    aHomeStatus(mBZ) = "Complete"

                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If

                    aHomeStatus(mBX) = "Homing..."
                    Yas1.SMHome(mBX)
                    aHomeStatus(mBX) = "Complete"

                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If

                    aHomeStatus(mBY) = "Homing..."
                    Yas1.SMHome(mBY)
                    aHomeStatus(mBY) = "Complete"

                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If

                End If

                If tsFrontOn.Checked Then
                    aHomeStatus(mFX) = "Homing..."
                    Yas1.SMHome(mFX)
                    aHomeStatus(mFX) = "Complete"

                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If

                    aHomeStatus(mFZ) = "Homing..."
                    Yas1.SMHome(mFZ)
                    aHomeStatus(mFZ) = "Complete"

                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If

                    aHomeStatus(mFY) = "Homing..."
                    Yas1.SMHome(mFY)
                    aHomeStatus(mFY) = "Complete"

                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If

                End If

                '_______________________ Optional Back Drills ____________________
                If mBackX <> -1 Then
                    ' An index of -1 marks an axis the machine lacks; only mBackX is tested, so
                    ' mBackZ and mBackY are homed under the same condition.
                    If tsBackOn.Checked Then
                        aHomeStatus(mBackX) = "Homing..."
                        Yas1.SMHome(mBackX)
                        aHomeStatus(mBackX) = "Complete"
                        If Stop_Button(0) Then
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If

                        If SystemHalt Then
                            SystemHalt = False
                            GoTo hmDR
                        End If

                        aHomeStatus(mBackZ) = "Homing..."
                        Yas1.SMHome(mBackZ)
                        aHomeStatus(mBackZ) = "Complete"

                        If Stop_Button(0) Then
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If

                        If SystemHalt Then
                            SystemHalt = False
                            GoTo hmDR
                        End If

                        aHomeStatus(mBackY) = "Homing..."
                        Yas1.SMHome(mBackY)
                        aHomeStatus(mBackY) = "Complete"
                        If Stop_Button(0) Then
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If

                        If SystemHalt Then
                            SystemHalt = False
                            GoTo hmDR
                        End If
                    End If
                End If

            End If 'BHASDRILLS

            If mStroke <> -1 Then
                If tsSawOn.Checked Then
                    ' The stroke axis, then the second saw and the miter when their indices are
                    ' not -1, are all homed only while tsSawOn is checked. A halt after any of
                    ' them also jumps to hmDR, so the drill axes are rehomed before the saw again.
                    aHomeStatus(mStroke) = "Homing..."
                    Yas1.SMHome(mStroke)
                    aHomeStatus(mStroke) = "Complete"
                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If
                    If SystemHalt Then
                        SystemHalt = False
                        ' Make a quick loop solution
                        GoTo hmDR
                    Else
                        If mStroke2 <> -1 Then
                            ' Load the 2nd saw
                            aHomeStatus(mStroke2) = "Homing 2..."
                            ' This slot is marked "Homing 2..." rather than "Homing...".
                            Yas1.SMHome(mStroke2)
                            aHomeStatus(mStroke2) = "Complete"

                            If Stop_Button(0) Then
                                btnHome.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Me.Enabled = True
                                Exit Sub
                            End If

                            If SystemHalt Then
                                SystemHalt = False
                                GoTo hmDR
                            End If

                        End If

                        If mMiter <> -1 Then
                            aHomeStatus(mMiter) = "Homing..."
                            Yas1.SMHome(mMiter)
                            aHomeStatus(mMiter) = "Complete"

                            If Stop_Button(0) Then
                                btnHome.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Me.Enabled = True
                                Exit Sub
                            End If

                            If SystemHalt Then
                                SystemHalt = False
                                GoTo hmDR
                            End If

                        End If
                    End If
                End If

                ' The bevel block sits inside the mStroke test, so a machine without a stroke axis
                ' never homes the bevel. On v1650 it follows tsBevelOn, on other versions
                ' tsBackOn; the stop and halt checks after it run even when neither toggle homed
                ' it.
                If mBevel <> -1 Then
                    If RhinoVersion = RV.v1650 Then
                        If tsBevelOn.Checked Then
                            aHomeStatus(mBevelStroke) = "Homing..."
                            Yas1.SMHome(mBevelStroke)
                            aHomeStatus(mBevelStroke) = "Complete"
                        End If
                    Else
                        If tsBackOn.Checked Then
                            aHomeStatus(mBevelStroke) = "Homing..."
                            Yas1.SMHome(mBevelStroke)
                            aHomeStatus(mBevelStroke) = "Complete"
                        End If
                    End If
                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If
                    If SystemHalt Then
                        SystemHalt = False
                        GoTo hmDR
                    End If
                End If
            End If

            'MUST HOME PUSHER OR STOP LAST OR DAMAGE EQUIPMENT!
            If tsPusherOn.Checked Then
                ' The pusher gets no aHomeStatus updates and no halt check; only a stop ends the
                ' home here.
                Yas1.SMHome(mPusher)

                If Stop_Button(0) Then
                    btnHome.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    Exit Sub
                End If
                'MOVE THE PUSHERS TO THE CURRENT BACKUP DIMENSION
                If MinDim(mPusher) > 0 Then
                    ' After homing, the pusher backs off to its minimum dimension plus 0.125 plus
                    ' Backup, or to 0.125 plus Backup when MinDim is not positive. With MinDim 2
                    ' and Backup 1 it goes to 3.125; the later move to Backup brings it to 1.
                    Yas1.SMMove(MinDim(mPusher) + 0.125 + Backup, mPusher)
                Else
                    Yas1.SMMove(0.125 + Backup, mPusher)
                End If
                If Stop_Button(0) Then
                    btnHome.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    Exit Sub
                End If
            End If

            If OffloaderSystem And bUseUnloader And tsGripperOn.Checked Then 'end of MULTITHREADING FALSE comcernt

                ' "Complete" is written only after the stop check, so a stop leaves the gripper
                ' slot at "Homing...".
                aHomeStatus(mGripper) = "Homing..."
                Yas1.SMHome(mGripper)
                If Stop_Button(0) Then
                    btnHome.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    Exit Sub
                End If

                aHomeStatus(mGripper) = "Complete"

            End If

        Else 'TRAVEL AXES TOGGLES CONTROL ARE OPERATIONAL

            'Start a new tread to perform the operation in the background
            tHome = New Thread(AddressOf MultiThreadingHome)
            ' This thread only waits. The loop below ends once no aHomeStatus entry equals
            ' "Homing...", so if the worker has marked no axis within the half-second delay, the
            ' loop ends at once.
            tHome.Start()

            'Mildly delay so that thread has a chance to get going first
            Wait(0.5)

            Do While aHomeStatus.Contains("Homing...")
                Wait(0.25)
            Loop

            ' Only a stop is checked after the threaded home; a halt raised during it causes no
            ' restart here.
            If Stop_Button(0) Then
                btnHome.Enabled = True
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If

        End If

        ' Runs after either branch. The gripper goes to GripperOutsidePos. Only if SMPosition
        ' shows it got there are the vacuum clamp and, on miter machines, the BACKFENCE_STOPPER
        ' output turned off.
        If OffloaderSystem And bUseUnloader And tsGripperOn.Checked Then
            Yas1.SMMove(GripperOutsidePos, mGripper)
            If Yas1.SMPosition(mGripper) >= GripperOutsidePos Then
                Yas1.Turn_Off_GripperVClamp()
            End If
            If bHasMiter And Yas1.SMPosition(mGripper) >= GripperOutsidePos Then
                Yas1.TurnOffOutput(BACKFENCE_STOPPER)
            End If
        End If

        If tsPusherOn.Checked Then

            ' The pusher is parked at Backup itself, without the 0.125 and MinDim offset used
            ' after homing.
            Yas1.SMMove(Backup, mPusher)

            If Stop_Button(0) Then
                ' Unlike the earlier stop checks, this one calls Halt_ALL_Runs and exits without
                ' re-enabling btnHome in this method.
                Halt_ALL_Runs()
                Exit Sub
            End If

            ' A halt here is cleared and the home continues to the conveyors.
            If SystemHalt Then
                SystemHalt = False
            End If
        End If

        'Start the conveyor motor
        Yas1.ConveyorProgramRUN(mConveyor)

        If OffloaderSystem Then
            ' The outfeed conveyor runs only on offloader systems and is given the advance-outfeed
            ' and conveyor-full port addresses.
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress)
        End If

        ' check hydraulic flow
        If DrillType = 2 Then ' spindlespeed drills
            frmOPTMSG.lblMessageLabel.Text = "CHECKING HEAT EXCHANGER FLUID LEVEL"
            frmOPTMSG.btnAffirmative.Visible = False
            frmOPTMSG.btnNegative.Visible = False
            frmOPTMSG.Show()
            frmOPTMSG.TopMost = True
            Application.DoEvents()
            Yas1.TURN_HEAT_EXCHANGER_ON()
            Count2 = 0
            Do While Yas1.LOW_FLUID_SENSOR
                Wait(0.3)
                Count2 = Count2 + 1
                If Count2 > 20 Then
                    Exit Do
                End If
            Loop
            If Yas1.LOW_FLUID_SENSOR() Then
                ' A retry here jumps back above the status clear, so every enabled axis is homed
                ' again, not just this fluid check repeated.
                If OptRetry("HEAT EXCHANGER FLUID IS LOW OR EMPTY - ADD FLUID!") Then GoTo Hydraulic_retry
            End If
            Yas1.TURN_HEAT_EXCHANGER_OFF()
            If Not frmOPTMSG Is Nothing Then
                frmOPTMSG.Dispose()
                frmOPTMSG = Nothing
            End If

            ' spindle warm up
            If LastSpindleWarmUp.Date <> Now.Date Then
                ' Warm-up runs whenever LastSpindleWarmUp falls on a different calendar date than
                ' now; the time of day is ignored, so the first home after midnight triggers it.
                Yas1.STARTUP_DRILLS()
            End If
        End If

        ' Control and button are re-enabled only on this normal path before switching to the main
        ' menu.
        Me.Enabled = True
        btnHome.Enabled = True

        ShowScreen(ShowScreenTypes.MainMenu)

    End Sub

End Class
