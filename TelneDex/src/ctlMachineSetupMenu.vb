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
        ShowScreen(ShowScreenTypes.IOTesting, True, False, True)
    End Sub

    Private Sub btnFABTest_Click(sender As System.Object, e As System.EventArgs) Handles btnFABTest.Click
        ShowScreen(ShowScreenTypes.FabTestNew, True, False, True)
    End Sub

    ''' <summary>
    ''' Define the btnCalibrate button.
    ''' The plunger calibration is performed here.  For VPC and NO PC both.
    ''' </summary>
    Private Sub btnCalibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrate.Click
        ' Machines with drills and these three versions use the newer calibration screen. Every
        ' other model falls through to the plunger calibration.
        If bHasDrills = True OrElse RhinoVersion = RV.v545_2 OrElse RhinoVersion = RV.v145_Sigma7 OrElse RhinoVersion = RV.v345 Then
            ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
        Else
            ShowScreen(ShowScreenTypes.CalibratePlunger, True, False, True)

        End If
    End Sub

    ''' <summary>
    ''' Define the btnAxisParameter button.
    ''' </summary>
    Private Sub btnAxisParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAxisParameter.Click
        ShowScreen(ShowScreenTypes.AxisParameters, True, False, True)
    End Sub

    ''' <summary>
    ''' Define the btnDiagnostic button.
    ''' </summary>
    Private Sub btnDiagnostic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiagnostic.Click
        ' btnDiagnostic is labelled "OLD FAB TEST" and opens the cut screen.
        ShowScreen(ShowScreenTypes.FABTest, True, False, True)
    End Sub

    ''' <summary>
    ''' Define the btnChangeSawBlade button.
    ''' </summary>
    Private Sub btnChangeSawBlade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeSawBlade.Click
        ShowScreen(ShowScreenTypes.ChangeSawBlade, True, False, True)
    End Sub

    Private Sub ctlMachineSetupMenu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        BottomMenu = tlpBottomMenu
        'special instance , change the an  original layout
        btn1.Enabled = False
        ' btn1 starts disabled and blank on every model; no model case below enables it, so its
        ' designer text never shows.
        btn1.Text = ""
        ' Only the first matching case runs. A button is hidden by clearing its text as well as
        ' disabling it, leaving an empty tile in the grid.
        Select Case RhinoVersion
            Case RV.v214, RV.v645
                btnChangeSawBlade.Enabled = True
            Case RV.v245
                btnChangeSawBlade.Enabled = True
                btnCalibrate.Enabled = True
                btnFABTest.Enabled = True
        End Select
        ' This check runs after the Select, so it overrides any cut-test state the cases set for
        ' these four models.
        If (RhinoVersion = RV.vRhinoPusher_1 OrElse RhinoVersion = RV.vRhinoStop_1) OrElse (RhinoVersion = RV.vRhinoPusher_2 OrElse RhinoVersion = RV.vRhinoStop_2) Then
            btnCutTest.Text = ""
            btnCutTest.Enabled = False
        End If
    End Sub


    Private Sub btn1_Click(sender As System.Object, e As System.EventArgs) Handles btn1.Click
        ' Only reachable where btn1 is enabled; the Load handler leaves it disabled.
        ShowScreen(ShowScreenTypes.BevelCut, True, False, True)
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
