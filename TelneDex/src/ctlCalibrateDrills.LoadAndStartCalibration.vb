' Sets up the drill calibration screen and runs a dimpling pass with the drill heads. LoadScreen
' fills the tool and chuck lists from the database and reads calibration torque for each motor not
' set to -1. It hides or disables controls for motors set to -1 and for machines with no saw.
' btnStart_Click checks the spindle warm-up, parks the drills, copies the part size into FabRun
' and unclamps, then calls StartCalibration or StartCalibrationNoY, which clamp and call
' DrillDimple once per switched-on head. The keypad buttons pass text to and from frmKeypad
' through its shared sValue.
Imports C1.C1Excel
Imports System.IO.Ports
Imports System.Threading.Thread

Imports Microsoft.VisualBasic.FileIO

Imports Def = TelneDex.YEnum

Partial Public Class ctlCalibrateDrills
    Inherits BaseUC

    ''' <summary>
    ''' Copies the box text into frmKeypad.sValue before the modal ShowDialog, so the keypad opens
    ''' on the current value, and reads sValue back once it closes. Unlike btnDepth, it leaves
    ''' bPassCode at whatever the last caller set.
    ''' </summary>
    Private Sub btnHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeight.Click
        On Error GoTo PROC_ERR
        frmKeypad.sValue = txtHeight.Text

        frmKeypad.ShowDialog()
        txtHeight.Text = frmKeypad.sValue
        txtHeight.Focus()
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description)
    End Sub
    Private Sub btnDepth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDepth.Click
        On Error GoTo PROC_ERR
        frmKeypad.sValue = txtDepth.Text
        ' Only this keypad button clears bPassCode before showing the keypad; btnHeight and
        ' btnPartLength leave it as it was.
        frmKeypad.bPassCode = False

        frmKeypad.ShowDialog()
        txtDepth.Text = frmKeypad.sValue
        txtDepth.Focus()
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description)
    End Sub

    Public Sub LoadScreen()
        On Error GoTo PROC_ERR

        Dim DrillNam As String
        Dim CollName As String = ""
        Dim D As Integer
        Dim DrillCutName As String
        Dim Chuck As String

        ' bLoading stays True until the end of LoadScreen, and the error handler clears it too, so
        ' a failure does not leave it set.
        bLoading = True

        ' Animation is switched off while the switches are set up and checked in code, and the
        ' loop near the end turns it back on, so these changes don't animate during load.
        For Each Ctrl As Control In tlpSetup.Controls
            If TypeOf Ctrl Is JCS.ToggleSwitch Then
                Dim Tog As JCS.ToggleSwitch = Ctrl
                Tog.UseAnimation = False
                SetupToggleSwitches(Tog, False)
            End If
        Next

        tsUseOil.UseAnimation = False
        SetupToggleSwitches(tsUseOil, False)
        tsUseUnloader.UseAnimation = False
        SetupToggleSwitches(tsUseUnloader, False)
        btnLoadBack.Visible = False
        ' Oil defaults off when Mfg contains one particular manufacturer string and on otherwise.
        ' UpdatePartParam may later replace this with the part record's value.
        If Mfg.ToUpper.Contains("BRIVATIA") Then
            FabRun.Oil = False
        Else
            FabRun.Oil = True
        End If
        ' Only RV.v1400 changes the layout: it sets row 3 to height 25, relabels the saw button
        ' "SAW FEED" with a default of 1, and shows btnLoadBack.
        Select Case RhinoVersion

            Case RV.v1400
                tlpSetup.RowStyles(3).Height = 25
                tlpMeasuredValues.RowStyles(3).Height = 25
                btnSawSetting.Text = "SAW FEED"
                txtSawSetting.Text = "1"
                btnLoadBack.Visible = True
        End Select

        If bNoSaw Then
            btnCutLength.Visible = False
            txtCutLength.Visible = False
            btnQty.Visible = False
            txtQty.Visible = False
            btnTrim.Visible = False
            txtTrim.Visible = False
            ' Zeroing columns 1 to 3 makes the table collapse the hidden saw columns instead of
            ' leaving empty gaps.
            tlpSetup2.ColumnStyles(1).Width = 0
            tlpSetup2.ColumnStyles(2).Width = 0
            tlpSetup2.ColumnStyles(3).Width = 0
            btnSawSetting.Visible = False
            txtSawSetting.Visible = False
        End If
        ' With mTY at -1, the four dimple depth labels and boxes are hidden.
        If mTY = -1 Then
            Label6.Visible = False
            Label9.Visible = False
            Label10.Visible = False
            Label11.Visible = False
            txtTopDimpleDepth.Visible = False
            txtFrontDimpleDepth.Visible = False
            txtBottomDimpleDepth.Visible = False
            txtBackDimpleDepth.Visible = False
        End If
        ' Lets the form repaint the layout changes before the database queries below.
        My.Application.DoEvents()
        Dim dvMotors As DataView
        ' The view is sorted on Motor_Number so that Find looks rows up by motor number. For
        ' example, with mFX = 5, Find(5) gives the row for motor 5, and FrontTorque gets its
        ' CalibrationTorque, or 0 when that field is null.
        dvMotors = GetDataView("SELECT PKey, Motor_Number, CalibrationTorque FROM MotorSettings WHERE MachineNumber = " & RhinoVersion, DataDB)
        dvMotors.Sort = "Motor_Number"
        Dim R As Integer
        If mTZ <> -1 Then
            R = dvMotors.Find(mTZ)
            TopTorque = NullCheckSingle(dvMotors(R)("CalibrationTorque"), 0)
        End If
        If mFX <> -1 Then
            R = dvMotors.Find(mFX)
            FrontTorque = NullCheckSingle(dvMotors(R)("CalibrationTorque"), 0)
        End If
        If mBZ <> -1 Then
            R = dvMotors.Find(mBZ)
            BottomTorque = NullCheckSingle(dvMotors(R)("CalibrationTorque"), 0)
        End If
        If mBackX <> -1 Then
            R = dvMotors.Find(mBackX)
            BackTorque = NullCheckSingle(dvMotors(R)("CalibrationTorque"), 0)
        End If

        ' All eight lists are cleared first, so calling LoadScreen again does not duplicate
        ' entries.
        cboToolNameTOP.Items.Clear()
        cboToolNameFront.Items.Clear()
        cboToolNameBottom.Items.Clear()
        cboToolNameBack.Items.Clear()
        cboHSKChuckTOP.Items.Clear()
        cboHSKChuckFront.Items.Clear()
        cboHSKChuckBottom.Items.Clear()
        cboHSKChuckBack.Items.Clear()

        ' dvDrillLibrary is kept in a field. The names come back sorted by DrillName and go into
        ' all four tool lists in the same order.
        dvDrillLibrary = GetDataView("SELECT DrillName, DrillLen FROM DrillLib ORDER BY DrillName", DataDB)
        For D = 0 To dvDrillLibrary.Count - 1
            DrillNam = NullCheckStr(dvDrillLibrary(D)("DrillName"))
            cboToolNameTOP.Items.Add(DrillNam)
            cboToolNameFront.Items.Add(DrillNam)
            cboToolNameBottom.Items.Add(DrillNam)
            cboToolNameBack.Items.Add(DrillNam)
        Next

        Dim dvChucks As DataView = GetDataView("SELECT * FROM ChuckLibrary2", DataDB)
        For D = 0 To dvChucks.Count - 1
            Chuck = NullCheckStr(dvChucks(D)("ChuckName"))
            cboHSKChuckTOP.Items.Add(Chuck)
            cboHSKChuckFront.Items.Add(Chuck)
            cboHSKChuckBottom.Items.Add(Chuck)
            cboHSKChuckBack.Items.Add(Chuck)
            ' CollName is overwritten on every match, so the last row with IsDefault set wins.
            If dvChucks(D)("IsDefault") = True Then CollName = Chuck
        Next
        dvChucks.Dispose()
        dvChucks = Nothing

        ' With no default chuck, all four lists get a fixed fallback name, which differs for
        ' RV.v1400; otherwise all four get the default.
        If CollName = "" Then
            If RhinoVersion = RV.v1400 Then
                cboHSKChuckTOP.Text = "HSK4001"
                cboHSKChuckFront.Text = "HSK4001"
                cboHSKChuckBottom.Text = "HSK4001"
                cboHSKChuckBack.Text = "HSK4001"
            Else
                cboHSKChuckTOP.Text = "HSK3201"
                cboHSKChuckFront.Text = "HSK3201"
                cboHSKChuckBottom.Text = "HSK3201"
                cboHSKChuckBack.Text = "HSK3201"
            End If
        Else
            cboHSKChuckTOP.Text = CollName
            cboHSKChuckFront.Text = CollName
            cboHSKChuckBottom.Text = CollName
            cboHSKChuckBack.Text = CollName
        End If
        ' Runs before the switches for -1 motors are forced off and disabled, so those lines
        ' override whatever ResetControls leaves on them.
        ResetControls()

        ' In a single-line If, both statements after the colon depend on the condition.
        If mTZ = -1 Then tsTopON.Checked = False : tsTopON.Enabled = False
        If mFX = -1 Then tsFrontON.Checked = False : tsFrontON.Enabled = False
        If mBZ = -1 Then tsBottomON.Checked = False : tsBottomON.Enabled = False
        If mBackX = -1 Then tsBackON.Checked = False : tsBackON.Enabled = False

        tsUseOil.Checked = True
        ' The unloader switch is shown only with OffloaderSystem, where it mirrors bUseUnloader;
        ' otherwise it is hidden and unchecked.
        If OffloaderSystem Then
            tsUseUnloader.Visible = True
            If bUseUnloader Then
                tsUseUnloader.Checked = True
            Else
                tsUseUnloader.Checked = False
            End If
        Else
            tsUseUnloader.Visible = False
            tsUseUnloader.Checked = False
        End If

        For Each Ctrl As Control In tlpSetup.Controls
            If TypeOf Ctrl Is JCS.ToggleSwitch Then
                Dim Tog As JCS.ToggleSwitch = Ctrl
                Tog.UseAnimation = True
            End If
        Next

        tsUseOil.UseAnimation = True
        tsUseUnloader.UseAnimation = True

        bLoading = False
        Exit Sub
' Clears bLoading before reporting the error.
PROC_ERR:
        bLoading = False
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Registers this instance in CurctlCalibrateDrills before LoadScreen runs. btnCalibrateFixture
    ''' is hidden on every load.
    ''' </summary>
    Private Sub ctlCalibrateDrills_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnCalibrateFixture.Visible = False
        bLoading = True
        CurctlCalibrateDrills = Me
        LoadScreen()
    End Sub

    Private Sub btnPartLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartLength.Click
        On Error GoTo PROC_ERR

        frmKeypad.sValue = txtStockSize.Text
        frmKeypad.ShowDialog()
        txtStockSize.Text = frmKeypad.sValue
        txtStockSize.Focus()
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' The control stays disabled with a wait cursor for the whole run. Each exit path, both early
    ''' exits, the normal end and the error handler, restores Enabled and the cursor.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        On Error GoTo PROC_ERR
        frmMain.Cursor = Cursors.WaitCursor
        Enabled = False
        ' The motor search runs only when bNeedToFindMotors is set and Demo is off.
        If bNeedToFindMotors AndAlso Not Demo Then Yas1.FindYasMotors(False)

        ' A high speed spindle (DrillType 2) must have been warmed up today. After STARTUP_DRILLS the date is
        ' checked again, so calibration continues only if the warm-up updated LastSpindleWarmUp.
        ' Declining the prompt also ends the run.
        If DrillType = 2 Then
            If LastSpindleWarmUp.Date <> Now.Date Then
                If CALTENIX.OptYesNo("SPINDLE WARM UP HAS NOT BEEN RUN TODAY AND YOU CANNOT CONTINUE UNTIL THEY HAVE BEEN WARMED UP." & vbNewLine & "DO YOU WANT TO WARM UP SPINDLES NOW?") Then
                    Yas1.STARTUP_DRILLS()
                    If LastSpindleWarmUp.Date <> Now.Date Then
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If

        ' The drills are parked before anything moves. Val reads the leading number and gives 0
        ' for text that is not a number, so "2.5in" becomes 2.5. The clamps are released before
        ' the calibration routine clamps the part again.
        Yas1.ParkDrills()
        FabRun.PartDepth = Val(txtDepth.Text)
        FabRun.PartHeight = Val(txtHeight.Text)
        PID_TPS.Load_Defaults(False)
        Yas1.AllClampsOff()

        ' The Boolean result is not checked here, so the cleanup below runs whether the pass
        ' finished or was stopped.
        If mTY = -1 Then
            StartCalibrationNoY()
        Else
            StartCalibration()
        End If
        ' And binds tighter than Or, so this reads as (bHasMiter And bIs3_0) Or mBevel <> -1; with
        ' mBevel set, the call is made even without a miter. The error handler repeats it.
        If bHasMiter And bIs3_0 Or mBevel <> -1 Then Yas1.YasTriggerJog(SAW_MOTOR, False)
        Yas1.AllClampsOff()
        ' The two roller doors are turned off only when DoorRollerType is 1.
        If DoorRollerType = 1 Then
            Yas1.TurnOffRollerDoor(mRoller2, False, False)
            Yas1.TurnOffRollerDoor(mRoller3, False, False)
        End If
        Yas1.TurnOffOutput(HEAT_PUMP)
        Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
PROC_ERR:
        If bHasMiter And bIs3_0 Or mBevel <> -1 Then Yas1.YasTriggerJog(SAW_MOTOR, False)
        SafelyDisplayError(Err.Description)
        Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub btnSelectPart_Click(sender As Object, e As EventArgs) Handles btnSelectPart.Click
        SelectPartBool = True
        ShowScreen(ShowScreenTypes.PartsLibrary, True, False, True)
    End Sub

    ''' <summary>
    ''' An empty SelectedPart returns True with nothing changed, and an unknown part returns False.
    ''' Single quotes are doubled for the SQL literal, so O'Neil becomes 'O''Neil'. Values are
    ''' rounded to 3 decimals.
    ''' </summary>
    Public Function UpdatePartParam() As Boolean
        On Error GoTo PROC_ERR
        If SelectedPart <> "" Then
            Dim dvPart As DataView = GetDataView("SELECT * FROM EXTRUSION WHERE PART_NAME = '" & SelectedPart.Replace("'", "''") & "'", DataDB)
            If dvPart.Table.Rows.Count > 0 Then
                ' Trim is replaced only when the rounded value is nonzero, so a stored 0.0004
                ' rounds to 0 and keeps the current trim.
                If Math.Round(NullCheckSingle(dvPart(0)("LeadTrim"), 0), 3) <> 0 Then txtTrim.Text = Math.Round(NullCheckSingle(dvPart(0)("LeadTrim"), 0), 3)
                txtHeight.Text = Math.Round(NullCheckSingle(dvPart(0)("HEIGHT"), 0), 3)
                txtDepth.Text = Math.Round(NullCheckSingle(dvPart(0)("DEPTH"), 0), 3)
                txtTopIPlane.Text = Math.Round(NullCheckSingle(dvPart(0)("IPLANETOP"), 0), 3)
                txtFrontIPlane.Text = Math.Round(NullCheckSingle(dvPart(0)("IPLANEFRONT"), 0), 3)
                txtBottomIPlane.Text = Math.Round(NullCheckSingle(dvPart(0)("IPLANEBOTTOM"), 0), 3)
                txtBackIPlane.Text = Math.Round(NullCheckSingle(dvPart(0)("IPLANEBACK"), 0), 3)
                ' The part's Oil value overrides the default that LoadScreen set.
                FabRun.Oil = NullCheckBool(dvPart(0)("Oil"))
            Else
                Return False
            End If
            dvPart.Dispose()
            dvPart = Nothing
        End If
        Return True
PROC_ERR:
        SafelyDisplayError(Err.Description)
        Return False
    End Function
    ''' <summary>
    ''' Dimples the clamped part with every switched-on head at the positions entered for it, so
    ''' the operator can measure where each dimple landed and ENTER VALUES can correct the tool
    ''' indexes. Returns False when a stop or halt ended the run.
    ''' </summary>
    Private Function StartCalibration() As Boolean
        Yas1.HorizontalClampsOn()
        Yas1.VerticalClampsOn()
        ' Heads run in the order top, front, bottom, back, and the first stop skips the rest. The
        ' plunge axis differs by head: Z for top and bottom, X for front and back, with the other
        ' two axes positioning.
        If tsTopON.Checked AndAlso Not DrillDimple(Spindles.Top, cboToolNameTOP.Text, mTX, Val(txtTopX.Text), mTY, Val(txtTopY.Text), mTZ, Val(txtTopZ.Text)) Then Return False
        If tsFrontON.Checked AndAlso Not DrillDimple(Spindles.Front, cboToolNameFront.Text, mFY, Val(txtFrontY.Text), mFZ, Val(txtFrontZ.Text), mFX, Val(txtFrontX.Text)) Then Return False
        If tsBottomON.Checked AndAlso Not DrillDimple(Spindles.Bottom, cboToolNameBottom.Text, mBX, Val(txtBottomX.Text), mBY, Val(txtBottomY.Text), mBZ, Val(txtBottomZ.Text)) Then Return False
        If tsBackON.Checked AndAlso Not DrillDimple(Spindles.Back, cboToolNameBack.Text, mBackY, Val(txtBackY.Text), mBackZ, Val(txtBackZ.Text), mBackX, Val(txtBackX.Text)) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Machines without Y motors (mTY = -1): the Y of each dimple is where the part lies, so only
    ''' the other axes move; DrillDimple skips the absent Y motors.
    ''' </summary>
    Private Function StartCalibrationNoY() As Boolean
        Return StartCalibration()
    End Function

    ''' <summary>
    ''' One head: moves its two positioning axes, runs the spindle at the tool's library RPM, feeds
    ''' the plunge axis to the entered position, then sends it home and stops the spindle.
    ''' FabAxis numbers the heads as Drill_ON does (1 top, 2 bottom, 3 front, 4 back).
    ''' </summary>
    Private Function DrillDimple(FabAxis As Integer, ToolName As String, Motor1 As Integer, Pos1 As Single,
                                 Motor2 As Integer, Pos2 As Single, PlungeMotor As Integer, PlungePos As Single) As Boolean
        ' A head whose plunge motor is -1 counts as done without moving.
        If PlungeMotor = -1 Then Return True
        Dim RPM As Single = 0
        ' An unknown tool name leaves RPM at 0, and that 0 is passed to Drill_ON.
        Dim dv As DataView = GetDataView("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(ToolName, "'", "''") & "'", DataDB, "", True)
        If dv.Count > 0 Then RPM = NullCheckSingle(dv(0).Item("DrillRPM"), 0)

        If Motor1 <> -1 Then Yas1.SMMove(Pos1, Motor1)
        ' A stop is checked after each positioning move, before the spindle starts.
        If Stop_Button(0) OrElse SystemHalt Then Return False
        If Motor2 <> -1 Then Yas1.SMMove(Pos2, Motor2)
        If Stop_Button(0) OrElse SystemHalt Then Return False

        ' Once the spindle is on, the plunge, the return home and Drill_OFF run with no stop check
        ' between them, so the spindle is switched off before returning. The final check reports a
        ' stop raised during the plunge.
        Yas1.Drill_ON(FabAxis, RPM)
        Yas1.SMMove(PlungePos, PlungeMotor)
        Yas1.SMMoveAxisToHomePosition(PlungeMotor)
        Yas1.Drill_OFF(FabAxis)
        Return Not (Stop_Button(0) OrElse SystemHalt)
    End Function

End Class
