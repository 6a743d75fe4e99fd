' When the control loads, it records itself as CurctlIOTesting1400 and sets BottomMenu to
' tlpBottomMenu. It then hides drill and spindle-temperature controls according to DRILL_FNT,
' bHasDrills and DrillType, and calls LoadScreen; any error is passed to SafelyDisplayError.
Partial Public Class ctlIOTesting1400
    Inherits BaseUC

    Private Sub ctlIOTesting1400_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        CurctlIOTesting1400 = Me

        BottomMenu = tlpBottomMenu

        If DRILL_FNT = -1 Then
            btnFrontDrill.Visible = False
            txtFrontDrill.Visible = False
            lblFrontRPM.Visible = False
        End If

        If Not bHasDrills Then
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

        ' With DrillType 2, a label is only switched on when its value is not -1; otherwise it
        ' keeps its designer visibility. Any other type hides all four.
        If DrillType = 2 Then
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
ErrorHandler:
        ' The load stops here without retrying.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
