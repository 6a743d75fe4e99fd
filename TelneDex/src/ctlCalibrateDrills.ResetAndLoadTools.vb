' Resets a drill calibration panel and drives the LOAD/PARK buttons for the top, front, bottom and
' back drill heads. ResetControls first writes hard-coded defaults, then overlays the first row of
' CalibrateDrillsSettings when one exists, calling the tool-name handlers itself so the diameter
' and collet boxes match the loaded tool names. Each button's caption holds its state: "LOAD"
' means the next click brings tools out and "PARK" means it puts them away. Motion goes through
' Yas1, and after each move the shared Stop_Button(0) and SystemHalt flags decide whether the
' sequence goes on; a halt is cleared as it is handled.
Option Explicit On

Imports TelneDex.FabCode.Base

Partial Public Class ctlCalibrateDrills
    Inherits BaseUC

    ''' <summary>
    ''' Works in two stages: fixed defaults first, then values from the stored settings row. Any box
    ''' the row does not cover keeps its default, and an error anywhere goes to ErrHandler, which
    ''' shows the message and re-enables the control.
    ''' </summary>
    Private Sub ResetControls()
        On Error GoTo ErrHandler
        Me.tlpSetup.Enabled = True
        Me.btnStart.Enabled = True
        Me.tlpSetup2.Enabled = True


        'Enabledtxtboxes here
        Me.txtBackMeasuredY.Enabled = True
        Me.txtBackMeasuredZ.Enabled = True
        Me.txtTopMeasuredX.Enabled = True
        Me.txtTopMeasuredY.Enabled = True
        Me.txtFrontMeasuredY.Enabled = True
        Me.txtFrontMeasuredZ.Enabled = True
        Me.txtBottomMeasuredX.Enabled = True
        Me.txtBottomMeasuredY.Enabled = True


        Me.txtMeasuredLength.Text = "0"
        Me.lblStatus.Text = ""


        'Clear data to defaults
        For Each ctl As Windows.Forms.Control In Me.tlpSetup.Controls
            If TypeOf ctl Is Windows.Forms.TextBox Then
                ' Checks "Depth" before "Dia", so a box whose name contains both gets ".375". Any
                ' other text box in tlpSetup gets "1".
                If ctl.Name.Contains("Depth") Then
                    ctl.Text = ".375"
                Else
                    If ctl.Name.Contains("Dia") Then
                        ctl.Text = "0"
                    Else
                        ctl.Text = "1"
                    End If

                End If
            End If
        Next

        ' Set after the loop, so if these boxes sit in tlpSetup these values replace the
        ' name-based defaults.
        Me.txtStockSize.Text = "289"
        Me.txtHeight.Text = "5"
        Me.txtDepth.Text = "10"
        Me.txtTrim.Text = "0.5"


        For Each ctl As Windows.Forms.Control In Me.tlpMeasuredValues.Controls
            If TypeOf ctl Is Windows.Forms.TextBox Then

                ctl.Text = "1"

            End If
        Next

        ' Only the first row of the result is used; with no rows every box keeps the defaults set
        ' above.
        Dim dv As DataView = GetDataView("SELECT * FROM CalibrateDrillsSettings", DataDB, "", True)

        If dv.Count > 0 Then

            'Round the floating point values.
            For c As Integer = 0 To dv.Table.Columns.Count - 1
                ' Rounds every Single or Double column of the first row in place to 3 decimals,
                ' for example 1.23456 becomes 1.235. A null becomes 0 here, because
                ' NullCheckSingle is given a default of 0.
                If dv.Table.Columns(c).DataType Is GetType(Single) OrElse dv.Table.Columns(c).DataType Is GetType(Double) Then
                    dv(0).Item(c) = Math.Round(NullCheckSingle(dv(0).Item(c), 0), 3)
                End If
            Next


            Me.tsTopON.Checked = NullCheckBool(dv(0).Item("TopOn"))

            ' The tool name must be set before the handler call below, because the handler reads
            ' the combo's Text to find the drill's diameter and collet.
            Me.cboToolNameTOP.Text = NullCheckStr(dv(0).Item("TopTool"))

            'Following line shoul be called on the RHS of selected value changed event
            If NullCheckStr(Me.cboToolNameTOP.Text) <> "" Then cboToolNameTOP_SelectedValueChanged(Nothing, Nothing)

            Me.cboHSKChuckTOP.Text = NullCheckStr(dv(0).Item("TopChuck"))
            Me.tsTopTap.Checked = NullCheckBool(dv(0).Item("TopTap"))

            ' Setting txtTopX and txtTopY also fires their TextChanged handlers, which copy the
            ' values into the matching measured boxes and replace the "1" written earlier.
            Me.txtTopX.Text = NullCheckSingle(dv(0).Item("TopX"), 3)
            Me.txtTopY.Text = NullCheckSingle(dv(0).Item("TopY"), 3)
            Me.txtTopZ.Text = NullCheckSingle(dv(0).Item("TopZ"), 3)
            Me.txtTopDepth.Text = NullCheckSingle(dv(0).Item("TopDepth"), 3)

            Me.tsFrontON.Checked = NullCheckBool(dv(0).Item("FrontOn"))

            Me.cboToolNameFront.Text = NullCheckStr(dv(0).Item("FrontTool"))

            'Following line shoul be called on the RHS of selected value changed event
            If NullCheckStr(Me.cboToolNameFront.Text) <> "" Then cboToolNameFront_SelectedValueChanged(Nothing, Nothing)

            Me.cboHSKChuckFront.Text = NullCheckStr(dv(0).Item("FrontChuck"))
            Me.tsFrontTap.Checked = NullCheckBool(dv(0).Item("FrontTap"))

            Me.txtFrontX.Text = NullCheckSingle(dv(0).Item("FrontX"), 3)
            Me.txtFrontY.Text = NullCheckSingle(dv(0).Item("FrontY"), 3)
            Me.txtFrontZ.Text = NullCheckSingle(dv(0).Item("FrontZ"), 3)
            Me.txtFrontDepth.Text = NullCheckSingle(dv(0).Item("FrontDepth"), 3)

            Me.tsBottomON.Checked = NullCheckBool(dv(0).Item("BottomOn"))

            Me.cboToolNameBottom.Text = NullCheckStr(dv(0).Item("BottomTool"))

            'Following line shoul be called on the RHS of selected value changed event
            If NullCheckStr(Me.cboToolNameBottom.Text) <> "" Then cboToolNameBottom_SelectedValueChanged(Nothing, Nothing)

            Me.cboHSKChuckBottom.Text = NullCheckStr(dv(0).Item("BottomChuck"))
            Me.tsBottomTap.Checked = NullCheckBool(dv(0).Item("BottomTap"))

            Me.txtBottomX.Text = NullCheckSingle(dv(0).Item("BottomX"), 3)
            Me.txtBottomY.Text = NullCheckSingle(dv(0).Item("BottomY"), 3)
            Me.txtBottomZ.Text = NullCheckSingle(dv(0).Item("BottomZ"), 3)
            Me.txtBottomDepth.Text = NullCheckSingle(dv(0).Item("BottomDepth"), 3)

            Me.tsBackON.Checked = NullCheckBool(dv(0).Item("BackOn"))

            Me.cboToolNameBack.Text = NullCheckStr(dv(0).Item("BackTool"))

            'Following line shoul be called on the RHS of selected value changed event
            If NullCheckStr(Me.cboToolNameBack.Text) <> "" Then cboToolNameBack_SelectedValueChanged(Nothing, Nothing)


            Me.cboHSKChuckBack.Text = NullCheckStr(dv(0).Item("BackChuck"))
            Me.tsBackTap.Checked = NullCheckBool(dv(0).Item("BackTap"))

            Me.txtBackX.Text = NullCheckSingle(dv(0).Item("BackX"), 3)
            Me.txtBackY.Text = NullCheckSingle(dv(0).Item("BackY"), 3)
            Me.txtBackZ.Text = NullCheckSingle(dv(0).Item("BackZ"), 3)
            Me.txtBackDepth.Text = NullCheckSingle(dv(0).Item("BackDepth"), 3)

            Me.txtStockSize.Text = NullCheckSingle(dv(0).Item("PartLength"), 3)
            Me.txtHeight.Text = NullCheckSingle(dv(0).Item("PartHeight"), 3)
            Me.txtDepth.Text = NullCheckSingle(dv(0).Item("PartDepth"), 3)

            Me.txtTopIPlane.Text = NullCheckSingle(dv(0).Item("IPlaneTop"), 3)
            Me.txtFrontIPlane.Text = NullCheckSingle(dv(0).Item("IPlaneFront"), 3)
            Me.txtBackIPlane.Text = NullCheckSingle(dv(0).Item("IPlaneBack"), 3)

            Me.txtTrim.Text = NullCheckSingle(dv(0).Item("Trim"), 3)
            Me.txtCutLength.Text = NullCheckSingle(dv(0).Item("CutLength"), 3)
            Me.txtSawSetting.Text = NullCheckSingle(dv(0).Item("SawSetting"), 3)
            ' Quantity is read with 0 decimals, unlike the other numbers, which keep 3.
            Me.txtQty.Text = NullCheckSingle(dv(0).Item("Quantity"), 0)


        End If

        ' Written after the If block, so the dimple depths are always ".02" whatever the stored
        ' row holds.
        Me.txtTopDimpleDepth.Text = ".02"
        Me.txtFrontDimpleDepth.Text = ".02"
        Me.txtBottomDimpleDepth.Text = ".02"
        Me.txtBackDimpleDepth.Text = ".02"

        Me.Enabled = True

        Exit Sub
' Re-enables the control so that a failed reset does not leave the panel disabled.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Toggles the top head. The button is disabled while the motion runs so it cannot be clicked
    ''' again, and it is re-enabled on every exit path.
    ''' </summary>
    Private Sub btnLoadTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadTop.Click
        On Error GoTo ErrHandler

        frmMain.Cursor = Cursors.WaitCursor
        Me.btnLoadTop.Enabled = False


        ' If the stop call returns False while SystemHalt is set, the flag is cleared before any
        ' motion. This stops an earlier halt from ending this sequence at its first check.
        If Yas1.SMStop(0, False) = False AndAlso SystemHalt Then
            SystemHalt = False
        End If

        If btnLoadTop.Text = "LOAD" Then
            ' Clears any earlier stop request before loading. The caption switches to PARK after
            ' LoadTools without checking the flags first.
            Stop_Button(0) = False

            Yas1.LoadTools("TOP", -1, "", False, False)

            Me.btnLoadTop.BackColor = System.Drawing.Color.Red
            Me.btnLoadTop.Text = "PARK"


        Else
            ' On these three RhinoVersion values the drills are parked with ParkDrills. On any
            ' other version only the mTX axis is moved to 0.125.
            If RhinoVersion = RV.v1450 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1250 Then
                Yas1.ParkDrills("")
            Else
                Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
            End If
            ' On a stop or halt the caption is left as PARK, so the next click tries to park
            ' again.
            If Stop_Button(0) = True Then GoTo ResetTop
            If SystemHalt Then
                SystemHalt = False
                GoTo ResetTop
            End If

            Me.btnLoadTop.BackColor = System.Drawing.Color.DimGray
            Me.btnLoadTop.Text = "LOAD"

        End If


        ' Either outcome ends at ResetTop; these checks only clear SystemHalt on the way out.
        If Stop_Button(0) = True Then GoTo ResetTop
        If SystemHalt Then
            SystemHalt = False
            GoTo ResetTop
        End If

ResetTop:
        Me.btnLoadTop.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.btnLoadTop.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Unlike the top handler, the park or move step runs before the caption is tested, so it
    ''' happens on both LOAD and PARK clicks.
    ''' </summary>
    Private Sub btnLoadFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFront.Click
        On Error GoTo ErrHandler

        frmMain.Cursor = Cursors.WaitCursor
        Me.btnLoadFront.Enabled = False

        If Yas1.SMStop(0, False) = False AndAlso SystemHalt Then
            SystemHalt = False
        End If

        If RhinoVersion = RV.v1450 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1250 Then
            Yas1.ParkDrills("")
        Else
            ' With a shared front drill, mFX is moved to 5 rather than 0.125.
            If bHasSharedFrontDrill Then
                Yas1.SMMove(5, mFX, False, False, 0, False, False, 0)
            Else
                Yas1.SMMove(0.125, mFX, False, False, 0, False, False, 0)
            End If
        End If
        ' A stop or halt here skips the caption change, so the button keeps its current state.
        If Stop_Button(0) = True Then GoTo ResetFront
        If SystemHalt Then
            SystemHalt = False
            GoTo ResetFront
        End If


        ' Stop_Button(0) is cleared only after the pre-move checks, so a stop flag that is already
        ' set ends the click before loading.
        If btnLoadFront.Text = "LOAD" Then
            Stop_Button(0) = False
            Yas1.LoadTools("FRONT", -1, "", False, False)
            Me.btnLoadFront.BackColor = System.Drawing.Color.Red
            Me.btnLoadFront.Text = "PARK"


        Else
            Me.btnLoadFront.BackColor = System.Drawing.Color.DimGray
            Me.btnLoadFront.Text = "LOAD"
        End If

ResetFront:
        Me.btnLoadFront.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.btnLoadFront.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub btnLoadBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadBottom.Click
        On Error GoTo ErrHandler

        frmMain.Cursor = Cursors.WaitCursor
        Me.btnLoadBottom.Enabled = False

        ' Same as in the other handlers: a halt left set when the stop call returns False is
        ' cleared before the pre-move.
        If Yas1.SMStop(0, False) = False AndAlso SystemHalt Then
            SystemHalt = False
        End If

        If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1450 Then
            Yas1.ParkDrills("")
        Else
            ' On the versions not listed above, the mFX pre-move happens only when there is no
            ' shared front drill. Otherwise no pre-move is made.
            If bHasSharedFrontDrill = False Then
                Yas1.SMMove(0.125, mFX, False, False, 0, False, False, 0)
            End If
        End If
        If Stop_Button(0) = True Then GoTo ResetBottom
        If SystemHalt Then
            SystemHalt = False
            GoTo ResetBottom
        End If

        If btnLoadBottom.Text = "LOAD" Then
            Stop_Button(0) = False
            ' Pushes the pusher back to at least Backup before loading. For example, with Backup
            ' 10 a pusher at 2 moves to 10, while one at 12 stays where it is.
            If Yas1.SMPosition(mPusher, False) < Backup Then
                Yas1.SMMove(Backup, mPusher, False, False, 0, False, False, 0)
                If Stop_Button(0) = True Or SystemHalt Then
                    SystemHalt = False
                    GoTo ResetBottom
                End If
            End If
            ' On Is600 machines the bottom head is placed by two direct moves instead of
            ' LoadTools: mBX to 3.55 short of its maximum, then mBZ to 0.25 short. For example,
            ' MaxDim(mBX) = 50 gives 46.45.
            If Is600 Then
                Yas1.SMMove(MaxDim(mBX) - 3.55, mBX, False, False, 0, False, False, 0)
                If Stop_Button(0) = True Then GoTo ResetBottom
                If SystemHalt Then
                    SystemHalt = False
                    GoTo ResetBottom
                End If


                Yas1.SMMove(MaxDim(mBZ) - 0.25, mBZ, False, False, 0, False, False, 0)
                If Stop_Button(0) = True Then GoTo ResetBottom
                If SystemHalt Then
                    SystemHalt = False
                    GoTo ResetBottom
                End If


            Else

                Yas1.LoadTools("BOTTOM", -1, "", False, False)

            End If


            ' Reached only if none of the moves in this branch was stopped or halted. In the
            ' LoadTools path the result of LoadTools is not checked before the caption changes.
            Me.btnLoadBottom.BackColor = System.Drawing.Color.Red
            Me.btnLoadBottom.Text = "PARK"


        Else
            ' Parks in the order mBZ to 0.125, then mBX homed at 0.125, then mFY to 0.125. The
            ' caption returns to LOAD only if all three moves finish without a stop or halt.
            Yas1.SMMove(0.125, mBZ, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then GoTo ResetBottom
            If SystemHalt Then
                SystemHalt = False
                GoTo ResetBottom
            End If

            Yas1.SMMoveAxisToHomePosition(mBX, 0.125)
            If Stop_Button(0) = True Then GoTo ResetBottom
            If SystemHalt Then
                SystemHalt = False
                GoTo ResetBottom
            End If

            Yas1.SMMove(0.125, mFY, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then GoTo ResetBottom
            If SystemHalt Then
                SystemHalt = False
                GoTo ResetBottom
            End If

            Me.btnLoadBottom.BackColor = System.Drawing.Color.DimGray
            Me.btnLoadBottom.Text = "LOAD"

        End If

ResetBottom:
        Me.btnLoadBottom.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.btnLoadBottom.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Disables the whole control, not just the button. The caption is flipped at the start of each
    ''' pass, before any motion.
    ''' </summary>
    Private Sub btnLoadBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadBack.Click
        On Error GoTo ErrHandler

        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        ' "Loop Until 1 = 2" never ends the loop by its condition; only Exit Do or an error leaves
        ' it. Because the caption is already flipped, a pass restarted after a halt runs the
        ' opposite direction. For example, a halt during loading leads to a parking pass.
        Do
            ' SystemHalt is cleared at the top of each pass. Stop_Button(0) is read but not reset
            ' in this handler, so a set stop flag ends the sequence after the first move.
            If SystemHalt Then SystemHalt = False

            If btnLoadBack.Text = "LOAD" Then
                btnLoadBack.Text = "PARK"
                Me.btnLoadBack.BackColor = System.Drawing.Color.Red
                ' On a door-machine cabinet, loading moves only mBackX to 0.125 above its minimum.
                ' The parking branch still follows its own version-based path.
                If bHasDoorMachineCabinet Then
                    Yas1.SMMove(MinDim(mBackX) + 0.125, mBackX, False, False, 0, False, False, 0)
                Else
                    If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1450 Or RhinoVersion = RV.v1650 Then
                        ' LoadTools is called here with an empty head name, unlike the named heads
                        ' in the other handlers.
                        Yas1.LoadTools("", -1, "", False, False)
                    Else
                        ' Brings out mTX, then mBackX, both to 0.125 short of their maximum, then
                        ' mBackZ to 2.5 short of its maximum. A halt after any of these moves
                        ' restarts the loop, which then parks.
                        Yas1.SMMove(MaxDim(mTX) - 0.125, mTX, False, False, 0, False, False, 0)
                        If Stop_Button(0) = True Then Exit Do
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If

                        Yas1.SMMove(MaxDim(mBackX) - 0.125, mBackX, False, False, 0, False, False, 0)
                        If Stop_Button(0) = True Then Exit Do
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If

                        Yas1.SMMove(MaxDim(mBackZ) - 2.5, mBackZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) = True Then Exit Do
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If

                    End If
                End If
                ' A load pass that finishes, on any path, leaves the loop here.
                Exit Do
            Else
                btnLoadBack.Text = "LOAD"
                Me.btnLoadBack.BackColor = System.Drawing.Color.DimGray

                If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1450 Then
                    Yas1.ParkDrills("")
                    Exit Do
                Else
                    ' Parks in the reverse order of loading: mBackX, then mBackZ, then mTX, each
                    ' to 0.125. A halt at any step clears the flag and falls through to another
                    ' pass, which runs the load branch because the caption now reads LOAD.
                    Yas1.SMMove(0.125, mBackX, False, False, 0, False, False, 0)
                    If Stop_Button(0) = True Then Exit Do
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                        Yas1.SMMove(0.125, mBackZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) = True Then Exit Do
                        If SystemHalt Then
                            SystemHalt = False
                        Else
                            Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
                            If Stop_Button(0) = True Then Exit Do
                            If SystemHalt Then
                                SystemHalt = False
                            Else
                                ' Only a park in which all three moves complete leaves the loop
                                ' through this branch.
                                Exit Do
                            End If
                        End If
                    End If
                End If
            End If
        Loop Until 1 = 2

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub

ErrHandler:
        ' The control is re-enabled before the error is shown, so the panel is usable again even
        ' while the message is up.
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub cboToolNameTOP_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToolNameTOP.SelectedValueChanged
        On Error Resume Next
        ' Doubles any single quote in the name so that a name containing an apostrophe stays
        ' inside the SQL string. If no row matches, dv(0) raises an error, and On Error Resume
        ' Next skips both assignments, leaving the diameter and collet boxes unchanged.
        Dim dv As DataView = GetDataView("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(Me.cboToolNameTOP.Text, "'", "''") & "'", DataDB, "", True)

        'populate the diameter and the collet
        Me.txtTopDia.Text = NullCheckSingle(dv(0).Item("DrillDia"), 3)
        Me.txtTopCollet.Text = NullCheckStr(dv(0).Item("Collet"))
    End Sub

    Private Sub cboToolNameFront_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToolNameFront.SelectedValueChanged
        On Error Resume Next
        ' Same lookup as the top head, filling the front diameter (3 decimals) and collet.
        Dim dv As DataView = GetDataView("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(Me.cboToolNameFront.Text, "'", "''") & "'", DataDB, "", True)

        'populate the diameter and the collet
        Me.txtFrontDia.Text = NullCheckSingle(dv(0).Item("DrillDia"), 3)
        Me.txtFrontCollet.Text = NullCheckStr(dv(0).Item("Collet"))

    End Sub

    Private Sub cboToolNameBottom_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToolNameBottom.SelectedValueChanged
        On Error Resume Next
        ' Same lookup as the top head, filling the bottom diameter and collet.
        Dim dv As DataView = GetDataView("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(Me.cboToolNameBottom.Text, "'", "''") & "'", DataDB, "", True)

        'populate the diameter and the collet
        Me.txtBottomDia.Text = NullCheckSingle(dv(0).Item("DrillDia"), 3)
        Me.txtBottomCollet.Text = NullCheckStr(dv(0).Item("Collet"))
    End Sub

    Private Sub cboToolNameBack_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToolNameBack.SelectedValueChanged
        On Error Resume Next
        ' Same lookup as the top head, filling the back diameter and collet.
        Dim dv As DataView = GetDataView("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(Me.cboToolNameBack.Text, "'", "''") & "'", DataDB, "", True)

        'populate the diameter and the collet
        Me.txtBackDia.Text = NullCheckSingle(dv(0).Item("DrillDia"), 3)
        Me.txtBackCollet.Text = NullCheckStr(dv(0).Item("Collet"))

    End Sub


    ''' <summary>
    ''' Copies every change to txtTopX, including the one made by ResetControls, into
    ''' txtTopMeasuredX, so the measured value starts out equal to the set value.
    ''' </summary>
    Private Sub txtTopX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTopX.TextChanged
        Me.txtTopMeasuredX.Text = Me.txtTopX.Text
    End Sub

    ''' <summary>
    ''' Does the same as the X handler for the top Y value.
    ''' </summary>
    Private Sub txtTopY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTopY.TextChanged
        Me.txtTopMeasuredY.Text = Me.txtTopY.Text
    End Sub

End Class
