' Saves the robot calibration offsets typed on this control and runs the preload buttons that move
' the robot to and from the carousel, top, back, bottom and front preload positions. SaveOffsets
' writes the text box values into the existing RobotSlidePositions rows for this machine, matched
' by motor number: first the TOPBACK rows from the first set of boxes, then the BOTTOMFRONT rows
' from the txt2 boxes. It then rebuilds the comma-joined AllMotorValues string. The home button
' first drives the robot to position 43 through CheckRobotPosition, which reports success only
' through the shared mbRobotPositionReached field. Each preload button is a three-press toggle
' whose state is held in a flag and in the button's back color.
Partial Public Class ctlRobotCalibration
    Inherits BaseUC

    ''' <summary>
    ''' Set False when CheckRobotPosition starts and True only after its move finishes with no stop
    ''' or error. The caller must read it straight after the call, because CheckRobotPosition
    ''' returns normally in every case.
    ''' </summary>
    Private mbRobotPositionReached As Boolean

    ''' <summary>
    ''' Updates rows in place and never inserts any. A motor with no row for this machine and load
    ''' type gets nothing saved, and a row whose motor number matches none of the cases keeps its
    ''' old Position.
    ''' </summary>
    Private Sub SaveOffsets()
        On Error GoTo Err_Handler
        ' The query is filtered by CInt(RhinoVersion), so each machine number keeps its own set of
        ' TOPBACK and BOTTOMFRONT rows.
        Dim dcTopBackLoad As New DataCls("SELECT * FROM RobotSlidePositions WHERE (LoadType = 'TOPBACK') AND (MachineNumber = " & CInt(RhinoVersion) & ")", DataDB, True, False, False)
        Dim drTopBackLoad As DataRow
        Dim iRowCount As Integer
        Dim iMotorId As Integer
        For iRowCount = 0 To dcTopBackLoad.DT.Rows.Count - 1
            drTopBackLoad = dcTopBackLoad.DT.Rows(iRowCount)
            ' The motor number read here picks which text box feeds the row. Each box's text goes
            ' through NullCheckSingle before it is stored.
            iMotorId = NullCheckLong(drTopBackLoad("Motor_Number"))
            Select Case iMotorId
                Case mTX
                    drTopBackLoad("Position") = NullCheckSingle(txtTopX.Text, 3)
                Case mTY
                    drTopBackLoad("Position") = NullCheckSingle(txtTopY.Text, 3)
                Case mTZ
                    drTopBackLoad("Position") = NullCheckSingle(txtTopZ.Text, 3)
                Case mFX
                    drTopBackLoad("Position") = NullCheckSingle(txtFrontX.Text, 3)
                Case mFY
                    drTopBackLoad("Position") = NullCheckSingle(txtFrontY.Text, 3)
                Case mFZ
                    drTopBackLoad("Position") = NullCheckSingle(txtFrontZ.Text, 3)
                Case mBX
                    drTopBackLoad("Position") = NullCheckSingle(txtBottomX.Text, 3)
                Case mBY
                    drTopBackLoad("Position") = NullCheckSingle(txtBottomY.Text, 3)
                Case mBZ
                    drTopBackLoad("Position") = NullCheckSingle(txtBottomZ.Text, 3)
                Case mBackX
                    drTopBackLoad("Position") = NullCheckSingle(txtBackX.Text, 3)
                Case mBackY
                    drTopBackLoad("Position") = NullCheckSingle(txtBackY.Text, 3)
                Case mBackZ
                    drTopBackLoad("Position") = NullCheckSingle(txtBackZ.Text, 3)
                ' The carousel motor takes txtRotationalOrgin in both passes, so its TOPBACK and
                ' BOTTOMFRONT rows always get the same value.
                Case mCarousel
                    drTopBackLoad("Position") = NullCheckSingle(txtRotationalOrgin.Text, 3)
            End Select
        Next iRowCount
        ' UpdateTable writes the edited rows back. The object is then disposed and cleared before
        ' the variable is reused, so the error handler only disposes the object that is still
        ' open.
        dcTopBackLoad.UpdateTable()
        dcTopBackLoad.Dispose()
        dcTopBackLoad = Nothing

        ' The second pass is the same motor-to-box mapping for BOTTOMFRONT rows, reading the txt2
        ' boxes instead.
        dcTopBackLoad = New DataCls("SELECT * FROM RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT') AND (MachineNumber = " & CInt(RhinoVersion) & ")", DataDB, True, False, False)
        For iRowCount = 0 To dcTopBackLoad.DT.Rows.Count - 1
            drTopBackLoad = dcTopBackLoad.DT.Rows(iRowCount)
            iMotorId = NullCheckLong(drTopBackLoad("Motor_Number"))
            Select Case iMotorId
                Case mTX
                    drTopBackLoad("Position") = NullCheckSingle(txt2TopX.Text, 3)
                Case mTY
                    drTopBackLoad("Position") = NullCheckSingle(txt2TopY.Text, 3)
                Case mTZ
                    drTopBackLoad("Position") = NullCheckSingle(txt2TopZ.Text, 3)
                Case mFX
                    drTopBackLoad("Position") = NullCheckSingle(txt2FrontX.Text, 3)
                Case mFY
                    drTopBackLoad("Position") = NullCheckSingle(txt2FrontY.Text, 3)
                Case mFZ
                    drTopBackLoad("Position") = NullCheckSingle(txt2FrontZ.Text, 3)
                Case mBX
                    drTopBackLoad("Position") = NullCheckSingle(txt2BottomX.Text, 3)
                Case mBY
                    drTopBackLoad("Position") = NullCheckSingle(txt2BottomY.Text, 3)
                Case mBZ
                    drTopBackLoad("Position") = NullCheckSingle(txt2BottomZ.Text, 3)
                Case mBackX
                    drTopBackLoad("Position") = NullCheckSingle(txt2BackX.Text, 3)
                Case mBackY
                    drTopBackLoad("Position") = NullCheckSingle(txt2BackY.Text, 3)
                Case mBackZ
                    drTopBackLoad("Position") = NullCheckSingle(txt2BackZ.Text, 3)
                Case mCarousel
                    drTopBackLoad("Position") = NullCheckSingle(txtRotationalOrgin.Text, 3)
            End Select
        Next iRowCount
        dcTopBackLoad.UpdateTable()
        dcTopBackLoad.Dispose()
        dcTopBackLoad = Nothing

        ' Val parses only the leading numeric part of the text. For example, "12.5abc" gives 12.5,
        ' and text with no leading number gives 0.
        SaveRotationalOriginData(Val(txtRotationalOrgin.Text))

        ' Cleared first so that repeated saves rebuild the string rather than appending to the
        ' previous one.
        If Not AllMotorValues = "" Then
            AllMotorValues = ""
        End If
        'Gets all of the Values for the text boxes on the Main Panel.
        For Each ctl As Control In Panel1.Controls
            ' Controls that are not text boxes are skipped. Values are added in the order of the
            ' panel's control collection, each followed by a comma, and an empty box adds an empty
            ' field.
            If TypeOf ctl Is TextBox Then
                Dim txtBox As TextBox = CType(ctl, TextBox)
                AllMotorValues = AllMotorValues & txtBox.Text & ","
            End If
        Next

        'Gets all of the Values for the text boxes on the 2nd Panel.
        For Each ctl As Control In Panel2.Controls
            If TypeOf ctl Is TextBox Then
                Dim txtBox As TextBox = CType(ctl, TextBox)
                AllMotorValues = AllMotorValues & txtBox.Text & ","
            End If
        Next
        'Adds the rotational values as well to the values.
        AllMotorValues = AllMotorValues & txtRotationalOrgin.Text
        ' Re-enables the control and resets the cursor on the success path. The error handler
        ' below does the same before showing the message.
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        If dcTopBackLoad IsNot Nothing Then dcTopBackLoad.Dispose()
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Builds new RobotCalibration rows from the names of the text boxes instead of from fixed
    ''' controls. The motor number is taken from the characters after the first two in a 3- or
    ''' 4-character name.
    ''' </summary>
    Private Sub SaveOffsetsOld()
        On Error GoTo Err_Handler

        Dim dcCalOffset As New DataCls("Select PKey, Motor_Number, Position, Date, LoadType From RobotCalibration", DataDB, True, True, True)
        Dim drCalOffset As DataRow
        Dim dvLastTopBack As DataView = GetDataView("Select PKey, Motor_Number, Position, Date, LoadType From RobotCalibration Where Date = (Select Max(Date) From RobotCalibration) and LoadType = 'TOPBACK'", DataDB, "", True)
        Dim dvLastBottomFront As DataView = GetDataView("Select PKey, Motor_Number, Position, Date, LoadType From RobotCalibration Where Date = (Select Max(Date) From RobotCalibration) and LoadType = 'BOTTOMFRONT'", DataDB, "", True)
        Dim iMotorNumber As Integer
        'this is current moser number from the text box on the user control

        For Each ctl As Control In Panel1.Controls
            If TypeOf ctl Is TextBox Then
                Dim txtBox As TextBox = CType(ctl, TextBox)

                ' For example, a box named "tx7" gives motor 7 through Substring(2, 1), and "tx12"
                ' gives motor 12 through Substring(2, 2). Names of any other length add no row. A
                ' tail that is not digits raises an error and jumps to the handler.
                If txtBox.Name.Length = 3 Then
                    iMotorNumber = CType(txtBox.Name.Substring(2, 1), Integer)
                    drCalOffset = dcCalOffset.DT.NewRow
                    drCalOffset("Motor_Number") = iMotorNumber
                    drCalOffset("Position") = txtBox.Text
                    ' Each row is stamped with Now when it is created, so rows from one pass can
                    ' carry slightly different times.
                    drCalOffset("Date") = Now()
                    drCalOffset("LoadType") = "TOPBACK"
                    dcCalOffset.AddRow(drCalOffset)
                ElseIf txtBox.Name.Length = 4 Then
                    iMotorNumber = CType(txtBox.Name.Substring(2, 2), Integer)
                    drCalOffset = dcCalOffset.DT.NewRow
                    drCalOffset("Motor_Number") = iMotorNumber
                    drCalOffset("Position") = txtBox.Text
                    drCalOffset("Date") = Now()
                    drCalOffset("LoadType") = "TOPBACK"
                    dcCalOffset.AddRow(drCalOffset)
                Else
                    iMotorNumber = 0
                End If

            End If

        Next


        ' The Panel2 boxes are parsed the same way, but their rows are tagged with LoadType
        ' "Bottom".
        For Each ctl As Control In Panel2.Controls
            If TypeOf ctl Is TextBox Then
                Dim txtBox As TextBox = CType(ctl, TextBox)

                If txtBox.Name.Length = 3 Then
                    iMotorNumber = CType(txtBox.Name.Substring(2, 1), Integer)
                    drCalOffset = dcCalOffset.DT.NewRow
                    drCalOffset("Motor_Number") = iMotorNumber
                    drCalOffset("Position") = txtBox.Text
                    drCalOffset("Date") = Now()
                    drCalOffset("LoadType") = "Bottom"
                    dcCalOffset.AddRow(drCalOffset)
                ElseIf txtBox.Name.Length = 4 Then
                    iMotorNumber = CType(txtBox.Name.Substring(2, 2), Integer)
                    drCalOffset = dcCalOffset.DT.NewRow
                    drCalOffset("Motor_Number") = iMotorNumber
                    drCalOffset("Position") = txtBox.Text
                    drCalOffset("Date") = Now()
                    drCalOffset("LoadType") = "Bottom"
                    dcCalOffset.AddRow(drCalOffset)
                Else
                    iMotorNumber = 0
                End If

            End If
        Next

        dcCalOffset.Dispose()
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        If dcCalOffset IsNot Nothing Then dcCalOffset.Dispose()
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Drives the robot to position 43. If the position read back is already 43, it issues a single
    ''' move to 43. Otherwise it builds a move sequence from Robot_position to 43, shows it with
    ''' Populate_List_Box, runs it as a path, and then reads back the last valid position.
    ''' </summary>
    Private Sub CheckRobotPosition()
        On Error GoTo Err_Handler
        mbRobotPositionReached = False

        Dim iRobotCurrentPosition As Object
        iRobotCurrentPosition = Yas1.Read_robot_position(True)

        ' iRobotCurrentPosition is an Object, so this comparison is resolved late-bound at run
        ' time against the integer 43.
        If iRobotCurrentPosition = 43 Then
            Yas1.Move_Robot_ONE_Move(43, False)
            ' A stop or system halt after the move returns with mbRobotPositionReached still
            ' False.
            If Stop_Button(0) Or SystemHalt Then Exit Sub
        Else
            Dim iMoves() As Integer
            ' The path starts from Robot_position, not from the value just read into
            ' iRobotCurrentPosition.
            iMoves = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
            Populate_List_Box(iMoves)
            Yas1.Move_Robot_Path_Moves(iMoves, True, False)
            Yas1.Read_Robot_Last_Valid_Position()
            If Stop_Button(0) Or SystemHalt Then Exit Sub
        End If
        mbRobotPositionReached = True
        Exit Sub

' On an error the flag stays False, so btnHomeCarousel_Click skips HomeCarousel after the message
' is shown.
Err_Handler:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnHomeCarousel_Click(sender As System.Object, e As System.EventArgs) Handles btnHomeCarousel.Click
        On Error GoTo Err_Handler
        Cursor = Cursors.WaitCursor
        ' The whole control is disabled while the robot moves, and every exit path below turns it
        ' back on.
        Enabled = False
        ' CheckRobotPosition reports its own errors and exits early on a stop, returning normally
        ' in both cases, so HomeCarousel runs only when the robot reached position 43.
        CheckRobotPosition()
        If Not mbRobotPositionReached Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' Reached only when the robot is confirmed at position 43.
        HomeCarousel()
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPreloadCarousel_Click(sender As System.Object, e As System.EventArgs) Handles btnPreloadCarousel.Click
        On Error GoTo Err_Handler
        Cursor = Cursors.WaitCursor
        Enabled = False
        ' A true result from SMStop, or a pressed stop button, aborts before any flag, color or
        ' panel changes. Otherwise SystemHalt is cleared before the preload moves.
        If Yas1.SMStop(0, False) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        If Stop_Button(0) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        SystemHalt = False

        ' Three-press cycle, starting gray with CarouselFlag False. The first press turns the
        ' button yellow, hides Panel2 and shows Cancel. The second press, seen as yellow, turns it
        ' green, hides Cancel, sets the flag and preloads. The third press turns it gray, clears
        ' the flag, preloads again and shows Panel2.
        If CarouselFlag Then
            btnPreloadCarousel.BackColor = Color.DimGray
            btnPreloadCarousel.ForeColor = Color.White
            CarouselFlag = False
            PreloadPosition("CAROUSEL")
            Panel2.Visible = True
        Else
            If Not CarouselFlag And btnPreloadCarousel.BackColor = Color.Yellow Then
                btnPreloadCarousel.BackColor = Color.Green
                btnCancel.Visible = False
                CarouselFlag = True
                PreloadPosition("CAROUSEL")
            Else
                btnPreloadCarousel.BackColor = Color.Yellow
                btnPreloadCarousel.ForeColor = Color.Black
                Panel2.Visible = False
                btnCancel.Visible = True
            End If
        End If

        ' The second argument is True only once the button is back to gray, and False while it is
        ' yellow or green.
        DisableControls(btnPreloadCarousel, Not (btnPreloadCarousel.BackColor = Color.Green Or btnPreloadCarousel.BackColor = Color.Yellow))
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Same three-press cycle as the carousel button, driven by TopFlag, with extra steps for motor
    ''' mTZ.
    ''' </summary>
    Private Sub btnPreloadTop_Click(sender As System.Object, e As System.EventArgs) Handles btnPreloadTop.Click
        On Error GoTo Err_Handler
        Cursor = Cursors.WaitCursor
        Enabled = False
        If Yas1.SMStop(0, False) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        If Stop_Button(0) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        SystemHalt = False

        Dim bUpdtStat As Boolean
        If TopFlag Then
            btnPreloadTop.BackColor = Color.DimGray
            btnPreloadTop.ForeColor = Color.White
            TopFlag = False
            PreloadPosition("TOP")
            ' On the gray step the backup position is written after the preload as MinDim(mTZ)
            ' plus 1/32. For example, a MinDim of 2.0 gives 2.03125.
            bUpdtStat = Yas1.YasWriteEstopBackupPosition(mTZ, MinDim(mTZ) + 1.0 / 32)
            Panel2.Visible = True
        Else
            If Not TopFlag And btnPreloadTop.BackColor = Color.Yellow Then
                btnPreloadTop.BackColor = Color.Green
                btnCancel.Visible = False
                TopFlag = True
                ' On the green step the backup position for mTZ is set to 0 before the preload,
                ' and spindle 1 is retracted after it.
                bUpdtStat = Yas1.YasWriteEstopBackupPosition(mTZ, 0)
                PreloadPosition("TOP")
                Yas1.RetractHSKSpindle(1)
            Else
                btnPreloadTop.BackColor = Color.Yellow
                btnPreloadTop.ForeColor = Color.Black
                Panel2.Visible = False
                btnCancel.Visible = True
            End If
        End If

        DisableControls(btnPreloadTop, Not (btnPreloadTop.BackColor = Color.Green Or btnPreloadTop.BackColor = Color.Yellow))
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
' This handler shows the message before re-enabling the control, so the control stays disabled
' while the error is being reported.
Err_Handler:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same three-press cycle driven by BackFlag. The backup position here is for motor mBackX, and
    ''' the green step retracts spindle 4.
    ''' </summary>
    Private Sub btnPreloadBack_Click(sender As System.Object, e As System.EventArgs) Handles btnPreloadBack.Click
        On Error GoTo Err_Handler
        Cursor = Cursors.WaitCursor
        Enabled = False
        If Yas1.SMStop(0, False) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        If Stop_Button(0) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        SystemHalt = False

        Dim bUpdtStat As Boolean
        If BackFlag Then
            btnPreloadBack.BackColor = Color.DimGray
            btnPreloadBack.ForeColor = Color.White
            BackFlag = False
            PreloadPosition("BACK")
            ' The gray step writes MinDim(mBackX) plus 1/32 after the preload, the same offset
            ' used for the other sides.
            bUpdtStat = Yas1.YasWriteEstopBackupPosition(mBackX, MinDim(mBackX) + 1.0 / 32)
            Panel2.Visible = True
        Else
            If Not BackFlag And btnPreloadBack.BackColor = Color.Yellow Then
                btnPreloadBack.BackColor = Color.Green
                btnCancel.Visible = False
                BackFlag = True
                ' Zeroed before PreloadPosition("BACK") runs, in the same order as the top button.
                bUpdtStat = Yas1.YasWriteEstopBackupPosition(mBackX, 0)
                PreloadPosition("BACK")
                Yas1.RetractHSKSpindle(4)
            Else
                btnPreloadBack.BackColor = Color.Yellow
                btnPreloadBack.ForeColor = Color.Black
                Panel2.Visible = False
                btnCancel.Visible = True
            End If
        End If



        DisableControls(btnPreloadBack, Not (btnPreloadBack.BackColor = Color.Green Or btnPreloadBack.BackColor = Color.Yellow))
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same cycle driven by BottomFlag, except this side shows and hides Panel1 rather than Panel2,
    ''' and uses motor mBZ and spindle 2.
    ''' </summary>
    Private Sub btnPreloadBottom_Click(sender As System.Object, e As System.EventArgs) Handles btnPreloadBottom.Click
        On Error GoTo Err_Handler
        Cursor = Cursors.WaitCursor
        Enabled = False
        If Yas1.SMStop(0, False) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        If Stop_Button(0) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        SystemHalt = False

        Dim bUpdtStat As Boolean
        If BottomFlag Then
            btnPreloadBottom.BackColor = Color.DimGray
            btnPreloadBottom.ForeColor = Color.White
            ' In the gray step Panel1 is shown before the preload and the backup write, while the
            ' top and back handlers show Panel2 only after them.
            Panel1.Visible = True
            BottomFlag = False
            PreloadPosition("BOTTOM")
            bUpdtStat = Yas1.YasWriteEstopBackupPosition(mBZ, MinDim(mBZ) + 1.0 / 32)
        Else
            If Not BottomFlag And btnPreloadBottom.BackColor = Color.Yellow Then
                btnPreloadBottom.BackColor = Color.Green
                btnCancel.Visible = False
                ' On the green step the backup position is zeroed before BottomFlag is set and
                ' before the preload.
                bUpdtStat = Yas1.YasWriteEstopBackupPosition(mBZ, 0)
                BottomFlag = True
                PreloadPosition("BOTTOM")
                Yas1.RetractHSKSpindle(2)
            Else
                btnPreloadBottom.ForeColor = Color.Black
                btnPreloadBottom.BackColor = Color.Yellow
                Panel1.Visible = False
                btnCancel.Visible = True
            End If
        End If
        DisableControls(btnPreloadBottom, Not (btnPreloadBottom.BackColor = Color.Green Or btnPreloadBottom.BackColor = Color.Yellow))

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same cycle driven by FrontFlag, using Panel1, motor mFX and spindle 3.
    ''' </summary>
    Private Sub btnPreloadFront_Click(sender As System.Object, e As System.EventArgs) Handles btnPreloadFront.Click
        On Error GoTo Err_Handler
        Cursor = Cursors.WaitCursor
        Enabled = False
        If Yas1.SMStop(0, False) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        If Stop_Button(0) Then
            Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End If
        SystemHalt = False

        Dim bUpdtStat As Boolean
        If FrontFlag Then
            btnPreloadFront.BackColor = Color.DimGray
            btnPreloadFront.ForeColor = Color.White
            FrontFlag = False
            PreloadPosition("FRONT")
            ' After the preload the backup position becomes MinDim(mFX) plus 1/32, and only then
            ' is Panel1 shown again.
            bUpdtStat = Yas1.YasWriteEstopBackupPosition(mFX, MinDim(mFX) + 1.0 / 32)
            Panel1.Visible = True
        Else
            If Not FrontFlag And btnPreloadFront.BackColor = Color.Yellow Then
                btnPreloadFront.BackColor = Color.Green
                btnCancel.Visible = False
                ' Zeroed before the flag is set and before PreloadPosition("FRONT") runs, as in
                ' the bottom handler.
                bUpdtStat = Yas1.YasWriteEstopBackupPosition(mFX, 0)
                FrontFlag = True
                PreloadPosition("FRONT")
                Yas1.RetractHSKSpindle(3)
            Else
                btnPreloadFront.BackColor = Color.Yellow
                btnPreloadFront.ForeColor = Color.Black
                Panel1.Visible = False
                btnCancel.Visible = True
            End If
        End If

        ' Passes True only when the button has returned to gray after a third press.
        DisableControls(btnPreloadFront, Not (btnPreloadFront.BackColor = Color.Green Or btnPreloadFront.BackColor = Color.Yellow))

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        Cursor = Cursors.Default
    End Sub

End Class
