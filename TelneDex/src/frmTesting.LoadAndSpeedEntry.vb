' Prepares the test form for the current machine and then backs its axes away. On load it hides
' controls for hardware the machine lacks and mirrors the TestSettings flags into tool-strip
' toggles. It then fills the speed and acceleration boxes from the per-motor Vel and accel arrays
' and lists the eligible motors in cbMotors. Only after that setup does it move each axis to a
' retract position, one at a time. Each click handler sends one text box through the shared
' frmKeypad dialog and writes the edited value back into the same box.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Drawing
Imports System.Math
Imports System.Drawing.Printing
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

	
	
	''' <summary>
	''' All UI setup and Timer1.Start finish before the first axis move, so an early Exit Sub on a
	''' stop or halt still leaves a fully populated form.
	''' </summary>
	Private Sub frmTesting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Me
            ' Both 99 and -1 in mBackX are treated as having no back saw axis.
            If mBackX = 99 Or mBackX = -1 Then
                'hide all back saw buttons if the machine has no back saw
                .btnTestBack.Visible = False
                .txtBackQty.Visible = False
                .Label7.Visible = False
                .Label15.Visible = False
                .btnBackOiler.Visible = False
                .txtBackOilerQty.Visible = False
                .btnBackDrill.Visible = False
                .txtBackDrill.Visible = False
                .lblBackRPM.Visible = False
            End If
            ' These versions hide the stroke speed and angle controls but keep btnTestStroke and
            ' txtStrokeQty visible.
            If RhinoVersion = RV.v900_2_5 _
            Or RhinoVersion = RV.v900_2 _
            Or RhinoVersion = RV.v900_3 _
            Or RhinoVersion = RV.v950 _
            Or RhinoVersion = RV.v900_Sigma7 _
            Or RhinoVersion = RV.v600_1 _
            Or RhinoVersion = RV.v600_2 _
            Or RhinoVersion = RV.v600_3 _
            Or RhinoVersion = RV.v1250 _
            Then
                'The 900s Don't have a Saw Stroke
                .Label2.Visible = False
                .btnSawOiler.Visible = False
                .btnStrokeVel.Visible = False
                .btnStrokeAcc.Visible = False
                .btnAngleVel.Visible = False
                .btnAngleAcc.Visible = False
                .txtStrokeVel.Visible = False
                .txtStrokeAcc.Visible = False
                .txtAngleVel.Visible = False
                .txtAngleAcc.Visible = False
                .btnTestAngle.Visible = False
                .txtAngleQty.Visible = False
                .Label4.Visible = False
            End If
            ' Unlike the block above, this one also hides btnTestStroke and txtStrokeQty, so door
            ' machines show no stroke test at all.
            If RhinoVersion = RV.vDoorMachine _
            Or RhinoVersion = RV.vDoorMachineFS Then
                'Door Machine Doesn't have a saw stroke either
                .Label2.Visible = False
                .btnSawOiler.Visible = False
                .btnStrokeVel.Visible = False
                .btnStrokeAcc.Visible = False
                .btnAngleVel.Visible = False
                .btnAngleAcc.Visible = False
                .txtStrokeVel.Visible = False
                .txtStrokeAcc.Visible = False
                .txtAngleVel.Visible = False
                .txtAngleAcc.Visible = False
                .btnTestStroke.Visible = False
                .txtStrokeQty.Visible = False
                .btnTestAngle.Visible = False
                .txtAngleQty.Visible = False
                .Label4.Visible = False
            End If

            .tsTestRun.Checked = TestSettings.bTestRun
            .tsSkipRemovePart.Checked = TestSettings.bSkipRemovePart
            .tsSkipAutoloader.Checked = TestSettings.bSkipAutoloader
            .tsSkipEjectDrop.Checked = TestSettings.bSkipEjectDrop
            .tsSkipSawStroke.Checked = TestSettings.bSkipSawStroke
            .tsAutoStartNextPart.Checked = TestSettings.bAutoStartNextPart
            .tsSkipPusherMoves.Checked = TestSettings.bSkipPusherMoves

            ' The test settings group box is shown only while a test run is active; otherwise the
            ' toggles stay loaded but hidden.
            If TestSettings.bTestRun = True Then
                .gbTestSettings.Visible = True
            Else
                .gbTestSettings.Visible = False
            End If
            ' Vel and accel are indexed by motor number, and Option Strict Off lets their values
            ' be assigned straight to Text.
            .txtPusherVel.Text = Vel(mPusher)
            .txtPusherAcc.Text = accel(mPusher)
            ' A single pair of XY boxes is filled from mTX only, and the Z boxes from mTZ only.
            If bHasDrills Then
                .txtXYVel.Text = Vel(mTX)
                .txtXYAcc.Text = accel(mTX)
                .txtZVel.Text = Vel(mTZ)
                .txtZAcc.Text = accel(mTZ)
            End If
            If Not mStroke = -1 Then
                .txtStrokeVel.Text = Vel(mStroke)
                .txtStrokeAcc.Text = accel(mStroke)
            End If
            ' When both stroke motors exist, the mStroke2 values overwrite the mStroke ones, so
            ' the boxes show the second stroke motor.
            If Not mStroke2 = -1 Then
                .txtStrokeVel.Text = Vel(mStroke2)
                .txtStrokeAcc.Text = accel(mStroke2)
            End If
            If Not mMiter = -1 Then
                .txtAngleVel.Text = Vel(mMiter)
                .txtAngleAcc.Text = accel(mMiter)
            End If

            ' Sorting the view by motor number makes cbMotors list motors in ascending
            ' motor-number order.
            dvGlobalMotorSettings.Sort = "Motor_Number"
            Dim MotorNumber As Integer
            For i As Integer = 0 To dvGlobalMotorSettings.Count - 1
                MotorNumber = NullCheckLong(dvGlobalMotorSettings(i).Item("motor_number"))
                ' The empty branches skip mFX and mFY when the front drill is shared, and skip the
                ' carousel motor when no robot is available.
                If bHasSharedFrontDrill _
                    And (MotorNumber = mFX Or MotorNumber = mFY) Then
                ElseIf Not bRobotAvailable _
                    And MotorNumber = mCarousel Then
                Else
                    ' ToUpper makes the match case-insensitive, so a name such as "Front drill X"
                    ' or "Cutoff Saw" is left out of the list.
                    If Not dvGlobalMotorSettings(i).Item("Motor_Name").ToString.ToUpper.Contains("BEVELDRIVE") _
                      And Not dvGlobalMotorSettings(i).Item("Motor_Name").ToString.ToUpper.Contains("BEVELANGLE") _
                      And Not dvGlobalMotorSettings(i).Item("Motor_Name").ToString.ToUpper.Contains("DRILL") _
                      And Not dvGlobalMotorSettings(i).Item("Motor_Name").ToString.ToUpper.Contains("SAW") Then
                        .cbMotors.Items.Add(dvGlobalMotorSettings(i).Item("Motor_Name"))
                    End If
                End If
            Next
            ' At least one motor must survive the filters, because selecting index 0 of an empty
            ' list raises an exception.
            .cbMotors.SelectedIndex = 0
            .Timer1.Start()

            'bring up on the primary screen
            CenterOnPrimaryScreen(Me)

            'Pull Pusher and Y axes Back
            If Yas1.SMPosition(mPusher) < Backup Then
                ' The pusher moves only if it sits closer than Backup; a pusher already beyond
                ' Backup stays where it is.
                Yas1.SMMove(Backup, mPusher)
            End If

            ' Axes are moved in a fixed order: mBZ and mTZ, then the front, back and top X axes,
            ' then mFZ and mBackZ, then the four Y axes.
            Yas1.SMMove(0.125, mBZ)
            ' After every move, a pressed stop button or a halt ends Load and leaves the remaining
            ' axes where they are. SystemHalt is cleared before exiting, so the halt is consumed
            ' here.
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
            Yas1.SMMove(0.125, mTZ)
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
            ' With a shared front drill, mFX goes to 12 rather than 0.125, and mBX is not homed at
            ' all.
            If bHasSharedFrontDrill Then
                Yas1.SMMove(12, mFX)
                If Stop_Button(0) Then
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Exit Sub
                End If
            Else
                Yas1.SMMove(0.125, mFX)
                If Stop_Button(0) Then
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Exit Sub
                End If
                ' mBX is sent to its home position instead of a fixed 0.125 target like the other
                ' axes.
                Yas1.SMMoveAxisToHomePosition(mBX)
                If Stop_Button(0) Then
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Exit Sub
                End If
            End If
            Yas1.SMMove(0.125, mBackX)
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
            Yas1.SMMove(0.125, mTX)
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
            Yas1.SMMove(0.125, mFZ)
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
            Yas1.SMMove(0.125, mBackZ)
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
            Yas1.SMMove(0.125, mTY)
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
            Yas1.SMMove(0.125, mBY)
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
            Yas1.SMMove(0.125, mFY)
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
            Yas1.SMMove(0.125, mBackY)
            If Stop_Button(0) Then
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
        End With

	End Sub
	
	
	
	''' <summary>
	''' frmKeypad is used through its default instance. Seeding sValue shows the current text,
	''' bPassCode False selects plain numeric entry, and ShowDialog blocks until the keypad closes,
	''' so sValue is read only after editing ends.
	''' </summary>
	Private Sub btnPusherVel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusherVel.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtPusherVel.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtPusherVel.Text = frmKeypad.sValue
		Exit Sub
		
' Any error is reported through SafelyDisplayError. If the error comes before the read-back, the
' text box keeps its old value.
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Same keypad round trip as the pusher velocity button, applied to the pusher acceleration
	''' box.
	''' </summary>
	Private Sub btnPusherAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusherAcc.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtPusherAcc.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtPusherAcc.Text = frmKeypad.sValue
		Exit Sub
		
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Edits the shared XY velocity box, which Load fills only when bHasDrills is set.
	''' </summary>
	Private Sub btnXYVel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXYVel.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtXYVel.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtXYVel.Text = frmKeypad.sValue
		Exit Sub
		
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Edits the XY acceleration box. Without drills it starts with whatever text the designer gave
	''' it.
	''' </summary>
	Private Sub btnXYAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXYAcc.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtXYAcc.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtXYAcc.Text = frmKeypad.sValue
		Exit Sub
		
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Edits the Z velocity box, which Load seeds from mTZ.
	''' </summary>
	Private Sub btnZVel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZVel.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtZVel.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtZVel.Text = frmKeypad.sValue
		Exit Sub
		
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Edits the Z acceleration box, which Load seeds from mTZ.
	''' </summary>
	Private Sub btnZAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZAcc.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtZAcc.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtZAcc.Text = frmKeypad.sValue
		Exit Sub
		
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	
	
	
	''' <summary>
	''' Edits the stroke velocity box. On the 900, 600, 1250 and door machine versions this button
	''' is hidden, so it cannot be reached there.
	''' </summary>
	Private Sub btnStrokeVel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrokeVel.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtStrokeVel.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtStrokeVel.Text = frmKeypad.sValue
		Exit Sub
		
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Edits the stroke acceleration box, which is seeded from mStroke2 whenever that motor exists.
	''' </summary>
	Private Sub btnStrokeAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrokeAcc.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtStrokeAcc.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtStrokeAcc.Text = frmKeypad.sValue
		Exit Sub
		
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Edits the angle velocity box, which Load seeds only when a miter motor is configured.
	''' </summary>
	Private Sub btnAngleVel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAngleVel.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtAngleVel.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtAngleVel.Text = frmKeypad.sValue
		Exit Sub
		
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	''' <summary>
	''' Edits the angle acceleration box. Like the other keypad handlers, it changes only the text
	''' and does not touch motor settings here.
	''' </summary>
	Private Sub btnAngleAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAngleAcc.Click
		On Error GoTo ErrorHandler
		
		frmKeypad.sValue = txtAngleAcc.Text
		frmKeypad.bPassCode = False
		frmKeypad.ShowDialog()
        txtAngleAcc.Text = frmKeypad.sValue
		Exit Sub
		
ErrorHandler: 
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
	
End Class
