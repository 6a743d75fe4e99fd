' Prepares the robot calibration screen. On load it adjusts the crossing labels and spindle
' controls to the machine's configuration and reads the robot's position. It then makes sure every
' configured motor has a RobotSlidePositions row in both position sets, adding default rows where
' one is missing, and fills the text boxes from those rows. Finally it records a comma-joined
' snapshot of all text box values in AllMotorValues. The exit handler moves the robot, parks the
' drills and builds a second snapshot, AllMotorValuesSaved. If the two differ it asks whether to
' save, and the save button saves after ValidateData.
Imports TelneDex.modCommon
Imports TelneDex.modDbsUtils
Imports TelneDex.modRobot
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra
Imports C1.Win
Imports C1.Win.C1Command
Imports YaskawaControls
Imports YaskawaConstants

Partial Public Class ctlRobotCalibration
    Inherits BaseUC

#Region "Form Events"

    ''' <summary>
    ''' Runs once when the control loads and fills both sets of slide positions. The first set uses
    ''' the TOPBACK rows plus the LEFT or RIGHT rows and fills the txt* boxes; the second uses the
    ''' BOTTOMFRONT rows and fills the txt2* boxes. The control stays disabled with a wait cursor
    ''' until the end, or until an error sends it to CATCH_EXCEPTION.
    ''' </summary>
    Private Sub ctlRobotCalibration_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Set when rows are inserted, so the view is read again and shows them; it is cleared
        ' between the two position sets.
        Dim mSaveNewDrillPositions As Boolean

        ' Any runtime error jumps to CATCH_EXCEPTION. That path re-enables the control and shows
        ' the message, leaving whatever text boxes were already filled.
        On Error GoTo CATCH_EXCEPTION
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        'turn on timer
        Timer1.Interval = 500
        ' Timer1 fires every 500 ms from the moment the control loads.
        Timer1.Enabled = True
        btnCancel.Visible = False

        'set backspindle label
        If Not bHasDoorMachineCabinet Then
            ' The crossing labels depend on bHasDoorMachineCabinet. Without a door cabinet, front
            ' and top read crossed; with one, top and back read crossed. Bottom reads uncrossed in
            ' both cases.
            lblFrontCrossing.Text = "Front Spindle - Crossed"
            lblTopCrossing.Text = "Top Spindle - Crossed"
            lblBackCrossing.Text = "Back Spindle - Uncrossed"
            lblBTMCrossing.Text = "Bottom Spindle - Uncrossed"
        Else
            lblFrontCrossing.Text = "Front Spindle - Uncrossed"
            lblTopCrossing.Text = "Top Spindle - Crossed"
            lblBackCrossing.Text = "Back Spindle - Crossed"
            lblBTMCrossing.Text = "Bottom Spindle - Uncrossed"
        End If

        'hide back spindle controls if no backspindle
        If mFX > -1 And mBackX = -1 Then
            ' A motor number of -1 means that axis is not configured. If front exists but back
            ' does not, every back control in both position sets is hidden and only the front
            ' preload button stays.
            btnBack.Visible = False
            txtBackX.Visible = False
            txtBackY.Visible = False
            txtBackZ.Visible = False
            lblBackChuck.Visible = False
            btnBackToolEject.Visible = False
            lblBackCrossing.Visible = False
            BackX_Minus_32.Visible = False
            BackX_Plus_32.Visible = False
            BackY_Minus_32.Visible = False
            BackY_Plus_32.Visible = False
            BackZ_Minus_32.Visible = False
            BackZ_Plus_32.Visible = False
            BACK2X_MINUS_32.Visible = False
            BACK2X_PLUS_32.Visible = False
            BACK2Y_MINUS_32.Visible = False
            BACK2Y_PLUS_32.Visible = False
            BACK2Z_MINUS_32.Visible = False
            BACK2Z_PLUS_32.Visible = False
            btnBack2.Visible = False
            txt2BackX.Visible = False
            txt2BackY.Visible = False
            txt2BackZ.Visible = False
            btnPreloadBack.Visible = False
            btnPreloadFront.Visible = True
        ElseIf mFX = -1 And mBackX > -1 Then
            lblFrontCrossing.Visible = False
            lblFrontChuck.Visible = False
            btnFNTToolEject.Visible = False
            btnFront.Visible = False
            txtFrontX.Visible = False
            txtFrontY.Visible = False
            txtFrontZ.Visible = False
            btnFront2.Visible = False
            txt2FrontX.Visible = False
            txt2FrontY.Visible = False
            txt2FrontZ.Visible = False
            FrontX_Minus_32.Visible = False
            FrontX_Plus_32.Visible = False
            FrontY_Minus_32.Visible = False
            FrontY_Plus_32.Visible = False
            FrontZ_Minus_32.Visible = False
            FrontZ_Plus_32.Visible = False
            FRONT2X_MINUS_32.Visible = False
            FRONT2X_PLUS_32.Visible = False
            FRONT2Y_MINUS_32.Visible = False
            FRONT2Y_PLUS_32.Visible = False
            FRONT2Z_MINUS_32.Visible = False
            FRONT2Z_PLUS_32.Visible = False
            btnBack.Top = btnFront.Top
            txtBackX.Top = txtFrontX.Top
            txtBackY.Top = txtFrontY.Top
            txtBackZ.Top = txtFrontZ.Top
            btnBack2.Top = btnFront2.Top
            txt2BackX.Top = txt2FrontX.Top
            txt2BackY.Top = txt2FrontY.Top
            txt2BackZ.Top = txt2FrontZ.Top
            BackX_Minus_32.Top = FrontX_Minus_32.Top
            BackX_Plus_32.Top = FrontX_Plus_32.Top
            BackY_Minus_32.Top = FrontY_Minus_32.Top
            BackY_Plus_32.Top = FrontY_Plus_32.Top
            BackZ_Minus_32.Top = FrontZ_Minus_32.Top
            BackZ_Plus_32.Top = FrontZ_Plus_32.Top
            BACK2X_MINUS_32.Top = FRONT2X_MINUS_32.Top
            BACK2X_PLUS_32.Top = FRONT2X_PLUS_32.Top
            BACK2Y_MINUS_32.Top = FRONT2Y_MINUS_32.Top
            BACK2Y_PLUS_32.Top = FRONT2Y_PLUS_32.Top
            BACK2Z_MINUS_32.Top = FRONT2Z_MINUS_32.Top
            BACK2Z_PLUS_32.Top = FRONT2Z_PLUS_32.Top
            btnPreloadFront.Visible = False
        End If

        'Find out what position robot is in
        Robot_position = Yas1.Read_robot_position(True)

        'show robot position
        txtRobotLocation.Text = Robot_position

        btnHomeCarousel.Visible = True

        'get available control tools for the machine with the drill offsets
        'tell robot calibration to use slider right
        'right side loading is really left side
        Dim rsMotorSettings As DataView
        ' Lists the motors for this machine, ordered by motor number. RhinoVersion is cast to
        ' Integer and written straight into the SQL text as the MachineNumber filter.
        rsMotorSettings = GetDataView("SELECT PKey, motor_number, motor_name FROM MotorSettings WHERE (MachineNumber = " & CInt(RhinoVersion) & ") ORDER BY motor_number", DataDB, "", True)
        Dim j As Integer
        Dim k As Integer
        Dim rsRobotSlide As DataView
        Dim txtBC As TextBox
        Dim FrontControls As Control

        Dim mFindPosition As Integer

        ' The feed direction picks which side rows are used, LEFT or RIGHT; TOPBACK rows are
        ' included either way. The same choice is made again when the view is read a second time.
        If FEED_LEFT_TO_RIGHT Then
            rsRobotSlide = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'TOPBACK' OR LoadType = 'LEFT') AND (MachineNumber = " & CInt(RhinoVersion) & ")", DataDB, "", True)
        Else
            rsRobotSlide = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'TOPBACK' OR LoadType = 'RIGHT') AND (MachineNumber = " & CInt(RhinoVersion) & ")", DataDB, "", True)
        End If
        ' DataView.Find searches on the sort key, so sorting by motor_number lets Find look up a
        ' motor. Find returns -1 when no row matches.
        rsRobotSlide.Sort = "motor_number"

        For j = 0 To rsMotorSettings.Count - 1
            ' Only motors whose number equals one of the configured axis variables or mCarousel
            ' get a row check; other motors are skipped. An axis variable set to -1 can only match
            ' a motor whose number is -1.
            Select Case NullCheckLong(rsMotorSettings(j).Item("Motor_Number"))
                Case mTX, mTY, mTZ, mFX, mFY, mFZ, mBX, mBY, mBZ, mBackX, mBackY, mBackZ, mCarousel
                    mFindPosition = rsRobotSlide.Find(NullCheckLong(rsMotorSettings(j).Item("motor_number")))
                    If mFindPosition = -1 Then
                        ' The carousel motor gets a side row with a fixed starting position: 5.17
                        ' for LEFT or 11.3 for RIGHT. Single quotes in motor_name are doubled so
                        ' the SQL string literal stays valid.
                        If mCarousel = NullCheckLong(rsMotorSettings(j).Item("motor_number")) Then
                            If FEED_LEFT_TO_RIGHT Then
                                ExecuteSQL("INSERT RobotSlidePositions " & _
                                                  "(Motor_Number, Motor_Name, Position, LoadType, MachineNumber) " & _
                                                  "VALUES (" & _
                                                  NullCheckLong(rsMotorSettings(j).Item("motor_number")) & _
                                                  ", '" & Replace(NullCheckStr(rsMotorSettings(j).Item("motor_name")), "'", "''") & _
                                                  "', 5.17, 'LEFT', " & CInt(RhinoVersion) & ")", DataDB)
                            Else
                                ExecuteSQL("INSERT RobotSlidePositions " & _
                                                  "(Motor_Number, Motor_Name, Position, LoadType, MachineNumber) " & _
                                                  "VALUES (" & _
                                                  NullCheckLong(rsMotorSettings(j).Item("motor_number")) & _
                                                  ", '" & Replace(NullCheckStr(rsMotorSettings(j).Item("motor_name")), "'", "''") & _
                                                  "', 11.3, 'RIGHT', " & CInt(RhinoVersion) & ")", DataDB)
                            End If
                        Else
                            ' Every other matched axis gets a TOPBACK row at position 0.
                            ExecuteSQL("INSERT RobotSlidePositions " & _
                                              "(Motor_Number, Motor_Name, Position, LoadType, MachineNumber) " & _
                                              "VALUES (" & _
                                              NullCheckLong(rsMotorSettings(j).Item("motor_number")) & _
                                              ", '" & Replace(NullCheckStr(rsMotorSettings(j).Item("motor_name")), "'", "''") & _
                                              "', 0, 'TOPBACK', " & CInt(RhinoVersion) & ")", DataDB)
                        End If
                        mSaveNewDrillPositions = True
                    End If
            End Select
        Next

        'right side loading is really left side
        If FEED_LEFT_TO_RIGHT Then
            ' The view is read again only when something was inserted, so the new rows are shown.
            ' The new view has no sort, but the loop below reads every row and does not depend on
            ' order.
            If mSaveNewDrillPositions Then rsRobotSlide = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'TOPBACK' OR LoadType = 'LEFT') AND (MachineNumber = " & CInt(RhinoVersion) & ")", DataDB, "", True)
        Else
            If mSaveNewDrillPositions Then rsRobotSlide = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'TOPBACK' OR LoadType = 'RIGHT') AND (MachineNumber = " & CInt(RhinoVersion) & ")", DataDB, "", True)
        End If

        ' Each row's Position goes to the text box for its motor, formatted as "0.###". For
        ' example, 5.17 becomes "5.17", 0 becomes "0" and 1.23456 becomes "1.235". If two rows
        ' share a motor, the later row wins. If two axis variables share a value, Select Case uses
        ' the first matching Case.
        For j = 0 To rsRobotSlide.Count - 1
            Select Case NullCheckLong(rsRobotSlide(j).Item("Motor_Number"))
                Case mTX
                    txtTopX.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mTY
                    txtTopY.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mTZ
                    txtTopZ.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mFX
                    txtFrontX.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mFY
                    txtFrontY.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mFZ
                    txtFrontZ.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mBX
                    txtBottomX.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mBY
                    txtBottomY.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mBZ
                    txtBottomZ.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mBackX
                    txtBackX.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mBackY
                    txtBackY.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mBackZ
                    txtBackZ.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
                Case mCarousel
                    txtRotationalOrgin.Text = Format(NullCheckSingle(rsRobotSlide(j).Item("Position"), 0), "0.###")
            End Select
        Next

        ' Cleared so the second set only re-reads when it inserts rows of its own.
        mSaveNewDrillPositions = False

        'right side loading is really left side
        If FEED_LEFT_TO_RIGHT Then
            ' Both branches run the same query, so the BOTTOMFRONT rows do not depend on feed
            ' direction.
            rsRobotSlide = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT') AND (MachineNumber = " & CInt(RhinoVersion) & ")", DataDB, "", True)
        Else
            rsRobotSlide = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT') AND (MachineNumber = " & CInt(RhinoVersion) & ")", DataDB, "", True)
        End If
        ' Sorted so Find can look up motors in the check below.
        rsRobotSlide.Sort = "Motor_Number"

        'changed from rsRobotSlide.Count - 1. There were no rows with tChuck, so the Add button on this form never got turned off. 
        'This left the user to be able to erroneously add a tChuck if it started with an existing MotorNumber.
        For j = 0 To rsMotorSettings.Count - 1
            ' Unlike the first pass, this one leaves out mCarousel. Its inserts also leave out
            ' Motor_Name, so rows added here have no motor name.
            Select Case NullCheckLong(rsMotorSettings(j).Item("Motor_Number"))
                Case mTX, mTY, mTZ, mFX, mFY, mFZ, mBX, mBY, mBZ, mBackX, mBackY, mBackZ
                    mFindPosition = rsRobotSlide.Find(NullCheckLong(rsMotorSettings(j).Item("motor_number")))
                    If mFindPosition = -1 Then
                        ExecuteSQL("INSERT RobotSlidePositions " & _
                                          "(Motor_Number, Position, LoadType, MachineNumber) " & _
                                          "VALUES (" & _
                                          NullCheckLong(rsMotorSettings(j).Item("motor_number")) & _
                                          ", 0, 'BOTTOMFRONT', " & CInt(RhinoVersion) & ")", DataDB)
                        mSaveNewDrillPositions = True
                    End If
            End Select
        Next

        ' Read again so the new BOTTOMFRONT rows, at position 0, appear in the second set's text
        ' boxes.
        If mSaveNewDrillPositions Then rsRobotSlide = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT') AND (MachineNumber = " & CInt(RhinoVersion) & ")", DataDB, "", True)

        ' Fills the txt2* boxes the same way as the first set, in the same "0.###" format. The
        ' carousel has no box in this set.
        For k = 0 To rsRobotSlide.Count - 1
            Select Case NullCheckLong(rsRobotSlide(k).Item("Motor_Number"))
                Case mTX
                    txt2TopX.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mTY
                    txt2TopY.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mTZ
                    txt2TopZ.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mFX
                    txt2FrontX.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mFY
                    txt2FrontY.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mFZ
                    txt2FrontZ.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mBX
                    txt2BottomX.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mBY
                    txt2BottomY.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mBZ
                    txt2BottomZ.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mBackX
                    txt2BackX.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mBackY
                    txt2BackY.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
                Case mBackZ
                    txt2BackZ.Text = Format(NullCheckSingle(rsRobotSlide(k).Item("Position"), 0), "0.###")
            End Select
        Next

        ' Builds the starting snapshot. The text of every TextBox in Panel1, then Panel2, is added
        ' in Controls order with a comma after each, followed by txtRotationalOrgin. For example,
        ' boxes "1.5" and "0" with origin "5.17" give "1.5,0,5.17". btnExit_Click builds
        ' AllMotorValuesSaved in the same order, so the two strings match only when no box text
        ' has changed.
        For Each FrontControls In Panel1.Controls
            If TypeOf FrontControls Is TextBox Then
                txtBC = CType(FrontControls, TextBox)
                AllMotorValues = AllMotorValues & txtBC.Text & ","
            End If
        Next
        For Each FrontControls In Panel2.Controls
            If TypeOf FrontControls Is TextBox Then
                txtBC = CType(FrontControls, TextBox)
                AllMotorValues = AllMotorValues & txtBC.Text & ","
            End If
        Next
        AllMotorValues = AllMotorValues & txtRotationalOrgin.Text

        ' Both views are disposed here; the error path skips this step.
        rsMotorSettings.Dispose()
        rsMotorSettings = Nothing
        rsRobotSlide.Dispose()
        rsRobotSlide = Nothing

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
CATCH_EXCEPTION:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Disables the control while saving. SaveOffsets runs only if ValidateData returns True, and
    ''' the control is re-enabled afterwards on either the normal or the error path.
    ''' </summary>
    Private Sub btnSaveOffsets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveOffsets.Click
        On Error GoTo CATCH_EXCEPTION

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        If ValidateData() = False Then
        Else
            SaveOffsets()
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
CATCH_EXCEPTION:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Before the comparison, this reads the robot position and runs a move or RobotRecovery, an
    ''' SMMove on the mFZ motor, ResetBackupDistances and ParkDrills. All of these robot calls
    ''' happen before the user is asked anything, so they run even if the user then stays on the
    ''' screen.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dim FrontControls As Control
        Dim txtBC As TextBox

        On Error GoTo CATCH_EXCEPTION

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        'check robot position

        'Find out what position robot is in
        Robot_position = Yas1.Read_robot_position(True)

        'do not go home unconditionally
        'think going forward to only use this button and not exit button

        If Robot_position = 43 Then
            ' At position 43 a single move to 43 is commanded; at any other position RobotRecovery
            ' runs instead.
            Yas1.Move_Robot_ONE_Move(43, False)
        Else
            Yas1.RobotRecovery()
        End If

        ' Sends mFZ, the motor shown in txtFrontZ, an SMMove with the value 0.125 and the other
        ' arguments set to False or zero.
        Yas1.SMMove(0.125F, mFZ, False, False, 0.0F, False, False, 0.0)

        ' Cleared so the new snapshot is not added onto an earlier one from a previous exit
        ' attempt.
        If AllMotorValuesSaved <> "" Then AllMotorValuesSaved = ""
        For Each FrontControls In Panel1.Controls
            If TypeOf FrontControls Is TextBox Then
                txtBC = CType(FrontControls, TextBox)
                AllMotorValuesSaved = AllMotorValuesSaved & txtBC.Text & ","
            End If
        Next
        For Each FrontControls In Panel2.Controls
            If TypeOf FrontControls Is TextBox Then
                txtBC = CType(FrontControls, TextBox)
                AllMotorValuesSaved = AllMotorValuesSaved & txtBC.Text & ","
            End If
        Next

        Yas1.ResetBackupDistances()

        Yas1.ParkDrills("")

        ' The origin value goes last, with no trailing comma, matching the layout of
        ' AllMotorValues from the load.
        AllMotorValuesSaved = AllMotorValuesSaved & txtRotationalOrgin.Text
        If ValidateData() = False Then
        Else
            ' A plain string comparison, so any text change counts as a change, even reformatting
            ' such as "1.5" to "1.50".
            If AllMotorValues = AllMotorValuesSaved Then
                'do nothing
            Else
                'prompt to save
                If MsgBox("Would you like to save your changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Yes saves and then opens the calibration menu. No returns at once and the
                    ' user stays on this screen with the changes still shown. With no changes, the
                    ' menu opens directly.
                    SaveOffsets()
                Else
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' The move to the calibration menu is reached only when validation passes and either
            ' nothing changed or the user chose to save.
            ShowScreen(ShowScreenTypes.CalibrationMenu, True, True, True)
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
CATCH_EXCEPTION:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

#End Region

#Region "Functions and Subs"

    ''' <summary>
    ''' Returns True on its first statement. Both callers treat False as "skip saving", and
    ''' btnExit_Click also treats it as "stay on this screen", but neither path is reached.
    ''' </summary>
    Private Function ValidateData()
        On Error GoTo CATCH_EXCEPTION

        Return True
CATCH_EXCEPTION:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

#End Region

End Class
