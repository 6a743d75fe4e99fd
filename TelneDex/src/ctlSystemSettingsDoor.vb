''' <summary>
''' Shows the machine's settings for viewing and editing, keeping them in shared variables and in
''' the OPTIONS table. On load, the control registers itself as CurctlSystemSettingsDoor and shows
''' the robot toggle only when bRobot is set. It then prepares its toggle switches and calls
''' LoadScreen, which calls Load_Defaults and copies the values into text boxes and switches. A
''' single keypad handler edits whichever text box matches the clicked button. btnUpdate_Click reads
''' every control back, writes two columns straight to OPTIONS, calls Update_defaults and returns to
''' the main menu; the remaining buttons open dialogs or change screens.
''' </summary>
Public Class ctlSystemSettingsDoor

    Private Sub ctlSystemSettingsDoor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CurctlSystemSettingsDoor = Me
        If bRobot = True Then
            tsUseRobot.Visible = True
            lblUseRobot.Visible = True
        Else
            tsUseRobot.Visible = False
            lblUseRobot.Visible = False
        End If

        ' Animation is turned off only around the SetupToggleSwitches calls below and is turned
        ' back on by the loop that follows them.
        For Each tcTpd As Control In TableLayoutPanelToggleOptions.Controls
            If TypeOf tcTpd Is JCS.ToggleSwitch Then
                Dim TempSwitch = CType(tcTpd, JCS.ToggleSwitch)
                TempSwitch.UseAnimation = False
            End If
        Next

        SetupToggleSwitches(tsGasketSync, False)
        SetupToggleSwitches(tsAskToEject, False)
        SetupToggleSwitches(tsCheckForUpdate, False)
        SetupToggleSwitches(tsMeasureStock, False)
        SetupToggleSwitches(tsMotionLog, False)
        SetupToggleSwitches(tsMultithreading, False)
        SetupToggleSwitches(tsSkipMove, False)
        SetupToggleSwitches(tsUseRobot, False)

        For Each tcTpd As Control In TableLayoutPanelToggleOptions.Controls
            If TypeOf tcTpd Is JCS.ToggleSwitch Then
                Dim TempSwitch = CType(tcTpd, JCS.ToggleSwitch)
                TempSwitch.UseAnimation = True
            End If
        Next

        ' LoadScreen runs after the switches are set up, so the Checked values it assigns come
        ' from the settings. The gasket-sync and dust-fab-time controls are hidden afterwards,
        ' even though LoadScreen still fills them and btnUpdate_Click still saves them.
        LoadScreen()
        tsGasketSync.Visible = False
        lblGasketSync.Visible = False
        btnDustFabTime.Visible = False
        txtDustFabTime.Visible = False

        ' The user list button stays visible only when bForceLogin is set.
        If bForceLogin = False Then
            btnUserList.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Loads the Display
    ''' </summary>
    Sub LoadScreen()
        ' Any failure jumps to Err_Handler and skips the rest, so controls set before the error
        ' keep their new values while later ones keep their old ones.
        On Error GoTo Err_Handler

        ' Load_Defaults runs first, so the boxes show the shared values as it leaves them.
        Load_Defaults(False)
        txtBackupDistance.Text = Backup
        txtPreDrillOffset.Text = PreDrillOffset
        txtFirstPassDeduction.Text = FirstPassDeduction
        txtMeasureVelocity.Text = MeasureVelocity
        txtMeasureTolerance.Text = dMeasureTolerance
        txtBackupVelocity.Text = dBackupVelocity
        txtAccountNumber.Text = PursuitAccountNumber
        txtDustFabTime.Text = dDustFabTime
        txtPreClampOffset.Text = dPreRollerClampOffset

        txtCompanyName.Text = Mfg
        txtMachineID.Text = MachineIdentifier
        txtMergePath.Text = MergeLocation
        txtRecessedDrillLength.Text = RecessedDrillLength.ToString
        tsCheckForUpdate.Checked = bCheckForUpdate
        tsMotionLog.Checked = bMotionLog
        tsMeasureStock.Checked = bMeasureStock
        tsAskToEject.Checked = bAskToEjectDrop
        tsMultithreading.Checked = bMultiThreading
        tsGasketSync.Checked = bGasketSync
        tsUseRobot.Checked = bUseRobot

        Dim dvFabSetting As DataView
        ' SkipDoorMoveFabs is read from OPTIONS rather than from a shared variable. If the table
        ' is empty, the index (0) raises an error, the handler runs, and tsSkipMove and the
        ' TableLayoutPanel9 switches are left as they were.
        dvFabSetting = GetDataView("Select SkipDoorMoveFabs from [OPTIONS]", DataDB, "", True)
        tsSkipMove.Checked = NullCheckBool(dvFabSetting(0)("SkipDoorMoveFabs"))
        dvFabSetting.Dispose()
        dvFabSetting = Nothing

        ' These switches get animation turned off and SetupToggleSwitches called, and unlike in
        ' Load the animation is not turned back on here.
        For Each tcTpd As Control In TableLayoutPanel9.Controls
            If TypeOf tcTpd Is JCS.ToggleSwitch Then
                Dim TempSwitch As JCS.ToggleSwitch
                TempSwitch = CType(tcTpd, JCS.ToggleSwitch)
                TempSwitch.UseAnimation = False
                SetupToggleSwitches(TempSwitch, False)
            End If
        Next

        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' Updates the Defaults PID tables
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' If any step fails, the shared values assigned before it keep their new values, but
        ' Update_defaults and the screen change are skipped.
        On Error GoTo Err_Handler

        Backup = NullCheckSingle(txtBackupDistance.Text, 3)
        PreDrillOffset = NullCheckSingle(txtPreDrillOffset.Text, 3)
        FirstPassDeduction = NullCheckSingle(txtFirstPassDeduction.Text, 3)
        MeasureVelocity = NullCheckSingle(txtMeasureVelocity.Text, 3)
        dBackupVelocity = NullCheckSingle(txtBackupVelocity.Text, 3)
        ' Val reads the leading number, so "12ab" gives 12 and "" gives 0. CInt rounds half to
        ' even, so "6.5" gives 6 and "7.5" gives 8, and a value too large for Integer raises an
        ' error that the handler catches.
        PursuitAccountNumber = CInt(Val(txtAccountNumber.Text))
        dDustFabTime = NullCheckSingle(txtDustFabTime.Text, 3)
        dPreRollerClampOffset = NullCheckSingle(txtPreClampOffset.Text, 3)
        RecessedDrillLength = NullCheckSingle(txtRecessedDrillLength.Text, 0)

        Mfg = NullCheckStr(txtCompanyName.Text)
        MachineIdentifier = NullCheckStr(txtMachineID.Text)
        MergeLocation = NullCheckStr(txtMergePath.Text)
        bCheckForUpdate = tsCheckForUpdate.Checked
        bMotionLog = tsMotionLog.Checked
        bMeasureStock = tsMeasureStock.Checked
        bMultiThreading = tsMultithreading.Checked
        bAskToEjectDrop = tsAskToEject.Checked
        bGasketSync = tsGasketSync.Checked
        bUseRobot = tsUseRobot.Checked
        ' The Boolean becomes the text True or False inside quotes, and with no WHERE clause every
        ' OPTIONS row is updated.
        ExecuteSQL("Update [OPTIONS] set  SkipDoorMoveFabs = '" & tsSkipMove.Checked & "'", DataDB)
        ' Val is used here instead of NullCheckSingle, so "0.25mm" gives 0.25. The value goes
        ' straight to Options before Update_defaults runs.
        dMeasureTolerance = Val(txtMeasureTolerance.Text)
        ExecuteSQL("UPDATE Options SET MeasureTolerance = " & dMeasureTolerance, DataDB)
        Update_defaults()
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' Opens the keypad to allow the user to input values to several buttons
    ''' </summary>
    Private Sub btnBackupDistance_Click(sender As Object, e As EventArgs) Handles btnBackupDistance.Click, _
        btnPreDrillOffset.Click, btnFirstPassDeduction.Click, btnMeasureVelocity.Click, _
        btnBackupVelocity.Click, btnAccountNumber.Click, btnDustFabTime.Click, _
        btnMeasureTolerance.Click, btnPreClampOffset.Click, btnRecessedDrillLength.Click

        ' If no case matches, txt stays Nothing and txt.Text raises an error that Err_Handler
        ' reports.
        Dim txt As TextBox = Nothing
        On Error GoTo Err_Handler
        If SystemHalt = True Then SystemHalt = False
        Dim btn As Button = CType(sender, Button)
        ' The button is disabled while the keypad is open and enabled again only on the success
        ' path.
        btn.Enabled = False
        ' The first case whose text is contained in the button name wins. For example,
        ' btnBackupVelocity does not contain BACKUPDISTANCE, so it falls through to
        ' BACKUPVELOCITY.
        Select Case True
            Case btn.Name.ToUpper.Contains("BACKUPDISTANCE")
                txt = txtBackupDistance
            Case btn.Name.ToUpper.Contains("PREDRILL")
                txt = txtPreDrillOffset
            Case btn.Name.ToUpper.Contains("FIRSTPASS")
                txt = txtFirstPassDeduction
            Case btn.Name.ToUpper.Contains("MEASUREVELOCITY")
                txt = txtMeasureVelocity
            Case btn.Name.ToUpper.Contains("BACKUPVELOCITY")
                txt = txtBackupVelocity
            Case btn.Name.ToUpper.Contains("ACCOUNTNUMBER")
                txt = txtAccountNumber
            Case btn.Name.ToUpper.Contains("DUSTFABTIME")
                txt = txtDustFabTime
            Case btn.Name.ToUpper.Contains("MEASURETOLERANCE")
                txt = txtMeasureTolerance
            Case btn.Name.ToUpper.Contains("PRECLAMP")
                txt = txtPreClampOffset
            Case btn.Name.ToUpper.Contains("RECESSEDDRILLLENGTH")
                txt = txtRecessedDrillLength

        End Select
        ' The keypad exchanges its value through frmKeypad.sValue: it is seeded with the box's
        ' text before the modal dialog opens and read back after it closes.
        frmKeypad.sValue = txt.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' The edited text only reaches the settings when btnUpdate_Click is pressed.
        txt.Text = frmKeypad.sValue
        txt.Focus()
        btn.Enabled = True
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPrinterSettings_Click(sender As Object, e As EventArgs) Handles btnPrinterSettings.Click
        frmSelectPrinter.ShowDialog()
    End Sub

    Private Sub btnExtDBSettings_Click(sender As Object, e As EventArgs) Handles btnExtDBSettings.Click
        frmExternalDBSettings.ShowDialog()
    End Sub

    Private Sub btnLabelSetup_Click(sender As Object, e As EventArgs) Handles btnLabelSetup.Click
        frmLabelSetup.ShowDialog()
    End Sub

    Private Sub btnClampPositions_Click(sender As Object, e As EventArgs) Handles btnClampPositions.Click
        frmClampPositions.ShowDialog()
    End Sub

    Private Sub btnMergeFormat_Click(sender As Object, e As EventArgs) Handles btnMergeFormat.Click
        ' The merge format editor opens as a screen, not as a modal dialog.
        ShowScreen(ShowScreenTypes.MergeFileFormatNew, True, False, True)
    End Sub

    Private Sub btnAdvancedSettings_Click(sender As Object, e As EventArgs) Handles btnAdvancedSettings.Click
        frmAdvancedSettings.ShowDialog()
    End Sub

    Private Sub btnUserList_Click(sender As Object, e As EventArgs) Handles btnUserList.Click
        frmUsers.ShowDialog()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' The settings are left without being read, so edits made in the text boxes are not saved.
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
    End Sub
End Class
