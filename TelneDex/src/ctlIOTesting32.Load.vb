' On load, registers this control as the current instance and its bottom menu, hides drill
' controls for drills that are absent, shows spindle temperature labels only when DrillType is 2,
' then fills the screen through LoadScreen.
Partial Public Class ctlIOTesting32
    Inherits BaseUC

    Private Sub ctlIOTesting32_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo errHandler

        CurctlIOTesting32 = Me

        BottomMenu = tlpBottomMenu

        ' A value of -1 hides only the front drill controls, even when bHasDrills is true.
        If DRILL_FNT = -1 Then
            btnFrontDrill.Visible = False
            txtFrontDrill.Visible = False
            lblFrontRPM.Visible = False
        End If

        If bHasDrills = False Then
            btnTopDrill.Visible = False
            txtTopDrill.Visible = False
            lblTopRPM.Visible = False

            btnBottomDrill.Visible = False
            txtBottomDrill.Visible = False
            lblBottomRPM.Visible = False

            btnBackDrill.Visible = False
            txtBackDrill.Visible = False
            lblBackRPM.Visible = False
        End If

        If DrillType = 2 Then
            ' Each label is shown only when its axis value is not -1; otherwise it keeps its
            ' designer visibility.
            If mTZ <> -1 Then lblSpindleTempTop.Visible = True
            If mFX <> -1 Then lblSpindleTempFront.Visible = True
            If mBZ <> -1 Then lblSpindleTempBottom.Visible = True
            If mBackX <> -1 Then lblSpindleTempBack.Visible = True
        Else
            lblSpindleTempTop.Visible = False
            lblSpindleTempFront.Visible = False
            lblSpindleTempBottom.Visible = False
            lblSpindleTempBack.Visible = False
        End If

        LoadScreen()
        Exit Sub
' If any earlier step raises an error, the message is shown and the load ends, so LoadScreen does
' not run.
errHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Class
