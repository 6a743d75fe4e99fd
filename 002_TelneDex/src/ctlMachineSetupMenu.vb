''' <summary>
''' Setup menu whose buttons are enabled, disabled or blanked per RhinoVersion when the control
''' loads. Models not listed in the Load handler keep every button as the designer set it, except
''' btn1.
''' </summary>
Public Class ctlMachineSetupMenu

#Region "Setup / Utilities Graphical Menu"


    Private Sub btnJogAxis_Click(sender As System.Object, e As System.EventArgs) Handles btnJogAxis.Click
        ShowScreen(ShowScreenTypes.JogAxis, True, False, True)
    End Sub

    ''' <summary>
    ''' Show the IO screen
    ''' </summary>
    Private Sub btnIOTesting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIOTesting.Click
        ShowScreen(ShowScreenTypes.IOScreen, True, False, True)
    End Sub

    Private Sub btnFABTest_Click(sender As System.Object, e As System.EventArgs) Handles btnFABTest.Click
        ShowScreen(ShowScreenTypes.FABTestScreen, True, False, True)
    End Sub

    ''' <summary>
    ''' Define the btnCalibrate button.
    ''' The plunger calibration is performed here.  For VPC and NO PC both.
    ''' </summary>
    Private Sub btnCalibratePlunger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrate.Click
        ' Machines with drills and these three versions use the newer calibration screen. Every
        ' other model falls through to StinkerCalibrate.
        If bHasDrills = True OrElse RhinoVersion = RV.v545_2 OrElse RhinoVersion = RV.v145_Sigma7 OrElse RhinoVersion = RV.v345 Then
            ShowScreen(ShowScreenTypes.NewFABCalibrate, True, False, True)
        Else
            ShowScreen(ShowScreenTypes.StinkerCalibrate, True, False, True)

        End If
    End Sub

    ''' <summary>
    ''' Define the btnAxisParameter button.
    ''' </summary>
    Private Sub btnAxisParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAxisParameter.Click
        ShowScreen(ShowScreenTypes.FIBA20, True, False, True)
    End Sub

    ''' <summary>
    ''' Define the btnTestConveyor button.
    ''' </summary>
    Private Sub btnTestConveyor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiagnostic.Click
        ' btnDiagnostic is labelled "OLD FAB TEST" and opens the cut screen, whatever this
        ' handler's name says.
        ShowScreen(ShowScreenTypes.CutScreen, True, False, True)
    End Sub

    ''' <summary>
    ''' Define the btnChangeSawBlade button.
    ''' </summary>
    Private Sub btnChangeSawBlade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeSawBlade.Click
        ShowScreen(ShowScreenTypes.AccuFirstCutSaw, True, False, True)
    End Sub

    Private Sub ctlMachineSetupMenu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        BottomMenu = tlpBottomMenu
        'special instance , change the an  original layout
        btn1.Enabled = False
        ' btn1 starts disabled and blank on every model. Only the bevel cases below restore it, so
        ' its designer text never shows otherwise.
        btn1.Text = ""
        ' Only the first matching case runs. A button is hidden by clearing its text as well as
        ' disabling it, leaving an empty tile in the grid.
        Select Case RhinoVersion
            Case RV.v214, RV.v645, RV.v520
                btnChangeSawBlade.Enabled = True
            Case RV.v214Pusher, RV.v214Stop, RV.v245
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = True
            Case RV.vFullHeight, RV.v950Pusher, RV.v950Stop, RV.v950PLC, RV.vRail, RV.v950PusherV8, RV.v950StopV8, RV.v214Stop_2, RV.v18
                btnChangeSawBlade.Enabled = False
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = True
            Case RV.vStingerRhinoPFC, RV.vStingerRhinoPFCwStop
                btnChangeSawBlade.Text = ""
                btnCutTest.Text = ""
                btnCutTest.Enabled = False
                btnChangeSawBlade.Enabled = False
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = True
                btnDiagnostic.Enabled = False
                btnDiagnostic.Text = ""
            Case RV.v214Pusher_SC
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = False
                btnFABTest.Enabled = False
            Case RV.v645Norvenex128iPS161, RV.v764, RV.vRhinoNoBladeSaw
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = False
            Case RV.vFAB4inchd182, RV.vFAB4inchd253, RV.vFAB4inchd328, RV.vFAB4inchd164, RV.vFAB4inchd270, RV.vFAB3inchd164, RV.vFAB4inchd74, RV.vNewFABCutonlyPD, RV.vNewFABCutonlyPS
                btnChangeSawBlade.Text = ""
                btnChangeSawBlade.Enabled = False
                btnFABTest.Enabled = False
                btnFABTest.Text = ""
                btnDiagnostic.Text = ""
                btnDiagnostic.Enabled = False
            Case RV.vFAB4inchd253Bevel, RV.vFAB4inchd328Bevel
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = True
                btn1.Enabled = True
                btn1.Text = "BEVEL QUICK CUT"
            Case RV.vFAB4inchd253Bevel_SC
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = False
                btn1.Enabled = True
                btn1.Text = "BEVEL QUICK CUT"
            Case RV.v8ftGami
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = False
                btnDiagnostic.Enabled = False
        End Select
        ' This check runs after the Select, so it overrides any cut-test state the cases set for
        ' these four models.
        If (RhinoVersion = RV.vRhinoPusher_1 OrElse RhinoVersion = RV.vRhinoStop_1) OrElse (RhinoVersion = RV.vRhinoPusher_2 OrElse RhinoVersion = RV.vRhinoStop_2) Then
            btnCutTest.Text = ""
            btnCutTest.Enabled = False
        End If
    End Sub


    Private Sub btn1_Click(sender As System.Object, e As System.EventArgs) Handles btn1.Click
        ' Only reachable on bevel models, because btn1 is disabled everywhere else.
        ShowScreen(ShowScreenTypes.QuickCutAndSave, True, False, True)
    End Sub

    Private Sub btnCutTest_Click(sender As System.Object, e As System.EventArgs) Handles btnCutTest.Click
        ' Only v214 and v645 get the dual cut test. Both dialogs are modal and block this menu
        ' until they close.
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            frmDualCutTest.ShowDialog()
        Else
            frmCutTest.ShowDialog()
        End If
    End Sub

#End Region

End Class
