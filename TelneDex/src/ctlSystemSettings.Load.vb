' Prepares the system settings control when it loads and fills it from the current machine
' settings. The Load handler registers the control and its bottom menu. It then shows, hides,
' enables or disables controls according to machine flags and the manufacturer name, with toggle
' animation off while the switches are set up. It ends by calling LoadScreen, which reloads
' defaults through PID_TPS, copies shared settings into the toggles and text boxes, and reads the
' door-move skip flag from the OPTIONS table. Errors in either method go to SafelyDisplayError and
' end that method.
Imports JCS

Partial Public Class ctlSystemSettings
    Inherits BaseUC

    Private Sub ctlSystemSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        ' Stores this instance and its bottom menu panel in shared variables, so other code can
        ' reach the active settings screen.
        CurctlSystemSettings = Me
        BottomMenu = tlpBottomMenu

        Dim ts As ToggleSwitch, tb As TextBox

        'Disable Animation
        For Each cc As Control In TableLayoutPanelToggleOptions.Controls
            ' Animation stays off while the switches are configured below and is turned back on
            ' once that setup is done.
            If TypeOf cc Is ToggleSwitch Then
                ts = DirectCast(cc, ToggleSwitch) : ts.UseAnimation = False
            End If
        Next

        ' The label setup button is shown only on two specific computer names.
        If My.Computer.Name = "DEV-STATION-1" Or My.Computer.Name.ToUpper = "DEV-STATION-2" Then
            btnLabelSetup.Visible = True : btnLabelSetup.Enabled = True
        End If

        ' Bevel and dust-timer controls start disabled, with a zero value and a NONE caption; the
        ' blocks below enable them only when the machine supports them.
        btnBevelRPM.Enabled = False : btnBevelRPM.Text = "NONE" : txtBevelRPM.Enabled = False : txtBevelRPM.Text = "0" : tsCheckForUpdate.Enabled = True
        btnDustSawTime.Text = "NONE" : txtDustSawTime.Text = "0" : btnDustSawTime.Enabled = False : txtDustSawTime.Enabled = False
        btnDustFabTime.Text = "NONE" : txtDustFabTime.Text = "0" : btnDustFabTime.Enabled = False : txtDustFabTime.Enabled = False

        If bUsePrideLix Then
            btnRSDBSettings.Visible = True
        Else
            btnRSDBSettings.Visible = False
        End If

        txtBevelRPM.Text = "0" : txtBevelRPM.Enabled = False
        ' The miter offset delay field is hidden here, yet LoadScreen still writes its text.
        txtMiterOffsetDelay.Visible = False : btnMiterOffsetDelay.Visible = False

        If bHasDoorMachineCabinet Then
            tsSkipMove.Visible = True : lblSkipMove.Visible = True
        Else
            tsSkipMove.Visible = False : lblSkipMove.Visible = False
        End If

        ' For RV.v214 the plunger toggle is locked off, and the dust timers are enabled only when
        ' Mfg contains one particular manufacturer name. Other versions keep the defaults set
        ' above.
        Select Case RhinoVersion
            Case RV.v214
                tsUsePlunger.Enabled = False : tsUsePlunger.Checked = False
                If Mfg.ToUpper.Contains("BRIVATIA") Then
                    btnDustSawTime.Text = "DUST SAW TIMER" : btnDustSawTime.Enabled = True : txtDustSawTime.Enabled = True
                    btnDustFabTime.Text = "DUST FAB TIMER" : btnDustFabTime.Enabled = True : txtDustFabTime.Enabled = True
                End If
            Case Else
        End Select

        ' An mBevel value of -1 keeps the bevel RPM controls disabled, and any other value enables
        ' them. The same test in LoadScreen chooses between BevelDia and SawExtend for the saw
        ' extend box.
        If mBevel <> -1 Then
            txtBevelRPM.Enabled = True : btnBevelRPM.Enabled = True : btnBevelRPM.Text = "BEVEL RPM"
        Else
            txtBevelRPM.Enabled = False : btnBevelRPM.Enabled = False : btnBevelRPM.Text = "NONE"
        End If
        If Not bHasDrills Then
            tsTurnOffDrillsBetweenSets.Enabled = False : tsTurnOffDrillsBetweenSets.Checked = False
        End If
        If bRobot Then
            tsUseRobot.Visible = True : lblUseRobot.Visible = True
        Else
            tsUseRobot.Visible = False : lblUseRobot.Visible = False
        End If
        If OffloaderSystem Then
            tsUseUnloader.Visible = True : lblUseUnloader.Visible = True
        Else
            tsUseUnloader.Visible = False : lblUseUnloader.Visible = False
        End If

        ' Each listed toggle is passed to SetupToggleSwitches with False while animation is still
        ' off.
        SetupToggleSwitches(tsConveyor, False) : SetupToggleSwitches(tsCutDropsFirst, False) : SetupToggleSwitches(tsDropTracking, False) : SetupToggleSwitches(tsUsePlunger, False)
        SetupToggleSwitches(tsDepleteDrops, False) : SetupToggleSwitches(tsDepleteDrops, False) : SetupToggleSwitches(tsRemoveEachPart, False) : SetupToggleSwitches(tsTurnOffDrills, False)
        SetupToggleSwitches(tsUnlimitedStock, False) : SetupToggleSwitches(tsTurnOffDrillsBetweenSets, False) : SetupToggleSwitches(tsTapOncePerFaceHeight, False) : SetupToggleSwitches(tsGasketSync, False)
        SetupToggleSwitches(tsAskToEject, False) : SetupToggleSwitches(tsCheckForUpdate, False) : SetupToggleSwitches(tsMeasureStock, False) : SetupToggleSwitches(tsMotionLog, False) : SetupToggleSwitches(tsMultithreading, False)
        SetupToggleSwitches(tsUseRobot, False) : SetupToggleSwitches(tsSkipMove, False) : SetupToggleSwitches(tsUseUnloader, False)

        'Enable Animation
        For Each cc As Control In TableLayoutPanelToggleOptions.Controls
            If TypeOf cc Is ToggleSwitch Then
                ts = DirectCast(cc, ToggleSwitch) : ts.UseAnimation = True
            End If
        Next

        ' Every disabled text box in TableLayoutPanel9 is reset to 0 before LoadScreen writes the
        ' stored values.
        For Each cc As Control In TableLayoutPanel9.Controls
            If TypeOf cc Is TextBox Then
                tb = DirectCast(cc, TextBox)
                If tb.Enabled = False Then tb.Text = "0"
            End If
        Next

        ' Two manufacturer names reveal the merge format button, which is relabelled as a custom
        ' settings button.
        If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
            btnMergeFormat.Visible = True
            btnMergeFormat.Text = "CUSTOM SETTINGS"
        End If

        ' LoadScreen runs last, so values are written after visibility and enabled states are
        ' settled.
        LoadScreen()
        Exit Sub
ErrHandler:
        ' Any error in the setup skips the remaining steps, including LoadScreen, and is reported
        ' through SafelyDisplayError.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Public Sub LoadScreen()
        On Error GoTo ErrHandler
        Dim dvSettings As DataView

        ' Calls PID_TPS.Load_Defaults(False) before reading the shared settings variables, then
        ' writes each one to its toggle or text box.
        PID_TPS.Load_Defaults(False)
        If bForceLogin Then btnUserList.Visible = True
        If Drop_Tracking Then tsDropTracking.Checked = True Else tsDropTracking.Checked = False
        If Drops_First Then tsCutDropsFirst.Checked = True Else tsCutDropsFirst.Checked = False
        If CONVEYOR_ENABLED Then tsConveyor.Checked = True Else tsConveyor.Checked = False
        ' When Mfg contains one particular manufacturer name, the measure stock toggle follows
        ' bUseColorMenu instead of bMeasureStock.
        If Mfg.ToUpper.Contains("EVLETIA") Then
            If bUseColorMenu Then tsMeasureStock.Checked = True Else tsMeasureStock.Checked = False
        Else
            If bMeasureStock Then tsMeasureStock.Checked = True Else tsMeasureStock.Checked = False
        End If

        tsUsePlunger.Checked = bUsePlunger : tsMotionLog.Checked = bMotionLog : tsMultithreading.Checked = bMultiThreading : tsDepleteDrops.Checked = bDepleteDrops_Cannibalize
        tsRemoveEachPart.Checked = bRemoveEachPart : tsTurnOffDrills.Checked = bTurnOffDrillsWhenCutting
        tsUnlimitedStock.Checked = bUnlimitedStock : tsCheckForUpdate.Checked = bCheckForUpdate : tsAskToEject.Checked = bAskToEjectDrop
        tsGasketSync.Checked = bGasketSync : tsTurnOffDrillsBetweenSets.Checked = bTurnOffDrillsBetweenSets : tsTapOncePerFaceHeight.Checked = bTapOncePerFaceHeight
        ' The pattern 0.0## gives one to three decimals: a Backup of 2 shows as 2.0, and 1.23456
        ' shows as 1.235.
        txtBackupDistance.Text = Format(Backup, "0.0##") : txtPreDrillOffset.Text = PreDrillOffset : txtSawKerf.Text = Saw_Kerf : txtSawRPM.Text = SawRPM : txtBevelRPM.Text = BevelRPM
        txtSawBladeDia.Text = SawDia : txtPreSawOffset.Text = PreSawOffset : txtSawXOffset.Text = FenceOffset : txtFrontYOffset.Text = FrontYOffset : txtBevelKerf.Text = NullCheckSingle(BevelKerf, 4)
        ' With mBevel set, the saw extend box shows BevelDia rather than SawExtend.
        If mBevel <> -1 Then
            txtSawExtend.Text = BevelDia.ToString
        Else
            txtSawExtend.Text = SawExtend.ToString
        End If

        txtCompanyName.Text = Mfg : txtMergePath.Text = MergeLocation : txtMinAutoload.Text = MinAutoloadLength : txtOutfeedTableLength.Text = OutfeedTableLength
        txtMachineID.Text = MachineIdentifier : txtFirstPassDeduction.Text = FirstPassDeduction : txtMinYield.Text = Cannibal_Min_Yield.ToString : txtMaxDrop.Text = Cannibal_Max_Len.ToString : txtJigTool.Text = Jigtool.ToString
        txtMeasureVelocity.Text = MeasureVelocity.ToString : txtDustFabTime.Text = dDustFabTime.ToString : txtDustSawTime.Text = dDustSawTime.ToString : txtBackupVelocity.Text = dBackupVelocity.ToString : txtDefaultStockLength.Text = dDefaultStockLength.ToString
        txtAccountNumber.Text = PursuitAccountNumber.ToString : txtMiterOffsetDelay.Text = CALTENIX.MiterOffsetDelay.ToString : txtRollerPreClampOffset.Text = dPreRollerClampOffset.ToString
        txtRecessedDrillLength.Text = RecessedDrillLength.ToString
        tsUseRobot.Checked = bUseRobot : tsUseUnloader.Checked = bUseUnloader
        ' Reads SkipDoorMoveFabs from the OPTIONS table in DataDB, uses only the first row, and
        ' disposes the view right away. An empty result makes the row 0 lookup fail, which sends
        ' control to ErrHandler.
        dvSettings = GetDataView("Select SkipDoorMoveFabs from [OPTIONS]", DataDB, "", True)
        tsSkipMove.Checked = NullCheckBool(dvSettings(0)("SkipDoorMoveFabs")) : dvSettings.Dispose() : dvSettings = Nothing
        Exit Sub
ErrHandler:
        ' Errors here skip the remaining assignments and are reported the same way as in the Load
        ' handler.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Class
