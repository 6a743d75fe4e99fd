''' <summary>
''' Calibration screen for the saw: the constructor wires button and radio handlers, Load registers
''' this control in CurctlCalibrateSaw, locks out bevel mode when mBevel is -1, then calls
''' LoadScreen. The motor button turns the bevel servo off or on depending on its caption.
''' </summary>
Public Class ctlCalibrateSaw

    Public Sub New()

        InitializeComponent()

        AddHandler btnSetOrigin.Click, AddressOf btnSetOrigin_Click
        AddHandler rbMiter.CheckedChanged, AddressOf rbMiter_CheckedChanged
        AddHandler rbBevel.CheckedChanged, AddressOf rbBevel_CheckedChanged
        AddHandler btnAdjustOrigin.Click, AddressOf btnAdjustOrigin_Click
        AddHandler btnCutPart.Click, AddressOf btnCutPart_Click

    End Sub

#Region "load"
    Private Sub ctlCalibrateSaw_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CurctlCalibrateSaw = Me
        ' Unchecking as well as disabling keeps bevel mode from staying selected when it cannot be
        ' used.
        If mBevel = -1 Then 'bevel saw not connected
            rbBevel.Enabled = False
            rbBevel.Checked = False
        End If

        LoadScreen()

    End Sub
#End Region

#Region "Opening Screen"

    Private Sub btnDisableMotor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisableMotor.Click

        Dim msg As String

        ' The caption is the only toggle state: any text containing "DISABLE" in any case powers
        ' the servo off, anything else powers it on, and the caption then flips.
        If btnDisableMotor.Text.ToUpper.Contains("DISABLE") Then
            Yas1.YasServoON(mBevel, False)
            btnDisableMotor.Text = "ENABLE"
            msg = "BEVEL ROTATION MOTOR DISABLED"
            Call OPTMSG(msg, False)
        Else
            Yas1.YasServoON(mBevel, True)
            btnDisableMotor.Text = "DISABLE"
            msg = "BEVEL ROTATION MOTOR ENABLED"
            Call OPTMSG(msg, False)
        End If

    End Sub

#End Region 'Opening Screen

End Class
