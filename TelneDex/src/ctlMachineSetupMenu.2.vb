''' <summary>
''' Routes each button on this machine-setup menu to a setup or test screen through ShowScreen, or
''' to a modal cut-test dialog. On load it registers tlpBottomMenu as BottomMenu, then enables,
''' disables or blanks buttons according to RhinoVersion, so one control serves many machine
''' variants. The click handlers for calibrate and cut test read RhinoVersion again, and calibrate
''' also reads bHasDrills, to choose between two targets. Buttons that a load case does not set keep
''' the state given in the designer.
''' </summary>
Public Class ctlMachineSetupMenu

    Private Sub btnJogAxis_Click(sender As System.Object, e As System.EventArgs) Handles btnJogAxis.Click
        ShowScreen(ShowScreenTypes.JogAxis, True, False, True)
    End Sub

    Private Sub btnIOTesting_Click(sender As System.Object, e As System.EventArgs) Handles btnIOTesting.Click
        ShowScreen(ShowScreenTypes.TestInputsOutputs, True, False, True)
    End Sub


    Private Sub btnFABTest_Click(sender As System.Object, e As System.EventArgs) Handles btnFABTest.Click
        ShowScreen(ShowScreenTypes.FABTestEnhancedDrills, True, False, True)
    End Sub

    ''' <summary>
    ''' The older calibration screen opens only when bHasDrills is False and the version is neither
    ''' V545_2 nor v145_Sigma7. For example, a machine with no drills on V545_2 still gets the
    ''' TPS4000 screen, and so does any machine that has drills.
    ''' </summary>
    Private Sub btnCalibratePlunger_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrate.Click
        ' radical 2160 has calibrate machine as first option
        If bHasDrills = False And RhinoVersion <> RV.V545_2 And RhinoVersion <> RV.v145_Sigma7 Then
            'tps3000 - old handle
            ShowScreen(ShowScreenTypes.oldcalibrateplunger, True, False, True)
        Else
            ShowScreen(ShowScreenTypes.CalibratePlungerTPS4000, True, False, True)
        End If
    End Sub

    Private Sub btnAxisParameter_Click(sender As System.Object, e As System.EventArgs) Handles btnAxisParameter.Click
        ShowScreen(ShowScreenTypes.SetupAxis, True, False, True)
    End Sub

    ''' <summary>
    ''' The Diagnostic button is wired to this handler and opens the conveyor test screen.
    ''' </summary>
    Private Sub btnTestConveyor_Click(sender As System.Object, e As System.EventArgs) Handles btnDiagnostic.Click
        ShowScreen(ShowScreenTypes.TestConveyor, True, False, True)
    End Sub

    Private Sub btnChangeSawBlade_Click(sender As System.Object, e As System.EventArgs) Handles btnChangeSawBlade.Click
        ShowScreen(ShowScreenTypes.ChangeSawBlade, True, False, True)
    End Sub

    Private Sub ctlMachineSetupMenu_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        BottomMenu = tlpBottomMenu
        ' btn1 starts disabled and blank. Only the v851PBS, ver8xx and v5 cases enable it and give
        ' it a label, so for every other version it stays inert.
        btn1.Enabled = False
        btn1.Text = ""

        ' There is no Case Else, so a version not listed here changes no buttons. Each case sets
        ' only the properties it names, and every other property keeps its designer value.
        Select Case RhinoVersion
            Case RV.V214, RV.V214_535r
                btnChangeSawBlade.Enabled = True

            Case RV.V9100, RV.V645, RV.Vmini
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = True
            Case RV.Radical, RV.Radical_FixedArm, RV.V40245_9100, RV.V535, RV.V535_Big, RV.V40265_9100, RV.V40285_9100, RV.Radical_FixedArm_BASE4, RV.V545_2
                btnChangeSawBlade.Enabled = False
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = True
            Case RV.v40163x1625
                ' Clearing the text as well as disabling the button hides it from the operator on
                ' this variant; the drill case below does the same for its unused buttons.
                btnChangeSawBlade.Text = ""
                btnCutTest.Text = ""
                btnCutTest.Enabled = False
                btnChangeSawBlade.Enabled = False
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = True
                btnDiagnostic.Enabled = False
                btnDiagnostic.Text = ""

            Case RV.V145_Bing
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = False
                btnFABTest.Enabled = False
            Case RV.V435, RV.V60245_2020, RV.v145_Sigma7
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = False
                ' drill rhinos
            Case RV.v8x8DrillAngleCutTrim, RV.V435Drill, RV.v451drill_swarm_x, RV.v445DrillSaw, RV.v8X8DrillVert_Sigma_7_1, RV.v4x8Drill_M, RV.V407Drill, RV.v426DrillSaw_Big, RV.v426NewDrill
                btnChangeSawBlade.Text = ""
                btnChangeSawBlade.Enabled = False
                btnFABTest.Enabled = False
                btnFABTest.Text = ""
                btnDiagnostic.Text = ""
                btnDiagnostic.Enabled = False
                'pbs rhinos
            Case RV.v851PBS, RV.ver8xx
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = True

                btn1.Enabled = True
                btn1.Text = "BEVEL QUICK CUT"
                'pbs rhinos
            Case RV.v5 '2023 pbs design
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = False

                btn1.Enabled = True
                btn1.Text = "BEVEL QUICK CUT"


        End Select

    End Sub

    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles btn1.Click
        ' This handler can only fire for the versions whose load case enabled btn1.
        ShowScreen(ShowScreenTypes.FABTest2Angle, True, False, True)
    End Sub

    Private Sub btnCutTest_Click(sender As Object, e As EventArgs) Handles btnCutTest.Click
        ' V214 and V645 get the dual cut-test dialog, and every other version gets the single one.
        ' Both are shown modally, so the menu waits until the dialog closes.
        If RhinoVersion = RV.V214 Or RhinoVersion = RV.V645 Then
            frmDualCutTest.ShowDialog()
        Else
            frmCutTest.ShowDialog()
        End If
    End Sub
End Class
