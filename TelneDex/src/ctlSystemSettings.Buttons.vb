' Handles the buttons of the system settings screen. Most buttons open a numeric keypad to edit
' one textbox, and a few open modal dialogs for QC, labels, printers, databases and advanced
' settings. Keypad edits live only in the textboxes until Update copies every textbox and toggle
' into shared settings. Update checks the saw RPM against the machine version, stores the values,
' writes the saw jog velocity to the drive where the version allows, saves one toggle straight to
' the OPTIONS table, then returns to the main menu. Exit returns to the main menu without reading
' any field.
Partial Public Class ctlSystemSettings
    Inherits TelneDex.BaseUC

#Region "OPERATION PARAMETERS"
    ''' <summary>
    ''' Applies every edited field at once. The order matters: RPM is validated before anything is
    ''' stored, the old SawRPM is compared before it is overwritten, and the company name is
    ''' replaced only after the old one has chosen which flag the measure-stock toggle sets.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' Any runtime error in the steps below jumps to DbErrorHandler, so a failure partway
        ' through leaves the values stored so far in place.
        On Error GoTo DbErrorHandler
        Dim Msg As String

        ' A blank company name prompts once. InputBox returns an empty string on Cancel, so the
        ' name can stay blank and the save still goes on.
        If txtCompanyName.Text = "" Then
            txtCompanyName.Text = NullCheckStr(InputBox("Please enter your company name: "))
        End If

        ' Validate SawRPM entry with Version
        If RhinoVersion <> RV.vRhinoPusher_1 And
           RhinoVersion <> RV.vRhinoPusher_2 And
           RhinoVersion <> RV.vRhinoStop_1 And
           RhinoVersion <> RV.vRhinoStop_2 Then

            ' On v214 the allowed range is 2550 to 3400; other checked versions cap it at 3000.
            ' For example, 3200 passes on v214 but is rejected elsewhere. Val turns blank or
            ' non-numeric text into 0, which always fails the lower bound. Pusher and stop
            ' versions skip this check entirely.
            If RhinoVersion = RV.v214 Then
                If Val(txtSawRPM.Text) < 2550 Or Val(txtSawRPM.Text) > 3400 Then
                    Msg = "SAW RPM MUST BE BETWEEN 2550 and 3400"
                    CALTENIX.OPTMSG(Msg, False)
                    ' Leaving here means none of the settings below are stored. Only the company
                    ' name prompt above may already have changed a field.
                    Exit Sub
                End If
            Else
                If Val(txtSawRPM.Text) < 2550 Or Val(txtSawRPM.Text) > 3000 Then
                    Msg = "SAW RPM MUST BE BETWEEN 2550 and 3000"
                    CALTENIX.OPTMSG(Msg, False)
                    Exit Sub
                End If
            End If
        End If

        ' update variables
        Backup = Val(txtBackupDistance.Text)
        PreDrillOffset = Val(txtPreDrillOffset.Text)
        Saw_Kerf = Val(txtSawKerf.Text)

        ' This must run before SawRPM is reassigned on the next lines, because it compares the
        ' stored RPM with the typed one. It only warns the user; the save carries on.
        If SawRPM <> Val(txtSawRPM.Text) And Yas1.SAW_MOTOR_IS_ON Then
            Msg = "SAW MOTOR MUST BE TURNED OFF FOR RPM CHANGE TO TAKE EFFECT"
            CALTENIX.OPTMSG(Msg, False)
        End If

        SawRPM = Val(txtSawRPM.Text)
        BevelRPM = Val(txtBevelRPM.Text)

        ' SetSawHertz runs after the new SawRPM is stored, and Saw_Hertz is then sent as the jog
        ' velocity.
        Yas1.SetSawHertz()
        If bIsSigma7 Then
            Yas1.YasControlSigma7.xWriteMotionSetVelocityJog(SAW_MOTOR, Saw_Hertz)
            ' A SAW_MOTOR2 of -1 skips the second motor, so single-saw machines get only one
            ' write.
            If SAW_MOTOR2 <> -1 Then
                Yas1.YasControlSigma7.xWriteMotionSetVelocityJog(SAW_MOTOR2, Saw_Hertz)
            End If

        Else
            ' Without Sigma7, only a v100 machine reaches the YasControl2 write. Every other
            ' version stores the new RPM but sends nothing to the drive here.
            If RhinoVersion <> RV.v545 And
               RhinoVersion <> RV.v145 And
               RhinoVersion <> RV.v145_Sigma7Brivatia And
               RhinoVersion <> RV.v145_Sigma7 Then

                If RhinoVersion = RV.v100 Then
                    If RhinoVersion <> RV.vRhinoPusher_1 And
                       RhinoVersion <> RV.vRhinoStop_1 And
                       RhinoVersion <> RV.vRhinoPusher_2 And
                       RhinoVersion <> RV.vRhinoStop_2 Then
                        Yas1.YasControl2.xWriteMotionSetVelocityJog(SAW_MOTOR, Saw_Hertz)
                    End If
                End If
            End If
        End If

        ' update other variables
        SawDia = Val(txtSawBladeDia.Text)
        PreSawOffset = Val(txtPreSawOffset.Text)
        MinAutoloadLength = Val(txtMinAutoload.Text)
        OutfeedTableLength = Val(txtOutfeedTableLength.Text)
        MachineIdentifier = txtMachineID.Text
        ' This is assigned straight from the textbox text, unlike the Val conversions around it.
        FirstPassDeduction = txtFirstPassDeduction.Text
        Cannibal_Max_Len = Val(txtMaxDrop.Text)
        Cannibal_Min_Yield = Val(txtMinYield.Text)
        Jigtool = Val(txtJigTool.Text)
        MeasureVelocity = Val(txtMeasureVelocity.Text)
        dDustFabTime = Val(txtDustFabTime.Text)
        dDustSawTime = Val(txtDustSawTime.Text)
        dBackupVelocity = Val(txtBackupVelocity.Text)
        dDefaultStockLength = Val(txtDefaultStockLength.Text)
        PursuitAccountNumber = Val(txtAccountNumber.Text)
        CALTENIX.MiterOffsetDelay = Val(txtMiterOffsetDelay.Text)
        ' These two go through NullCheckSingle instead of Val, so their empty or bad input is
        ' handled by that helper.
        RecessedDrillLength = NullCheckSingle(txtRecessedDrillLength.Text, 3)
        dPreRollerClampOffset = NullCheckSingle(txtRollerPreClampOffset.Text, 3)

        'Update In sync variables
        If Is600 Then
            ' When Is600 is false the offset is forced to 0 whatever the textbox holds, so an old
            ' value is never kept.
            FrontYOffset = Val(txtFrontYOffset.Text)
        Else
            FrontYOffset = 0
        End If

        If RhinoVersion = RV.v545 Then
            ' SawExtend is read only on v545 and zeroed on every other version.
            SawExtend = Val(txtSawExtend.Text)
        Else
            SawExtend = 0
        End If

        If mBevel <> -1 Then  '10-3-2017
            ' BevelDia is taken from txtSawExtend, the same box SawExtend reads. On a v545 with
            ' mBevel set, both therefore get the same number.
            BevelDia = Val(txtSawExtend.Text)
        End If

        FenceOffset = Val(txtSawXOffset.Text)
        BevelKerf = Val(txtBevelKerf.Text)
        ' Each toggle overwrites its flag on every save, so unchecking a switch clears a flag set
        ' earlier.
        If tsDropTracking.Checked = True Then
            Drop_Tracking = True
        Else
            Drop_Tracking = False
        End If

        If tsCutDropsFirst.Checked = True Then
            Drops_First = True
        Else
            Drops_First = False
        End If

        If tsConveyor.Checked = True Then
            CONVEYOR_ENABLED = True
        Else
            CONVEYOR_ENABLED = False
        End If

        ' Mfg still holds the previous company name here, because it is only replaced further
        ' down. A name change therefore changes which flag this toggle drives only from the next
        ' save.
        If Mfg.ToUpper.Contains("EVLETIA") Then
            If tsMeasureStock.Checked = True Then
                bUseColorMenu = True
            Else
                bUseColorMenu = False
            End If
        Else
            If tsMeasureStock.Checked = True Then
                bMeasureStock = True
            Else
                bMeasureStock = False
            End If
        End If

        ' From here on, each toggle's Checked state is copied directly into its global.
        bUsePlunger = tsUsePlunger.Checked
        bMotionLog = tsMotionLog.Checked

        bMultiThreading = tsMultithreading.Checked '3-13-2018

        bDepleteDrops_Cannibalize = tsDepleteDrops.Checked

        ' Used for processing frames.
        bRemoveEachPart = tsRemoveEachPart.Checked

        ' Turns off drills unless they are being used
        ' b/w a cut.
        bTurnOffDrillsWhenCutting = tsTurnOffDrills.Checked

        bUnlimitedStock = tsUnlimitedStock.Checked

        bCheckForUpdate = tsCheckForUpdate.Checked

        bAskToEjectDrop = tsAskToEject.Checked

        bGasketSync = tsGasketSync.Checked

        bTurnOffDrillsBetweenSets = tsTurnOffDrillsBetweenSets.Checked

        bTapOncePerFaceHeight = tsTapOncePerFaceHeight.Checked

        bUseRobot = tsUseRobot.Checked

        bUseUnloader = tsUseUnloader.Checked

        ' Concatenating a Boolean writes the text True or False into the column. This setting goes
        ' straight to the database rather than into a global, and the write happens even if a
        ' later step fails.
        ExecuteSQL("Update [OPTIONS] set  SkipDoorMoveFabs = '" & tsSkipMove.Checked & "'", DataDB)

        ' The company name is replaced only after the EVLETIA check above has used the old one.
        Mfg = txtCompanyName.Text
        MergeLocation = txtMergePath.Text

        ' This tests the flag just copied from tsCheckForUpdate, so ticking the switch and saving
        ' fetches the customer data at once.
        If bCheckForUpdate Then
            GetCustomerData(False)
        End If
        ' Called last, once every global above holds its new value.
        PID_TPS.Update_defaults()

        ' The control is disabled and hidden before the main menu is shown. On the error path this
        ' step is skipped, and the settings screen stays open.
        Me.Enabled = False
        Me.Visible = False
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Exit Sub
DbErrorHandler:
        ' Only the error text is shown. The routine then leaves, so no rollback of the values
        ' already assigned takes place.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Leaves without copying any textbox or toggle into the globals, so keypad edits made on this
    ''' screen take no effect.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub
#End Region

#Region "Keypads"

    ''' <summary>
    ''' Every keypad button follows the same pattern. It seeds the shared frmKeypad default instance
    ''' with the current text, clears passcode mode, shows it modally, then copies sValue back. The
    ''' value becomes live only when Update runs.
    ''' </summary>
    Private Sub btnDefaultStockLength_Click(sender As Object, e As EventArgs) Handles btnDefaultStockLength.Click

        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtDefaultStockLength.Text
            ' bPassCode must be reset on each use, because the same default instance could carry
            ' the setting from an earlier call.
            .bPassCode = False
            .ShowDialog()
            txtDefaultStockLength.Text = .sValue
        End With

        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The bevel RPM is range-checked nowhere in Update; only the saw RPM is.
    ''' </summary>
    Private Sub btnBevelRPM_Click(sender As Object, e As EventArgs) Handles btnBevelRPM.Click

        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtBevelRPM.Text
            .bPassCode = False
            .ShowDialog()
            txtBevelRPM.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Edits only the textbox; PreDrillOffset picks it up through Val on Update.
    ''' </summary>
    Private Sub btnPreDrillOffset_Click(sender As Object, e As EventArgs) Handles btnPreDrillOffset.Click

        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtPreDrillOffset.Text
            .bPassCode = False
            .ShowDialog()
            txtPreDrillOffset.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Edits only the textbox; Saw_Kerf picks it up on Update.
    ''' </summary>
    Private Sub btnSawKerf_Click(sender As Object, e As EventArgs) Handles btnSawKerf.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtSawKerf.Text
            .bPassCode = False
            .ShowDialog()
            txtSawKerf.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Whatever is entered here is checked against the version's RPM range only when Update is
    ''' pressed.
    ''' </summary>
    Private Sub btnSawRPM_Click(sender As Object, e As EventArgs) Handles btnSawRPM.Click

        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtSawRPM.Text
            .bPassCode = False
            .ShowDialog()
            txtSawRPM.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The diameter typed here goes into SawDia on Update.
    ''' </summary>
    Private Sub btnSawBladeDia_Click(sender As Object, e As EventArgs) Handles btnSawBladeDia.Click

        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtSawBladeDia.Text
            .bPassCode = False
            .ShowDialog()
            txtSawBladeDia.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Edits only the textbox; PreSawOffset picks it up on Update.
    ''' </summary>
    Private Sub btnPreSawOffset_Click(sender As Object, e As EventArgs) Handles btnPreSawOffset.Click

        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtPreSawOffset.Text
            .bPassCode = False
            .ShowDialog()
            txtPreSawOffset.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Feeds Backup, the first value Update stores after the RPM check.
    ''' </summary>
    Private Sub btnBackupDistance_Click(sender As Object, e As EventArgs) Handles btnBackupDistance.Click

        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtBackupDistance.Text
            .bPassCode = False
            .ShowDialog()
            txtBackupDistance.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Edits only the textbox; BevelKerf picks it up on Update.
    ''' </summary>
    Private Sub btnBevelKerf_Click(sender As Object, e As EventArgs) Handles btnBevelKerf.Click

        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtBevelKerf.Text
            .bPassCode = False
            .ShowDialog()
            txtBevelKerf.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Despite the box name, Update stores this value in FenceOffset.
    ''' </summary>
    Private Sub btnSawXOffset_Click(sender As Object, e As EventArgs) Handles btnSawXOffset.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtSawXOffset.Text
            .bPassCode = False
            .ShowDialog()
            txtSawXOffset.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The value entered here is used only on machines where Is600 is true; otherwise Update stores
    ''' 0.
    ''' </summary>
    Private Sub btnFrontYOffset_Click(sender As Object, e As EventArgs) Handles btnFrontYOffset.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtFrontYOffset.Text
            .bPassCode = False
            .ShowDialog()
            txtFrontYOffset.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Edits only the textbox; MinAutoloadLength picks it up on Update.
    ''' </summary>
    Private Sub btnMinAutoload_Click(sender As Object, e As EventArgs) Handles btnMinAutoload.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtMinAutoload.Text
            .bPassCode = False
            .ShowDialog()
            txtMinAutoload.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Edits only the textbox; OutfeedTableLength picks it up on Update.
    ''' </summary>
    Private Sub btnOutfeedTable_Click(sender As Object, e As EventArgs) Handles btnOutfeedTable.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtOutfeedTableLength.Text
            .bPassCode = False
            .ShowDialog()
            txtOutfeedTableLength.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Edits only the textbox; MeasureVelocity picks it up on Update.
    ''' </summary>
    Private Sub btnMeasureVelocity_Click(sender As Object, e As EventArgs) Handles btnMeasureVelocity.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtMeasureVelocity.Text
            .bPassCode = False
            .ShowDialog()
            txtMeasureVelocity.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Opens the default instance with no error handler, unlike the keypad buttons, so an exception
    ''' here is not routed to SafelyDisplayError.
    ''' </summary>
    Private Sub btnClampPositions_Click(sender As Object, e As EventArgs) Handles btnClampPositions.Click
        frmClampPositions.ShowDialog()
    End Sub

    ''' <summary>
    ''' Feeds dDustSawTime on Update.
    ''' </summary>
    Private Sub btnDustSawTime_Click(sender As Object, e As EventArgs) Handles btnDustSawTime.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtDustSawTime.Text
            .bPassCode = False
            .ShowDialog()
            txtDustSawTime.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Feeds dDustFabTime on Update.
    ''' </summary>
    Private Sub btnDustFabTime_Click(sender As Object, e As EventArgs) Handles btnDustFabTime.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtDustFabTime.Text
            .bPassCode = False
            .ShowDialog()
            txtDustFabTime.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Feeds dBackupVelocity on Update.
    ''' </summary>
    Private Sub btnBackupVelocity_Click(sender As Object, e As EventArgs) Handles btnBackupVelocity.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtBackupVelocity.Text
            .bPassCode = False
            .ShowDialog()
            txtBackupVelocity.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
#End Region

#Region "QC"
    ''' <summary>
    ''' Each dialog in these regions is created fresh and disposed when it closes, so no state
    ''' carries over between openings.
    ''' </summary>
    Private Sub btnQCSettings_Click(sender As Object, e As EventArgs) Handles btnQCSettings.Click
        Using frmQCSettings As New frmQCSettings
            frmQCSettings.ShowDialog()
        End Using
    End Sub

    Private Sub btnViewTotals_Click(sender As Object, e As EventArgs) Handles btnViewTotals.Click
        Using frmTotals As New frmTotals
            frmTotals.ShowDialog()
        End Using
    End Sub
#End Region

#Region "Decal Printing"
    Private Sub btnLabelSetup_Click(sender As Object, e As EventArgs) Handles btnLabelSetup.Click
        Using frmLabelSetup As New frmLabelSetup
            frmLabelSetup.ShowDialog()
        End Using
    End Sub
#End Region

#Region "External Access"
    Private Sub btnRSDBSettings_Click(sender As Object, e As EventArgs) Handles btnRSDBSettings.Click
        Using frmRSLogin As New frmRSLogin
            frmRSLogin.ShowDialog()
        End Using
    End Sub

    Private Sub btnChangePrinter_Click(sender As Object, e As EventArgs) Handles btnChangePrinter.Click
        Using frmSelectPrinter As New frmSelectPrinter
            frmSelectPrinter.ShowDialog()
        End Using
    End Sub

    Private Sub btnExtDBSettings_Click(sender As Object, e As EventArgs) Handles btnExtDBSettings.Click
        Using frmExternalDBSettings As New frmExternalDBSettings
            frmExternalDBSettings.ShowDialog()
        End Using
    End Sub

    Private Sub btnPPDBSettings_Click(sender As Object, e As EventArgs) Handles btnPPDBSettings.Click

        Using frmPPDBSettings As New frmPPDBSettings
            frmPPDBSettings.ShowDialog()
        End Using

    End Sub
#End Region

#Region "ADVANCED SETTINGS"
    ''' <summary>
    ''' A separate keypad instance is used, so passcode mode and the typed code never touch the
    ''' shared instance used by the field buttons.
    ''' </summary>
    Private Sub btnAdvancedSettings_Click(sender As Object, e As EventArgs) Handles btnAdvancedSettings.Click
        Dim pass As String

        Using frmKeypad As New frmKeypad
            frmKeypad.Text = "ENTER PASSCODE"
            frmKeypad.sValue = ""
            frmKeypad.bPassCode = True
            frmKeypad.ShowDialog()

            pass = frmKeypad.sValue
        End Using

        ' The entered text must match MainPasscode's string form exactly. On a mismatch nothing is
        ' shown, and the dialog simply does not open.
        If pass = MainPasscode.ToString Then
            Using frmAdvancedSettings As New frmAdvancedSettings
                frmAdvancedSettings.ShowDialog()
            End Using
        End If
    End Sub
#End Region

#Region "VF Settings"

    ''' <summary>
    ''' Update reads this box through NullCheckSingle into dPreRollerClampOffset.
    ''' </summary>
    Private Sub btnPreClampOffset_Click(sender As Object, e As EventArgs) Handles btnPreClampOffset.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtRollerPreClampOffset.Text
            .bPassCode = False
            .ShowDialog()
            txtRollerPreClampOffset.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Update reads this box through NullCheckSingle into RecessedDrillLength.
    ''' </summary>
    Private Sub btnRecessedDrillLength_Click(sender As Object, e As EventArgs) Handles btnRecessedDrillLength.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtRecessedDrillLength.Text
            .bPassCode = False
            .ShowDialog()
            txtRecessedDrillLength.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' On Update this value is stored on CALTENIX rather than in a plain global.
    ''' </summary>
    Private Sub btnMiterOffsetDelay_Click(sender As Object, e As EventArgs) Handles btnMiterOffsetDelay.Click
        On Error GoTo ErrorHandler

        With frmKeypad
            .sValue = txtMiterOffsetDelay.Text
            .bPassCode = False
            .ShowDialog()
            txtMiterOffsetDelay.Text = .sValue
        End With

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

#End Region

End Class
