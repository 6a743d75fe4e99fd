' Prepares the robot calibration form and saves its offsets. On load it hides either the front or
' the back slide controls, shows the robot position and reads the motor list for the current
' machine. It then makes sure RobotSlidePositions has a row for each robot motor under two load
' types, inserting default rows where one is missing. From those rows it fills two sets of offset
' text boxes and builds the comma-joined AllMotorValues string. Save runs ValidateData first and
' calls SaveOffsets only when it returns True.
Option Explicit On

Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports System.Convert
Imports C1.Win.C1FlexGrid.Util
Imports YaskawaControls

Partial Public Class frmRobotCalibration
    Inherits System.Windows.Forms.Form

    Private Sub frmRobotCalibration_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any runtime error jumps to ExceptionError, which re-enables the form and restores the
        ' cursor before showing the message, so the form is never left locked.
        On Error GoTo ExceptionError

        ' Assigning Nothing to a Boolean gives False. The flag records whether an INSERT ran, so
        ' the positions view is re-read only when rows were actually added.
        Dim bRobotAdded As Boolean = Nothing
        Dim i As Int32
        Dim j As Int32
        Dim k As Int32

        Dim iRobotIndex As Int32

        ' The form stays disabled with a wait cursor during the database work. Both the normal
        ' exit and the error handler undo these two settings.
        Enabled = False
        Cursor = Cursors.WaitCursor

        ' Only one of the two layouts is changed. When front X is set and back X is -1, the
        ' back-side controls are hidden. When front X is -1 and back X is set, the front-side
        ' controls are hidden. In any other combination every control keeps its designer
        ' visibility.
        If (mFX > -1) AndAlso (mBackX = -1) Then
            btnBack.Visible = False
            txtBackX.Visible = False
            txtBackY.Visible = False
            txtBackZ.Visible = False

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

        ElseIf (mFX = -1) AndAlso (mBackX > -1) Then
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

            ' The back-side controls take over the front set's Top values so they fill the rows
            ' left empty by the hidden front controls. Only the vertical position changes; Left
            ' stays as designed.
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
        ' The value read from the robot controller is shown in the location box and also copied as
        ' the starting text of the step box.
        Robot_position = Yas1.Read_robot_position(True)

        txtRobotLocation.Text = Robot_position
        txtStepRobot.Text = txtRobotLocation.Text

        btnHomeCarousel.Visible = True

        Dim dvMotorInfo As DataView


        ' Get the current information from the database

        dvMotorInfo = GetDataView("SELECT PKey, motor_number, motor_name FROM MotorSettings " &
                                  "WHERE (MachineNumber = " & RhinoVersion & ") " &
                                  "ORDER BY motor_number",
                                  DataDB, "", True)

        ' This is the last index, not a count. With no motors for this machine it is -1, so both
        ' motor loops below are skipped.
        Dim iMotorCount As Int32 = dvMotorInfo.Count - 1
        Dim dvMotorPositions As DataView

        ' The feed direction picks which side-specific rows join the TOPBACK rows. In this pass
        ' the carousel row is stored under LEFT or RIGHT, and the other axes under TOPBACK.
        If FEED_LEFT_TO_RIGHT Then
            dvMotorPositions = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'TOPBACK' OR LoadType = 'LEFT') AND (MachineNumber = " & RhinoVersion & ")",
                                           DataDB, "", True)
        Else
            dvMotorPositions = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'TOPBACK' OR LoadType = 'RIGHT') AND (MachineNumber = " & RhinoVersion & ")",
                                           DataDB, "", True)
        End If

        ' DataView.Find searches on the Sort key and returns -1 when no row matches. The Sort must
        ' therefore be set before the Find calls in the loop.
        dvMotorPositions.Sort = "motor_number"

        For i = 0 To iMotorCount
            ' Only motors whose number equals one of the robot axis variables or the carousel are
            ' checked. Any other motor in MotorSettings is ignored.
            Select Case NullCheckLong(dvMotorInfo.Item(i).Item("Motor_Number"))
                Case mTX,
                     mTY,
                     mTZ,
                     mFX,
                     mFY,
                     mFZ,
                     mBX,
                     mBY,
                     mBZ,
                     mBackX,
                     mBackY,
                     mBackZ,
                     mCarousel
                    ' A result of -1 means this motor has no row yet in the side or TOPBACK set
                    ' for this machine.
                    iRobotIndex = dvMotorPositions.Find(NullCheckLong(dvMotorInfo.Item(i).Item("motor_number")))
                    If iRobotIndex = -1 Then
                        ' This motor had not been added yet so add it with a value in the left or right if it is the carousel
                        If mCarousel = NullCheckLong(dvMotorInfo.Item(i).Item("motor_number")) Then
                            If FEED_LEFT_TO_RIGHT Then
                                ExecuteSQL("INSERT RobotSlidePositions (Motor_Number, Motor_Name, Position, LoadType, MachineNumber) VALUES (" &
                                           NullCheckLong(dvMotorInfo.Item(i).Item("motor_number")) &
                                           ", '" & Replace(Convert.ToString(dvMotorInfo.Item(i).Item("motor_name")), "'", "''") & "'" &
                                           ", 5.17, " &  ' Default to a good spot on the left side
                                           "'LEFT', " & RhinoVersion & ")", DataDB)
                            Else
                                ExecuteSQL("INSERT RobotSlidePositions (Motor_Number, Motor_Name, Position, LoadType, MachineNumber) VALUES (" &
                                           NullCheckLong(dvMotorInfo.Item(i).Item("motor_number")) &
                                           ", '" & Replace(Convert.ToString(dvMotorInfo.Item(i).Item("motor_name")), "'", "''") & "'" &
                                           ", 11.3, " &  ' Default to a good spot on the right side
                                           "'RIGHT', " & RhinoVersion & ")", DataDB)
                            End If
                        Else
                            ' Every non-carousel axis gets a TOPBACK row with position 0. For
                            ' example, if MotorSettings lists a front Z motor with no row yet, one
                            ' INSERT adds (number, name, 0, 'TOPBACK', machine).
                            ExecuteSQL("INSERT RobotSlidePositions (Motor_Number, Motor_Name, Position, LoadType, MachineNumber) VALUES (" &
                                   NullCheckLong(dvMotorInfo.Item(i).Item("motor_number")) &
                                   ", '" & Replace(Convert.ToString(dvMotorInfo.Item(i).Item("motor_name")), "'", "''") & "'" &
                                   ", 0, " &  ' Default to 0 for all other slides for topside configs
                                   "'TOPBACK', " & RhinoVersion & ")", DataDB)
                        End If
                        ' Any single insert sets the flag. Then one re-query after the loop picks
                        ' up all new rows at once.
                        bRobotAdded = True
                    End If
            End Select
        Next

        ' The earlier view was filled before the inserts, so the new rows appear only after the
        ' same query is run again.
        If FEED_LEFT_TO_RIGHT Then
            If bRobotAdded Then
                dvMotorPositions = GetDataView("Select *  From RobotSlidePositions WHERE (LoadType = 'TOPBACK' OR LoadType = 'LEFT') AND (MachineNumber = " & RhinoVersion & ")",
                                               DataDB, "", True)
            End If
        Else
            If bRobotAdded Then
                dvMotorPositions = GetDataView("Select *  From RobotSlidePositions WHERE (LoadType = 'TOPBACK' OR LoadType = 'RIGHT') AND (MachineNumber = " & RhinoVersion & ")",
                                               DataDB, "", True)
            End If
        End If
        ' Each row fills the box for its axis. Format "0.###" keeps at most three decimals and
        ' drops trailing zeros, so 5.17 shows "5.17", 11.3 shows "11.3" and 0 shows "0". If two
        ' axis variables held the same number, only the first matching Case would receive the
        ' value.
        For j = 0 To dvMotorPositions.Count - 1

            Select Case NullCheckLong(dvMotorPositions.Item(j).Item("Motor_Number"))

                Case mTX
                    txtTopX.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")
                Case mTY
                    txtTopY.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")
                Case mTZ
                    txtTopZ.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")

                Case mFX
                    txtFrontX.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")
                Case mFY
                    txtFrontY.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")
                Case mFZ
                    txtFrontZ.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")


                Case mBX
                    txtBottomX.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")
                Case mBY
                    txtBottomY.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")
                Case mBZ
                    txtBottomZ.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")


                Case mBackX
                    txtBackX.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")
                Case mBackY
                    txtBackY.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")
                Case mBackZ
                    txtBackZ.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")

                Case mCarousel
                    txtRotationalOrgin.Text = Format(NullCheckSingle(dvMotorPositions.Item(j).Item("Position"), 0), "0.###")

            End Select

        Next
        ' The flag is cleared so the BOTTOMFRONT pass re-reads only when it inserts rows itself.
        bRobotAdded = False
        ' Both branches run the same query, because BOTTOMFRONT rows do not depend on feed
        ' direction.
        If FEED_LEFT_TO_RIGHT Then
            dvMotorPositions = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT') AND (MachineNumber = " & RhinoVersion & ")",
                                           DataDB, "", True)
        Else
            dvMotorPositions = GetDataView("Select * From RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT') AND (MachineNumber = " & RhinoVersion & ")",
                                           DataDB, "", True)
        End If
        ' Sorting again is needed because this is a new view, and Find needs the Motor_Number sort
        ' key.
        dvMotorPositions.Sort = "Motor_Number"
        ' The carousel is left out of this list, so BOTTOMFRONT never gets a carousel row. The
        ' rotational origin box is filled only by the first pass.
        For j = 0 To iMotorCount
            Select Case NullCheckLong(dvMotorInfo.Item(j).Item("Motor_Number"))
                Case mTX,
                     mTY,
                     mTZ,
                     mFX,
                     mFY,
                     mFZ,
                     mBX,
                     mBY,
                     mBZ,
                     mBackX,
                     mBackY,
                     mBackZ
                    ' Missing axes get a BOTTOMFRONT row with position 0. Unlike the first pass,
                    ' this INSERT stores no Motor_Name.
                    iRobotIndex = dvMotorPositions.Find(NullCheckLong(dvMotorInfo.Item(j).Item("motor_number")))
                    If iRobotIndex = -1 Then
                        ' This motor had not been added yet so add it
                        ' The Left and Right cases should not apply here but take them into account 
                        ' in case some switching of configurations happens
                        ExecuteSQL("INSERT RobotSlidePositions (Motor_Number, Position, LoadType, MachineNumber) VALUES (" &
                                   NullCheckLong(dvMotorInfo.Item(j).Item("motor_number")) &
                                   ", 0, " &  ' Default to 0 for all other slides for topside configs
                                   "'BOTTOMFRONT', " & RhinoVersion & ")", DataDB)
                        bRobotAdded = True
                    End If
            End Select
        Next
        ' This re-read mirrors the first pass, so that newly inserted zero rows are displayed.
        If bRobotAdded Then
            dvMotorPositions = GetDataView("Select *  From RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT') AND (MachineNumber = " & RhinoVersion & ")",
                                           DataDB, "", True)
        End If

        ' The BOTTOMFRONT values go to the txt2 boxes, the second set on the form, using the same
        ' per-axis mapping and formatting as the first pass.
        For k = 0 To dvMotorPositions.Count - 1

            Select Case NullCheckLong(dvMotorPositions.Item(k).Item("Motor_Number"))
                Case mTX
                    txt2TopX.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")
                Case mTY
                    txt2TopY.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")
                Case mTZ
                    txt2TopZ.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")

                Case mFX
                    txt2FrontX.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")
                Case mFY
                    txt2FrontY.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")
                Case mFZ
                    txt2FrontZ.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")


                Case mBX
                    txt2BottomX.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")
                Case mBY
                    txt2BottomY.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")
                Case mBZ
                    txt2BottomZ.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")

                Case mBackX
                    txt2BackX.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")
                Case mBackY
                    txt2BackY.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")
                Case mBackZ
                    txt2BackZ.Text = Format(NullCheckSingle(dvMotorPositions.Item(k).Item("Position"), 0), "0.###")

            End Select

        Next


        ' Every TextBox directly inside Panel1 adds its text plus a comma, in Controls-collection
        ' order. Hidden boxes are included, because only the control type is checked.
        For Each ctl As Control In Panel1.Controls

            'If the control is a textbox...
            If TypeOf ctl Is TextBox Then

                'Then cast it to a TextBox.
                Dim txt As TextBox = DirectCast(ctl, TextBox)

                ' The text is appended to AllMotorValues, so whatever the field already holds
                ' stays at the front of the string.
                AllMotorValues += (txt.Text) & ","

            End If
        Next

        ' Panel2's text boxes follow Panel1's in the same string, again each followed by a comma.
        For Each ctl As Control In Panel2.Controls

            'If the control is a textbox...
            If TypeOf ctl Is TextBox Then

                'Then cast it to a TextBox.
                Dim txt As TextBox = DirectCast(ctl, TextBox)

                AllMotorValues += (txt.Text) & ","

            End If
        Next

        ' The rotational origin text closes the string with no trailing comma. For example, boxes
        ' "0" and "5.17" then origin "5.17" give "0,5.17,5.17".
        AllMotorValues = AllMotorValues + txtRotationalOrgin.Text

        ' Both views are released once their values have been copied into the text boxes.
        dvMotorInfo.Dispose()
        dvMotorInfo = Nothing
        dvMotorPositions.Dispose()
        dvMotorPositions = Nothing

        Enabled = True
        Cursor = Cursors.Default

        Exit Sub
' This handler is reached from any failing step, including database calls. It leaves whatever text
' boxes were already filled as they are.
ExceptionError:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err().Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' This handler locks the form while it validates and saves, then unlocks it. On any error it
    ''' unlocks the form and reports the error through the same handler pattern as the load.
    ''' </summary>
    Private Sub btnSaveOffsets_Click(sender As Object, e As EventArgs) Handles btnSaveOffsets.Click

        On Error GoTo ExceptionError

        Cursor = Cursors.WaitCursor
        Enabled = False

        ' The empty Then branch means a failed validation does nothing further here. SaveOffsets
        ' runs only when ValidateData returns True.
        If (ValidateData() = False) Then
        Else
            SaveOffsets()
        End If

        Enabled = True
        Cursor = Cursors.Default

        Exit Sub
ExceptionError:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err().Description, "")
        Exit Sub
        Resume
    End Sub


End Class
