''' <summary>
''' Runs roller calibration for four rollers. The constructor attaches each button's click handler.
''' Closing the form zeroes the shared FabRun part depth and roller torque, sends all four rollers
''' the same unattended move, then disposes the form. The torque, attempt-count and position fields
''' last only as long as this form instance.
''' </summary>
Public Class frmCalibrateRollers
    Dim Roller1Torque As Single
    Dim Roller2Torque As Single
    Dim Roller3Torque As Single
    Dim Roller4Torque As Single
    Dim AttemptCount As Integer
    Dim CurrentPosition As Single

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmCalibrationTorque_Load
        AddHandler btnUpdateTorques.Click, AddressOf btnUpdateTorques_Click
        ' Roller 4's torque button goes to btnSetBackTorque_Click and roller 2's to
        ' btnSetFrontTorque_Click, so changes for those rollers belong in those handlers.
        AddHandler btnRoller4Torque.Click, AddressOf btnSetBackTorque_Click
        AddHandler btnRoller2Torque.Click, AddressOf btnSetFrontTorque_Click
        AddHandler btnRoller3Torque.Click, AddressOf btnRoller3Torque_Click
        AddHandler btnRoller1Torque.Click, AddressOf btnRoller1Torque_Click
        AddHandler btnTestR4.Click, AddressOf btnTestR4_Click
        AddHandler btnTestR2.Click, AddressOf btnTestR2_Click
        AddHandler btnTestR3.Click, AddressOf btnTestR3_Click
        AddHandler btnTestR1.Click, AddressOf btnTestR1_Click
        AddHandler btnPartDepth.Click, AddressOf btnPartDepth_Click
        AddHandler btnRollerTorque.Click, AddressOf btnRollerTorque_Click
    End Sub

    Private Sub frmCalibrateRollers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' These are cleared before the moves, so no calibration depth or torque stays in FabRun
        ' after the form closes.
        FabRun.PartDepth = 0
        FabRun.RollerTorque = 0
        Yas1.Y_UnattendedMove(mRoller1, 0.25, 0)
        Yas1.Y_UnattendedMove(mRoller2, 0.25, 0)
        Yas1.Y_UnattendedMove(mRoller3, 0.25, 0)
        Yas1.Y_UnattendedMove(mRoller4, 0.25, 0)
        Me.Dispose()
    End Sub


End Class
