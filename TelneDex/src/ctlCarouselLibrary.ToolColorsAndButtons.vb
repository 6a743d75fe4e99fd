' Colours the carousel screen's slot, spindle and gripper labels by comparing each combo box's
' current text with the tool name saved in the database, and handles the screen's navigation,
' machine-move and tool-loading buttons. SetToolColors recolours everything at once from the
' CarouselLibrary and DrillAssignments tables. The two SelectedIndexChanged handlers recolour only
' the entry that changed and set DataChanged. Both handlers return at once while bLoading is set,
' so filling the combos does not mark data as changed. Labels are addressed by number: 1 to 20 for
' carousel slots and 21 to 26 for the four spindles and two grippers.
Partial Public Class ctlCarouselLibrary
    Inherits BaseUC

    'used to determine if data has been changed
    'used to keep from triggering events when loading tools

    Private Sub ChangeLabelColorYellow(ByVal ToolNumber As Integer)
        ' Yellow with black text marks an entry whose combo text differs from the saved value; 1
        ' to 20 pick slot labels, 21 to 24 the Top, Front, Bottom and Back spindles, 25 and 26 the
        ' grippers, and any other number changes nothing.
        Select Case ToolNumber
            Case 1
                lblTool1.BackColor = Color.Yellow
                lblTool1.ForeColor = Color.Black
            Case 2
                lblTool2.BackColor = Color.Yellow
                lblTool2.ForeColor = Color.Black
            Case 3
                lblTool3.BackColor = Color.Yellow
                lblTool3.ForeColor = Color.Black
            Case 4
                lblTool4.BackColor = Color.Yellow
                lblTool4.ForeColor = Color.Black
            Case 5
                lblTool5.BackColor = Color.Yellow
                lblTool5.ForeColor = Color.Black
            Case 6
                lblTool6.BackColor = Color.Yellow
                lblTool6.ForeColor = Color.Black
            Case 7
                lblTool7.BackColor = Color.Yellow
                lblTool7.ForeColor = Color.Black
            Case 8
                lblTool8.BackColor = Color.Yellow
                lblTool8.ForeColor = Color.Black
            Case 9
                lblTool9.BackColor = Color.Yellow
                lblTool9.ForeColor = Color.Black
            Case 10
                lblTool10.BackColor = Color.Yellow
                lblTool10.ForeColor = Color.Black
            Case 11
                lblTool11.BackColor = Color.Yellow
                lblTool11.ForeColor = Color.Black
            Case 12
                lblTool12.BackColor = Color.Yellow
                lblTool12.ForeColor = Color.Black
            Case 13
                lblTool13.BackColor = Color.Yellow
                lblTool13.ForeColor = Color.Black
            Case 14
                lblTool14.BackColor = Color.Yellow
                lblTool14.ForeColor = Color.Black
            Case 15
                lblTool15.BackColor = Color.Yellow
                lblTool15.ForeColor = Color.Black
            Case 16
                lblTool16.BackColor = Color.Yellow
                lblTool16.ForeColor = Color.Black
            Case 17
                lblTool17.BackColor = Color.Yellow
                lblTool17.ForeColor = Color.Black
            Case 18
                lblTool18.BackColor = Color.Yellow
                lblTool18.ForeColor = Color.Black
            Case 19
                lblTool19.BackColor = Color.Yellow
                lblTool19.ForeColor = Color.Black
            Case 20
                lblTool20.BackColor = Color.Yellow
                lblTool20.ForeColor = Color.Black
            Case 21
                lblTopSpindle.BackColor = Color.Yellow
                lblTopSpindle.ForeColor = Color.Black
            Case 22
                lblFrontSpindle.BackColor = Color.Yellow
                lblFrontSpindle.ForeColor = Color.Black
            Case 23
                lblBottomSpindle.BackColor = Color.Yellow
                lblBottomSpindle.ForeColor = Color.Black
            Case 24
                lblBackSpindle.BackColor = Color.Yellow
                lblBackSpindle.ForeColor = Color.Black
            Case 25
                lblGripperC1.BackColor = Color.Yellow
                lblGripperC1.ForeColor = Color.Black
            Case 26
                lblGripperC2.BackColor = Color.Yellow
                lblGripperC2.ForeColor = Color.Black
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds every label colour from the database: a slot or spindle that matches its saved name
    ''' is green, or red if it is empty; one that differs is yellow; a spindle or gripper with no
    ''' saved row is gray.
    ''' </summary>
    Private Sub SetToolColors()
        Dim x As Integer

        On Error GoTo ErrorHandler

        Dim rsLib As DataView
        ' Loads the whole table once so each slot is looked up in memory rather than with a query
        ' per combo box.
        rsLib = GetDataView("SELECT * FROM CarouselLibrary", DataDB, "", True)
        ' DataView.Find searches the Sort column, so sorting by LocationNumber lets Find(t) return
        ' the row index for slot t, or -1 when that slot has no row.
        rsLib.Sort = "LocationNumber"
        lblTool1.ForeColor = Color.Red

        Dim rsDrill As DataView
        rsDrill = GetDataView("SELECT * FROM DrillAssignments", DataDB, "", True)
        ' Sorting by Drill lets the lookups below find rows by keys such as "TOP" or "GRIPPERC1".
        rsDrill.Sort = "Drill"

        Dim ctl As Control
        ' Spindle and gripper combos fail the seven-character "cboTool" prefix test even if they
        ' sit in this panel, so only the twenty slot combos are coloured in this loop.
        For Each ctl In TableLayoutPanel6.Controls
            If TypeOf ctl Is ComboBox Then
                With CType(ctl, ComboBox)
                    If .Name.Substring(0, 7) = "cboTool" Then
                        ' The slot number comes from the control name, so "cboTool7" becomes "7"
                        ' and is converted implicitly to the integer 7.
                        Dim t As Integer = .Name.ToUpper().Replace("CBOTOOL", "")
                        ' An empty slot shows red unless its saved row holds a different name.
                        If .Text.ToUpper() = "EMPTY" Or .Text.Trim() = "" Then
                            x = rsLib.Find(t)
                            ' Example: slot 3 shows "Empty" while its saved ToolName is "DRILL 5",
                            ' so the upper-case texts differ, the label turns yellow and
                            ' DataChanged is set; if the saved name were "EMPTY" the label would
                            ' turn red.
                            If x > -1 AndAlso .Text.ToUpper() <> NullCheckStr(rsLib.Item(x).Item("ToolName")).ToUpper() Then
                                ChangeLabelColorYellow(t)
                                DataChanged = True
                            Else
                                ChangeLabelColorRed(t)
                            End If
                        Else
                            ' Example: combo text "Drill 5" with a saved "DRILL 5" gives green; a
                            ' saved "DRILL 6" gives yellow and sets DataChanged.
                            x = rsLib.Find(t)
                            ' This slot comparison is case-insensitive, like the spindle and
                            ' gripper checks below.
                            If .Text.ToUpper() = NullCheckStr(rsLib.Item(x).Item("ToolName")).ToUpper() Then
                                ChangeLabelColorGreen(t)
                            Else
                                ChangeLabelColorYellow(t)
                                DataChanged = True
                            End If

                        End If
                    End If
                End With
            End If
        Next
        rsLib.Dispose()
        rsLib = Nothing

        ' Each spindle block follows the same rule: match with empty text gives red, match
        ' otherwise gives green, mismatch gives yellow, and no DrillAssignments row gives gray,
        ' all set directly here without setting DataChanged.
        x = rsDrill.Find("TOP")
        If x > -1 Then
            If cboTopSpindle.Text.ToUpper() = NullCheckStr(rsDrill.Item(x).Item("ToolName")).ToUpper() Then
                ' Contains is used here, so any saved name that includes "EMPTY" counts as empty,
                ' while the slot loop above only accepts the exact word.
                If (cboTopSpindle.Text.ToUpper().Contains("EMPTY") Or 'no drill
                    cboTopSpindle.Text.Trim() = "") Then
                    lblTopSpindle.BackColor = Color.Red
                    lblTopSpindle.ForeColor = Color.White
                Else
                    lblTopSpindle.BackColor = Color.Green
                    lblTopSpindle.ForeColor = Color.White
                End If
            Else
                lblTopSpindle.BackColor = Color.Yellow
                lblTopSpindle.ForeColor = Color.Black
            End If
        Else
            lblTopSpindle.BackColor = Color.Gray
            lblTopSpindle.ForeColor = Color.White
        End If

        x = rsDrill.Find("FRONT")
        If x > -1 Then
            If cboFrontSpindle.Text.ToUpper() = NullCheckStr(rsDrill.Item(x).Item("ToolName")).ToUpper() Then
                If (cboFrontSpindle.Text.ToUpper().Contains("EMPTY") Or 'no drill
                    cboFrontSpindle.Text.Trim() = "") Then
                    lblFrontSpindle.BackColor = Color.Red
                    lblFrontSpindle.ForeColor = Color.White
                Else
                    lblFrontSpindle.BackColor = Color.Green
                    lblFrontSpindle.ForeColor = Color.White
                End If
            Else
                lblFrontSpindle.BackColor = Color.Yellow
                lblFrontSpindle.ForeColor = Color.Black
            End If
        Else
            lblFrontSpindle.BackColor = Color.Gray
            lblFrontSpindle.ForeColor = Color.White
        End If

        x = rsDrill.Find("BOTTOM")
        If x > -1 Then
            If cboBottomSpindle.Text.ToUpper() = NullCheckStr(rsDrill.Item(x).Item("ToolName")).ToUpper() Then
                If (cboBottomSpindle.Text.ToUpper().Contains("EMPTY") Or 'no drill
                    cboBottomSpindle.Text.Trim() = "") Then
                    lblBottomSpindle.BackColor = Color.Red
                    lblBottomSpindle.ForeColor = Color.White
                Else
                    lblBottomSpindle.BackColor = Color.Green
                    lblBottomSpindle.ForeColor = Color.White
                End If
            Else
                lblBottomSpindle.BackColor = Color.Yellow
                lblBottomSpindle.ForeColor = Color.Black
            End If
        Else
            lblBottomSpindle.BackColor = Color.Gray
            lblBottomSpindle.ForeColor = Color.White
        End If

        x = rsDrill.Find("BACK")
        If x > -1 Then
            If cboBackSpindle.Text.ToUpper() = NullCheckStr(rsDrill.Item(x).Item("ToolName")).ToUpper() Then
                If (cboBackSpindle.Text.ToUpper().Contains("EMPTY") Or 'no drill
                    cboBackSpindle.Text.Trim() = "") Then
                    lblBackSpindle.BackColor = Color.Red
                    lblBackSpindle.ForeColor = Color.White
                Else
                    lblBackSpindle.BackColor = Color.Green
                    lblBackSpindle.ForeColor = Color.White
                End If
            Else
                lblBackSpindle.BackColor = Color.Yellow
                lblBackSpindle.ForeColor = Color.Black
            End If
        Else
            lblBackSpindle.BackColor = Color.Gray
            lblBackSpindle.ForeColor = Color.White
        End If

        ' The gripper blocks read cboGripperC1Red and cboGripperC2Blue and are keyed by
        ' "GRIPPERC1" and "GRIPPERC2" in the Drill column.
        x = rsDrill.Find("GRIPPERC1")
        If x > -1 Then
            If cboGripperC1Red.Text.ToUpper() = NullCheckStr(rsDrill.Item(x).Item("ToolName")).ToUpper() Then
                If (cboGripperC1Red.Text.ToUpper().Contains("EMPTY") Or 'no drill
                    cboGripperC1Red.Text.Trim() = "") Then
                    lblGripperC1.BackColor = Color.Red
                    lblGripperC1.ForeColor = Color.White
                Else
                    lblGripperC1.BackColor = Color.Green
                    lblGripperC1.ForeColor = Color.White
                End If
            Else
                lblGripperC1.BackColor = Color.Yellow
                lblGripperC1.ForeColor = Color.Black
            End If
        Else
            lblGripperC1.BackColor = Color.Gray
            lblGripperC1.ForeColor = Color.White
        End If

        x = rsDrill.Find("GRIPPERC2")
        If x > -1 Then
            If cboGripperC2Blue.Text.ToUpper() = NullCheckStr(rsDrill.Item(x).Item("ToolName")).ToUpper() Then
                If (cboGripperC2Blue.Text.ToUpper().Contains("EMPTY") Or 'no drill
                    cboGripperC2Blue.Text.Trim() = "") Then
                    lblGripperC2.BackColor = Color.Red
                    lblGripperC2.ForeColor = Color.White
                Else
                    lblGripperC2.BackColor = Color.Green
                    lblGripperC2.ForeColor = Color.White
                End If
            Else
                lblGripperC2.BackColor = Color.Yellow
                lblGripperC2.ForeColor = Color.Black
            End If
        Else
            lblGripperC2.BackColor = Color.Gray
            lblGripperC2.ForeColor = Color.White
        End If

        rsDrill.Dispose()
        rsDrill = Nothing

        ' Stops the normal path from running into the error handler.
        Exit Sub
ErrorHandler:
        ' An error jumps here straight away, so any label not yet reached keeps its previous
        ' colour.
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnToolLibrary_Click(sender As Object, e As EventArgs) Handles btnToolLibrary.Click
        ' CheckForChanges runs before ShowScreen so it acts while this screen's edits are still
        ' present.
        CheckForChanges()
        ShowScreen(ShowScreenTypes.ToolLibrary, True, False, True)
    End Sub
    Private Sub btnMoveTo1_10_Click(sender As Object, e As EventArgs) Handles btnMoveTo1_10.Click
        On Error GoTo ErrorHandler
        ' The wait cursor and the disabled control block further clicks while the moves run; both
        ' are restored on success and in the error handler.
        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        ' SystemHalt is cleared before the moves are issued.
        SystemHalt = False
        ' With bHasDoorMachineCabinet the mTX axis always goes to 2 below its MaxDim before the
        ' carousel goes to its MaxDim; without it, mTX is pulled back to 0.125 above its MinDim
        ' only when its position is past Bay1Start.
        If bHasDoorMachineCabinet Then
            Yas1.SMMove(MaxDim(mTX) - 2, mTX, False, False, 0, False, False, 0)
            Yas1.SMMove(MaxDim(mCarousel), mCarousel, False, False, 0, False, False, 0)
        Else
            If Yas1.SMPosition(mTX, False) > Bay1Start Then Yas1.SMMove(MinDim(mTX) + 0.125, mTX, False, False, 0, False, False, 0)
            Yas1.SMMove(MaxDim(mCarousel), mCarousel, False, False, 0, False, False, 0)
        End If
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub
    Private Sub btnMoveTo11_20_Click(sender As Object, e As EventArgs) Handles btnMoveTo11_20.Click
        On Error GoTo ErrorHandler
        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        ' Unlike the 1-10 button, this always moves mTX to 2 below MaxDim whatever
        ' bHasDoorMachineCabinet holds, then sends the carousel to mvMoveToPosition11, and it
        ' leaves SystemHalt as it is.
        Yas1.SMMove(MaxDim(mTX) - 2, mTX, False, False, 0, False, False, 0)
        Yas1.SMMove(mvMoveToPosition11, mCarousel, False, False, 0, False, False, 0)
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub
    Private Sub btnCalibrate_Click(sender As Object, e As EventArgs) Handles btnCalibrate.Click
        CheckForChanges()
        ShowScreen(ShowScreenTypes.CalibrateRobot, True, False, True)
    End Sub
    Private Sub btnLoadTools_Click(sender As Object, e As EventArgs) Handles btnLoadTools.Click
        CheckForChanges()
        ' The Using block disposes the dialog once ShowDialog returns.
        Using f As New frmLoadCarouselTools
            f.ShowDialog()
        End Using
        ' The combos are reloaded first so that SetToolColors compares the refreshed values with
        ' the database.
        LoadCarouselAndAssignments()
        SetToolColors()
    End Sub
    ''' <summary>
    ''' One handler serves all twenty slot combos, so the slot must be worked out from the sender's
    ''' name.
    ''' </summary>
    Private Sub cboTool1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTool14.SelectedIndexChanged, cboTool13.SelectedIndexChanged, cboTool12.SelectedIndexChanged, cboTool11.SelectedIndexChanged, cboTool10.SelectedIndexChanged, cboTool9.SelectedIndexChanged, cboTool8.SelectedIndexChanged, cboTool7.SelectedIndexChanged, cboTool6.SelectedIndexChanged, cboTool5.SelectedIndexChanged, cboTool4.SelectedIndexChanged, cboTool3.SelectedIndexChanged, cboTool20.SelectedIndexChanged, cboTool2.SelectedIndexChanged, cboTool19.SelectedIndexChanged, cboTool18.SelectedIndexChanged, cboTool17.SelectedIndexChanged, cboTool16.SelectedIndexChanged, cboTool15.SelectedIndexChanged, cboTool1.SelectedIndexChanged
        On Error GoTo ErrorHandler
        ' Skips work while combos are being filled, so loading neither recolours labels nor sets
        ' DataChanged.
        If bLoading Then Exit Sub
        With CType(sender, ComboBox)
            ' Example: sender "cboTool12" gives LocationNumber 12; the Replace is case-sensitive,
            ' so the name must keep this exact prefix.
            Dim LocationNumber As Integer = .Name.Replace("cboTool", "")
            Dim rs As DataView = GetDataView($"SELECT PKey, ToolName FROM CarouselLibrary WHERE (LocationNumber = {LocationNumber})", DataDB, "", True)
            ' A slot with no saved row is shown red whatever its combo text is.
            If rs.Count > 0 Then
                If .Text.ToUpper() = NullCheckStr(rs.Item(0).Item("ToolName")).ToUpper() Then
                    ' When the text matches the saved name, an "EMPTY" or blank value gives red
                    ' and any real tool name gives green.
                    If .Text.ToUpper() = "EMPTY" Or .Text.Trim() = "" Then
                        ChangeLabelColorRed(LocationNumber)
                    Else
                        ChangeLabelColorGreen(LocationNumber)
                    End If
                Else
                    ChangeLabelColorYellow(LocationNumber)
                End If
            Else
                ChangeLabelColorRed(LocationNumber)
            End If
            rs.Dispose()
            rs = Nothing
        End With
        ' DataChanged is set after every user change, even when the new value matches the saved
        ' one and the label turns green or red.
        DataChanged = True

        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' One handler serves the four spindle combos and both gripper combos; the sender's name
    ''' decides which DrillAssignments row it is compared with.
    ''' </summary>
    Private Sub cboTopSpindle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTopSpindle.SelectedIndexChanged, cboGripperC2Blue.SelectedIndexChanged, cboGripperC1Red.SelectedIndexChanged, cboFrontSpindle.SelectedIndexChanged, cboBottomSpindle.SelectedIndexChanged, cboBackSpindle.SelectedIndexChanged
        Dim mDrill As String = ""
        Dim DrillNumber As Integer

        On Error GoTo ErrorHandler
        If bLoading Then Exit Sub
        With CType(sender, ComboBox)

            ' The whole table is read and sorted by Drill so that Find can locate the row for
            ' mDrill.
            Dim rs As DataView = GetDataView("SELECT PKey, Drill, ToolName FROM DrillAssignments", DataDB, "", True)
            rs.Sort = "Drill"

            ' Select Case True takes the first Case whose name test is true, so the order of these
            ' substring tests decides the match.
            Select Case True
                Case .Name.ToUpper.Contains("TOP")
                    mDrill = "TOP"
                    ' DrillNumber is passed to the colour helpers as the label number, so these
                    ' values must match the helpers' numbering for spindles and grippers (21 to 26
                    ' in ChangeLabelColorYellow).
                    DrillNumber = mvMoveToPosition21
                Case .Name.ToUpper.Contains("FRONT")
                    mDrill = "FRONT"
                    DrillNumber = mvMoveToPosition22
                Case .Name.ToUpper.Contains("BOTTOM")
                    mDrill = "BOTTOM"
                    DrillNumber = mvMoveToPosition23
                Case .Name.ToUpper.Contains("BACK")
                    mDrill = "BACK"
                    DrillNumber = mvMoveToPosition24
                Case .Name.ToUpper.Contains("C1")
                    mDrill = "GRIPPERC1"
                    DrillNumber = mvMoveToPosition25
                Case .Name.ToUpper.Contains("C2")
                    mDrill = "GRIPPERC2"
                    DrillNumber = mvMoveToPosition26
            End Select

            ' With an empty DrillAssignments table no colour is changed at all, but DataChanged is
            ' still set below.
            If rs.Count > 0 Then
                Dim i As Integer = rs.Find(mDrill)
                If i > -1 Then
                    If .Text.ToUpper() = NullCheckStr(rs.Item(i).Item("ToolName")).ToUpper() Then
                        If .Text.ToUpper() = "EMPTY" _
                        Or (.Text.Trim() = "" _
                            ) Then 'no drill
                            ChangeLabelColorRed(DrillNumber)
                        Else
                            ChangeLabelColorGreen(DrillNumber)
                        End If
                    Else
                        ChangeLabelColorYellow(DrillNumber)
                    End If
                Else
                    'no record in drill assignments (since this is likely a problem with the database, we'd better not save to avoid corruption)
                    .BackColor = Color.Gray
                    .ForeColor = Color.White
                End If
                rs.Dispose()
                rs = Nothing
            End If

            ' Set on every user change here, even when the value matches the saved one.
            DataChanged = True
            ' Only the gripper whose combo raised the event is checked, and a blank or "EMPTY"
            ' value, ignoring case and spaces, clears that gripper's crossed box.
            If (mDrill = "GRIPPERC1") Then
                If (cboGripperC1Red.Text.Trim() = "" Or (cboGripperC1Red.Text.ToUpper.Trim() = "EMPTY")) Then
                    'when empty, can't have crossed
                    chkGripperRed1Crossed.Checked = False
                End If
            ElseIf (mDrill = "GRIPPERC2") Then
                If (cboGripperC2Blue.Text.Trim() = "" Or (cboGripperC2Blue.Text.ToUpper.Trim() = "EMPTY")) Then
                    'when empty, can't have crossed
                    chkGripperBlue2Crossed.Checked = False
                End If
            End If


        End With
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Delegate Sub AddItemsDelegate(ctl As ComboBox, items As String())
End Class
