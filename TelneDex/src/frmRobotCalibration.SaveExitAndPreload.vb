' Handles the robot calibration form's exit, save, carousel-home and preload buttons. Exit returns
' the robot to position 43 through position 12, parks the drills, then compares a comma-joined
' snapshot of the offset textboxes with AllMotorValues. SaveOffsets writes those textboxes into
' RobotSlidePositions rows for the TOPBACK and BOTTOMFRONT load types and then rebuilds
' AllMotorValues, so both snapshots must be built from the same controls in the same order. Each
' preload button toggles a flag and a colour, calls PreloadPosition, and uses DisableControls to
' lock the rest of the form until it is toggled back. Handlers disable the form while they work
' and restore it on both the normal and the error path.
Imports YaskawaControls
Imports YaskawaControlsInterpolated

Partial Public Class frmRobotCalibration
    Inherits System.Windows.Forms.Form


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        On Error GoTo errHandler

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Disabling the whole form stops further clicks from starting a second robot move while
        ' this one runs.
        Me.Enabled = False

        ' Only the listed positions start the return path. At 43 nothing moves, at 12 the first
        ' leg is skipped and only the leg to 43 runs, and a position outside the list (for example
        ' 5) also leaves the robot where it is.
        Robot_position = Yas1.Read_robot_position(True)
        If Not Robot_position = 43 Then
            If Robot_position = 100 Or Robot_position = 101 Or Robot_position = 200 Or Robot_position = 103 Or
                  Robot_position = 201 Or Robot_position = 300 Or Robot_position = 301 Or Robot_position = 400 Or
                  Robot_position = 401 Or Robot_position = 12 Or Robot_position = 103 Or Robot_position = 202 Or
                  Robot_position = 403 Or Robot_position = 3 Or Robot_position = 202 Or Robot_position = 1 Or
                  Robot_position = 7 Then

                Yas1.HideSlidesForRobot()

                ' The sequence returned for the route to 12 is stored in Robot_Pos and executed by
                ' Move_Robot_Path_Moves.
                Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 12)
                If Not (Robot_position = 12) Then
                    Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)
                End If


                'Moves robot to safe position
                Robot_position = Yas1.Read_robot_position(True)
                ' The position is read again after the first leg, so the route to 43 starts from
                ' where the robot actually stopped rather than assuming 12.
                Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
                Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)
            End If
        End If

        Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0)

        ' The snapshot is rebuilt from scratch on each click: Panel1 textboxes first, then Panel2,
        ' each followed by a comma, then the rotational origin. With Panel1 holding 1.5 and 2,
        ' Panel2 holding 3 and an origin of 10, the string is 1.5,2,3,10.
        If AllMotorValuesSaved <> "" Then AllMotorValuesSaved = ""
        For Each ctl As Control In Panel1.Controls
            If TypeOf ctl Is TextBox Then
                Dim txt As TextBox = DirectCast(ctl, TextBox)
                AllMotorValuesSaved &= txt.Text & ","
            End If
        Next
        For Each ctl As Control In Panel2.Controls
            If TypeOf ctl Is TextBox Then
                Dim txt As TextBox = DirectCast(ctl, TextBox)
                AllMotorValuesSaved &= txt.Text & ","
            End If
        Next

        ' The drills are parked before the comparison, so they are parked whether or not the form
        ' ends up closing.
        Yas1.ParkDrills("")
        AllMotorValuesSaved &= txtRotationalOrgin.Text


        ' prompt to save if any changed
        If ValidateData() = False Then

        Else
            ' The comparison is on strings, so any difference counts as a change, including a
            ' reformatted number such as 2 versus 2.0.
            If AllMotorValues = AllMotorValuesSaved Then
                Me.Close()
            Else
                ' No closes the form. Yes writes to the database first and closes only if the save
                ' rebuilt the snapshot.
                If MsgBox("Would you like to save your changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' save
                    SaveOffsets()
                    ' If SaveOffsets raises an error, its handler exits before AllMotorValues is
                    ' rebuilt. The strings then still differ, and the form stays open with the
                    ' edits intact.
                    If AllMotorValues = AllMotorValuesSaved Then Me.Close()
                Else
                    ' abort
                    Me.Close()
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If


            End If
        End If


        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
errHandler:
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' The form and cursor are restored before the message, so the form is usable again once
        ' the error has been reported.
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' The function returns True as its first statement, so btnExit_Click always takes the
    ''' save-or-close branch.
    ''' </summary>
    Private Function ValidateData()
        On Error GoTo errHandler

        Return True

errHandler:
        SafelyDisplayError(Err.Description, "")

    End Function

    Private Sub SaveOffsets()
        On Error GoTo errHandler

        ' This first pass loads only the TOPBACK rows for the current RhinoVersion machine. The
        ' second pass reopens the table for BOTTOMFRONT rows with its own DataCls.
        Dim oData As New DataCls("SELECT * FROM RobotSlidePositions WHERE (LoadType = 'TOPBACK') AND (MachineNumber = " & RhinoVersion & ")", DataDB, True, False, False)
        Dim dRow As DataRow
        Dim i As Integer

        ' A row whose Motor_Number matches no motor constant falls to Case Else and keeps its
        ' stored Position. Rows are never added here, so a textbox without a matching row is not
        ' saved.
        For i = 0 To oData.DT.Rows.Count - 1
            dRow = oData.DT.Rows(i)

            ' Select Case
            Select Case NullCheckLong(dRow("Motor_Number"))

                ' Each case stores what NullCheckSingle returns for one textbox. TOPBACK rows take
                ' the plain text boxes, and BOTTOMFRONT rows below take the txt2 set.
                Case mTX : dRow("Position") = NullCheckSingle(txtTopX.Text, 3)
                Case mTY : dRow("Position") = NullCheckSingle(txtTopY.Text, 3)
                Case mTZ : dRow("Position") = NullCheckSingle(txtTopZ.Text, 3)


                Case mFX : dRow("Position") = NullCheckSingle(txtFrontX.Text, 3)
                Case mFY : dRow("Position") = NullCheckSingle(txtFrontY.Text, 3)
                Case mFZ : dRow("Position") = NullCheckSingle(txtFrontZ.Text, 3)


                Case mBX : dRow("Position") = NullCheckSingle(txtBottomX.Text, 3)
                Case mBY : dRow("Position") = NullCheckSingle(txtBottomY.Text, 3)
                Case mBZ : dRow("Position") = NullCheckSingle(txtBottomZ.Text, 3)


                Case mBackX : dRow("Position") = NullCheckSingle(txtBackX.Text, 3)
                Case mBackY : dRow("Position") = NullCheckSingle(txtBackY.Text, 3)
                Case mBackZ : dRow("Position") = NullCheckSingle(txtBackZ.Text, 3)

                ' The carousel row takes the same rotational origin in both load types, so the two
                ' passes store the same value for it.
                Case mCarousel : dRow("Position") = NullCheckSingle(txtRotationalOrgin.Text, 3)


                Case Else

            End Select
        Next

        ' The edited TOPBACK rows are pushed before the second pass opens. An error in the second
        ' pass therefore leaves the first pass already written.
        oData.UpdateTable()

        oData.Dispose()
        oData = Nothing

        oData = New DataCls("SELECT * FROM RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT') AND (MachineNumber = " & RhinoVersion & ")", DataDB, True, False, False)

        For i = 0 To oData.DT.Rows.Count - 1
            dRow = oData.DT.Rows(i)

            ' Select Case
            Select Case NullCheckLong(dRow("Motor_Number"))

                Case mTX : dRow("Position") = NullCheckSingle(txt2TopX.Text, 3)
                Case mTY : dRow("Position") = NullCheckSingle(txt2TopY.Text, 3)
                Case mTZ : dRow("Position") = NullCheckSingle(txt2TopZ.Text, 3)


                Case mFX : dRow("Position") = NullCheckSingle(txt2FrontX.Text, 3)
                Case mFY : dRow("Position") = NullCheckSingle(txt2FrontY.Text, 3)
                Case mFZ : dRow("Position") = NullCheckSingle(txt2FrontZ.Text, 3)


                Case mBX : dRow("Position") = NullCheckSingle(txt2BottomX.Text, 3)
                Case mBY : dRow("Position") = NullCheckSingle(txt2BottomY.Text, 3)
                Case mBZ : dRow("Position") = NullCheckSingle(txt2BottomZ.Text, 3)


                Case mBackX : dRow("Position") = NullCheckSingle(txt2BackX.Text, 3)
                Case mBackY : dRow("Position") = NullCheckSingle(txt2BackY.Text, 3)
                Case mBackZ : dRow("Position") = NullCheckSingle(txt2BackZ.Text, 3)

                Case mCarousel : dRow("Position") = NullCheckSingle(txtRotationalOrgin.Text, 3)


                Case Else

            End Select
        Next

        oData.UpdateTable()

        oData.Dispose()
        oData = Nothing


        ' Val reads the leading number of the text: 12.5 gives 12.5, 12.5abc gives 12.5, and an
        ' empty box gives 0.
        SaveRotationalOriginData(Val(txtRotationalOrgin.Text))


        ' This is rebuilt only after both tables and the origin are written, in the same control
        ' order as btnExit_Click, so a completed save makes the two snapshots equal.
        If AllMotorValues <> "" Then AllMotorValues = ""
        For Each ctl As Control In Panel1.Controls
            If TypeOf ctl Is TextBox Then
                Dim txt As TextBox = DirectCast(ctl, TextBox)
                AllMotorValues &= txt.Text & ","
            End If
        Next
        For Each ctl As Control In Panel2.Controls
            If TypeOf ctl Is TextBox Then
                Dim txt As TextBox = DirectCast(ctl, TextBox)
                AllMotorValues &= txt.Text & ","
            End If
        Next
        AllMotorValues &= txtRotationalOrgin.Text

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
errHandler:
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

        SafelyDisplayError(Err.Description, "")
    End Sub
    Private Sub SaveOffsetsOld()
        On Error GoTo errHandler
        Dim oData As DataCls
        ' Builds new RobotCalibration rows, dated Now, from every textbox in the two panels,
        ' taking each motor number from the control's name.
        oData = New DataCls("Select PKey, Motor_Number, Position, Date, LoadType From RobotCalibration", DataDB, True, True, True)

        Dim dRow As DataRow
        Dim Key As Integer

        Dim doMatchingMotorNumbersTop As DataView
        doMatchingMotorNumbersTop = GetDataView("Select PKey, Motor_Number, Position, Date, LoadType From RobotCalibration" _
                                            & " Where Date = (Select Max(Date) From RobotCalibration) and LoadType = 'TOPBACK'", DataDB, "", True)


        Dim doMatchingMotorNumbersBottom As DataView
        doMatchingMotorNumbersBottom = GetDataView("Select PKey, Motor_Number, Position, Date, LoadType From RobotCalibration" _
                                            & " Where Date = (Select Max(Date) From RobotCalibration) and LoadType = 'BOTTOMFRONT'", DataDB, "", True)


        For Each ctl As Control In Panel1.Controls
            If TypeOf ctl Is TextBox Then
                Dim txt As TextBox = DirectCast(ctl, TextBox)
                ' The name length picks the digits. For a length of 3, one character at index 2 is
                ' read; for a length of 4, two characters from index 2 are read, so a
                ' four-character name ending in 12 gives motor 12. Other lengths are skipped.
                ' Non-digit characters make CInt raise, which jumps to errHandler and stops the
                ' loop.
                Select Case txt.Name.Length
                    Case 3
                        Key = CInt(txt.Name.Substring(2, 1))
                        dRow = oData.DT.NewRow
                        dRow("Motor_Number") = Key
                        dRow("Position") = txt.Text
                        dRow("Date") = Now()
                        dRow("LoadType") = "TOPBACK"
                        oData.AddRow(dRow)

                    Case 4
                        Key = CInt(txt.Name.Substring(2, 2))
                        dRow = oData.DT.NewRow
                        dRow("Motor_Number") = Key
                        dRow("Position") = txt.Text
                        dRow("Date") = Now()
                        dRow("LoadType") = "TOPBACK"
                        oData.AddRow(dRow)
                    Case Else
                        Key = 0
                End Select

            End If
        Next


        For Each ctl As Control In Panel2.Controls
            If TypeOf ctl Is TextBox Then
                Dim txt As TextBox = DirectCast(ctl, TextBox)
                Select Case txt.Name.Length
                    Case 3
                        Key = CInt(txt.Name.Substring(2, 1))
                        dRow = oData.DT.NewRow
                        dRow("Motor_Number") = Key
                        dRow("Position") = txt.Text
                        dRow("Date") = Now()
                        ' Panel1 rows are tagged TOPBACK, while Panel2 rows are tagged Bottom.
                        dRow("LoadType") = "Bottom"
                        oData.AddRow(dRow)

                    Case 4
                        Key = CInt(txt.Name.Substring(2, 2))
                        dRow = oData.DT.NewRow
                        dRow("Motor_Number") = Key
                        dRow("Position") = txt.Text
                        dRow("Date") = Now()
                        dRow("LoadType") = "Bottom"
                        oData.AddRow(dRow)

                    Case Else
                        Key = 0
                End Select
            End If

        Next

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
errHandler:
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnHomeCarousel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeCarousel.Click
        On Error GoTo errHandler

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        ' Wraps HomeCarousel in the same wait-cursor and disabled-form pattern as the other
        ' handlers, restoring both if it raises.
        HomeCarousel()

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
errHandler:
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnPreloadCarousel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreloadCarousel.Click
        On Error GoTo errHandler

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False


        ' Both branches call PreloadPosition with the same argument, so they differ only in the
        ' flag and colour set beforehand. The flag and colour change before the move, so they stay
        ' toggled if PreloadPosition raises. Unlike the drill handlers, this one retracts no
        ' spindle.
        If CarouselFlag = True Then
            btnPreloadCarousel.BackColor = Color.DimGray
            CarouselFlag = False
            PreloadPosition("CAROUSEL")
        Else
            btnPreloadCarousel.BackColor = Color.Green
            CarouselFlag = True
            PreloadPosition("CAROUSEL")
        End If

        ' Green means preloaded. DisableControls then receives False, which locks the other
        ' buttons and renames this one to Park. Gray passes True and undoes it. The button colour,
        ' not the flag, drives this call.
        DisableControls(btnPreloadCarousel, (btnPreloadCarousel.BackColor <> Color.Green))

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
errHandler:
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPreloadTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreloadTop.Click
        On Error GoTo errHandler

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        If TopFlag = True Then 'When the flag is true, the spot button changes back to gray, preload position is reset.
            btnPreloadTop.BackColor = Color.DimGray
            TopFlag = False
            PreloadPosition("TOP")
        Else
            btnPreloadTop.BackColor = Color.Green
            'When the flag is false, the spot button changes to green, robot moves to selected spot.
            TopFlag = True
            PreloadPosition("TOP")
            ' The top spindle is retracted only when entering the preload state, after the move.
            ' Leaving that state does not call RetractHSKSpindle.
            Yas1.RetractHSKSpindle(DRILL_TOP)
        End If

        DisableControls(btnPreloadTop, (btnPreloadTop.BackColor <> Color.Green))

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
errHandler:
        ' Here the error is reported before the form is re-enabled, so the form stays disabled
        ' until SafelyDisplayError returns.
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub btnPreloadBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreloadBack.Click
        On Error GoTo errHandler

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        If BackFlag = True Then 'When the flag is true, the spot button changes back to gray, preload position is reset.
            btnPreloadBack.BackColor = Color.DimGray
            BackFlag = False
            PreloadPosition("BACK")
        Else
            btnPreloadBack.BackColor = Color.Green
            'When the flag is false, the spot button changes to green, robot moves to selected spot.
            BackFlag = True
            PreloadPosition("BACK")
            ' This follows the same pattern as the top handler, using the back drill constant.
            Yas1.RetractHSKSpindle(DRILL_BACK)
        End If

        DisableControls(btnPreloadBack, (btnPreloadBack.BackColor <> Color.Green))

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub btnPreloadBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreloadBottom.Click
        On Error GoTo errHandler

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False


        If BottomFlag = True Then 'When the flag is true, the spot button changes back to gray, preload position is reset.
            btnPreloadBottom.BackColor = Color.DimGray
            BottomFlag = False
            PreloadPosition("BOTTOM")
        Else
            btnPreloadBottom.BackColor = Color.Green
            'When the flag is false, the spot button changes to green, robot moves to selected spot.
            BottomFlag = True
            PreloadPosition("BOTTOM")
            ' This follows the same pattern as the top handler, using the bottom drill constant.
            Yas1.RetractHSKSpindle(DRILL_BTM)
        End If

        DisableControls(btnPreloadBottom, (btnPreloadBottom.BackColor <> Color.Green))

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub btnPreloadFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreloadFront.Click
        On Error GoTo errHandler

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = False

        If FrontFlag = True Then 'When the flag is true, the spot button changes back to gray, preload position is reset.
            btnPreloadFront.BackColor = Color.DimGray
            FrontFlag = False
            PreloadPosition("FRONT")
        Else
            btnPreloadFront.BackColor = Color.Green
            'When the flag is false, the spot button changes to green, robot moves to selected spot.
            FrontFlag = True
            PreloadPosition("FRONT")
            ' This follows the same pattern as the top handler, using the front drill constant.
            Yas1.RetractHSKSpindle(DRILL_FNT)
        End If

        DisableControls(btnPreloadFront, (btnPreloadFront.BackColor <> Color.Green))

        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    'This changes the text when the preload point is taken. It prevents other operations while the machine is not in the default positions, and makes it easier to park for manipulations
    'of the textboxes themselves.
    Private Sub DisableControls(ByVal CurControl As Control, ByVal bEnabled As Boolean)
        ' Only direct children of Panel1, Panel2 and the form are visited, so buttons inside any
        ' other container keep their state.
        On Error GoTo errHandler
        'Locate all of the buttons in panel 1
        For Each child As Control In Panel1.Controls
            If TypeOf child Is Button Then
                ' When locking, the clicked button is skipped so it can still be pressed to toggle
                ' back. When unlocking, it is enabled along with the rest. Panel buttons whose
                ' upper-cased names contain _MINUS or _PLUS_ are never changed in either
                ' direction.
                If Not bEnabled AndAlso CurControl Is child Then Continue For
                If child.Name.ToUpper.Contains("_MINUS") Then Continue For
                If child.Name.ToUpper.Contains("_PLUS_") Then Continue For
                child.Enabled = bEnabled
            End If
        Next child
        'Locate all of the buttons in panel 2
        For Each child As Control In Panel2.Controls
            If TypeOf child Is Button Then
                If Not bEnabled AndAlso CurControl Is child Then Continue For
                If child.Name.ToUpper.Contains("_MINUS") Then Continue For
                If child.Name.ToUpper.Contains("_PLUS_") Then Continue For
                child.Enabled = bEnabled
            End If
        Next child
        'Enable/disable buttons directly to the form
        For Each child As Control In Me.Controls
            If TypeOf child Is Button Then
                If Not bEnabled AndAlso CurControl Is child Then Continue For
                ' Form-level buttons whose upper-cased name contains BTNSAVEOFFSETS keep their
                ' current state.
                If child.Name.ToUpper.Contains("BTNSAVEOFFSETS") Then Continue For
                child.Enabled = bEnabled
            End If
        Next child
        'Change button text between 'park' and 'preload' to indicate function
        If bEnabled = False Then
            ' Replace swaps the word in place, so Preload Top becomes Park Top and back again.
            ' Text without the word is left unchanged.
            CurControl.Text = CurControl.Text.Replace("Preload", "Park")
        Else
            CurControl.Text = CurControl.Text.Replace("Park", "Preload")
        End If
        'Enable/disable textbox controls
        txtRotationalOrgin.Enabled = bEnabled
        ' The rotational origin box and these step, location and position-list inputs follow the
        ' same flag, so none of them can be edited while a preload is held.
        txtStepRobot.Enabled = bEnabled
        txtRobotLocation.Enabled = bEnabled
        lstRobotPositions.Enabled = bEnabled
        Exit Sub

errHandler:
        ' On error the form and cursor are reset as well, so the form is not left disabled by a
        ' failed toggle.
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub



End Class
