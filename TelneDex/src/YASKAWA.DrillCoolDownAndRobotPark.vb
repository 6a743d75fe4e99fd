' Runs an end-of-day spindle cool-down, reads the four drill temperature sensors and switches off
' a drill that is out of range, parks the robot, and moves the drill slides out of the robot's
' way. COOL_DOWN_DRILLS calls CHECK_DRILL_TEMPS once before asking the operator and again on every
' pass of its countdown loop, with the heat exchanger kept running. The routines share the Demo
' flag, which makes each one do nothing, and the SystemHalt flag, which they clear before jumping
' back to a label and repeating their sequence. The status window frmOPTMSG is shown, updated and
' disposed only inside COOL_DOWN_DRILLS.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports MSIYaskawa1400.MSIYaskawa
Imports Microsoft.Win32
Imports ToggleSwitch
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports System.Threading
Imports System.Threading.Timer
Imports System.IO.Ports



Partial Public Class YASKAWA


#Disable Warning IDE0060 ' Remove unused parameter
    ''' <summary>
    ''' Starts every present spindle, runs them for a 300 second countdown while showing live
    ''' temperatures, then turns the heat exchanger off and closes the status window.
    ''' </summary>
    Public Sub COOL_DOWN_DRILLS()
        Dim i As Integer
        On Error GoTo ErrHandler
        Dim T As Boolean
        Dim B As Boolean
        Dim F As Boolean
        Dim BK As Boolean
        Dim WaitTime As Single
        Dim CT As Single
        Dim CB As Single
        Dim CBK As Single
        Dim CF As Single

        Dim StartTime As Date
        Dim dtWait As Date
        Dim tsWait As TimeSpan

        tsWait = New TimeSpan
        If Demo = True Then Exit Sub
        WaitTime = 6000
        ' All drills are switched off before the first temperature read, so the operator sees
        ' readings with nothing spinning.
        AllDrillsOff(False)

        T = True
        B = True
        F = True
        BK = True
        ' Passing True keeps the heat exchanger on; drill switch-off is not skipped, so an
        ' out-of-range drill can still be stopped here.
        CHECK_DRILL_TEMPS(CT, CB, CF, CBK, True, False)
        ' If the operator declines, the routine exits before the heat exchanger or any drill is
        ' started.
        If False = OptYesNo("CURRENT DRILL TEMPS ARE " & vbNewLine & "T=" & CT & " B=" & CB & " BK=" & CBK & " F=" & CF & vbNewLine & "PERFORM END OF DAY ON SPINDLES", False, 0) Then
            Exit Sub
        End If
' Re-entered after a fluid retry or a SystemHalt, which shows the status window and runs the fluid
' check again.
StartOver:
        frmOPTMSG.lblMessageLabel.Text = "RUNNING MAINTENANCE ON SPINDLES WAIT 5 MINUTES"
        frmOPTMSG.btnAffirmative.Visible = False
        frmOPTMSG.btnNegative.Visible = False
        frmOPTMSG.Show()
        frmOPTMSG.TopMost = True
        ' DoEvents lets the window paint before the blocking heat exchanger and wait calls.
        System.Windows.Forms.Application.DoEvents()
        TURN_HEAT_EXCHANGER_ON()
        ' The three second wait comes before the low fluid sensor is read.
        Wait(3)
        If LOW_FLUID_SENSOR() Then
            If Not frmOPTMSG Is Nothing Then
                frmOPTMSG.Dispose()
                frmOPTMSG = Nothing
            End If
            If OptRetry("HEAT EXCHANGER FLUID IS LOW OR EMPTY - ADD FLUID!", False, False, 0) Then
                GoTo StartOver
            Else
                ' When the operator does not retry, the routine stops through SMStop and exits
                ' without starting any spindle.
                SMStop(0, False)
                Exit Sub
            End If
        End If
        ' A Z axis equal to -1 marks a spindle that is not fitted, and that spindle is skipped.
        For i = 1 To 4
            Select Case i
                Case 1
                    If mTZ = -1 Then Exit Select
                    If T = True Then Drill_ON(i, WaitTime, True, False)
                Case 2
                    If mBZ = -1 Then Exit Select
                    If B = True Then Drill_ON(i, WaitTime, True, False)
                Case 3
                    If mFZ = -1 Then Exit Select
                    If F = True Then Drill_ON(i, WaitTime, True, False)
                Case 4
                    If mBackZ = -1 Then Exit Select
                    If BK = True Then Drill_ON(i, WaitTime, True, False)
            End Select
        Next i
        ' StartTime is set again on every pass through StartOver, so a halt restarts the full 300
        ' seconds; UtcNow keeps local clock changes from shifting the countdown.
        StartTime = DateTime.UtcNow
        tsWait = New TimeSpan
        tsWait = TimeSpan.FromSeconds(300) - (DateTime.UtcNow - StartTime)

        ' Ends when one second or less remains, or earlier when the stop button or SMStop returns
        ' True.
        Do Until tsWait.TotalSeconds <= 1
            CHECK_DRILL_TEMPS(CT, CB, CF, CBK, True, False)
            tsWait = TimeSpan.FromSeconds(300) - (DateTime.UtcNow - StartTime)
            ' The remaining ticks are turned into a Date only so it can be formatted as m:ss, for
            ' example 185 seconds remaining shows as 3:05.
            dtWait = New Date(tsWait.Ticks)
            frmOPTMSG.lblMessageLabel.Text = "RUNNING MAINTENANCE ON SPINDLES" & vbNewLine & "CURRENT DRILL TEMPS ARE " & vbNewLine & "T=" & CT & " B=" & CB & " BK=" & CBK & " F=" & CF & vbNewLine & "TIME REMAINING = " & dtWait.ToString("m:ss")
            Wait(0.05)
            If Stop_Button(0) = True Then Exit Do
            If SMStop(0, False) = True Then Exit Do
            ' A halt is cleared and the whole cycle restarts from StartOver, including the fluid
            ' check and spindle start.
            If SystemHalt = True Then
                SystemHalt = False
                GoTo StartOver
            End If
        Loop
        frmOPTMSG.lblMessageLabel.Text = "RUNNING MAINTENANCE ON SPINDLES" & vbNewLine & "CURRENT DRILL TEMPS ARE " & vbNewLine & "T=" & CT & " B=" & CB & " BK=" & CBK & " F=" & CF & vbNewLine & "TIME REMAINING = 0:00"
        TURN_HEAT_EXCHANGER_OFF()
        If Not frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Reads sensors 1 to 4 into the ByRef outputs as top, bottom, front and back; when DrillType
    ''' is below 2 or in Demo the outputs keep whatever values the caller passed.
    ''' </summary>
    Public Sub CHECK_DRILL_TEMPS(Optional ByRef TOP_DRILL_TEMP As Single = 0, Optional ByRef BOTTOM_DRILL_TEMP As Single = 0, Optional ByRef FRONT_DRILL_TEMP As Single = 0, Optional ByRef BACK_DRILL_TEMP As Single = 0, Optional ByVal SKIP_HEAT_EXCHANGER_TURNING_OFF As Boolean = False, Optional ByVal Skip_Drill_off As Boolean = False)
        Dim i As Integer
        If DrillType < 2 Then
            Exit Sub 'not installed
        End If
        If Demo = True Then Exit Sub
        TURN_HEAT_EXCHANGER_ON()
        For i = 1 To 4
            Select Case i
                Case 1
                    TOP_DRILL_TEMP = CheckDrillHeatSensor(i)
                Case 2
                    BOTTOM_DRILL_TEMP = CheckDrillHeatSensor(i)
                Case 3
                    FRONT_DRILL_TEMP = CheckDrillHeatSensor(i)
                Case 4
                    BACK_DRILL_TEMP = CheckDrillHeatSensor(i)
            End Select
        Next i
        ' With Skip_Drill_off set, the routine returns after reading and leaves the heat exchanger
        ' on.
        If Skip_Drill_off = True Then Exit Sub
        ' Only the first drill found outside LOWER_DRILL_TEMP to 119 is switched off per call, in
        ' the order top, bottom, front, back; if top reads 125 and bottom 130, only drill 1 stops
        ' and bottom is handled on a later call.
        If TOP_DRILL_TEMP < LOWER_DRILL_TEMP Or TOP_DRILL_TEMP > 119 Then
            Drill_OFF(1)
        ElseIf BOTTOM_DRILL_TEMP < LOWER_DRILL_TEMP Or BOTTOM_DRILL_TEMP > 119 Then
            Drill_OFF(2)
        ElseIf mFX <> -1 AndAlso (FRONT_DRILL_TEMP < LOWER_DRILL_TEMP Or FRONT_DRILL_TEMP > 119) Then
            Drill_OFF(3)
        ElseIf mBackX <> -1 AndAlso (BACK_DRILL_TEMP < LOWER_DRILL_TEMP Or BACK_DRILL_TEMP > 119) Then
            Drill_OFF(4)
        Else
            ' All readings in range is the only case where the heat exchanger may be turned off.
            If SKIP_HEAT_EXCHANGER_TURNING_OFF = False Then TURN_HEAT_EXCHANGER_OFF()
            Exit Sub
        End If
        ' After a drill is switched off the heat exchanger is left running.
        TURN_HEAT_EXCHANGER_ON()
    End Sub
    Public Sub ParkRobot()
        ParkUnpark(40, 41, 42, 43)
    End Sub
    Public Sub HideSlidesForRobot()
        Dim StartX As Single
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        StartX = MaxDim(mTX) - 2
        If StartX < 16 Then StartX = 16
StartHide:
        ' Each Z axis is moved to 1/8 before any X axis moves; after each move the stop button
        ' exits with the axes where they are, and a SystemHalt restarts the sequence from
        ' StartHide.
        SMMove(1 / 8, mBackZ, False, False, 0, False, False, 0)
        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then
            SystemHalt = False
            GoTo StartHide
        End If
        SMMove(1 / 8, mTZ, False, False, 0, False, False, 0)
        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then
            SystemHalt = False
            GoTo StartHide
        End If
        SMMove(1 / 8, mBZ, False, False, 0, False, False, 0)


        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then
            SystemHalt = False
            GoTo StartHide
        End If
        SMMove(1 / 8, mFZ, False, False, 0, False, False, 0)
        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then
            SystemHalt = False
            GoTo StartHide
        End If
        ' Without a door cabinet both X slides go to 1/8; with one, TX is moved only when below 20
        ' and BX only when below 15, so a slide already beyond those points stays put.
        If bHasDoorMachineCabinet = False Then
            SMMove(1 / 8, mTX, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then
                SystemHalt = False
                GoTo StartHide
            End If
            SMMove(1 / 8, mBX, False, False, 0, False, False, 0)

            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then
                SystemHalt = False
                GoTo StartHide
            End If

        Else
            If SMPosition(mTX, False) < 20 Then
                SMMove(20, mTX, False, False, 0, False, False, 0)
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo StartHide
                End If

            End If
            If SMPosition(mBX, False) < 15 Then
                SMMove(15, mBX, False, False, 0, False, False, 0)

                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo StartHide
                End If
            End If
        End If

        ' This second BX check has no stop button or halt check after it.
        If bHasDoorMachineCabinet = True Then
            If SMPosition(mBX, False) < 15 Then

                SMMove(15, mBX, False, False, 0, False, False, 0)
            End If

        End If

        SMMove(1 / 8, mBackZ, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then
            SystemHalt = False
            GoTo StartHide
        End If

        SMMove(1 / 8, mBackX, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then Exit Sub
        If SystemHalt = True Then
            SystemHalt = False
            GoTo StartHide
        End If
        ' The front slide's X, Y and Z axes are moved to 1/8 only on machines without a door
        ' cabinet.
        If bHasDoorMachineCabinet = False Then

            SMMove(1 / 8, mFX, False, False, 0, False, False, 0)

            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then
                SystemHalt = False
                GoTo StartHide
            End If
            SMMove(1 / 8, mFY, False, False, 0, False, False, 0)

            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then
                SystemHalt = False
                GoTo StartHide
            End If
            SMMove(1 / 8, mFZ, False, False, 0, False, False, 0)

            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then
                SystemHalt = False
                GoTo StartHide
            End If
        End If
        Exit Sub
ErrHandler:
        ' Any runtime error in the move sequence is reported here and the routine exits with the
        ' slides where they stopped.
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
#Enable Warning IDE0060 ' Remove unused parameter

End Class
