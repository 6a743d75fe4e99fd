Option Strict Off
Option Explicit On

Partial Public Class ctlManualCutting
  Inherits BaseUC

  Public Sub GoToEstop()
    ' Any failing step shows the error and skips every later step, including the dust shutoff and
    ' the return to main.
    On Error GoTo PROC_ERR
    ' goes to the Estop routine

    MDR(0) = False
    Yas1.ParkDrills("")
    Yas1.AllDrillsOff(False)
    Yas1.AllClampsOff()

    Yas1.YasTriggerJog(SAW_MOTOR, False)
    Yas1.YasTriggerJog(mBevelDrive, False)

    Yas1.TurnOffOutput(YELLOW_LIGHT)

    If bHasMiter Then Yas1.SMMove(0.25, mStroke, False, False, 0, False, False, 0)
    Yas1.SMHalt(mPusher, False)
    bFabRunning = False
    If bMotionLog Then ' save the log
      Call SaveMotionLog()
    End If
    ' The loaded flag ends equal to LOADER_TURNED_ON.
    AUTO_LOADER_LOADED = False
    If LOADER_TURNED_ON Then
      AUTO_LOADER_LOADED = True
    End If

    Yas1.TurnOffOutput(DUST)

    Call Return_to_main_Click()


PROC_EXIT:
    Exit Sub

PROC_ERR:
    SafelyDisplayError(Err.Description, "")
    GoTo PROC_EXIT
    Resume

  End Sub

  Private Sub txtLTrim_TextChanged(sender As Object, e As EventArgs) Handles txtLTrim.TextChanged
    ' Val reads only the leading number, so empty or non-numeric text counts as 0 and shows red,
    ' while exactly 0.125 stays white.
    If Val(txtLTrim.Text) < 0.125 Then
      txtLTrim.BackColor = Color.Red
    Else
      txtLTrim.BackColor = Color.White
    End If
  End Sub

  Private Sub txtTTrim_TextChanged(sender As Object, e As EventArgs) Handles txtTTrim.TextChanged
    If Val(txtTTrim.Text) < 0.125 Then
      txtTTrim.BackColor = Color.Red
    Else
      txtTTrim.BackColor = Color.White
    End If
  End Sub

End Class
