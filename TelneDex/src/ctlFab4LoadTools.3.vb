' Handles Next on the tool-loading step of a fab run: it records cutlist usage, offers to save
' edited tool and fab values, picks which sides (top, bottom, front) get drilled, and stops until
' loaded drills are confirmed. It then selects the run's FabData rows and checks each one with
' CollisionChecker2, using the part's extrusion data and the drill library, so the operator can
' cancel on a reported collision. Next it moves the machine axes in a fixed order with a stop
' check after each move. It then loads tools and part settings into shared state (tool, IPlane,
' FabRun trims, saw values) and builds fab-only patterns or runs optimization before showing the
' pull list. Any runtime error goes to one handler, which reports it and re-enables the control.
Partial Public Class ctlFab4LoadTools
    Inherits BaseUC

#Region "  NAVIGATION  "


    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click 'NEXT'
        ' Every failure below jumps to ErrorHandler, including a failed query or a missing
        ' Extrusion row at index 0, and the handler restores the cursor and the buttons.
        On Error GoTo ErrorHandler
        Dim fabData1 As DataView
        Dim PID As String

        ' btnNext stays disabled while the handler runs; each early exit for unverified drills
        ' turns it back on, and so does the handler.
        frmMain.Cursor = Cursors.WaitCursor
        btnNext.Enabled = False

        Dim tCtl As Object
        Dim tTxtBox As TextBox
        Dim bChanges As Boolean
        Dim tStr1 As String
        Dim tStr2 As String
        Dim tStr11 As String

        ' QTY_CUT is copied into QtyUsed for this run's cutlist rows (order, name, finish, batch),
        ' so the query built below sees QtyUsed equal to QTY_CUT.
        ExecuteSQL("UPDATE CUTLIST SET QtyUsed = QTY_CUT WHERE " & _
            "OrderID = " & FabRun.OrderID.ToString & _
            " AND NAME = '" & FabRun.PartName.Replace("'", "''") & _
            "' AND FINISH = '" & FabRun.Finish.Replace("'", "''") & _
            "' AND BATCH = '" & FabRun.Batch.Replace("'", "''") & "'", DataDB)

        ' A TextBox with a Yellow back colour counts as edited, and one yellow box in any of the
        ' three panels is enough to set bChanges.
        For Each tCtl In tlpTop.Controls
            If tCtl.GetType = GetType(TextBox) Then
                tTxtBox = CType(tCtl, TextBox)
                If tTxtBox.BackColor() = Color.Yellow Then bChanges = True
            End If
        Next
        For Each tCtl In tlpFront.Controls
            If tCtl.GetType = GetType(TextBox) Then
                tTxtBox = CType(tCtl, TextBox)
                If tTxtBox.BackColor() = Color.Yellow Then bChanges = True
            End If
        Next
        For Each tCtl In tlpBottom.Controls
            If tCtl.GetType = GetType(TextBox) Then
                tTxtBox = CType(tCtl, TextBox)
                If tTxtBox.BackColor() = Color.Yellow Then bChanges = True
            End If
        Next

        tool(3).BoxPath = ""

        ' Tools are saved only if the operator answers yes; declining leaves the boxes yellow and
        ' the stored tools unchanged, but the run still goes on with the combo-box tool names.
        If bChanges Then
            PID = "YOU HAVE MADE CHANGES TO TOOL INFORMATION, WOULD YOU LIKE TO SAVE THESE CHANGES?"
            If OptYesNo(PID) Then
                UpdateToolTOP(cboToolNameTOP.Text)
                UpdateToolFRONT(cboToolNameFRONT.Text)
                UpdateToolBOTTOM(cboToolNameBOTTOM.Text)
                WhitenTextboxes("ALL")
            End If
        End If

        ' DRILL_TOOLS slot 1 is top, 2 bottom and 3 front; a side gets its tool name only when it
        ' has fabs and its switch is on, otherwise "NONE", which later drops that side's fabs from
        ' the query.
        If bTopHasFabs AndAlso tsTopOnOff.Checked Then
            DRILL_TOOLS(1) = cboToolNameTOP.Text
        Else
            DRILL_TOOLS(1) = "NONE"
        End If
        If bBottomHasFabs AndAlso tsBottomOnOff.Checked Then
            DRILL_TOOLS(2) = cboToolNameBOTTOM.Text
        Else
            DRILL_TOOLS(2) = "NONE"
        End If
        If bFrontHasFabs AndAlso tsFrontOnOff.Checked Then
            DRILL_TOOLS(3) = cboToolNameFRONT.Text
        Else
            DRILL_TOOLS(3) = "NONE"
        End If

        ' A red OK button means that side's drills are not yet confirmed; outside Demo this
        ' returns before fab edits are saved or the machine moves, after restoring the cursor and
        ' buttons.
        If Not Demo AndAlso DRILL_TOOLS(1) <> "NONE" AndAlso btnOkTop.BackColor = Color.Red Then
            If bTopHasFabs AndAlso tsTopOnOff.Checked Then
                MessageBox.Show("PLEASE VERIFY TOP DRILLS HAVE BEEN LOADED", "VERIFY DRILLS", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmMain.Cursor = Cursors.Default
                Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If

        If Not Demo AndAlso DRILL_TOOLS(2) <> "NONE" AndAlso btnOkBottom.BackColor = Color.Red Then
            If bBottomHasFabs AndAlso tsBottomOnOff.Checked Then
                MessageBox.Show("PLEASE VERIFY BOTTOM DRILLS HAVE BEEN LOADED", "VERIFY DRILLS", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmMain.Cursor = Cursors.Default
                Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If

        If Not Demo AndAlso DRILL_TOOLS(3) <> "NONE" AndAlso btnOkFront.BackColor = Color.Red Then
            If bFrontHasFabs AndAlso tsFrontOnOff.Checked Then
                MessageBox.Show("PLEASE VERIFY FRONT DRILLS HAVE BEEN LOADED", "VERIFY DRILLS", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmMain.Cursor = Cursors.Default
                Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If

        ' Because of the earlier update, both conditions come down to Qty greater than QTY_CUT:
        ' Qty 10 with QTY_CUT 4 is selected, while Qty 4 with QTY_CUT 4 is not.
        tStr1 = "SELECT * FROM CUTLIST WHERE OrderID = " & FabRun.OrderID.ToString & _
            " AND NAME = '" & FabRun.PartName.Replace("'", "''") & _
            "' AND FINISH = '" & FabRun.Finish.Replace("'", "''") & _
            "' AND BATCH = '" & FabRun.Batch.Replace("'", "''") & _
            "' AND Qty - QtyUsed <> 0" & _
            " AND Qty - QTY_CUT > 0"

        fabData1 = GetDataView(tStr1, DataDB)

        ' The matching PKeys are joined into a comma list; rows with PKey 5 and 9 give "5,9".
        tStr11 = ""
        For tLoop1 As Integer = 0 To fabData1.Count - 1
            If tStr11 = "" Then
                tStr11 = NullCheckStr(fabData1.Item(tLoop1)("PKey"))
            Else
                tStr11 &= ("," & NullCheckStr(fabData1.Item(tLoop1)("PKey")))
            End If
        Next

        ' tStr2 starts as Nothing, which VB compares equal to "", so with no cutlist rows the
        ' filter covers the whole order. For OrderID 12 that is "WHERE (OrderID = 12)" instead of
        ' "WHERE CutListID IN (5,9) AND (OrderID = 12)".
        If tStr11 <> "" Then tStr2 = ("WHERE CutListID IN (" & tStr11 & ")")

        If tStr2 = "" Then
            tStr2 = ("WHERE (OrderID = " & FabRun.OrderID.ToString & ")")
        Else
            tStr2 &= (" AND (OrderID = " & FabRun.OrderID.ToString & ")")
        End If

        ' Each side set to "NONE" excludes its FabLocation from the FabData query, so the crash
        ' check never sees those fabs.
        If DRILL_TOOLS(1) = "NONE" Then tStr2 &= " AND (FabLocation <> 'TOP')"
        If DRILL_TOOLS(2) = "NONE" Then tStr2 &= " AND (FabLocation <> 'BOTTOM')"
        If DRILL_TOOLS(3) = "NONE" Then tStr2 &= " AND (FabLocation <> 'FRONT')"

        ' When bChanged is set and the operator agrees, every grid row from 1 up is written back
        ' to FabData, matched by UniqueFabID; row 0 of each grid is not written.
        If bChanged Then
            PID = "FAB CHANGES HAVE BEEN MADE, WOULD YOU LIKE TO SAVE?"
            If OptYesNo(PID) Then
                For tLoop1 As Integer = 1 To fgTopFabs.Rows.Count - 1
                    ExecuteSQL("UPDATE FabData SET Depth = " & fgTopFabs(tLoop1, "Depth") & _
                        ", Height = " & fgTopFabs(tLoop1, "Height") & _
                        ", Width = " & fgTopFabs(tLoop1, "Width") & _
                        ", Pocket = '" & Convert.ToString(fgTopFabs(tLoop1, "Pocket")).Replace("'", "''") & _
                        "', Tap = '" & Convert.ToString(fgTopFabs(tLoop1, "Tap")).Replace("'", "''") & _
                        "', Steps = " & fgTopFabs(tLoop1, "Steps") & _
                        ", Skip = '" & Convert.ToString(fgTopFabs(tLoop1, "Skip")).Replace("'", "''") & _
                        "', Clockwise = '" & Convert.ToString(fgTopFabs(tLoop1, "Clockwise")).Replace("'", "''") & _
                        "', Diameter = '" & Convert.ToString(fgTopFabs(tLoop1, "Diameter")).Replace("'", "''") & _
                        "', [2ndPass] = '" & Convert.ToString(fgTopFabs(tLoop1, "2ndPass")).Replace("'", "''") & _
                        "' WHERE UniqueFabID = '" & _
                        fgTopFabs(tLoop1, "UniqueFabID").ToString.Replace("'", "''") & "'", DataDB)
                Next

                For tLoop1 As Integer = 1 To fgFrontFabs.Rows.Count - 1
                    ExecuteSQL("UPDATE FabData SET Depth = " & fgFrontFabs(tLoop1, "Depth") & _
                        ", Height = " & fgFrontFabs(tLoop1, "Height") & _
                        ", Width = " & fgFrontFabs(tLoop1, "Width") & _
                        ", Pocket = '" & Convert.ToString(fgFrontFabs(tLoop1, "Pocket")).Replace("'", "''") & _
                        "', Tap = '" & Convert.ToString(fgFrontFabs(tLoop1, "Tap")).Replace("'", "''") & _
                        "', Steps = " & fgFrontFabs(tLoop1, "Steps") & _
                        ", Skip = '" & Convert.ToString(fgFrontFabs(tLoop1, "Skip")).Replace("'", "''") & _
                        "', Clockwise = '" & Convert.ToString(fgFrontFabs(tLoop1, "Clockwise")).Replace("'", "''") & _
                        "', Diameter = '" & Convert.ToString(fgFrontFabs(tLoop1, "Diameter")).Replace("'", "''") & _
                        "', [2ndPass] = '" & Convert.ToString(fgFrontFabs(tLoop1, "2ndPass")).Replace("'", "''") & _
                        "' WHERE UniqueFabID = '" & _
                        fgFrontFabs(tLoop1, "UniqueFabID").ToString.Replace("'", "''") & "'", DataDB)
                Next

                For tLoop1 As Integer = 1 To fgBottomFabs.Rows.Count - 1
                    ExecuteSQL("UPDATE FabData SET Depth = " & fgBottomFabs(tLoop1, "Depth") & _
                        ", Height = " & fgBottomFabs(tLoop1, "Height") & _
                        ", Width = " & fgBottomFabs(tLoop1, "Width") & _
                        ", Pocket = '" & Convert.ToString(fgBottomFabs(tLoop1, "Pocket")).Replace("'", "''") & _
                        "', Tap = '" & Convert.ToString(fgBottomFabs(tLoop1, "Tap")).Replace("'", "''") & _
                        "', Steps = " & fgBottomFabs(tLoop1, "Steps") & _
                        ", Skip = '" & Convert.ToString(fgBottomFabs(tLoop1, "Skip")).Replace("'", "''") & _
                        "', Clockwise = '" & Convert.ToString(fgBottomFabs(tLoop1, "Clockwise")).Replace("'", "''") & _
                        "', Diameter = '" & Convert.ToString(fgBottomFabs(tLoop1, "Diameter")).Replace("'", "''") & _
                        "', [2ndPass] = '" & Convert.ToString(fgBottomFabs(tLoop1, "2ndPass")).Replace("'", "''") & _
                        "' WHERE UniqueFabID = '" & fgBottomFabs(tLoop1, "UniqueFabID").ToString.Replace("'", "''") & "'", DataDB)
                Next
            End If
        End If

        ' Tools are loaded for all three sides before the crash check, which passes
        ' tool(n).DrillName; they are loaded again after the machine moves.
        Call GetFabData(cboToolNameTOP.Text, 1, cboHSKChuckTOP.Text)
        Call GetFabData(cboToolNameBOTTOM.Text, 2, cboHSKChuckBOTTOM.Text)
        Call GetFabData(cboToolNameFRONT.Text, 3, cboHSKChuckFRONT.Text)

        Dim dv As DataView
        Dim tableLib As DataView
        Dim bCrash As Boolean
        dv = GetDataView("SELECT * FROM FabData " & tStr2, DataDB)
        'CRASH CHECKING
        Dim drillData As DataView
        ' Only row 0 of this Extrusion lookup is used for HEIGHT, DEPTH and the IPLANE values; if
        ' there is no row the index fails and control goes to ErrorHandler.
        drillData = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & FabRun.PartName.Replace("'", "''") & "'", DataDB)

        tableLib = GetDataView("SELECT Pkey, DrillName, DrillLen FROM DrillLib", DataDB)
        ' The drill library is sorted by DrillName once and then passed to CollisionChecker2 for
        ' every fab.
        tableLib.Sort = "DrillName"

        For ii As Integer = 0 To dv.Count - 1
            Dim strFabLocation As String
            ' Fabs marked Skip jump straight to NextFab with no check and no warning.
            If dv.Item(ii)("Skip") = True Then
                GoTo NextFab
            End If
            strFabLocation = dv.Item(ii)("FabLocation").ToString()
            ' A True result from CollisionChecker2 means the fab is clear, and only False leads to
            ' the warning. A FabLocation outside the four cases leaves bCrash with the previous
            ' row's result, which is False on the first row.
            Select Case strFabLocation
                Case "TOP"
                    ' Each side passes the fab's own Depth. TOP and BOTTOM are checked at
                    ' ZLocation, FRONT at XLocation. BACK rows run no check.
                    bCrash = CollisionChecker2(dv.Item(ii)("FabLocation").ToString(), _
                        NullCheckSingle(dv.Item(ii)("ZLocation")),
                        NullCheckSingle(drillData.Item(0)("HEIGHT")),
                        NullCheckSingle(drillData.Item(0)("DEPTH")), _
                        NullCheckSingle(dv.Item(ii)("Depth")), tool(1).DrillName, _
                        NullCheckSingle(drillData.Item(0)("IPLANETOP")), _
                        tableLib)
                Case "BOTTOM"
                    bCrash = CollisionChecker2(dv.Item(ii)("FabLocation").ToString(), _
                        NullCheckSingle(dv.Item(ii)("ZLocation")),
                        NullCheckSingle(drillData.Item(0)("HEIGHT")),
                        NullCheckSingle(drillData.Item(0)("DEPTH")), _
                        NullCheckSingle(dv.Item(ii)("Depth")), tool(2).DrillName, _
                        NullCheckSingle(drillData.Item(0)("IPLANEBOTTOM")), _
                        tableLib)

                Case "FRONT"
                    bCrash = CollisionChecker2(dv.Item(ii)("FabLocation").ToString(), _
                        NullCheckSingle(dv.Item(ii)("XLocation")),
                        NullCheckSingle(drillData.Item(0)("HEIGHT")),
                        NullCheckSingle(drillData.Item(0)("DEPTH")), _
                        NullCheckSingle(dv.Item(ii)("Depth")), tool(3).DrillName, _
                        NullCheckSingle(drillData.Item(0)("IPLANEFRONT")), _
                        tableLib)
                Case "BACK"
                    bCrash = True
            End Select

            If Not bCrash Then
                ' The fab's PKey goes into FabsToSkip before the operator is asked, so it stays
                ' listed whether the run continues or is cancelled.
                FabsToSkip.Add(CInt(dv.Item(ii)("PKey")))
                ' The stick ID in the message comes from the fab's own cutlist row, looked up by
                ' CutlistID, and reads row 0 of that result.
                Dim dv2 As DataView = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & dv.Item(ii)("CutlistID"), DataDB)
                With frmOPTMSG
                    .btnNegative.Text = "CANCEL"
                    .btnAffirmative.Text = "CONTINUE"
                    .btnNegative.Visible = True
                    .btnAffirmative.Visible = True
                    ' TOP and BOTTOM messages report ZLocation and the others report XLocation,
                    ' matching the coordinate each side was checked at.
                    If dv.Item(ii)("FabLocation").ToString() = "TOP" Or dv.Item(ii)("FabLocation").ToString() = "BOTTOM" Then
                        .lblMessageLabel.Text = "DRILL COLLISION DETECTED," & " " & _
                                "PLEASE CHECK FAB/PART DATA. ERROR IN A " & _
                                dv.Item(ii)("FabLocation").ToString() & " " & _
                                "FAB WHERE Z LOCATION IS " & _
                                CStr(NullCheckSingle(dv.Item(ii)("ZLocation"))) & _
                                " ON STICK ID: " & dv2.Item(0)("STICKID")
                    Else
                        .lblMessageLabel.Text = "DRILL COLLISION DETECTED," & " " & _
                        "PLEASE CHECK FAB/PART DATA. ERROR IN A " & _
                        dv.Item(ii)("FabLocation").ToString() & " " & _
                        "FAB WHERE X LOCATION IS " & _
                        CStr(NullCheckSingle(dv.Item(ii)("XLocation"))) & _
                        " ON STICK ID: " & dv2.Item(0)("STICKID")
                    End If
                End With
                frmOPTMSG.ShowDialog(frmMain)
                ' Only a ReturnKeyStr of "NO" after the dialog aborts; any other value moves on to
                ' the next fab, so a single Next can show several warnings.
                If ReturnKeyStr = "NO" Then
                    btnNext.Enabled = True
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
NextFab:
        Next ' DONE WITH CRASH CHECKING
        tableLib.Dispose()
        tableLib = Nothing

        ' The control stays disabled through motion and run setup and is enabled again only after
        ' the pull-list screen is requested, or in ErrorHandler.
        Enabled = False

        ' Axes move in a fixed order, and Stop_Button(0) is polled after each move; a stop calls
        ' Halt_ALL_Runs and returns at once, leaving the control disabled and the wait cursor set.
        Yas1.SMMove(0.125, mBZ)
        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Exit Sub
        End If
        Yas1.SMMove(0.125, mTZ)

        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Exit Sub
        End If
        Yas1.SMMoveAxisToHomePosition(mFX, 0.125)
        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Exit Sub
        End If

        Yas1.SMMove(0.125, mTX)
        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Exit Sub
        End If

        ' When bHasSharedFrontDrill is set, the mBX move is skipped, but the stop check that
        ' follows still runs.
        If Not bHasSharedFrontDrill Then
            Yas1.SMMove(0.125, mBX)
        End If
        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Exit Sub
        End If

        Yas1.SMMove(0.125, mFZ)
        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Exit Sub
        End If

        ' A stroke axis of -1 skips that move; the two stroke moves use 0.25 where the others use
        ' 0.125.
        If mStroke <> -1 Then Yas1.SMMove(0.25, mStroke)
        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Exit Sub
        End If

        If mStroke2 <> -1 Then Yas1.SMMove(0.25, mStroke2)
        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Exit Sub
        End If

        ' The horizontal clamps are released only after every axis move above has passed its stop
        ' check.
        Yas1.HorizontalClampsOff()

        ' Outside Demo with UpdateDrills set, Yes applies ChangeTooling and sets ToolsUpdated. No
        ' clears both flags and reloads each side from DRILL_TOOLS with an empty chuck, so a
        ' disabled side is loaded as "NONE". In every other case the tools are reloaded from the
        ' combo boxes with their chucks.
        If Not Demo AndAlso UpdateDrills Then
            If MsgBox("USE CHANGES FOR THIS RUN?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "CHANGE DIMENSIONS?") = MsgBoxResult.Yes Then
                Call ChangeTooling()
                ToolsUpdated = True
            Else
                UpdateDrills = False
                ToolsUpdated = False
                For ii As Integer = 1 To 3
                    GetFabData(DRILL_TOOLS(ii), ii, "")
                Next
            End If
        Else
            Call GetFabData(cboToolNameTOP.Text, 1, cboHSKChuckTOP.Text)
            Call GetFabData(cboToolNameBOTTOM.Text, 2, cboHSKChuckBOTTOM.Text)
            Call GetFabData(cboToolNameFRONT.Text, 3, cboHSKChuckFRONT.Text)
        End If
        ' BEGIN FIX FOR MACHINES WITHOUT CHANGER
        If tool(1).RoutStepSize = 0 Then tool(1).RoutStepSize = 1
        ' Each side's step size is checked after tool loading whichever branch ran above, so a
        ' value of 0 is never passed on.
        If tool(2).RoutStepSize = 0 Then tool(2).RoutStepSize = 1
        If tool(3).RoutStepSize = 0 Then tool(3).RoutStepSize = 1
        ' END MACHINES WITHOUT CHANGE FIX
        SkipTopFab1 = Not tsTopOnOff.Checked
        ' The Skip*Fab1 flags follow only the side switches, not whether the side has any fabs.
        SkipFrontFab1 = Not tsFrontOnOff.Checked
        SkipBottomFab1 = Not tsBottomOnOff.Checked

        ' Part settings come from the first Extrusion row for the part name. A SawHeight of 0
        ' becomes 3, and SquareFeed comes from txtSawFeed through Val, so text that is not a
        ' number gives 0.
        fabData1 = GetDataView("SELECT * FROM EXTRUSION WHERE PART_NAME = ('" & FabRun.PartName.Replace("'", "''") & "')", DataDB)
        If fabData1.Count > 0 Then
            FabRun.LeadTrim = NullCheckSingle(fabData1.Item(0)("LeadTrim"))
            FabRun.TrailTrim = NullCheckSingle(fabData1.Item(0)("TrailTrim"))
            IPlane(1) = NullCheckSingle(fabData1.Item(0)("IPLANETOP"))
            IPlane(2) = NullCheckSingle(fabData1.Item(0)("IPLANEBOTTOM"))
            IPlane(3) = NullCheckSingle(fabData1.Item(0)("IPLANEFRONT"))
            IPlane(4) = NullCheckSingle(fabData1.Item(0)("IPLANEBACK"))
            bPulseOil = NullCheckBool(fabData1.Item(0)("OIL"))
            SquareFeed = Val(txtSawFeed.Text)
            SawHeight = NullCheckSingle(fabData1.Item(0)("SawHeight"))
            If SawHeight = 0 Then SawHeight = 3
            database_part_height = NullCheckSingle(fabData1.Item(0)("height"))
            database_part_depth = NullCheckSingle(fabData1.Item(0)("depth"))
        Else
            ' With no Extrusion row, the trims and IPlane 1 to 3 are zeroed and SquareFeed is 1,
            ' while IPlane(4), bPulseOil and the database part height and depth keep their earlier
            ' values.
            FabRun.LeadTrim = 0
            FabRun.TrailTrim = 0
            IPlane(1) = 0 : IPlane(2) = 0 : IPlane(3) = 0
            SquareFeed = 1 : SawHeight = 3
        End If
        fabData1.Dispose()
        fabData1 = Nothing
        ' Fab-only runs zero both trims whatever the Extrusion row held, then build patterns with
        ' CreateFabOnlyPatterns instead of running RunOptimization.
        If FabOnly Then
            FabRun.LeadTrim = 0
            FabRun.TrailTrim = 0
        End If
        If FabOnly Then
            CreateFabOnlyPatterns("")
        Else
            RunOptimization()
        End If

        ShowScreen(ShowScreenTypes.Fab5PullList, True, False, True)
        frmMain.Cursor = Cursors.Default
        Enabled = True
        btnNext.Enabled = True

        Exit Sub
ErrorHandler:
        ' The handler reports the error and re-enables the control; it does not reverse saves or
        ' axis moves made before the error.
        SafelyDisplayError(Err.Description, "")
        frmMain.Cursor = Cursors.Default
        Enabled = True
        btnNext.Enabled = True
    End Sub


#End Region

End Class
