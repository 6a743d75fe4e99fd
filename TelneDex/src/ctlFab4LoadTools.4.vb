' Runs the tool-loading screen for three spindle sections: top, front and bottom. Editing a
' section's collet, diameter or length box turns it yellow. Saving writes those values into
' DrillLib under the chosen tool name and turns the boxes white again. On/off switches enable or
' disable a section's panel, OK button and picture, and each OK button toggles red/green only
' while enabled. The LOAD/PARK buttons use their caption as state, issue Yas1 motion calls, and
' check Stop_Button(0) and SystemHalt between moves, while flags set elsewhere (bLoading,
' bLoadingToolX, bLoadingScreenData) suppress highlighting and switch handling during data fill.
Partial Public Class ctlFab4LoadTools
    Inherits BaseUC

    Private Sub UpdateToolFRONT(ByVal ToolName As String)
        On Error GoTo ErrorHandler
        ' Nothing is saved when the front panel is disabled or its switch is off, and the edited
        ' boxes then stay yellow because WhitenTextboxes is not reached.
        If Not tlpFront.Enabled Or Not tsFrontOnOff.Checked Then Exit Sub

        ' Single quotes in the name are doubled before going into the SQL literal, so 1/4' BIT is
        ' queried as 1/4'' BIT; the match on DrillName is exact.
        Dim DL As New DataCls("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(ToolName, "'", "''") & "'", modDbsUtils.DataDB, True, True, True)
        Dim DR As DataRow
        ' Only the first matching row is edited. With no match, a new row is built whose name
        ' comes from the combo box text rather than the ToolName argument; the update-all button
        ' passes that same text.
        If DL.DT.Rows.Count > 0 Then
            DR = DL.DT.Rows(0)
            DR("Collet") = txtColletFRONT.Text
            DR("DrillDia") = txtDIAFRONT.Text
            DR("DrillLen") = txtLengthFRONT.Text
        Else
            DR = DL.DT.NewRow
            DR("DrillName") = cboToolNameFRONT.Text
            DR("Collet") = txtColletFRONT.Text
            DR("DrillDia") = txtDIAFRONT.Text
            DR("DrillLen") = txtLengthFRONT.Text
            DL.AddRow(DR)
        End If
        ' The write-back happens before whitening, so the boxes turn white only when UpdateTable
        ' and Dispose return without error.
        DL.UpdateTable()
        DL.Dispose() : DL = Nothing

        WhitenTextboxes("FRONT")

        Exit Sub

ErrorHandler:
        ' On any error the data object is released if it exists and the message is shown; the
        ' highlight is left in place so unsaved values stay visible.
        If DL IsNot Nothing Then DL.Dispose() : DL = Nothing
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub UpdateToolBOTTOM(ByVal ToolName As String)
        On Error GoTo ErrorHandler
        ' Same flow as the front save, gated by the bottom panel and its switch instead.
        If Not tlpBottom.Enabled Or Not tsBottomOnOff.Checked Then Exit Sub

        Dim DL As New DataCls("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(ToolName, "'", "''") & "'", modDbsUtils.DataDB, True, True, True)
        Dim DR As DataRow
        If DL.DT.Rows.Count > 0 Then
            DR = DL.DT.Rows(0)
            DR("Collet") = txtColletBOTTOM.Text
            DR("DrillDia") = txtDIABOTTOM.Text
            DR("DrillLen") = txtLengthBOTTOM.Text
        Else
            DR = DL.DT.NewRow
            DR("DrillName") = cboToolNameBOTTOM.Text
            DR("Collet") = txtColletBOTTOM.Text
            DR("DrillDia") = txtDIABOTTOM.Text
            DR("DrillLen") = txtLengthBOTTOM.Text
            DL.AddRow(DR)
        End If
        DL.UpdateTable()
        DL.Dispose() : DL = Nothing

        ' Only the bottom section is whitened, so highlights on the other sections are kept.
        WhitenTextboxes("BOTTOM")

        Exit Sub

ErrorHandler:
        If DL IsNot Nothing Then DL.Dispose() : DL = Nothing
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Whitens only text boxes that sit directly in the chosen section's panel. ALL covers all
    ''' three sections, and any other string changes nothing. The type test is exact, so controls of
    ''' a TextBox subclass or boxes nested in child containers are not touched.
    ''' </summary>
    Private Sub WhitenTextboxes(Optional ByVal SectionToUpdate As String = "ALL")
        If SectionToUpdate = "ALL" Or SectionToUpdate = "TOP" Then
            For Each ctl As Control In tlpTop.Controls
                If ctl.GetType Is GetType(TextBox) Then
                    Dim t As TextBox = DirectCast(ctl, TextBox)
                    t.BackColor = Color.White
                End If
            Next
        End If
        If SectionToUpdate = "ALL" Or SectionToUpdate = "FRONT" Then
            For Each ctls As Control In tlpFront.Controls
                If ctls.GetType Is GetType(TextBox) Then
                    Dim t As TextBox = DirectCast(ctls, TextBox)
                    t.BackColor = Color.White
                End If
            Next
        End If
        If SectionToUpdate = "ALL" Or SectionToUpdate = "BOTTOM" Then
            For Each ctls As Control In tlpBottom.Controls
                If ctls.GetType Is GetType(TextBox) Then
                    Dim t As TextBox = DirectCast(ctls, TextBox)
                    t.BackColor = Color.White
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Marks an edited top box yellow as unsaved, except while the screen or the top tool is
    ''' loading, so values filled in by code are not flagged.
    ''' </summary>
    Private Sub TOPToolTextboxes_TextChanged(sender As Object, e As EventArgs) Handles txtColletTOP.TextChanged, txtDIATOP.TextChanged, txtLengthTOP.TextChanged
        If bLoadingToolTOP Or bLoading Then Exit Sub
        Dim t As TextBox = sender
        t.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Front counterpart of the top handler, gated by bLoadingToolFRONT.
    ''' </summary>
    Private Sub FRONTToolTextboxes_TextChanged(sender As Object, e As EventArgs) Handles txtColletFRONT.TextChanged, txtDIAFRONT.TextChanged, txtLengthFRONT.TextChanged
        If bLoadingToolFRONT Or bLoading Then Exit Sub
        Dim t As TextBox = sender
        t.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Bottom counterpart, gated by bLoadingToolBOTTOM.
    ''' </summary>
    Private Sub BOTTOMToolTextboxes_TextChanged(sender As Object, e As EventArgs) Handles txtColletBOTTOM.TextChanged, txtDIABOTTOM.TextChanged, txtLengthBOTTOM.TextChanged
        If bLoadingToolBOTTOM Or bLoading Then Exit Sub
        Dim t As TextBox = sender
        t.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Clears dvGlobalDrillLib, then saves top, front and bottom in that order. The front and
    ''' bottom saves each check their own panel and switch, so a switched-off section is skipped
    ''' without stopping the others.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btnUpdateAllParts.Click
        dvGlobalDrillLib = Nothing
        UpdateToolTOP(cboToolNameTOP.Text)
        UpdateToolFRONT(cboToolNameFRONT.Text)
        UpdateToolBOTTOM(cboToolNameBOTTOM.Text)
    End Sub

    ''' <summary>
    ''' Any colour other than red, such as the gray set by DisableTool, goes to red; only red goes
    ''' to green, so from gray it takes two clicks to reach green.
    ''' </summary>
    Private Sub btnOkTop_Click(sender As Object, e As EventArgs) Handles btnOkTop.Click
        If Not btnOkTop.Enabled Then Exit Sub

        If btnOkTop.BackColor = Color.Red Then
            btnOkTop.BackColor = Color.Green
        Else
            btnOkTop.BackColor = Color.Red
        End If
    End Sub

    Private Sub btnOkFront_Click(sender As Object, e As EventArgs) Handles btnOkFront.Click
        If Not btnOkFront.Enabled Then Exit Sub

        If btnOkFront.BackColor = Color.Red Then
            btnOkFront.BackColor = Color.Green
        Else
            btnOkFront.BackColor = Color.Red
        End If
    End Sub

    Private Sub btnOkBottom_Click(sender As Object, e As EventArgs) Handles btnOkBottom.Click
        If Not btnOkBottom.Enabled Then Exit Sub

        If btnOkBottom.BackColor = Color.Red Then
            btnOkBottom.BackColor = Color.Green
        Else
            btnOkBottom.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Seeds the keypad with the current feed text, shows it modally with passcode mode off, and
    ''' copies back whatever sValue holds after it closes.
    ''' </summary>
    Private Sub btnSawFeed_Click(sender As Object, e As EventArgs) Handles btnSawFeed.Click
        frmKeypad.sValue = txtSawFeed.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtSawFeed.Text = frmKeypad.sValue
    End Sub

    Private Sub btnLoadTop_Click(sender As Object, e As EventArgs) Handles btnLoadTop.Click
        On Error GoTo ErrorHandler
        frmMain.Cursor = Cursors.WaitCursor
        btnLoadTop.Enabled = False

        ' SystemHalt is cleared only when SMStop returns False while SystemHalt is True; in every
        ' other case the flag is left as it is.
        If Yas1.SMStop(0, False) OrElse SystemHalt = False Then 'if step one succeeds
            'do nothing
        Else
            SystemHalt = False
        End If

        ' The caption is the state. LOAD calls LoadTools for TOP and shows PARK in red, while PARK
        ' moves mTX to 0.125 and restores LOAD in gray.
        If btnLoadTop.Text = "LOAD" Then
            Stop_Button(0) = False
            Yas1.LoadTools("TOP", -1, "", False, False)
            btnLoadTop.BackColor = Color.Red
            btnLoadTop.Text = "PARK"
        Else
            Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
            ' When Stop_Button(0) is set after the move, Halt_ALL_Runs is called and the handler
            ' returns before the caption, button and cursor are reset.
            If Stop_Button(0) = True Then 'Check STOP button
                Halt_ALL_Runs()
                Exit Sub
            End If
            btnLoadTop.BackColor = Color.DimGray
            btnLoadTop.Text = "LOAD"
        End If

        btnLoadTop.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

' An error re-enables the button and restores the cursor but leaves the caption unchanged, so the
' next click repeats the same action.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        btnLoadTop.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub btnLoadFront_Click(sender As Object, e As EventArgs) Handles btnLoadFront.Click
        On Error GoTo ErrorHandler
        frmMain.Cursor = Cursors.WaitCursor
        btnLoadFront.Enabled = False

        If Yas1.SMStop(0, False) OrElse SystemHalt = False Then 'if step one succeeds
            'do nothing
        Else
            SystemHalt = False
        End If

        ' mFX is homed at 0.125 before either branch, so PARK does no further motion here and only
        ' flips the caption back to LOAD.
        Yas1.SMMoveAxisToHomePosition(mFX, 0.125)
        If Stop_Button(0) = True Then 'Check STOP button
            Halt_ALL_Runs()
            Exit Sub
        End If

        If btnLoadFront.Text = "LOAD" Then
            Stop_Button(0) = False
            Yas1.LoadTools("FRONT", -1, "", False, False)
            btnLoadFront.BackColor = Color.Red
            btnLoadFront.Text = "PARK"
        Else
            btnLoadFront.BackColor = Color.DimGray
            btnLoadFront.Text = "LOAD"
        End If

        btnLoadFront.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        btnLoadFront.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub btnLoadBottom_Click(sender As Object, e As EventArgs) Handles btnLoadBottom.Click
        On Error GoTo ErrorHandler
        frmMain.Cursor = Cursors.WaitCursor
        btnLoadBottom.Enabled = False

' Retry point. Whenever SystemHalt is found set after a move, it is cleared and the whole sequence
' restarts from homing mFX, even in the middle of a LOAD or PARK.
AttemptParkAgain:
        If SystemHalt Then SystemHalt = False

        Yas1.SMMoveAxisToHomePosition(mFX, 0.125)
        If Stop_Button(0) = True Then 'Check STOP button
            Halt_ALL_Runs()
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
            GoTo AttemptParkAgain
        End If

        If btnLoadBottom.Text = "LOAD" Then
            Stop_Button(0) = False
            ' The pusher is moved out to Backup only when its position reads below it. For
            ' example, with Backup at 5, a reading of 2 moves it to 5, while 6 leaves it where it
            ' is.
            If Yas1.SMPosition(mPusher, False) < Backup Then
                Yas1.SMMove(Backup, mPusher, False, False, 0, False, False, 0)
            End If
            If Stop_Button(0) = True Then 'Check STOP button
                Halt_ALL_Runs()
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                GoTo AttemptParkAgain
            End If
            ' On Is600 the bottom axes are placed directly instead of calling LoadTools: mBX goes
            ' 3.55 below its MaxDim and mBZ 0.25 below its MaxDim, so a MaxDim(mBX) of 20 gives
            ' 16.45.
            If Is600 Then
                Yas1.SMMove(MaxDim(mBX) - 3.55, mBX, False, False, 0, False, False, 0)
                If Stop_Button(0) = True Then 'Check STOP button
                    Halt_ALL_Runs()
                    Exit Sub
                End If
                If SystemHalt Then
                    SystemHalt = False
                    GoTo AttemptParkAgain
                End If

                Yas1.SMMove(MaxDim(mBZ) - 0.25, mBZ, False, False, 0, False, False, 0)
                If Stop_Button(0) = True Then 'Check STOP button
                    Halt_ALL_Runs()
                    Exit Sub
                End If
                If SystemHalt Then
                    SystemHalt = False
                    GoTo AttemptParkAgain
                End If
            Else
                Yas1.LoadTools("BOTTOM", -1, "", False, False)
            End If

            ' The caption changes only after every move and check above has passed without a stop
            ' or retry.
            btnLoadBottom.BackColor = Color.Red
            btnLoadBottom.Text = "PARK"
        Else
            ' PARK lowers mBZ to 0.125 first, then moves mBX, then mFY, and each move is followed
            ' by the same stop and halt checks.
            Yas1.SMMove(0.125, mBZ, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then 'Check STOP button
                Halt_ALL_Runs()
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                GoTo AttemptParkAgain
            End If

            ' With bHasSharedFrontDrill set, mBX parks at 12 instead of 0.125.
            If bHasSharedFrontDrill Then
                Yas1.SMMove(12, mBX, False, False, 0, False, False, 0)
            Else
                Yas1.SMMove(0.125, mBX, False, False, 0, False, False, 0)
            End If
            If Stop_Button(0) = True Then 'Check STOP button
                Halt_ALL_Runs()
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                GoTo AttemptParkAgain
            End If

            Yas1.SMMove(0.125, mFY, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then 'Check STOP button
                Halt_ALL_Runs()
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                GoTo AttemptParkAgain
            End If
            btnLoadBottom.BackColor = Color.DimGray
            btnLoadBottom.Text = "LOAD"
        End If

        btnLoadBottom.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        btnLoadBottom.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns to the main menu without saving anything on this screen.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

    Private Sub tsTopOnOff_CheckedChanged(sender As Object, e As EventArgs) Handles tsTopOnOff.CheckedChanged
        On Error GoTo ErrorHandler

        ' Switch changes act only when the top section has fabs and screen data is not loading, so
        ' switches set by code during a load do not change the panel.
        If bTopHasFabs AndAlso Not bLoadingScreenData Then
            If tsTopOnOff.Checked = False Then
                DisableTool(Spindles.Top)
            Else
                EnableTool(Spindles.Top)
            End If
        End If

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub tsFrontOnOff_CheckedChanged(sender As Object, e As EventArgs) Handles tsFrontOnOff.CheckedChanged
        On Error GoTo ErrorHandler

        ' Front counterpart, gated by bFrontHasFabs.
        If bFrontHasFabs AndAlso Not bLoadingScreenData Then
            If tsFrontOnOff.Checked = False Then
                DisableTool(Spindles.Front)
            Else
                EnableTool(Spindles.Front)
            End If
        End If

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub tsBottomOnOff_CheckedChanged(sender As Object, e As EventArgs) Handles tsBottomOnOff.CheckedChanged

        On Error GoTo ErrorHandler

        ' Bottom counterpart, gated by bBottomHasFabs.
        If bBottomHasFabs AndAlso Not bLoadingScreenData Then
            If tsBottomOnOff.Checked = False Then
                DisableTool(Spindles.Bottom)
            Else
                EnableTool(Spindles.Bottom)
            End If
        End If

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub SetToggleAnimation(ByVal SetTo As Boolean)
        ' The switches are changed only when any of them differs from the requested setting.
        If tsTopOnOff.UseAnimation = SetTo AndAlso tsFrontOnOff.UseAnimation = SetTo AndAlso tsBottomOnOff.UseAnimation = SetTo Then Exit Sub

        tsTopOnOff.UseAnimation = SetTo
        tsFrontOnOff.UseAnimation = SetTo
        tsBottomOnOff.UseAnimation = SetTo
    End Sub

    ''' <summary>
    ''' Enabling always resets the OK button to red, so any earlier green confirmation is discarded
    ''' when a section is switched back on.
    ''' </summary>
    Private Sub EnableTool(ByVal CurrentTool As Spindles)
        On Error GoTo ErrorHandler

        Select Case CurrentTool
            Case Spindles.Top
                btnOkTop.Enabled = True
                tlpTop.Enabled = True
                btnOkTop.BackColor = Color.Red
                ' An image is loaded from resources only when tool has more than two entries and
                ' the entry's ImageName is non-empty; otherwise NONE is shown. Top reads tool(1),
                ' bottom tool(2) and front tool(3).
                If tool.Count > 2 AndAlso tool(1).ImageName IsNot Nothing AndAlso tool(1).ImageName <> "" Then
                    picTOP.Image = DirectCast(My.Resources.ResourceManager.GetObject(tool(1).ImageName), Image)
                Else
                    picTOP.Image = My.Resources.NONE
                End If
            Case Spindles.Bottom
                btnOkBottom.Enabled = True
                tlpBottom.Enabled = True
                btnOkBottom.BackColor = Color.Red
                If tool.Count > 2 AndAlso tool(2).ImageName IsNot Nothing AndAlso tool(2).ImageName <> "" Then
                    picBOTTOM.Image = DirectCast(My.Resources.ResourceManager.GetObject(tool(2).ImageName), Image)
                Else
                    picBOTTOM.Image = My.Resources.NONE
                End If
            Case Spindles.Front
                btnOkFront.Enabled = True
                tlpFront.Enabled = True
                btnOkFront.BackColor = Color.Red
                If tool.Count > 2 AndAlso tool(3).ImageName IsNot Nothing AndAlso tool(3).ImageName <> "" Then
                    picFRONT.Image = DirectCast(My.Resources.ResourceManager.GetObject(tool(3).ImageName), Image)
                Else
                    picFRONT.Image = My.Resources.NONE
                End If
        End Select

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Disabling grays the OK button, which drops any green state, disables the panel so its values
    ''' are no longer saved, and clears the picture.
    ''' </summary>
    Private Sub DisableTool(ByVal CurrentTool As Spindles)
        On Error GoTo ErrorHandler

        Select Case CurrentTool
            Case Spindles.Top
                btnOkTop.Enabled = False
                tlpTop.Enabled = False
                btnOkTop.BackColor = Color.Gray
                picTOP.Image = My.Resources.NONE
            Case Spindles.Bottom
                btnOkBottom.Enabled = False
                tlpBottom.Enabled = False
                btnOkBottom.BackColor = Color.Gray
                picBOTTOM.Image = My.Resources.NONE
            Case Spindles.Front
                btnOkFront.Enabled = False
                tlpFront.Enabled = False
                btnOkFront.BackColor = Color.Gray
                picFRONT.Image = My.Resources.NONE
        End Select

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPartsLibrary_Click(sender As Object, e As EventArgs) Handles btnPartsLibrary.Click
        ' The current FabRun part name is handed to the parts library before the screen switches,
        ' so that part is the one pulled up there.
        ctlPartsLibrary.PullPart = FabRun.PartName
        ShowScreen(ShowScreenTypes.PartsLibrary, True, False, True)
    End Sub

    Private Sub fgTopFabs_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgTopFabs.AfterEdit
        ' An edit in the top fabs grid only sets bChanged; nothing is saved here.
        bChanged = True
    End Sub

End Class
