Partial Public Class YASKAWA


    ''' <summary>
    ''' Returns True only when the move is issued and the stop button is not pressed. Every early
    ''' Exit Function leaves the result at its default False.
    ''' </summary>
    Public Function SMBevelAngleMove(ByVal TargetPosition As Double) As Boolean
        'This function Adjusts for the fact that in RV.R9700 the RH Electric motor is used to drive the linear bevel by adjusting the reading of the bevel
        'but needs to drive the rh bevel device the same way

        Dim CurPos As Double
        Dim ReadPos As Double
        Dim PosErr As Double

        Dim cntr As Integer

        On Error GoTo ErrHandler

        CurPos = YasReadPosition(mBevel, False)

        'Get the position translated from our Bevel Length after the Electric is replaced in v9700 and later
        If RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9700FS Then
            'To do this we unmove the mBevel Linear then use the Angle and move it to the appropriate position
            'This function will only move the angle if we have unmoved off the Flags
            'Check that the flags are now not moved to something other than the home position
            If Me.SMMove(0.125, mBevelStroke, False, False, 0, False, False, 0) = False Then Exit Function
            ' The bevel stroke must sit near home (within 0.3) before the angle is changed.
            ' Otherwise nothing moves and the call fails.
            If Me.SMPosition(mBevelStroke, False) > 0.3 Then Exit Function
            If TargetPosition = 180 Or TargetPosition = 360 Then
                TargetPosition = TargetPosition
            Else
                If TargetPosition >= 90 And TargetPosition <= 140 Then
                    ' Angles from 90 to 140 are mirrored about 90, e.g. 120 becomes 60.
                    TargetPosition = 90 - (TargetPosition - 90)
                Else
                    If TargetPosition > 43 And TargetPosition < 90 Then
                        ' Angles between 43 and 90 are mapped onto the far side of the circle,
                        ' e.g. 60 becomes 300. Any other angle aborts with False.
                        TargetPosition = 360 - TargetPosition
                    Else
                        Exit Function
                    End If
                End If
            End If
        Else
            If TargetPosition = 180 Or TargetPosition = 360 Then
                TargetPosition = TargetPosition
            Else
                If TargetPosition > 90 Then
                    ' Angles above 90 are shifted half a turn, e.g. 135 becomes 315. 180 and 360
                    ' never reach here.
                    TargetPosition = TargetPosition + 180
                Else
                    TargetPosition = TargetPosition
                End If
            End If
        End If
        'Next we je the Bevel Gate down before unmoving the angle
        If MoveBevelGateDown(-1, True) = False Then Exit Function
        CheckMotorIsEnabled(mBevel)
        Me.SMVelMove(TargetPosition, mBevel, Vel(mBevel), False, False, -1)                   'Call new Yaskawa DLL function.

        Wait(0.05)
        'if in the AIG we need to fine tune the bevel move as the AIG linkage has some slop and typically goes past by upto 3. 
        'So, we will keep moving small increments until the stop changes or upto 3 times.  In the EIG the linkage is a 1 to 1
        If RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9700FS Then
            Dim CurrentBevel As Double
            ' There are at most three corrective moves (cntr 0, 1, 2), each taken while the
            ' reading is more than 0.1 off the mapped target.
            Do While (Math.Abs(YasReadPosition(mBevel, False) - TargetPosition) > 0.1)
                If cntr > 2 Then Exit Do
                Wait(0.05)
                SMMove(TargetPosition, mBevel, False, False, 0, False, False, 0)
                cntr += 1

            Loop
        End If
        ' The stop button is checked only after the move. Pressing it halts all runs and reports
        ' failure.
        If Stop_Button(0) = True Then
            Halt_ALL_Runs()
            SMBevelAngleMove = False
            Exit Function
        End If

        SMBevelAngleMove = True
        Exit Function

ErrHandler:
        SafelyDisplayYasError(Err.Description, mBevel)

        SMBevelAngleMove = False
        Exit Function
        Resume
    End Function

    Public Function TurnOnMiterSaw()

        On Error GoTo ErrHandler

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
    End Function


    Sub BuildBevelStrokeTable()
        'This function fills a table into memory with the mBevelStroke distances required based on part height and angle required.
        'This will be used to flag retracts on lower value cuts and change elevation based on the part height bevel angle etc...

        On Error GoTo ErrHandler

        ' Rows must stay in ascending PartHeight order, 0.5 apart. GetBevelStrokePos scans
        ' forward, uses the previous row and divides the height gap by 0.5.
        dvBevelStroke = CreateDataView("PartHeight,StrokeIndex90,StrokeIndex40", "D,D,D")
        Dim drv1 As DataRowView

        'Max part height is 3.  At Height 3 the table ignores angle and goes to the bottom of the bevel.  
        'Our roof factory minimum roof is a 3-12, this gives it approximately 3-6 inches for attachment.
        'Heights less than 3 will have a correct offset at 90 degrees, below 40 degrees the tool will be traveling so close to the ground that damage could occur.

        drv1 = dvBevelStroke.AddNew()
        drv1("PartHeight") = 0.5
        drv1("StrokeIndex90") = 5
        drv1("StrokeIndex40") = 6
        drv1.EndEdit()

        drv1 = dvBevelStroke.AddNew()
        drv1("PartHeight") = 1
        drv1("StrokeIndex90") = 4.5
        drv1("StrokeIndex40") = 5.5
        drv1.EndEdit()

        drv1 = dvBevelStroke.AddNew()
        drv1("PartHeight") = 1.5
        drv1("StrokeIndex90") = 4
        drv1("StrokeIndex40") = 4.8
        drv1.EndEdit()

        drv1 = dvBevelStroke.AddNew()
        drv1("PartHeight") = 2
        drv1("StrokeIndex90") = 3.2
        drv1("StrokeIndex40") = 3.9
        drv1.EndEdit()

        drv1 = dvBevelStroke.AddNew()
        drv1("PartHeight") = 2.5
        drv1("StrokeIndex90") = 1.9
        drv1("StrokeIndex40") = 2.4
        drv1.EndEdit()

        drv1 = dvBevelStroke.AddNew()
        drv1("PartHeight") = 3
        drv1("StrokeIndex90") = 0
        drv1("StrokeIndex40") = 0
        drv1.EndEdit()

        Exit Sub
ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume
    End Sub

    Public Function GetBevelStrokePos(ByVal Angle As Double, ByVal PartHeight As Double)
        'This function returns a stroke position for the required part heigth and angle passed into it.
        'This position in Inches will be used to adjust the cut height of part by moving both the x and y in that cut direction towards the ground.

        On Error GoTo ErrHandler

        Dim newStrokePos As Double
        Dim NewStrokeOffset As Double
        Dim StrokeVariance As Double
        Dim StrokePerDegree As Double

        Dim IndexUpper As Integer
        Dim IndexLower As Integer

        ' The table is built on first use.
        If dvBevelStroke Is Nothing Then
            BuildBevelStrokeTable()
        End If

        '180 degree bevels are treated the same as 0 degree bevels
        If Angle > 90.0# Then Angle = 180 - Angle

        'At Part height of 3 the bevel travels straight down for the entire bevel.
        If PartHeight >= 3.0# Then
            GetBevelStrokePos = ToolIndex(mBevelStroke)
            Exit Function
        End If

        'Below 40 degrees at any part height Bevel travels straight down for the entire bevel
        If Angle <= 40.0# Then
            GetBevelStrokePos = ToolIndex(mBevelStroke)
            Exit Function
        End If

        If PartHeight <= 0.5 Then
            ' Example: at 65 degrees, (65 - 40) / 50 = 0.5, giving ToolIndex - 5.5. At 90 it gives
            ' ToolIndex - 5.
            StrokePerDegree = (Angle - 40) / 50            'as the angle increases that number is reduced from the 6"
            GetBevelStrokePos = ToolIndex(mBevelStroke) - (6.0# - StrokePerDegree)              'subtract it from the 6 inch travel at 40 degrees
            Exit Function
        End If

        'find the Bevelstroke lower limit index and save a lot of time
        For IndexLower = 0 To dvBevelStroke.Count - 1
            If PartHeight <= dvBevelStroke(IndexLower)("PartHeight") Then Exit For
        Next
        'assume the next one is 0 degree to 6 inches below.
        StrokeVariance = (dvBevelStroke(IndexLower - 1)("StrokeIndex90") - dvBevelStroke(IndexLower)("StrokeIndex90"))           'we only use the one where it is moving down
        ' Example: at height 1.2 the bracketing rows are 1 (4.5) and 1.5 (4). The variance is 0.5,
        ' the offset is (0.2 / 0.5) * 0.5 = 0.2, and newStrokePos = 4.3.
        NewStrokeOffset = ((PartHeight - dvBevelStroke(IndexLower - 1)("PartHeight")) / 0.5) * StrokeVariance
        'the variance of 0 to 40 degrees is 6 inches allow a smooth diaway move for the Angle of their bevel angle.
        newStrokePos = dvBevelStroke(IndexLower - 1)("StrokeIndex90") - NewStrokeOffset
        ' Only an angle within 0.01 of 90 is scaled down, e.g. 4.3 becomes about 1.43. Other
        ' angles above 40 use the full interpolated value.
        If Math.Abs(Angle - 90) < 0.01 Then newStrokePos = newStrokePos / 3
        'every degree reduces the offset correctly by 1
        newStrokePos = ToolIndex(mBevelStroke) - newStrokePos
        GetBevelStrokePos = newStrokePos
        Exit Function

ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function



    Public Function YasReadDLLError() As String

        On Error GoTo ErrHandler

        completed = YasControlSigma7.xBaseReadDLLError()
        YasReadDLLError = completed

        Exit Function

ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function


    Public Function YasSetMachineVersion(ByVal Is2_5 As Boolean)

        On Error GoTo ErrHandler

        completed = YasControl1.xWriteSetMachineVersion2p5(Is2_5)
        YasSetMachineVersion = completed

        Exit Function

ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function


    Public Sub MarkAsHomed(ByVal Motor As Integer)
        Select Case Motor
            Case mPusher
                HomedMotors.bHomedPusher = True
            ' Both stroke motors share one homed flag.
            Case mStroke, mStroke2
                HomedMotors.bHomedMiterStroke = True
            Case mMiter
                HomedMotors.bHomedMiterAngle = True

            Case mTX
                HomedMotors.bHomedTopX = True
            Case mTY
                HomedMotors.bHomedTopY = True
            Case mTZ
                HomedMotors.bHomedTopZ = True

            Case mFX
                HomedMotors.bHomedFrontX = True
            Case mFY
                HomedMotors.bHomedFrontY = True
            Case mFZ
                HomedMotors.bHomedFrontZ = True

            Case mBX
                HomedMotors.bHomedBottomX = True
            Case mBY
                HomedMotors.bHomedBottomY = True
            Case mBZ
                HomedMotors.bHomedBottomZ = True

            Case mBackX
                HomedMotors.bHomedBackX = True
            Case mBackY
                HomedMotors.bHomedBackY = True
            Case mBackZ
                HomedMotors.bHomedBackZ = True

            Case mBevelStroke
                ' When a bevel motor exists and is already homed, homing the stroke also returns
                ' the bevel to 180. The bevel flag is set either way.
                If mBevel <> -1 Then
                    If home_complete(mBevel) Then
                        SMMove(180, mBevel, False, False, 0, False, False, 0)
                    End If
                End If
                HomedMotors.bHomedBevel = True
        End Select
    End Sub

    Public Function YasWriteIOCountInputSelector(ByVal InputNumber As Integer)

        'This function takes the input number 1 to 4 one of our ET000506 EtherCat IO modules

        On Error GoTo ErrHandler

        completed = YasControlSigma7.xWriteIOCountInputSelector(InputNumber)

        YasWriteIOCountInputSelector = completed

        Exit Function

ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function

    Public Function YasWriteIOCountResetCount()

        'This function resets the EtherCat IO Count To Zero

        On Error GoTo ErrHandler

        completed = YasControlSigma7.xWriteIOCountResetCount(True)
        ' The reset is a pulse: True, then hold, then False. The value returned is the result of
        ' the False write.
        Wait(0.125)
        completed = YasControlSigma7.xWriteIOCountResetCount(False)
        YasWriteIOCountResetCount = completed

        Exit Function

ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function

    Public Function YasReadIOCountInputOnQty(ByVal InputNumber As Integer) As Integer

        'This function reads the EtherCat IO 

        On Error GoTo ErrHandler

        ' The control is created on first use.
        If YasControlSigma7 Is Nothing Then Call InitializeYaskawa()

        YasReadIOCountInputOnQty = CInt(YasControlSigma7.xReadIOCountInputOnQty())

        Exit Function

ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function

End Class
