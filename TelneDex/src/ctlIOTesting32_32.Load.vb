' Runs when the control loads: it registers itself and its bottom menu, hides drill controls and
' sets spindle temperature label visibility from configuration values, then calls LoadScreen, with
' any error shown through SafelyDisplayError.
Partial Public Class ctlIOTesting32_32
    Inherits BaseUC

   Private Sub ctlIOTesting32_32_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      On Error GoTo ExceptionHandler

      CurctlIOTesting32_32 = Me
      BottomMenu = tlpBottomMenu

      ' This check only affects the front drill; the bHasDrills check below hides the other three
      ' drills independently, so both can apply.
      If DRILL_FNT = 255 Then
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

      ' Display the Spindle Temp labels if the Spindles have heating capability
      If DrillType = 2 Then
         ' In this branch labels are only switched on; an axis value of 255 leaves its label's
         ' visibility unchanged.
         If Not mTZ = 255 Then
            lblSpindleTempTop.Visible = True
         End If
         If Not mFX = 255 Then
            lblSpindleTempFront.Visible = True
         End If
         If Not mBZ = 255 Then
            lblSpindleTempBottom.Visible = True
         End If
         If Not mBackX = 255 Then
            lblSpindleTempBack.Visible = True
         End If
      Else
         ' Any DrillType other than 2 hides all four labels.
         lblSpindleTempTop.Visible = False
         lblSpindleTempFront.Visible = False
         lblSpindleTempBottom.Visible = False
         lblSpindleTempBack.Visible = False
      End If

      ' Skipped if any earlier line raises an error, because control jumps straight to the
      ' handler.
      LoadScreen()

Exit Sub

ExceptionHandler:
      SafelyDisplayError(Err.Description, "")
End Sub

End Class
