' Runs the Next step of the fab tool-loading screen. It validates the drill chosen for each side
' (top, bottom, front, back) against the unique-fab grid, the drill library and the cut list. It
' can write grid edits back to FabData and a change log. It then loads each side's tool data and
' checks every FabData row for flute depth, countersink bits, min/max limits and collisions.
' Finally it moves machine axes, copies extrusion settings into globals and opens the next screen.
' DRILL_TOOLS(1..4) is set partway through and then drives the FabData filter, the tool checks and
' the later tool reload; SqlText and SqlNumber format grid values for the hand-built UPDATE
' statements.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.Math
Imports System.Globalization
Partial Public Class ctlFab4LoadToolsNew
    Inherits BaseUC
    ''' <summary>
    ''' Handles a click on Next as one long chain of gates. Each failed check shows a message,
    ''' restores the wait cursor, re-enables the control and the button, and exits, so the user can
    ''' correct the input and click again. Database writes made before a failed gate are not undone:
    ''' the QtyUsed reset, the tool library updates and the FabData updates all stay written. Side
    ''' indexes are always 1 = top, 2 = bottom, 3 = front and 4 = back, both in DRILL_TOOLS and in
    ''' tool() and GetFabData.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        ' Any runtime error in the steps below jumps to SHOW_ERROR, which displays the error and
        ' restores the cursor and buttons. Errors include a missing extrusion row for
        ' dvExtrusion(0) or a blank cell passed to SqlNumber.
        On Error GoTo SHOW_ERROR

        frmMain.Cursor = Cursors.WaitCursor
        ' The button is disabled while the checks run so a second click cannot start an
        ' overlapping pass. Every exit path below turns it back on.
        btnNext.Enabled = False
        Dim dictToolTypes As New Dictionary(Of String, Boolean)
        dictToolTypes.Add("TOPDRILLMATCH", False)
        dictToolTypes.Add("BOTTOMDRILLMATCH", False)
        dictToolTypes.Add("FRONTDRILLMATCH", False)
        dictToolTypes.Add("BACKDRILLMATCH", False)
        dictToolTypes.Add("TOPTOOLARGE", False)
        dictToolTypes.Add("BOTTOMTOOLARGE", False)
        dictToolTypes.Add("FRONTTOOLARGE", False)
        dictToolTypes.Add("BACKTOOLARGE", False)
        Dim bMismatch As Boolean            ' This boolean will be used if there is a problem with the tools selected and if it is true, user will be prevented to move forward and create toolpaths.

        '2021-10-04 Added check to make sure if recess depth is set to more than 0 that the fab are not being cut in a recessed area
        If RecessedDrillLength > 0 Then
            ' Holds the sides whose fab reach exceeds the usable drill length, joined as "TOP,
            ' FRONT". The Contains test on each side skips further rows for a side that is already
            ' listed, so each side appears at most once.
            Dim sTooListForError As String = ""
            ' The drill library view is sorted by DrillName so that Find can look up a grid row's
            ' Tool by name. Find returns -1 for a tool not in the library, and such rows are
            ' passed over here.
            Dim dvTest As DataView = GetDataView("SELECT DrillName, DrillLen FROM DrillLib", DataDB, "", True)
            dvTest.Sort = "DrillName"
            Dim iFoundRowTest As Integer
            ' Grid rows start at 1 because row 0 is the grid's header row.
            For i = 1 To fgUniqueFabs.Rows.Count - 1
                iFoundRowTest = dvTest.Find(NullCheckStr(fgUniqueFabs(i, "Tool")))
                If iFoundRowTest > -1 Then
                    Select Case NullCheckStr(fgUniqueFabs(i, "FabLocation")).Trim.ToUpper
                        Case "TOP"
                            If sTooListForError.ToUpper.Contains("TOP") Then Continue For
                            ' Top reach is measured from the part's top: PartHeight -
                            ' SurfaceLocation + Depth. Usable length is DrillLen -
                            ' RecessedDrillLength. Example: height 3, surface 1, depth 0.5 gives a
                            ' reach of 2.5. A drill of length 3 with a recess of 1 gives a usable
                            ' length of 2, so TOP is listed.
                            If FabRun.PartHeight - NullCheckSingle(fgUniqueFabs(i, "SurfaceLocation"), 0) + NullCheckSingle(fgUniqueFabs(i, "Depth"), 0) > NullCheckSingle(dvTest.Item(iFoundRowTest).Item("DrillLen"), 0) - RecessedDrillLength Then
                                If sTooListForError = "" Then
                                    sTooListForError = "TOP"
                                Else
                                    sTooListForError = sTooListForError & ", TOP"
                                End If
                            End If
                        Case "BOTTOM"
                            If sTooListForError.ToUpper.Contains("BOTTOM") Then Continue For
                            ' Bottom reach is measured from the bottom face, so it is simply
                            ' SurfaceLocation + Depth. Example: 1 + 0.5 = 1.5 against a usable
                            ' length of 2 is not listed.
                            If NullCheckSingle(fgUniqueFabs(i, "SurfaceLocation"), 0) + NullCheckSingle(fgUniqueFabs(i, "Depth"), 0) > NullCheckSingle(dvTest.Item(iFoundRowTest).Item("DrillLen"), 0) - RecessedDrillLength Then
                                If sTooListForError = "" Then
                                    sTooListForError = "BOTTOM"
                                Else
                                    sTooListForError = sTooListForError & ", BOTTOM"
                                End If
                            End If
                        Case "FRONT"
                            If sTooListForError.ToUpper.Contains("FRONT") Then Continue For
                            ' Front uses the part's depth the way top uses its height: PartDepth -
                            ' SurfaceLocation + Depth is compared with DrillLen -
                            ' RecessedDrillLength.
                            If FabRun.PartDepth - NullCheckSingle(fgUniqueFabs(i, "SurfaceLocation"), 0) + NullCheckSingle(fgUniqueFabs(i, "Depth"), 0) > NullCheckSingle(dvTest.Item(iFoundRowTest).Item("DrillLen"), 0) - RecessedDrillLength Then
                                If sTooListForError = "" Then
                                    sTooListForError = "FRONT"
                                Else
                                    sTooListForError = sTooListForError & ", FRONT"
                                End If
                            End If
                        Case "BACK"
                            If sTooListForError.ToUpper.Contains("BACK") Then Continue For
                            ' Back mirrors bottom: SurfaceLocation + Depth is compared with the
                            ' usable drill length.
                            If NullCheckSingle(fgUniqueFabs(i, "SurfaceLocation"), 0) + NullCheckSingle(fgUniqueFabs(i, "Depth"), 0) > NullCheckSingle(dvTest.Item(iFoundRowTest).Item("DrillLen"), 0) - RecessedDrillLength Then
                                If sTooListForError = "" Then
                                    sTooListForError = "BACK"
                                Else
                                    sTooListForError = sTooListForError & ", BACK"
                                End If
                            End If
                    End Select
                End If
            Next
            dvTest.Dispose()
            dvTest = Nothing
            If sTooListForError.Trim <> "" Then
                ' A comma means two or more sides were listed, so the plural wording is used.
                If sTooListForError.Contains(",") Then
                    OPTMSG("ONE OR MORE OF THE DRILL DEPTHS ARE TOO LARGE FOR THE FOLLOWING DRILLS: " & sTooListForError & "." & vbCrLf &
                           "AT THESE DEPTHS THE CHUCK WILL COLLIDE WITH THE PART." & vbCrLf &
                           "PLEASE REVIEW YOUR FABRICATION DATA AND TRY AGAIN.", False)
                Else
                    OPTMSG("ONE OR MORE OF THE DRILL DEPTHS ARE TOO LARGE FOR THE FOLLOWING DRILL: " & sTooListForError & "." & vbCrLf &
                           "AT THESE DEPTHS THE CHUCK WILL COLLIDE WITH THE PART." & vbCrLf &
                           "PLEASE REVIEW YOUR FABRICATION DATA AND TRY AGAIN.", False)
                End If
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If

#Region "NEWPROC"
        ' This gate applies only when all three robot flags are set. If CheckToolsAreAvailable
        ' returns False, the pass stops here without a message from this method.
        If bRobot AndAlso FabRun.UseRobot AndAlso bUseRobot AndAlso Not CheckToolsAreAvailable() Then
            frmMain.Cursor = Cursors.Default
            Me.Enabled = True
            btnNext.Enabled = True
            Exit Sub
        End If
#End Region

        ' A named tool in an enabled side panel whose diameter box reads exactly "0" counts as a
        ' mismatch. Only that exact text matches; "0.0" does not.
        If tlpTop.Enabled = True AndAlso Not (cboToolNameTOP.Text = "") AndAlso txtDIATOP.Text = "0" Then bMismatch = True
        If tlpFront.Enabled = True AndAlso Not (cboToolNameFRONT.Text = "") AndAlso txtDIAFRONT.Text = "0" Then bMismatch = True
        If tlpBottom.Enabled = True AndAlso Not (cboToolNameBOTTOM.Text = "") AndAlso txtDIABOTTOM.Text = "0" Then bMismatch = True
        If tlpBack.Enabled = True AndAlso Not (cboToolNameBack.Text = "") AndAlso txtDiaBack.Text = "0" Then bMismatch = True
        If bMismatch Then
            OPTMSG("A TOOL DIAMETER IS CURRENTLY SET TO 0, PLEASE MAKE SURE THAT ALL SELECTED TOOLS ARE IN THE TOOL LIBRARY", False)
            frmMain.Cursor = Cursors.Default
            btnNext.Enabled = True
            Me.Enabled = True
            Exit Sub
        End If
        Dim bNegativeIndex As Boolean = False
        ' Negative tool indexes are checked only when the grid has data rows below its header.
        If fgUniqueFabs.Rows.Count > 1 Then
            bNegativeIndex = CheckForNegativeToolIndex()
            If bNegativeIndex Then
                OPTMSG("YOU HAVE A NEGATIVE TOOL INDEX, PLEASE CALL SOLTALIN GROUP AT 555-555-0100 TO RESOLVE", False)
                frmMain.Cursor = Cursors.Default
                btnNext.Enabled = True
                Me.Enabled = True
                Exit Sub
            End If
        End If
        ' Called before the FabData loop, whose robot branch looks each row's tool up with
        ' dvGlobalDrillLib.Find.
        Call OpenGlobalDrillLibrary()
        Dim sbSQLstring As New System.Text.StringBuilder
        ' Sets QtyUsed to QTY_CUT for every cut-list row of this order, part, finish and batch.
        ' The cut-list query further down keeps rows where Qty - QtyUsed <> 0, so this reset
        ' decides which rows it returns. Single quotes in names are doubled so they stay inside
        ' the SQL string literals.
        sbSQLstring.Append("UPDATE CUTLIST SET QtyUsed = QTY_CUT WHERE OrderID = ")
        sbSQLstring.Append(FabRun.OrderID.ToString())
        sbSQLstring.Append(" AND NAME = '")
        sbSQLstring.Append(FabRun.PartName.Replace("'", "''"))
        sbSQLstring.Append("' AND FINISH = '")
        sbSQLstring.Append(FabRun.Finish.Replace("'", "''"))
        sbSQLstring.Append("' AND BATCH = '")
        sbSQLstring.Append(FabRun.Batch.Replace("'", "''"))
        sbSQLstring.Append("'")
        Call ExecuteSQL(sbSQLstring.ToString(), DataDB)
        Dim topTB As TextBox
        Dim frontTB As TextBox
        Dim bottomTB As TextBox
        Dim backTB As TextBox
        Dim bOverrideJustDone As Boolean
        ' Scans each side panel's text boxes. A yellow background marks a tool value edited on
        ' this screen, and any yellow box sets bOverrideJustDone. The loops run over all four
        ' panels even after a match is found.
        For Each ctrl In tlpTop.Controls
            If ctrl.GetType Is GetType(TextBox) Then
                topTB = ctrl
                If topTB.BackColor = Color.Yellow Then bOverrideJustDone = True
            End If
        Next
        For Each ctrl In tlpFront.Controls
            If ctrl.GetType Is GetType(TextBox) Then
                frontTB = ctrl
                If frontTB.BackColor = Color.Yellow Then bOverrideJustDone = True
            End If
        Next
        For Each ctrl In tlpBottom.Controls
            If ctrl.GetType Is GetType(TextBox) Then
                bottomTB = ctrl
                If bottomTB.BackColor = Color.Yellow Then bOverrideJustDone = True
            End If
        Next
        For Each ctrl In tlpBack.Controls
            If ctrl.GetType Is GetType(TextBox) Then
                backTB = ctrl
                If backTB.BackColor = Color.Yellow Then bOverrideJustDone = True
            End If
        Next
        If bOverrideJustDone Then ' IF THE USER CHANGED A TOOL IN THE LIBRARY WHICH SHOULD HAVE BEEN TAKEN CARE OF AT THE ADD/REMOVE BUTTON.
            ' Before edited tool data can be saved, every named tool must already exist in
            ' DrillLib. The same view's RowFilter is reused for each side, and the first missing
            ' name stops the pass.
            Dim dvDrillsTest As DataView = GetDataView("SELECT * FROM DrillLib", DataDB, "", True)
            If Not (cboToolNameTOP.Text = "") Then
                dvDrillsTest.RowFilter = "DrillName = '" & cboToolNameTOP.Text & "'"
                If dvDrillsTest.Count = 0 Then
                    OPTMSG("YOU MUST MANUALLY ADD " & cboToolNameTOP.Text & " VIA THE TOOL LIBRARY BEFORE USING IT.", False)
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    btnNext.Enabled = True
                    Exit Sub
                End If
            End If
            If Not (cboToolNameFRONT.Text = "") Then
                dvDrillsTest.RowFilter = "DrillName = '" & cboToolNameFRONT.Text & "'"
                If dvDrillsTest.Count = 0 Then
                    OPTMSG("YOU MUST MANUALLY ADD " & cboToolNameFRONT.Text & " VIA THE TOOL LIBRARY BEFORE USING IT.", False)
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    btnNext.Enabled = True
                    Exit Sub
                End If
            End If
            If Not (cboToolNameBOTTOM.Text = "") Then
                dvDrillsTest.RowFilter = "DrillName = '" & cboToolNameBOTTOM.Text & "'"
                If dvDrillsTest.Count = 0 Then
                    OPTMSG("YOU MUST MANUALLY ADD " & cboToolNameBOTTOM.Text & " VIA THE TOOL LIBRARY BEFORE USING IT.", False)
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    btnNext.Enabled = True
                    Exit Sub
                End If
            End If
            If Not (cboToolNameBack.Text = "") Then
                dvDrillsTest.RowFilter = "DrillName = '" & cboToolNameBack.Text & "'"
                If dvDrillsTest.Count = 0 Then
                    OPTMSG("YOU MUST MANUALLY ADD " & cboToolNameBack.Text & " VIA THE TOOL LIBRARY BEFORE USING IT.", False)
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    btnNext.Enabled = True
                    Exit Sub
                End If
            End If
            Dim squestionText As String = "YOU HAVE MADE CHANGES TO TOOL INFORMATION, WOULD YOU LIKE TO SAVE " &
                "THESE CHANGES?"
            ' Yes writes each side's panel values through the four UpdateTool calls and then
            ' whitens the boxes. No discards nothing from the screen and lets the run continue
            ' without saving.
            If OptYesNo(squestionText, False, 0) Then
                Call UpdateToolTOP(cboToolNameTOP.Text)
                Call UpdateToolFRONT(cboToolNameFRONT.Text)
                Call UpdateToolBOTTOM(cboToolNameBOTTOM.Text)
                Call UpdateToolBack(cboToolNameBack.Text)
                Call WhitenTextboxes("ALL")
            End If
        End If
        ' A side gets its combo's tool only when it has fabs and its switch is on; otherwise it
        ' gets "NONE". "NONE" later removes that side's fabs from the FabData query and skips its
        ' CheckToolData call.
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
        If bBackHasFabs AndAlso tsBackOnOff.Checked Then
            DRILL_TOOLS(4) = cboToolNameBack.Text
        Else
            DRILL_TOOLS(4) = "NONE"
        End If
        ' Outside Demo mode, a red OK button on a side in use means its drills have not been
        ' confirmed as loaded. The first such side stops the pass with a prompt to verify.
        If Not Demo Then
            If Not DRILL_TOOLS(1) = "NONE" AndAlso btnOkTop.BackColor = Color.Red Then
                If bTopHasFabs AndAlso tsTopOnOff.Checked Then
                    MessageBox.Show("PLEASE VERIFY TOP DRILLS HAVE BEEN LOADED", "VERIFY DRILLS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    btnNext.Enabled = True
                    Exit Sub
                End If
            End If
            If Not DRILL_TOOLS(2) = "NONE" AndAlso btnOkBottom.BackColor = Color.Red Then
                If bBottomHasFabs AndAlso tsBottomOnOff.Checked Then
                    MessageBox.Show("PLEASE VERIFY BOTTOM DRILLS HAVE BEEN LOADED", "VERIFY DRILLS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    btnNext.Enabled = True
                    Exit Sub
                End If
            End If
            If Not DRILL_TOOLS(3) = "NONE" AndAlso btnOkFront.BackColor = Color.Red Then
                If bFrontHasFabs AndAlso tsFrontOnOff.Checked Then
                    MessageBox.Show("PLEASE VERIFY FRONT DRILLS HAVE BEEN LOADED", "VERIFY DRILLS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    btnNext.Enabled = True
                    Exit Sub
                End If
            End If
            If Not DRILL_TOOLS(4) = "NONE" AndAlso btnOKBack.BackColor = Color.Red Then
                If bBackHasFabs AndAlso tsBackOnOff.Checked Then
                    MessageBox.Show("PLEASE VERIFY BACK DRILLS HAVE BEEN LOADED", "VERIFY DRILLS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    btnNext.Enabled = True
                    Exit Sub
                End If
            End If
        End If

        '2021-10-05 Get first cutlistID values to check
        sbSQLstring.Clear()
        ' Reselects the cut-list rows that still have quantity open. Example: Qty 10 with QTY_CUT
        ' 4, after the reset above gives QtyUsed 4, yields 6 and 6, so the row is kept. A row
        ' where QTY_CUT equals Qty is dropped.
        sbSQLstring.Append("SELECT * FROM CUTLIST WHERE OrderID = ")
        sbSQLstring.Append(FabRun.OrderID.ToString())
        sbSQLstring.Append(" AND NAME = '")
        sbSQLstring.Append(FabRun.PartName.Replace("'", "''"))
        sbSQLstring.Append("' AND FINISH = '")
        sbSQLstring.Append(FabRun.Finish.Replace("'", "''"))
        sbSQLstring.Append("' AND BATCH = '")
        sbSQLstring.Append(FabRun.Batch.Replace("'", "''"))
        sbSQLstring.Append("' AND Qty - QtyUsed <> 0 AND Qty - QTY_CUT > 0")
        Dim dvCutlistFirst As DataView = GetDataView(sbSQLstring.ToString, DataDB, "", True)
        Dim sCutlistIDFirst As String = ""
        ' Joins the PKeys of the open rows into a comma list such as "12,15".
        For i = 0 To dvCutlistFirst.Count - 1
            If sCutlistIDFirst = "" Then
                sCutlistIDFirst = NullCheckStr(dvCutlistFirst(i).Item("PKey"))
            Else
                sCutlistIDFirst = sCutlistIDFirst & "," & NullCheckStr(dvCutlistFirst(i).Item("PKey"))
            End If
        Next
        Dim sFabIDList As String = ""
        ' With open rows the filter becomes "WHERE CutListID IN (12,15) AND (OrderID = 7)". With
        ' none, it falls back to every FabData row of the order.
        If Not sCutlistIDFirst = "" Then
            sFabIDList = "WHERE CutListID IN (" & sCutlistIDFirst & ")"
        End If
        If sFabIDList = "" Then
            sFabIDList = "WHERE (OrderID = " & FabRun.OrderID.ToString & ")"
        Else
            sFabIDList = sFabIDList & " AND (OrderID = " & FabRun.OrderID.ToString & ")"
        End If

        ' Sides marked "NONE" have their fabs excluded, so the per-row checks below never see a
        ' side that is switched off or empty.
        If DRILL_TOOLS(1) = "NONE" Then sFabIDList = sFabIDList & " AND (FabLocation <> 'TOP')"
        If DRILL_TOOLS(2) = "NONE" Then sFabIDList = sFabIDList & " AND (FabLocation <> 'BOTTOM')"
        If DRILL_TOOLS(3) = "NONE" Then sFabIDList = sFabIDList & " AND (FabLocation <> 'FRONT')"
        If DRILL_TOOLS(4) = "NONE" Then sFabIDList = sFabIDList & " AND (FabLocation <> 'BACK')"
        Dim iTap As Integer
        ' bChanged marks pending edits in the unique-fab grid. They reach FabData and the change
        ' log only if the user agrees to save.
        If bChanged Then
            Dim sQuestiontext As String = "FAB CHANGES HAVE BEEN MADE, WOULD YOU LIKE TO SAVE?"
            If OptYesNo(sQuestiontext, False, 0) Then
                ' Saving fab changes discards the e-stop resume state: its fields are reset, the
                ' reference is dropped and FabRun.EstopResume is set False. This happens before
                ' the sort-order check, so it has already been done even if that check stops the
                ' pass.
                FabRun.EstopResume = False
                EStopResume.CurrentPartLength = 0
                EStopResume.dvFabList = Nothing
                EStopResume.dvPatternDetails = Nothing
                EStopResume.dvPatterns = Nothing
                EStopResume.Finish = ""
                EStopResume.iPatternDetailsID = -1
                EStopResume.iPatternRow = -1
                EStopResume.iPatternNumber = 0
                EStopResume.OrderID = -1
                EStopResume.PartName = ""
                EStopResume = Nothing

                '2021-09-25 Check to see if any sort orders were assigned
                Dim bSortOrderSelected As Boolean    ' YOU MUST EITHER SELECT A SORTORDER "N/A" FOR ALL OR SELECT A SERIES OF SORT ORDERS STARTING FROM 1
                ' Sort orders are all or none, and row 1 decides which. If row 1 has a value,
                ' every later row needs one. If row 1 is "N/A", every later row must be "N/A".
                ' Blank cells become "N/A" first. Example: rows "1", "2", "N/A" stop the pass at
                ' row 3. Any Pocket value other than blank or "N/A" also sets the row's SRaC to
                ' True.
                For rowCount As Integer = 1 To fgUniqueFabs.Rows.Count - 1
                    If NullCheckStr(fgUniqueFabs(rowCount, "SortOrder")) = "" Then fgUniqueFabs(rowCount, "SortOrder") = "N/A"
                    If Not NullCheckStr(fgUniqueFabs.Rows(rowCount)("Pocket")) = "N/A" AndAlso Not NullCheckStr(fgUniqueFabs.Rows(rowCount)("Pocket")) = "" Then fgUniqueFabs.Rows(rowCount)("SRaC") = True
                    If rowCount = 1 Then
                        If Not NullCheckStr(fgUniqueFabs(rowCount, "SortOrder")) = "N/A" Then
                            bSortOrderSelected = True
                        Else
                            bSortOrderSelected = False
                        End If
                    Else
                        If bSortOrderSelected Then
                            If fgUniqueFabs(rowCount, "SortOrder") = "N/A" Then
                                OPTMSG("YOU MUST HAVE A SORT ORDER FOR ALL UNIQUE FABS OR NONE.", False)
                                frmMain.Cursor = Cursors.Default
                                Me.Enabled = True
                                btnNext.Enabled = True
                                Exit Sub
                            End If
                        Else
                            If fgUniqueFabs(rowCount, "SortOrder") <> "N/A" Then
                                OPTMSG("YOU MUST HAVE A SORT ORDER FOR ALL UNIQUE FABS OR NONE.", False)
                                frmMain.Cursor = Cursors.Default
                                Me.Enabled = True
                                btnNext.Enabled = True
                                Exit Sub
                            End If
                        End If
                    End If
                Next
                ' The value set here is overwritten per row in the FabData loop below, where it
                ' ends up reflecting the last row checked.
                If bSortOrderSelected Then
                    FabRun.FabsOrdered = True
                Else
                    FabRun.FabsOrdered = False
                End If

                For rowCount As Integer = 1 To fgUniqueFabs.Rows.Count - 1
                    ' Rows whose UniqueFabID is shorter than 36 characters are not written back.
                    If Not fgUniqueFabs(rowCount, "UniqueFabID").ToString.Length >= 36 Then Continue For
                    ' TOP and BOTTOM rows store SurfaceLocation in ZLocation and Tap as a 0/1
                    ' number. The Else branch handles every other location, storing XLocation and
                    ' Tap as quoted text.
                    If fgUniqueFabs.Rows(rowCount)("FabLocation") = "TOP" Or fgUniqueFabs.Rows(rowCount)("FabLocation") = "BOTTOM" Then
                        Dim sSpecificTool As String
                        If fgUniqueFabs.Rows(rowCount)("FabLocation") = "TOP" Then
                            sSpecificTool = cboToolNameTOP.Text
                        Else
                            sSpecificTool = cboToolNameBOTTOM.Text
                        End If
                        If sSpecificTool = "" Then
                            OPTMSG("BLANK TOOL", False)
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            btnNext.Enabled = True
                            Exit Sub
                        End If
                        ' AndAlso binds tighter than OrElse, so this reads as (door-machine
                        ' version AndAlso IsDoorPart) OrElse door mode. Door mode alone is enough
                        ' to take the pattern-aware path.
                        If (RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS) AndAlso FabRun.IsDoorPart OrElse
                                    FabRun.DoorMachineMode = DoorMode.Door Then
                            Dim dvPatternCheck As DataView
                            Dim iDiaPattern As String

                            Dim lTempToolList As New List(Of Integer)
                            iDiaPattern = ""

                            '2020-07-16 Add in a check to see if there are multiple tools for the same location. 
                            '(For example one TOP tool when CSD stick is on pattern 1 and another when CSD stick is on pattern 3)
                            'Within FabData find out what tool are being used on which cutlist items.
                            dvPatternCheck = GetDataView("SELECT DISTINCT FabData.CutlistID, FabLocation, Tool, Cutlist.Pattern FROM FabData INNER JOIN " &
                                                         "CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (CUTLIST.FabOnly = 1) AND (FabData.OrderID = " & FabRun.OrderID.ToString &
                                                         ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") &
                                                         "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') ORDER BY Cutlist.Pattern", DataDB, "", True)
                            dvPatternCheck.RowFilter = "FabLocation = '" & fgUniqueFabs.Rows(rowCount)("FabLocation") & "'"
                            If dvPatternCheck.Count > 1 Then
                                'There are multiple fabs for this location.
                                'Get the first tool in the dataview
                                iDiaPattern = ""
                                ' The tool on the first row, which is the lowest pattern, becomes
                                ' the reference, and every cut list using a different tool is
                                ' collected. Example: pattern 1 uses tool A on cut list 5 and
                                ' pattern 3 uses tool B on cut list 9, giving {9}.
                                For i = 0 To dvPatternCheck.Count - 1
                                    'The first row encountered will always be the lowest pattern number.
                                    If i = 0 Then
                                        iDiaPattern = dvPatternCheck.Item(i)("Tool")
                                    End If
                                    'Take any diameter that is not matching the first and add it to the list.
                                    If iDiaPattern <> dvPatternCheck.Item(i)("Tool") Then
                                        If Not lTempToolList.Contains(dvPatternCheck.Item(i)("CutlistID")) Then
                                            lTempToolList.Add(dvPatternCheck.Item(i)("CutlistID"))
                                        End If
                                    End If
                                Next
                            End If
                            ' The grid's Tap flag is stored as the integer 1 or 0 for top and
                            ' bottom rows.
                            If NullCheckBool(fgUniqueFabs(rowCount, "Tap")) = True Then iTap = 1 Else iTap = 0

                            ' With mixed tools, geometry is written without touching Tool. Then,
                            ' when no robot is used, Tool is set to the panel's tool only on rows
                            ' outside the collected cut lists. Example: "CutlistID NOT IN (9)"
                            ' leaves cut list 9 with its own tool.
                            If lTempToolList.Count > 0 Then
                                ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                       ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', ZLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                       ", Tap = " & iTap & ", Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                       ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                       "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                       "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "' WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                                sCutlistIDFirst = "(CutlistID NOT IN ("
                                For i = 0 To lTempToolList.Count - 1
                                    sCutlistIDFirst = sCutlistIDFirst & lTempToolList(i)
                                    If Not i = lTempToolList.Count - 1 Then sCutlistIDFirst = sCutlistIDFirst & ","
                                Next
                                sCutlistIDFirst = sCutlistIDFirst & "))"
                                If Not FabRun.UseRobot Then
                                    ExecuteSQL("UPDATE FabData SET Tool = '" & sSpecificTool.Replace("'", "''") & "' WHERE " & sCutlistIDFirst & " AND UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                                End If
                            Else
                                ' With a single tool on this side, robot runs keep each row's
                                ' stored Tool, while non-robot runs overwrite it with the panel's
                                ' tool.
                                If FabRun.UseRobot Then
                                    ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                           ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', ZLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                           ", Tap = " & iTap & ", Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                           ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                           "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                           "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "'" &
                                           " WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                                Else
                                    ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                           ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', ZLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                           ", Tap = " & iTap & ", Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                           ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                           "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                           "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "', Tool = '" & sSpecificTool.Replace("'", "''") &
                                           "' WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                                End If
                            End If
                        Else
                            ' Outside the door case, the same rule holds: a robot run keeps the
                            ' stored Tool and any other run writes the panel's tool.
                            If NullCheckBool(fgUniqueFabs(rowCount, "Tap")) = True Then iTap = 1 Else iTap = 0
                            If FabRun.UseRobot Then
                                ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                       ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', ZLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                       ", Tap = " & iTap & ", Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                       ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                       "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                       "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "'" &
                                       " WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                            Else
                                ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                       ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', ZLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                       ", Tap = " & iTap & ", Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                       ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                       "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                       "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "', Tool = '" & sSpecificTool.Replace("'", "''") &
                                       "' WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                            End If
                        End If
                    Else
                        Dim sSpecificTool As String
                        ' Any location other than FRONT takes the back panel's tool.
                        If fgUniqueFabs.Rows(rowCount)("FabLocation") = "FRONT" Then
                            sSpecificTool = cboToolNameFRONT.Text
                        Else
                            sSpecificTool = cboToolNameBack.Text
                        End If
                        If sSpecificTool = "" Then
                            OPTMSG("BLANK TOOL", False)
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            btnNext.Enabled = True
                            Exit Sub
                        End If
                        ' Unlike the top/bottom test, FabRun.UseRobot alone also selects the
                        ' pattern-aware path here. Front and back rows in robot runs therefore
                        ' always go through the mixed-tool check.
                        If (RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS) AndAlso FabRun.IsDoorPart OrElse
                                    FabRun.DoorMachineMode = DoorMode.Door OrElse FabRun.UseRobot Then
                            Dim dvPatternCheck As DataView
                            Dim iDiaPattern As String

                            Dim lTempToolList As New List(Of Integer)
                            iDiaPattern = ""

                            '2020-07-16 Add in a check to see if there are multiple tools for the same location. 
                            '(For example one TOP tool when CSD stick is on pattern 1 and another when CSD stick is on pattern 3)
                            'Within FabData find out what tool are being used on which cutlist items.
                            dvPatternCheck = GetDataView("SELECT DISTINCT FabData.CutlistID, FabLocation, Tool, Cutlist.Pattern FROM FabData INNER JOIN " &
                                                         "CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (CUTLIST.FabOnly = 1) AND (FabData.OrderID = " & FabRun.OrderID.ToString &
                                                         ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") &
                                                         "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') ORDER BY Cutlist.Pattern", DataDB, "", True)
                            dvPatternCheck.RowFilter = "FabLocation = '" & fgUniqueFabs.Rows(rowCount)("FabLocation") & "'"
                            If dvPatternCheck.Count > 1 Then
                                'There are multiple fabs for this location.
                                'Get the first tool in the dataview
                                iDiaPattern = ""
                                For i = 0 To dvPatternCheck.Count - 1

                                    'The first row encountered will always be the lowest pattern number.
                                    If i = 0 Then
                                        iDiaPattern = dvPatternCheck.Item(i)("Tool")
                                    End If

                                    'Take any diameter that is not matching the first and add it to the list.
                                    If iDiaPattern <> dvPatternCheck.Item(i)("Tool") Then
                                        If Not lTempToolList.Contains(dvPatternCheck.Item(i)("CutlistID")) Then
                                            lTempToolList.Add(dvPatternCheck.Item(i)("CutlistID"))
                                        End If
                                    End If
                                Next
                            End If
                            If lTempToolList.Count > 0 Then
                                ' Front and back rows write SurfaceLocation into XLocation. Tap is
                                ' stored as quoted text from the grid value rather than as 0/1.
                                ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                       ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', XLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                       ", Tap = '" & SqlText(fgUniqueFabs(rowCount, "Tap")) & "', Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                       ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                       "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                       "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "' WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                                sCutlistIDFirst = "(CutlistID NOT IN ("
                                For i = 0 To lTempToolList.Count - 1
                                    sCutlistIDFirst = sCutlistIDFirst & lTempToolList(i)
                                    If Not i = lTempToolList.Count - 1 Then sCutlistIDFirst = sCutlistIDFirst & ","
                                Next
                                sCutlistIDFirst = sCutlistIDFirst & "))"
                                If Not FabRun.UseRobot Then
                                    ExecuteSQL("UPDATE FabData SET Tool = '" & sSpecificTool.Replace("'", "''") & "' WHERE " & sCutlistIDFirst & " AND UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                                End If
                            Else
                                If FabRun.UseRobot Then
                                    ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                           ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', XLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                           ", Tap = '" & SqlText(fgUniqueFabs(rowCount, "Tap")) & "', Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                           ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                           "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                           "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "' WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                                Else
                                    ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                           ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', XLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                           ", Tap = '" & SqlText(fgUniqueFabs(rowCount, "Tap")) & "', Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                           ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                           "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                           "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "', Tool = '" & sSpecificTool.Replace("'", "''") &
                                           "' WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                                End If
                            End If
                        Else
                            If FabRun.UseRobot Then
                                ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                       ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', XLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                       ", Tap = '" & SqlText(fgUniqueFabs(rowCount, "Tap")) & "', Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                       ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                       "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                       "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "' WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                            Else
                                ExecuteSQL("UPDATE FabData SET Depth = " & SqlNumber(fgUniqueFabs(rowCount, "Depth")) & ", Height = " & SqlNumber(fgUniqueFabs(rowCount, "Height")) & ", Width = " & SqlNumber(fgUniqueFabs(rowCount, "Width")) &
                                       ", Pocket = '" & SqlText(fgUniqueFabs(rowCount, "Pocket")) & "', XLocation = " & SqlNumber(fgUniqueFabs(rowCount, "SurfaceLocation")) &
                                       ", Tap = '" & SqlText(fgUniqueFabs(rowCount, "Tap")) & "', Steps = " & SqlNumber(fgUniqueFabs(rowCount, "Steps")) &
                                       ", Skip = '" & SqlText(fgUniqueFabs(rowCount, "Skip")) & "', Clockwise = '" & SqlText(fgUniqueFabs(rowCount, "Clockwise")) &
                                       "', Diameter = '" & SqlText(fgUniqueFabs(rowCount, "Diameter")) & "', [2ndPass] = '" & SqlText(fgUniqueFabs(rowCount, "2ndPass")) & "', SRaC = '" & SqlText(fgUniqueFabs(rowCount, "SRaC")) &
                                       "', [SortOrder] = '" & SqlText(fgUniqueFabs(rowCount, "SortOrder")) & "', Tool = '" & sSpecificTool.Replace("'", "''") &
                                       "' WHERE UniqueFabID = '" & SqlText(fgUniqueFabs(rowCount, "UniqueFabID")) & "'", DataDB)
                            End If
                        End If
                    End If
                Next
                ' Clearing the filter lets every recorded edit be examined. Only edits whose old
                ' and new values differ become change-log rows. All of them are added to CLog.DT
                ' and written in the single UpdateTable call.
                dvEdits.RowFilter = ""
                Dim CLog As New DataCls("SELECT * FROM UniqueFabsChangeLog WHERE ID = -1", DataDB, True, True, True)
                For rowCount As Integer = 0 To dvEdits.Count - 1
                    If dvEdits(rowCount)("OldValue") <> NullCheckStr(dvEdits(rowCount)("NewValue")) Then
                        Dim workRow As DataRow = CLog.DT.NewRow()
                        workRow("OrderID") = FabRun.OrderID
                        workRow("UniqueFabID") = dvEdits(rowCount)("UniqueFabID")
                        workRow("ColumnName") = dvEdits(rowCount)("ColumnName")
                        workRow("OldValue") = NullCheckStr(dvEdits(rowCount)("OldValue"))
                        workRow("NewValue") = NullCheckStr(dvEdits(rowCount)("NewValue"))
                        workRow("DateModified") = dvEdits(rowCount)("DateModified")
                        CLog.DT.Rows.Add(workRow)
                    End If
                Next
                CLog.UpdateTable()
            End If
        End If
        ' Loads tool data for each enabled panel, with the side index and the chuck selection. A
        ' False result means the tool was not found and stops the pass.
        If tlpTop.Enabled Then
            If Not GetFabData(cboToolNameTOP.Text, 1, cboHSKChuckTOP.Text) Then
                OPTMSG(cboToolNameTOP.Text & " Tool Not Found", False)
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If
        If tlpBottom.Enabled Then
            If Not GetFabData(cboToolNameBOTTOM.Text, 2, cboHSKChuckBOTTOM.Text) Then
                OPTMSG(cboToolNameBOTTOM.Text & " Tool Not Found", False)
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If
        If tlpFront.Enabled Then
            If Not GetFabData(cboToolNameFRONT.Text, 3, cboHSKChuckFRONT.Text) Then
                OPTMSG(cboToolNameFRONT.Text & " Tool Not Found", False)
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If
        If tlpBack.Enabled Then
            If Not GetFabData(cboToolNameBack.Text, 4, cboHSKChuckBack.Text) Then
                OPTMSG(cboToolNameBack.Text & " Tool Not Found", False)
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If
        ' CheckToolData runs only for sides in use. A False result stops the pass with no further
        ' message from this method.
        If Not DRILL_TOOLS(1) = "NONE" Then
            If Not CheckToolData(Spindles.Top) Then
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If
        If Not DRILL_TOOLS(2) = "NONE" Then
            If Not CheckToolData(Spindles.Bottom) Then
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If
        If Not DRILL_TOOLS(3) = "NONE" Then
            If Not CheckToolData(Spindles.Front) Then
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If
        If Not DRILL_TOOLS(4) = "NONE" Then
            If Not CheckToolData(Spindles.Back) Then
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If
        ' dvXtreme holds the FabData rows chosen by the filter built earlier. dvExtrusion's first
        ' row supplies height, depth and i-planes to every collision call, so a part with no
        ' extrusion row raises an error that lands in SHOW_ERROR.
        Dim dvXtreme As DataView = GetDataView("SELECT * FROM FabData " & sFabIDList, DataDB, "", True)
        Dim dvExtrusion As DataView = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & FabRun.PartName.Replace("'", "''") & "'", DataDB, "", True)
        Dim dvTempDrillLib As DataView
        dvTempDrillLib = GetDataView("SELECT Pkey, DrillName, DrillLen FROM DrillLib", DataDB, "", True)
        dvTempDrillLib.Sort = "DrillName"
        Dim drillName As String = ""
        ' The array has indexes 0 to 4, and 1 to 4 are used per side. A set flag keeps the flute
        ' warning to one message per side.
        Dim bDrillDepthExceeds() As Boolean = New Boolean(4) {}
        Dim lCutlistToDrillIndex As Integer
        Dim iFlute As Single
        Dim dDepthCheck As Single

        ' Rows flagged Skip and rows whose ActionDescriptor is CUT are not checked.
        For k = 0 To dvXtreme.Count - 1
            If dvXtreme(k).Item("Skip") = True Then Continue For
            If dvXtreme(k).Item("ActionDescriptor") = "CUT" Then Continue For

            If dvXtreme(k).Item("SortOrder") <> "N/A" Then
                FabRun.FabsOrdered = True
            Else
                FabRun.FabsOrdered = False
            End If

            Dim bCollisionChecker As Boolean

#Region "NEWPROC"
            ' Robot runs look up each row's own tool in the global drill library and take its
            ' StepLength as the flute length; an unknown tool stops the pass. Other runs use the
            ' side's loaded tool() entry.
            If bRobot AndAlso bUseRobot Then
                lCutlistToDrillIndex = dvGlobalDrillLib.Find(NullCheckStr(dvXtreme.Item(k).Item("Tool")))
                If lCutlistToDrillIndex = -1 Then
                    OPTMSG(NullCheckStr(dvXtreme.Item(k).Item("Tool")) & " - DOES NOT EXIST IN THE TOOL LIBRARY." & vbCrLf &
                           "PLEASE ADD THE TOOL AND TRY AGAIN.", False)
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    btnNext.Enabled = True
                    Exit Sub
                End If
                drillName = NullCheckStr(dvGlobalDrillLib.Item(lCutlistToDrillIndex)("DrillName"))
                iFlute = NullCheckSingle(dvGlobalDrillLib.Item(lCutlistToDrillIndex)("StepLength"), 0)
                dDepthCheck = 0
            Else
                Select Case dvXtreme(k)("FabLocation").ToString.Trim
                    Case "TOP"
                        drillName = tool(1).DrillName
                        iFlute = tool(1).StepLen
                        dDepthCheck = tool(1).NewDrillDepth
                    Case "BOTTOM"
                        drillName = tool(2).DrillName
                        iFlute = tool(2).StepLen
                        dDepthCheck = tool(2).NewDrillDepth
                    Case "FRONT"
                        drillName = tool(3).DrillName
                        iFlute = tool(3).StepLen
                        dDepthCheck = tool(3).NewDrillDepth
                    Case "BACK"
                        drillName = tool(4).DrillName
                        iFlute = tool(4).StepLen
                        dDepthCheck = tool(4).NewDrillDepth
                End Select
            End If
#End Region
            Select Case dvXtreme(k)("FabLocation").ToString.Trim
                Case "TOP"
                    If Not FabRun.UseRobot Then
                        ' The flute check applies only to drills whose names start with "EM":
                        ' depth per step must not exceed the flute length. Example: Depth 1.5 over
                        ' 2 steps is 0.75, which beats a 0.5 flute and triggers the warning. The
                        ' warning does not stop the pass.
                        If Not bDrillDepthExceeds(1) AndAlso drillName.StartsWith("EM") AndAlso NullCheckSingle(dvXtreme(k)("Depth"), 0) / dvXtreme(k)("Steps") > iFlute Then
                            Dim drv As DataRowView = GetCutlistRowFromID(dvXtreme(k)("CutlistID"))
                            OPTMSG("TOP: THERE IS A DRILL DEPTH THAT IS GREATER THAN THE FLUTE LENGTH ON " & cboToolNameTOP.Text & " ON STICKID: " & drv("STICKID"), True)
                            bDrillDepthExceeds(1) = True
                        End If

                        ' A CTSK fab on a non-door part needs a drill whose name contains CSD or
                        ' CSR; otherwise the pass stops. Plain And evaluates both name tests.
                        If Not (FabRun.IsDoorPart OrElse FabRun.UseRobot) AndAlso dvXtreme.Item(k)("ActionDescriptor") = "CTSK" _
                            And Not drillName.Contains("CSD") And Not drillName.Contains("CSR") Then
                            OPTMSG("TOP: THERE IS A FAB TYPE OF COUNTERSINK BUT A COUNTERSINK BIT IS NOT SELECTED", True)

                            btnNext.Enabled = True
                            Me.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                    ' CollisionChecker2 gets the side, the fab position (ZLocation for top and
                    ' bottom), the extrusion height and depth, the fab depth, the drill, the
                    ' side's i-plane and the drill library. False means a collision was found.
                    bCollisionChecker = CollisionChecker2(dvXtreme(k)("FabLocation").ToString, NullCheckSingle(dvXtreme(k)("ZLocation"), 0), NullCheckSingle(dvExtrusion(0)("HEIGHT"), 0), NullCheckSingle(dvExtrusion(0)("DEPTH"), 0), NullCheckSingle(dvXtreme(k)("Depth"), 0), drillName, NullCheckSingle(dvExtrusion(0)("IPLANETOP"), 0), dvTempDrillLib)
                Case "BOTTOM"
                    If Not FabRun.UseRobot Then
                        If Not bDrillDepthExceeds(2) AndAlso drillName.StartsWith("EM") AndAlso NullCheckSingle(dvXtreme(k)("Depth"), 0) / dvXtreme(k)("Steps") > iFlute Then
                            Dim drv As DataRowView = GetCutlistRowFromID(dvXtreme(k)("CutlistID"))
                            OPTMSG("BOTTOM: THERE IS A DRILL DEPTH THAT IS GREATER THAN THE FLUTE LENGTH ON " & cboToolNameBOTTOM.Text & " ON STICKID: " & drv("STICKID"), True)
                            bDrillDepthExceeds(2) = True
                        End If

                        If Not (FabRun.IsDoorPart OrElse FabRun.UseRobot) AndAlso dvXtreme.Item(k)("ActionDescriptor") = "CTSK" _
                            And Not drillName.Contains("CSD") And Not drillName.Contains("CSR") Then
                            OPTMSG("BOTTOM: THERE IS A FAB TYPE OF COUNTERSINK BUT A COUNTERSINK BIT IS NOT SELECTED", True)
                            btnNext.Enabled = True
                            Me.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                    ' BOTTOM passes the row's own Depth, as the other sides do.
                    bCollisionChecker = CollisionChecker2(dvXtreme(k)("FabLocation").ToString, NullCheckSingle(dvXtreme(k)("ZLocation"), 0), NullCheckSingle(dvExtrusion(0)("HEIGHT"), 0), NullCheckSingle(dvExtrusion(0)("DEPTH"), 0), NullCheckSingle(dvXtreme(k)("Depth"), 0), drillName, NullCheckSingle(dvExtrusion(0)("IPLANEBOTTOM"), 0), dvTempDrillLib)
                Case "FRONT"
                    If Not FabRun.UseRobot Then
                        If Not bDrillDepthExceeds(3) AndAlso drillName.StartsWith("EM") AndAlso NullCheckSingle(dvXtreme(k)("Depth"), 0) / NullCheckLong(dvXtreme(k)("Steps")) > iFlute Then
                            Dim drv As DataRowView = GetCutlistRowFromID(dvXtreme(k)("CutlistID"))
                            OPTMSG("FRONT: THERE IS A DRILL DEPTH THAT IS GREATER THAN THE FLUTE LENGTH ON " & cboToolNameFRONT.Text & " ON STICKID: " & drv("STICKID"), True)
                            bDrillDepthExceeds(3) = True
                        End If

                        If Not (FabRun.IsDoorPart OrElse FabRun.UseRobot) AndAlso dvXtreme.Item(k)("ActionDescriptor") = "CTSK" _
                        And Not drillName.Contains("CSD") And Not drillName.Contains("CSR") Then
                            OPTMSG("FRONT: THERE IS A FAB TYPE OF COUNTERSINK BUT A COUNTERSINK BIT IS NOT SELECTED", True)
                            btnNext.Enabled = True
                            Me.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                    ' Front and back pass XLocation as the position and their own i-plane.
                    bCollisionChecker = CollisionChecker2(dvXtreme(k)("FabLocation").ToString, NullCheckSingle(dvXtreme(k)("XLocation"), 0), NullCheckSingle(dvExtrusion(0)("HEIGHT"), 0), NullCheckSingle(dvExtrusion(0)("DEPTH"), 0), NullCheckSingle(dvXtreme(k)("Depth"), 0), drillName, NullCheckSingle(dvExtrusion(0)("IPLANEFRONT"), 0), dvTempDrillLib)
                Case "BACK"
                    If Not FabRun.UseRobot Then
                        If Not bDrillDepthExceeds(4) AndAlso drillName.StartsWith("EM") AndAlso NullCheckSingle(dvXtreme(k)("Depth"), 0) / NullCheckLong(dvXtreme(k)("Steps")) > iFlute Then
                            Dim drv As DataRowView = GetCutlistRowFromID(dvXtreme(k)("CutlistID"))
                            OPTMSG("BACK: THERE IS A DRILL DEPTH THAT IS GREATER THAN THE FLUTE LENGTH ON " & cboToolNameBack.Text & " ON STICKID: " & drv("STICKID"), True)
                            bDrillDepthExceeds(4) = True
                        End If
                        If Not (FabRun.IsDoorPart OrElse FabRun.UseRobot) AndAlso dvXtreme.Item(k)("ActionDescriptor") = "CTSK" _
                            And Not drillName.Contains("CSD") And Not drillName.Contains("CSR") Then
                            OPTMSG("BACK: THERE IS A FAB TYPE OF COUNTERSINK BUT A COUNTERSINK BIT IS NOT SELECTED", True)
                            btnNext.Enabled = True
                            Me.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                    bCollisionChecker = CollisionChecker2(dvXtreme(k)("FabLocation").ToString, NullCheckSingle(dvXtreme(k)("XLocation"), 0), NullCheckSingle(dvExtrusion(0)("HEIGHT"), 0), NullCheckSingle(dvExtrusion(0)("DEPTH"), 0), NullCheckSingle(dvXtreme(k)("Depth"), 0), drillName, NullCheckSingle(dvExtrusion(0)("IPLANEBACK"), 0), dvTempDrillLib)
                ' A row with any other location is treated as collision-free.
                Case Else
                    bCollisionChecker = True
            End Select
            ' CheckMinMax returns "GOOD" or a message text. A failed row is recorded in FabsToSkip
            ' and the message shows with only the cancel button visible. ReturnKeyStr "NO" stops
            ' the pass; any other reply goes on to the next row.
            Dim sResult As String = CheckMinMax(dvXtreme.Item(k))
            If Not sResult = "GOOD" Then
                FabsToSkip.Add(dvXtreme(k)("PKey"))
                Dim dvCutlistItem As DataView = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & dvXtreme(k)("CutlistID"), DataDB, "", True)
                With frmOPTMSG
                    .btnNegative.Text = "CANCEL"
                    .btnAffirmative.Text = ""
                    .btnNegative.Visible = True
                    .btnAffirmative.Visible = False
                    .bIsError = True
                    .lblMessageLabel.Font = New Font("Microsoft Sans Serif", 16)
                    .lblMessageLabel.Text = sResult
                End With
                frmOPTMSG.ShowDialog(frmMain)
                If ReturnKeyStr = "NO" Then
                    btnNext.Enabled = True
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                ' A collision is checked only when min/max passed. The row is recorded in
                ' FabsToSkip before the prompt, so continuing leaves it listed there.
                If Not bCollisionChecker Then
                    FabsToSkip.Add(dvXtreme(k)("PKey"))
                    Dim dvCutlistItem As DataView = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & dvXtreme(k)("CutlistID"), DataDB, "", True)
                    With frmOPTMSG
                        .btnNegative.Text = "CANCEL"
                        .btnAffirmative.Text = "CONTINUE"
                        .btnNegative.Visible = True
                        .btnAffirmative.Visible = False
                        .bIsError = True
                        ' Top and bottom collisions report the Z location, and front and back
                        ' report the X location, together with the stick ID from the fab's
                        ' cut-list row.
                        If dvXtreme.Item(k)("FabLocation").ToString = "TOP" Or dvXtreme.Item(k)("FabLocation").ToString = "BOTTOM" Then
                            .lblMessageLabel.Text = "DRILL COLLISION DETECTED, PLEASE CHECK DATA AND I-PLANE. ERROR IN A " & dvXtreme.Item(k)("FabLocation").ToString & " FAB WHERE Z LOCATION IS " & NullCheckSingle(dvXtreme.Item(k)("ZLocation"), 0) & " ON STICK ID: " & dvCutlistItem(0)("STICKID")
                        Else
                            .lblMessageLabel.Text = "DRILL COLLISION DETECTED, PLEASE CHECK DATA AND I-PLANE. ERROR IN A " & dvXtreme.Item(k)("FabLocation").ToString & " FAB WHERE X LOCATION IS " & NullCheckSingle(dvXtreme.Item(k)("XLocation"), 0) & " ON STICK ID: " & dvCutlistItem(0)("STICKID")
                        End If
                    End With
                    frmOPTMSG.ShowDialog(frmMain)
                    If ReturnKeyStr = "NO" Then
                        btnNext.Enabled = True
                        Me.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            End If
        Next

        ' The carousel is loaded only once every FabData row has cleared its checks. The control
        ' is then disabled during the machine moves that follow.
        LOAD_CAROUSEL()

        dvTempDrillLib.Dispose()
        dvTempDrillLib = Nothing
        Me.Enabled = False

        ' Drills are parked first. Each stroke move runs only when its variable is not -1, and the
        ' stop button or a system halt after a move ends the pass.
        Call Yas1.ParkDrills("")

        If mStroke <> -1 Then
            Call Yas1.SMMove(0.25, mStroke, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If
        If mStroke2 <> -1 Then
            Call Yas1.SMMove(0.25, mStroke2, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
        End If

        ' The bevel sequence jogs its drive, then moves to the bevel stroke and stops if that move
        ' fails. A stop-button press halts all runs before exiting.
        If mBevel <> -1 Then
            Call Yas1.SMJog(mBevelDrive, 0, 0)
            If Not Yas1.SMMove(0.125, mBevelStroke, False, False, 0, False, False, 0) Then
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
            If Stop_Button(0) = True Then
                Call Halt_ALL_Runs()
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                btnNext.Enabled = True
                Exit Sub
            End If
            Yas1.Y_UnattendedMove(mBevel, 180, 0, False)
        End If

        Yas1.HorizontalClampsOff()

        ' With pending drill updates outside Demo mode, Yes applies ChangeTooling. No clears the
        ' update flags and reloads each side's data from DRILL_TOOLS with a blank chuck. Without
        ' pending updates, each side is reloaded from its combo and chuck selection.
        If Not Demo AndAlso UpdateDrills Then
            If MsgBox("USE CHANGES FOR THIS RUN?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "CHANGE DIMENSIONS?") = MsgBoxResult.Yes Then
                Call ChangeTooling()
                ToolsUpdated = True
            Else
                UpdateDrills = False
                ToolsUpdated = False
                For i = 1 To 4
                    GetFabData(DRILL_TOOLS(i), i, "")
                Next
            End If
        Else
            GetFabData(cboToolNameTOP.Text, 1, cboHSKChuckTOP.Text)
            GetFabData(cboToolNameBOTTOM.Text, 2, cboHSKChuckBOTTOM.Text)
            GetFabData(cboToolNameFRONT.Text, 3, cboHSKChuckFRONT.Text)
            GetFabData(cboToolNameBack.Text, 4, cboHSKChuckBack.Text)
        End If
        ' A rout step size of 0 is replaced with 1, so later code never reads 0.
        If tool(1).RoutStepSize = 0 Then tool(1).RoutStepSize = 1
        If tool(2).RoutStepSize = 0 Then tool(2).RoutStepSize = 1
        If tool(3).RoutStepSize = 0 Then tool(3).RoutStepSize = 1
        If tool(4).RoutStepSize = 0 Then tool(4).RoutStepSize = 1

        ' The skip flags are the inverse of each side's on/off switch.
        SkipTopFab1 = Not tsTopOnOff.Checked
        SkipBottomFab1 = Not tsBottomOnOff.Checked
        SkipFrontFab1 = Not tsFrontOnOff.Checked
        SkipBackFab1 = Not tsBackOnOff.Checked

        ' Copies the part's extrusion settings into FabRun and globals. A stored SawHeight of 0
        ' becomes 3 and a BevelFeed of 0 becomes 1. The saw feeds come from the text boxes through
        ' Val, so non-numeric text reads as 0. When no extrusion row exists, the fixed defaults
        ' below are used.
        Dim dvGeneralExtrusion As DataView = GetDataView("SELECT * FROM EXTRUSION WHERE PART_NAME = ('" & FabRun.PartName.Replace("'", "''") & "')", DataDB, "", True)
        If dvGeneralExtrusion.Count > 0 Then
            FabRun.LeadTrim = NullCheckSingle(dvGeneralExtrusion(0)("LeadTrim"), 0)
            FabRun.TrailTrim = NullCheckSingle(dvGeneralExtrusion(0)("TrailTrim"), 0)
            IPlane(1) = NullCheckSingle(dvGeneralExtrusion(0)("IPLANETOP"), 0)
            IPlane(2) = NullCheckSingle(dvGeneralExtrusion(0)("IPLANEBOTTOM"), 0)
            IPlane(3) = NullCheckSingle(dvGeneralExtrusion(0)("IPLANEFRONT"), 0)
            IPlane(4) = NullCheckSingle(dvGeneralExtrusion(0)("IPLANEBACK"), 0)
            bPulseOil = NullCheckBool(dvGeneralExtrusion(0)("OIL"))
            SquareFeed = Val(txtSawFeed.Text)
            MiterFeed = Val(txtMiterFeed.Text)
            BevelFeed = Val(txtBevelFeed.Text)
            If BevelFeed = 0 Then BevelFeed = 1
            SawHeight = NullCheckSingle(dvGeneralExtrusion(0)("SawHeight"), 0)
            If SawHeight = 0 Then SawHeight = 3
            database_part_height = NullCheckSingle(dvGeneralExtrusion(0)("height"), 0)
            database_part_depth = NullCheckSingle(dvGeneralExtrusion(0)("depth"), 0)
            ' Door runs also take part height, depth and trim feed from the extrusion row.
            If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse
                    FabRun.DoorMachineMode = DoorMode.Door Then
                PartHeight = NullCheckSingle(dvGeneralExtrusion(0)("HEIGHT"), 0)
                PartDepth = NullCheckSingle(dvGeneralExtrusion(0)("DEPTH"), 0)
                FabRun.PartHeight = NullCheckSingle(dvGeneralExtrusion(0)("HEIGHT"), 0)
                FabRun.PartDepth = NullCheckSingle(dvGeneralExtrusion(0)("DEPTH"), 0)
                FabRun.TrimFeed = NullCheckNum(dvGeneralExtrusion(0)("TrimFeed"), 0)
            End If
        Else
            FabRun.LeadTrim = 0
            FabRun.TrailTrim = 0
            IPlane(1) = 0
            IPlane(2) = 0
            IPlane(3) = 0
            IPlane(4) = 0
            SquareFeed = 1
            MiterFeed = 1
            BevelFeed = 1
            SawHeight = 3
        End If
        dvGeneralExtrusion.Dispose()
        dvGeneralExtrusion = Nothing
        ' Fab-only runs always use zero lead and trail trim, whatever the extrusion row holds.
        If FabOnly Then
            FabRun.LeadTrim = 0
            FabRun.TrailTrim = 0
        End If

        '2020-07-01 added for door parts feature. Allow the user to enter the trim lengths. Do not do a cut optimization.

        If (RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS) AndAlso FabRun.IsDoorPart OrElse
                FabRun.DoorMachineMode = DoorMode.Door Then
            ShowScreen(ShowScreenTypes.Fab5SelectDoor, True, False, True)
        Else
            If FabOnly Then
                CreateFabOnlyPatterns("")
            Else
                RunOptimization()
            End If

            ShowScreen(ShowScreenTypes.Fab5PullList, True, False, True)
        End If
        frmMain.Cursor = Cursors.Default
        Me.Enabled = True
        btnNext.Enabled = True

        Me.Cursor = Cursors.Default

        Exit Sub
' The error handler shows the error text and restores the cursor and buttons, so the screen stays
' usable after a failure.
SHOW_ERROR:
        SafelyDisplayError(Err.Description, "")
        frmMain.Cursor = Cursors.Default
        Me.Enabled = True
        btnNext.Enabled = True

        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Returns "" for Nothing or DBNull. Otherwise it returns the text with each single quote
    ''' doubled, so it can sit inside a SQL string literal: A'B becomes A''B.
    ''' </summary>
    Private Function SqlText(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return value.ToString().Replace("'", "''")
    End Function

    ''' <summary>
    ''' Parses the value in the current culture and writes it back in round-trip form with the
    ''' invariant culture, so the SQL always gets a '.' decimal point. Example: under a culture that
    ''' writes "1,5", the result is "1.5". A blank or null cell fails parsing and throws.
    ''' </summary>
    Private Function SqlNumber(value As Object) As String
        Dim sValue As String = Convert.ToString(value, CultureInfo.CurrentCulture)
        Return Double.Parse(sValue, NumberStyles.Float, CultureInfo.CurrentCulture).ToString("R", CultureInfo.InvariantCulture)
    End Function

End Class
