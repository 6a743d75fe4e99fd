' Runs the spindle warm-up and startup routines on the YASKAWA class. They drive up to four
' spindles, a heat exchanger and the frmOPTMSG status form while polling temperature sensors.
' WARM_UP_DRILLS checks the fluid and temperatures, steps the flagged spindles through timed speed
' stages, then rereads temperatures and shuts everything off with an operator prompt when one
' reads above 119. STARTUP_DRILLS spins each available spindle at 6000 for five minutes, may hand
' over to WARM_UP_DRILLS, and records the time in the database. Both use WarmUpElapsedSeconds for
' their countdowns, treat -1 in mTZ, mBZ, mFZ or mBackZ as a spindle to skip, and dispose
' frmOPTMSG and set it to Nothing before leaving once it has been shown, so the next access
' creates a new default form.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Yaskawa.Components.BasicControls

Partial Public Class YASKAWA

    ''' <summary>
    ''' Returns True in demo or test runs, when every spindle is already in range, and when the
    ''' sequence finishes or is stopped. Returns False when the fluid stays low and the operator
    ''' declines to retry, or when a runtime error occurs. The drill flags are ByVal, so clearing
    ''' them here never changes the caller's values. start_counter picks the first speed stage: 0
    ''' runs all three, 2 runs only the last, and values above 2 skip every stage.
    ''' </summary>
    Public Function WARM_UP_DRILLS(ByVal TOP_DRILL As Boolean, ByVal BOTTOM_DRILL As Boolean, ByVal FRONT_DRILL As Boolean, ByVal BACK_DRILL As Boolean, Optional ByVal start_counter As Integer = 0) As Boolean
        'this sub will warm up unused drills calling this sub causes you to wait for the warm up process to pass
        Dim Zspeed As Single
        Dim WarmUpTime As Integer
        Dim TopDrillTemp As Single
        Dim BottomDrillTemp As Single
        Dim FrontDrillTemp As Single
        Dim BackDrillTemp As Single
        Dim i, k As Integer
        Dim sTmpStr As String
        Dim Time_Start As Double
        Dim lngMinutes As System.TimeSpan
        Dim k_result As Boolean

        '*******  sets up error handler to check for any Database errors
        lngMinutes = New System.TimeSpan
        ' Any runtime error from here on jumps to Proc_Error, which turns the drills off and
        ' returns False.
        On Error GoTo Proc_Error

        ' Demo and test runs skip all sensor and spindle work and only make sure the exchanger is
        ' off.
        If Demo Or TestSettings.bTestRun Then
            TURN_HEAT_EXCHANGER_OFF()
            WARM_UP_DRILLS = True
            Exit Function
        End If

        '****  check if there is fluid in the Heat Exchanger
NoFlu:
        ' The NoFlu retry re-enters here, so each retry rebuilds the message form and restarts the
        ' exchanger before the fluid is checked again.
        My.Forms.frmOPTMSG.lblMessageLabel.Text = "WARMING UP SPINDLES. PLEASE WAIT..."
        My.Forms.frmOPTMSG.btnAffirmative.Visible = False
        My.Forms.frmOPTMSG.btnNegative.Visible = False

        My.Forms.frmOPTMSG.Show()
        My.Forms.frmOPTMSG.TopMost = True
        Application.DoEvents()

        ' The exchanger must run and settle for 3 seconds before the low-fluid sensor is read.
        TURN_HEAT_EXCHANGER_ON()
        Wait(3)

        ' Polls up to 21 times, 0.3 seconds apart (about 6.3 seconds), then reads the sensor once
        ' more to decide.
        k = 0
        While LOW_FLUID_SENSOR()
            Wait(0.3)
            k = k + 1
            If k > 20 Then Exit While
        End While
        If LOW_FLUID_SENSOR() Then
            sTmpStr = "HEAT EXCHANGER FLUID IS LOW OR EMPTY - ADD FLUID!"
            If OptRetry(sTmpStr, False, False, 0) = True Then
                GoTo NoFlu
            Else
                ' On a single-line If, both the Dispose and the Nothing assignment after Then are
                ' conditional.
                If Not My.Forms.frmOPTMSG Is Nothing Then My.Forms.frmOPTMSG.Dispose() : My.Forms.frmOPTMSG = Nothing
                TURN_HEAT_EXCHANGER_OFF()
                WARM_UP_DRILLS = False
                Exit Function
            End If
        End If

        ' First temperature pass: reads each spindle that is not skipped, and forces the flag of
        ' each skipped spindle to False.
        For i = 1 To 4
            Select Case i
                Case 1
                    If mTZ = -1 Then
                        TOP_DRILL = False
                    Else
                        TopDrillTemp = CheckDrillHeatSensor(i)
                    End If
                Case 2
                    If mBZ = -1 Then
                        BOTTOM_DRILL = False
                    Else
                        BottomDrillTemp = CheckDrillHeatSensor(i)
                    End If
                Case 3
                    If mFZ = -1 Then
                        FRONT_DRILL = False
                    Else
                        FrontDrillTemp = CheckDrillHeatSensor(i)
                    End If
                Case 4
                    If mBackZ = -1 Then
                        BACK_DRILL = False
                    Else
                        BackDrillTemp = CheckDrillHeatSensor(i)
                    End If
            End Select
        Next i

        ' Each check either jumps to reinit on the first out-of-range spindle or clears that
        ' spindle's flag, so a spindle already in range is left out of the warm-up. For example,
        ' if top is in range and bottom is below LOWER_DRILL_TEMP, TOP_DRILL becomes False and the
        ' jump leaves FRONT_DRILL and BACK_DRILL as the caller passed them.
        If mTZ <> -1 AndAlso (TopDrillTemp < LOWER_DRILL_TEMP Or TopDrillTemp > 119) Then
            AllDrillsOff(True) 'LOWER DRILL Z
            GoTo reinit
        Else
            TOP_DRILL = False
        End If

        If mBZ <> -1 AndAlso (BottomDrillTemp < LOWER_DRILL_TEMP Or BottomDrillTemp > 119) Then
            AllDrillsOff(True)
            GoTo reinit
        Else
            BOTTOM_DRILL = False
        End If

        If mFZ <> -1 AndAlso (FrontDrillTemp < LOWER_DRILL_TEMP Or FrontDrillTemp > 119) Then
            AllDrillsOff(True)
            GoTo reinit
        Else
            FRONT_DRILL = False
        End If

        If mBackZ <> -1 AndAlso (BackDrillTemp < LOWER_DRILL_TEMP Or BackDrillTemp > 119) Then 'LOWER DRILL Z
            AllDrillsOff(True)
            GoTo reinit
        Else
            BACK_DRILL = False
        End If

        If Not My.Forms.frmOPTMSG Is Nothing Then My.Forms.frmOPTMSG.Dispose() : My.Forms.frmOPTMSG = Nothing

        ' Reaching here means all four checks passed and cleared their flags, so no warm-up is
        ' needed.
        If TOP_DRILL = False And FRONT_DRILL = False And BOTTOM_DRILL = False And BACK_DRILL = False Then
            TURN_HEAT_EXCHANGER_OFF()
            WARM_UP_DRILLS = True
            Exit Function
        End If

' SystemHalt during a countdown also lands here, which restarts the stages from start_counter with
' a new Time_Start.
reinit:
        ' The exchanger stays off while any installed spindle is below LOWER_DRILL_TEMP. Stage 2
        ' turns it back on.
        If mTZ <> -1 AndAlso (TopDrillTemp < LOWER_DRILL_TEMP) Then TURN_HEAT_EXCHANGER_OFF() 'LOWER DRILL Z
        If mBZ <> -1 AndAlso (BottomDrillTemp < LOWER_DRILL_TEMP) Then TURN_HEAT_EXCHANGER_OFF() 'LOWER DRILL Z
        If mFZ <> -1 AndAlso (FrontDrillTemp < LOWER_DRILL_TEMP) Then TURN_HEAT_EXCHANGER_OFF() 'LOWER DRILL Z
        If mBackZ <> -1 AndAlso (BackDrillTemp < LOWER_DRILL_TEMP) Then TURN_HEAT_EXCHANGER_OFF() 'LOWER DRILL Z

        AllDrillsOff(True)
        ' Time_Start is set once for all stages, so each stage's WarmUpTime counts from the start
        ' of the first stage. With start_counter 0, stage 0 ends at 60 seconds and stage 1 at 200
        ' seconds in total. Stage 2's 20 seconds has then already passed, so its countdown loop
        ' does not run.
        Time_Start = Microsoft.VisualBasic.DateAndTime.Timer
        ' Stage table: 0 is 60 s at 8000, 1 is 200 s at 18000, and 2 is 20 s at 20000 with the
        ' exchanger on.
        For k = start_counter To 2 'HEAT_EXCHANGER
Heat_Exchanger_Pump_Kick_On:
            Select Case k
                Case 0
                    WarmUpTime = 60
                    Zspeed = 8000
                Case 1
                    WarmUpTime = 200
                    Zspeed = 18000
                Case 2
                    WarmUpTime = 20
                    Zspeed = 20000
                    TURN_HEAT_EXCHANGER_ON()
                Case 3
            End Select

            ' Starts only spindles that are both flagged and not skipped. A skipped spindle jumps
            ' straight to the next spindle's test.
            For i = 1 To 4 'SPINDLE
                If i = 1 Then 'TOP DRILL Z
                    If mTZ = -1 Then GoTo SkipM166
                    If TOP_DRILL Then Drill_ON(i, Zspeed, True, True)
                End If

SkipM166:
                If i = 2 Then 'BOTTOM DRILL Z
                    If mBZ = -1 Then GoTo Skip_M167
                    If BOTTOM_DRILL Then Drill_ON(i, Zspeed, True, False)
                End If

Skip_M167:
                If i = 3 Then 'FRONT DRILL Z
                    If mFZ = -1 Then GoTo Skip_M18y
                    If FRONT_DRILL Then Drill_ON(i, Zspeed, True, False)
                End If

Skip_M18y:
                If i = 4 Then 'BACK DRILL Z
                    If mBackZ = -1 Then GoTo NextI
                    If BACK_DRILL Then Drill_ON(i, Zspeed, True, False)
                End If
NextI:
            Next i
            ' The exchanger runs only during stage 2. In stages 0 and 1 it is turned off right
            ' after the spindles start.
            If k < 2 Then TURN_HEAT_EXCHANGER_OFF()

StartWarmUpLoop:
            ' Remaining time is WarmUpTime minus elapsed seconds, and the loop ends once one
            ' second or less remains. Building a DateTime from the ticks lets the label format the
            ' remainder as m:ss.
            lngMinutes = System.TimeSpan.FromSeconds(WarmUpTime - WarmUpElapsedSeconds(Time_Start))
            While lngMinutes.TotalSeconds > 1
                lngMinutes = System.TimeSpan.FromSeconds(WarmUpTime - WarmUpElapsedSeconds(Time_Start))
                Dim dtNew = New DateTime(lngMinutes.Ticks)
                ' Temperatures are reread only while the HEAT_PUMP output is on. Otherwise the
                ' label keeps showing the last values read.
                If Output_Array(HEAT_PUMP) = True Then
                    For i = 1 To 4 'SPINDLE
                        If i = 1 Then 'TOP DRILL Z
                            If mTZ = -1 Then GoTo Next_i_SRB
                            TopDrillTemp = CheckDrillHeatSensor(i)
                        End If
                        If i = 2 Then 'BOTTOM DRILL Z
                            If mBZ = -1 Then BOTTOM_DRILL = False : GoTo Next_i_SRB
                            BottomDrillTemp = CheckDrillHeatSensor(i)
                        End If
                        If i = 3 Then 'FRONT DRILL Z
                            If mFZ = -1 Then FRONT_DRILL = False : GoTo Next_i_SRB
                            FrontDrillTemp = CheckDrillHeatSensor(i)
                        End If
                        If i = 4 Then 'BACK DRILL Z
                            If mBackZ = -1 Then GoTo Next_i_SRB
                            BackDrillTemp = CheckDrillHeatSensor(i)
                        End If
Next_i_SRB:
                    Next i
                End If
                My.Forms.frmOPTMSG.lblMessageLabel.Text = "WARMING UP SPINDLES" & vbCrLf & "CURRENT SPINDLE TEMPS ARE " & vbCrLf & "T=" & TopDrillTemp & " B=" & BottomDrillTemp & " BK=" & BackDrillTemp & " F=" & FrontDrillTemp & vbCrLf & "TIME REMAINING = " & dtNew.ToString("m:ss")
                Application.DoEvents()
                ' The stop button and SMStop both leave through the shared cleanup, which still
                ' returns True.
                If Stop_Button(0) = True Then GoTo ExitSW
                If SMStop(0, False) = True Then GoTo ExitSW
                If SystemHalt = True Then GoTo reinit
            End While

        Next k
        My.Forms.frmOPTMSG.lblMessageLabel.Text = "WARMING UP SPINDLES" & vbCrLf & "CURRENT SPINDLE TEMPS ARE " & vbCrLf & "T=" & TopDrillTemp & " B=" & BottomDrillTemp & " BK=" & BackDrillTemp & " F=" & FrontDrillTemp & vbCrLf & "TIME REMAINING = 0:00"
        Application.DoEvents()

        ' After the stages, the exchanger runs for a 10-second countdown before the final
        ' temperature reading.
        k_result = TURN_HEAT_EXCHANGER_ON()
        Time_Start = Microsoft.VisualBasic.DateAndTime.Timer
        lngMinutes = System.TimeSpan.FromSeconds(10 - WarmUpElapsedSeconds(Time_Start))

        While lngMinutes.TotalSeconds > 1
            lngMinutes = System.TimeSpan.FromSeconds(10 - WarmUpElapsedSeconds(Time_Start))
            Dim dtNew = New DateTime(lngMinutes.Ticks)
            My.Forms.frmOPTMSG.lblMessageLabel.Text = "READING SPINDLE TEMPS WAIT 10 SECONDS " & dtNew.ToString("m:ss")
            Application.DoEvents()
            If Stop_Button(0) = True Then GoTo ExitSW
            If SMStop(0, False) = True Then GoTo ExitSW
            If SystemHalt = True Then GoTo reinit
        End While

        Application.DoEvents()

        ' Rereads only spindles still flagged, updating the label after each reading so the
        ' operator sees progress.
        For i = 1 To 4 'SPINDLE
            Select Case i
                Case 1 'TOP DRILL Z
                    If TOP_DRILL = True AndAlso mTZ <> -1 Then
                        TopDrillTemp = CheckDrillHeatSensor(i)
                        My.Forms.frmOPTMSG.lblMessageLabel.Text = "T=" & TopDrillTemp & " B=" & BottomDrillTemp & " BK=" & BackDrillTemp & " F=" & FrontDrillTemp
                        Application.DoEvents()
                    End If
                    If mTZ = -1 Then TOP_DRILL = False : GoTo Skip_M160
                Case 2
                    If BOTTOM_DRILL = True AndAlso mBZ <> -1 Then
                        BottomDrillTemp = CheckDrillHeatSensor(i)
                        My.Forms.frmOPTMSG.lblMessageLabel.Text = "T=" & TopDrillTemp & " B=" & BottomDrillTemp & " BK=" & BackDrillTemp & " F=" & FrontDrillTemp
                        Application.DoEvents()
                    End If
                    If mBZ = -1 Then BOTTOM_DRILL = False : GoTo Skip_M161
                Case 3 'FRONT DRILL Z
                    If FRONT_DRILL = True AndAlso mFZ <> -1 Then
                        FrontDrillTemp = CheckDrillHeatSensor(i)
                        My.Forms.frmOPTMSG.lblMessageLabel.Text = "T=" & TopDrillTemp & " B=" & BottomDrillTemp & " BK=" & BackDrillTemp & " F=" & FrontDrillTemp
                        Application.DoEvents()
                    End If
                    If mFZ = -1 Then FRONT_DRILL = False : GoTo Skip_M184
                Case 4
                    If BACK_DRILL = True AndAlso mBackZ <> -1 Then
                        BackDrillTemp = CheckDrillHeatSensor(i)
                        My.Forms.frmOPTMSG.lblMessageLabel.Text = "T=" & TopDrillTemp & " B=" & BottomDrillTemp & " BK=" & BackDrillTemp & " F=" & FrontDrillTemp
                        Application.DoEvents()
                    End If
                    If mBackZ = -1 Then BACK_DRILL = False : GoTo NextI2
            End Select

Skip_M160:
Skip_M161:
Skip_M184:
NextI2:
        Next i

        ' Final check: a flagged spindle outside the range is turned off, and any reading above
        ' 119 ends the routine.
        For i = 1 To 4 'SPINDLE
            Select Case i
                Case 1 'TOP DRILL Z
                    If mTZ = -1 Then GoTo TempSkip_M160
                    If TOP_DRILL = True Then
                        If (TopDrillTemp < LOWER_DRILL_TEMP Or TopDrillTemp > 119) Then
                            Drill_OFF(i)
                        End If
                    End If
                    ' Above 119, all drills stop and the operator is prompted. Accepting waits 2
                    ' seconds and leaves through ExitAll without SMStop. Declining shows a
                    ' warning, calls SMStop and exits.
                    If TopDrillTemp > 119 Then
                        AllDrillsOff(False)
                        sTmpStr = "TOP SPINDLE TEMPATURE IS : " & TopDrillTemp
                        If OptRetry(sTmpStr, False, False, 0) = True Then Wait(2) : GoTo ExitAll

                        sTmpStr = "DO NOT RUN MACHINE SPINDLE TEMP IS TO HIGH"
                        OPTMSG(sTmpStr, False)
                        SMStop(0, False)
                        GoTo ExitSW
                    End If
                    ' A reading strictly between LOWER_DRILL_TEMP and 120 counts as warmed up and
                    ' clears the flag.
                    If TopDrillTemp > LOWER_DRILL_TEMP And TopDrillTemp < 120 Then TOP_DRILL = False

                Case 2
                    If mBZ = -1 Then GoTo TempSkip_M161
                    If BOTTOM_DRILL Then
                        If (BottomDrillTemp < 80 Or BottomDrillTemp > 119) Then
                            Drill_OFF(i)
                        End If
                    End If
                    If BottomDrillTemp > 119 Then
                        AllDrillsOff(False)
                        sTmpStr = "BOTTOM SPINDLE TEMPATURE IS : " & BottomDrillTemp
                        If OptRetry(sTmpStr, False, False, 0) = True Then Wait(2) : GoTo ExitAll

                        sTmpStr = "DO NOT RUN MACHINE SPINDLE TEMP IS TO HIGH"
                        OPTMSG(sTmpStr, False)
                        SMStop(0, False)
                        GoTo ExitSW
                    End If

                    If BottomDrillTemp > LOWER_DRILL_TEMP And BottomDrillTemp < 120 Then BOTTOM_DRILL = False

                Case 3 'FRONT DRILL Z
                    If mFZ = -1 Then GoTo TempSkip_M184
                    If FRONT_DRILL = True Then
                        If (FrontDrillTemp < LOWER_DRILL_TEMP Or FrontDrillTemp > 119) Then
                            Drill_OFF(i)
                        End If
                    End If
                    If FrontDrillTemp > 119 Then
                        AllDrillsOff(False)
                        sTmpStr = "FRONT SPINDLE TEMPATURE IS : " & FrontDrillTemp
                        If OptRetry(sTmpStr, False, False, 0) = True Then Wait(2) : GoTo ExitAll

                        sTmpStr = "DO NOT RUN MACHINE SPINDLE TEMP IS TO HIGH"
                        OPTMSG(sTmpStr, False)
                        SMStop(0, False)
                        GoTo ExitSW
                    End If
                    If FrontDrillTemp > LOWER_DRILL_TEMP And FrontDrillTemp < 120 Then FRONT_DRILL = False

                Case 4
                    If mBackZ = -1 Then GoTo TempSkip_M168
                    If BACK_DRILL = True Then
                        If (BackDrillTemp < LOWER_DRILL_TEMP Or BackDrillTemp > 119) Then Drill_OFF(i)
                    End If

                    If BackDrillTemp > 119 Then
                        AllDrillsOff(False)
                        sTmpStr = "BACK SPINDLE TEMPATURE IS : " & BackDrillTemp
                        If OptRetry(sTmpStr, False, False, 0) = True Then
                            Wait(2)
                            GoTo ExitAll
                        End If

                        sTmpStr = "DO NOT RUN MACHINE SPINDLE TEMP IS TO HIGH"
                        OPTMSG(sTmpStr, False)
                        SMStop(0, False)
                        GoTo ExitSW
                    End If

                    If BackDrillTemp > 73 And BackDrillTemp < 120 Then BACK_DRILL = False
            End Select
TempSkip_M160:
TempSkip_M161:
TempSkip_M184:
TempSkip_M168:
        Next i

        ' Reached only when no spindle read above 119. The cleanup below turns the exchanger off
        ' again anyway.
        TURN_HEAT_EXCHANGER_OFF()
' ExitAll and ExitSW share one cleanup: dispose the form, stop the drills, stop the exchanger and
' return True.
ExitAll:
ExitSW:
        If Not My.Forms.frmOPTMSG Is Nothing Then My.Forms.frmOPTMSG.Dispose() : My.Forms.frmOPTMSG = Nothing
        AllDrillsOff(False)
        TURN_HEAT_EXCHANGER_OFF()
        WARM_UP_DRILLS = True
        Exit Function

        '******  Log Yaskawa Controller Errors to the database and display message to user
Proc_Error:
        ' The error path stops the drills before reporting, so a failed sensor or form call does
        ' not leave spindles running.
        AllDrillsOff(False)
        SafelyDisplayYasError(Err.Description, -1)
        If Not My.Forms.frmOPTMSG Is Nothing Then My.Forms.frmOPTMSG.Dispose() : My.Forms.frmOPTMSG = Nothing
        WARM_UP_DRILLS = False
    End Function

    ''' <summary>
    ''' Returns the seconds since startTime, measured with Timer, which counts seconds since
    ''' midnight.
    ''' </summary>
    Private Function WarmUpElapsedSeconds(ByVal startTime As Double) As Double
        Dim dElapsed As Double = Microsoft.VisualBasic.DateAndTime.Timer - startTime
        ' Corrects for a midnight rollover. A start of 86390 and a current Timer of 5 give -86385,
        ' and adding 86400 yields 15 seconds.
        If dElapsed < 0 Then dElapsed = dElapsed + 86400
        Return dElapsed
    End Function

    ''' <summary>
    ''' Runs every available spindle at 6000 for 300 seconds with the exchanger on, then offers a
    ''' full WARM_UP_DRILLS run if the top spindle is still cold. Records LastSpindleWarmUp unless
    ''' the operator postponed.
    ''' </summary>
    Public Sub STARTUP_DRILLS()
        'this sub will warm up unused drills calling this sub causes you to wait for the warm up process to pass
        Dim TopDrillTemp As Single
        Dim BottomDrillTemp As Single
        Dim FrontDrillTemp As Single
        Dim BackDrillTemp As Single
        Dim i As Integer
        Dim mBELLENO As Single
        Dim sTmpStr As String
        Dim FreeTop, FreeFront, FreeBack, FreeBottom As Boolean
        Dim bolModsBELLENO As Boolean
        Dim Time_Start As Double
        Dim lngMinutes As System.TimeSpan
        lngMinutes = New System.TimeSpan
        '*******  sets up error handler to check for any Database errors
        On Error GoTo Proc_Error
        mBELLENO = 6000 'setting the  spindle speed

        ' Starts from a known state with all drills off. The Free flags are all set True and not
        ' changed below, so every spindle that is not skipped is started.
        AllDrillsOff(False)
        FreeTop = True
        FreeFront = True
        FreeBack = True
        FreeBottom = True

' SystemHalt during the countdown returns here, so the form, spindles and the full 300-second
' countdown all start over.
reinit:
        My.Forms.frmOPTMSG.lblMessageLabel.Text = "RUNNING STARTUP MAINTENANCE ON SPINDLES WAIT 5 MINUTES"
        My.Forms.frmOPTMSG.btnAffirmative.Visible = False
        ' The POSTPONE button is captioned but kept hidden until the countdown loop shows it after
        ' its first pass.
        My.Forms.frmOPTMSG.btnNegative.Visible = True
        My.Forms.frmOPTMSG.btnNegative.Text = "POSTPONE"
        My.Forms.frmOPTMSG.btnNegative.Visible = False

        My.Forms.frmOPTMSG.Show()
        My.Forms.frmOPTMSG.TopMost = True
        Application.DoEvents()

        ' The exchanger stays off while the spindles start and is switched on just before the
        ' countdown.
        TURN_HEAT_EXCHANGER_OFF()

        'pick the drill to warm up
        For i = 1 To 4 'SPINDLE
            Select Case i
                Case 1 '  TOP DRILL
                    If mTZ = -1 Then Exit Select
                    If FreeTop Then Drill_ON(i, 6000, True, True)
                Case 2
                    If mBZ = -1 Then Exit Select
                    If FreeFront Then Drill_ON(i, 6000, True, True)
                Case 3
                    If mFZ = -1 Then Exit Select
                    If FreeBack Then Drill_ON(i, 6000, True, True)
                Case 4
                    If mBackZ = -1 Then Exit Select
                    If FreeBottom Then Drill_ON(i, 6000, True, True)
            End Select
        Next i

        'init the 5 minute delay in 0.05 second increments
        ReturnKeyStr = ""
        ' ReturnKeyStr is cleared just above so that a leftover "NO" cannot end the countdown on
        ' its first pass.
        TURN_HEAT_EXCHANGER_ON()
        Time_Start = Microsoft.VisualBasic.DateAndTime.Timer

        ' 300-second countdown that reads the temperatures and refreshes the label each pass,
        ' pausing 0.05 seconds between passes.
        lngMinutes = System.TimeSpan.FromSeconds(300 - WarmUpElapsedSeconds(Time_Start))
        While lngMinutes.TotalSeconds > 1
            CHECK_DRILL_TEMPS(TopDrillTemp, BottomDrillTemp, FrontDrillTemp, BackDrillTemp, True, True)
            lngMinutes = System.TimeSpan.FromSeconds(300 - WarmUpElapsedSeconds(Time_Start))
            Dim dtNew = New DateTime(lngMinutes.Ticks)
            My.Forms.frmOPTMSG.lblMessageLabel.Text = "RUNNING STARTUP ON SPINDLES" & vbCrLf & "CURRENT DRILL TEMPS ARE " & vbCrLf & "T=" & TopDrillTemp & " B=" & BottomDrillTemp & " BK=" & BackDrillTemp & " F=" & FrontDrillTemp & vbCrLf & "TIME REMAINING = " & dtNew.ToString("m:ss")
            Wait(0.05)
            If Stop_Button(0) = True Then GoTo ExitSW
            If SMStop(0, False) = True Then GoTo ExitSW
            If SystemHalt = True Then GoTo reinit
            ' A "NO" in ReturnKeyStr postpones the run. It ends the countdown and sets
            ' bolModsBELLENO, which skips the timestamp update, but the temperature check below
            ' still runs.
            If ReturnKeyStr = "NO" Then bolModsBELLENO = True : Exit While
            If My.Forms.frmOPTMSG.btnNegative.Visible = False Then My.Forms.frmOPTMSG.btnNegative.Visible = True
        End While

        My.Forms.frmOPTMSG.lblMessageLabel.Text = "RUNNING STARTUP ON SPINDLES" & vbCrLf & "CURRENT DRILL TEMPS ARE " & vbCrLf & "T=" & TopDrillTemp & " B=" & BottomDrillTemp & " BK=" & BackDrillTemp & " F=" & FrontDrillTemp & vbCrLf & "TIME REMAINING = 0:00"
        AllDrillsOff(False)
        TURN_HEAT_EXCHANGER_OFF()
        ' Only TopDrillTemp decides whether a warm-up is needed. For example, a reading of 45
        ' prompts the operator, while 50 or more exits straight away.
        If TopDrillTemp < 50 Then
            sTmpStr = "SPINDLES REQUIRE A WARMUP SEQUENCE!"
            If OptRetry(sTmpStr, False, False, 0) = True Then
                GoTo Warm_Up
            Else
                SMStop(0, False)
                GoTo ExitSW
            End If
        Else
            GoTo ExitSW
        End If

Warm_Up:
        ' The result of WARM_UP_DRILLS is ignored, and the cleanup and timestamp update below run
        ' afterwards either way.
        WARM_UP_DRILLS(True, True, True, True, 0)

ExitSW:
        If Not My.Forms.frmOPTMSG Is Nothing Then My.Forms.frmOPTMSG.Dispose() : My.Forms.frmOPTMSG = Nothing

        ' The timestamp is written on every exit through ExitSW unless the run was postponed,
        ' including exits by stop button or SMStop. DateTime.Now is joined into the SQL text using
        ' the current culture's date format.
        If bolModsBELLENO = False Then
            ExecuteSQL("UPDATE SystemSettings SET LastSpindleWarmUp = '" & DateTime.Now & "'", DataDB)
            LastSpindleWarmUp = DateTime.Now
        End If

        Exit Sub
        '******  Log Yaskawa Controller Errors to the database and display message to user

Proc_Error:
        ' The error path turns off the drills and exchanger and disposes the form, but does not
        ' update LastSpindleWarmUp.
        AllDrillsOff(False)
        TURN_HEAT_EXCHANGER_OFF()
        SafelyDisplayYasError(Err.Description, -1)
        If Not My.Forms.frmOPTMSG Is Nothing Then My.Forms.frmOPTMSG.Dispose() : My.Forms.frmOPTMSG = Nothing
    End Sub

End Class
