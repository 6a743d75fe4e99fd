Option Strict Off
Option Explicit On

Partial Public Class ctlManualCutting
  Inherits BaseUC

  Public Sub GoToEstop()
    ' Any failing step shows the error and the later steps still run, including the dust shutoff
    ' and the return to main.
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

    Call btnExit_Click(Nothing, Nothing)


PROC_EXIT:
    Exit Sub

PROC_ERR:
    SafelyDisplayError(Err.Description, "")
    Resume Next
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

  Private Sub txtStkLen_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStkLen.Leave
    On Error GoTo PROC_ERR
    If bLoading Then Exit Sub
    If Val(txtStkLen.Text) <= 0 Then
      OptOK("STOCK LENGTH IS TOO SMALL!" & vbCrLf & vbCrLf & "MUST BE AT LEAST 0", False, 0)
      txtStkLen.Text = dPrevStockLen
      txtStkLen.Focus()
      Exit Sub
    End If
    dPrevStockLen = Val(txtStkLen.Text)
    New_Stock = True
    Exit Sub
PROC_ERR:
    SafelyDisplayError(Err.Description, "")
  End Sub

  Private Sub txtRepeat_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRepeat.Leave
    On Error GoTo PROC_ERR
    If bLoading Then Exit Sub
    If Val(txtRepeat.Text) <= 0 Then
      OptOK("INVALID INPUT" & vbCrLf & vbCrLf & "MUST BE AT LEAST 1", False, 0)
      txtRepeat.Text = dPrevRepeat
      txtRepeat.Focus()
      Exit Sub
    End If
    dPrevRepeat = Val(txtRepeat.Text)
    Exit Sub
PROC_ERR:
    SafelyDisplayError(Err.Description, "")
  End Sub

  Private Sub txtHeight_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeight.Leave
    If bLoading Then Exit Sub
    dPrevHeight = Val(txtHeight.Text)
  End Sub

  Private Sub txtDepth_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDepth.Leave
    If bLoading Then Exit Sub
    dPrevDepth = Val(txtDepth.Text)
  End Sub

  Private Sub txtSquareFeed_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSquareFeed.Leave
    If bLoading Then Exit Sub
    dPrevSawFeed = Val(txtSquareFeed.Text)
  End Sub

  ''' <summary>
  ''' An angle outside the miter's range is refused and the last accepted angle is put back; the
  ''' angle pictures follow the accepted angle.
  ''' </summary>
  Private Sub txtLAngle_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLAngle.Leave
    If bLoading Then Exit Sub
    If Not AngleInRange(Val(txtLAngle.Text)) Then
      txtLAngle.Text = dPrevLAngle
      txtLAngle.Focus()
      Exit Sub
    End If
    dPrevLAngle = Val(txtLAngle.Text)
    SetAngleImages()
  End Sub

  Private Sub txtTAngle_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTAngle.Leave
    If bLoading Then Exit Sub
    If Not AngleInRange(Val(txtTAngle.Text)) Then
      txtTAngle.Text = dPrevTAngle
      txtTAngle.Focus()
      Exit Sub
    End If
    dPrevTAngle = Val(txtTAngle.Text)
    SetAngleImages()
  End Sub

  Private Function AngleInRange(ByVal Angle As Single) As Boolean
    If bHasMiter AndAlso mMiter <> -1 Then
      If Angle < MinDim(mMiter) OrElse Angle > MaxDim(mMiter) Then
        OptOK("ANGLE MUST BE BETWEEN " & MinDim(mMiter) & " AND " & MaxDim(mMiter), False, 0)
        Return False
      End If
    ElseIf Angle <> 90 Then
      OptOK("THIS MACHINE CUTS ONLY AT 90", False, 0)
      Return False
    End If
    Return True
  End Function

  ''' <summary>
  ''' Shows where the pusher and the miter are while the screen is open.
  ''' </summary>
  Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    On Error Resume Next
    If mPusher <> -1 Then txtPosition.Text = Format(Yas1.SMPosition(mPusher, True), "0.000")
    If bHasMiter AndAlso mMiter <> -1 Then txtAngle.Text = Format(Yas1.SMPosition(mMiter), "0.00")
  End Sub

  ''' <summary>
  ''' START cuts Repeat pieces of Cut Length from a stick of Stock Length: the lead trim comes off
  ''' first at the lead angle, then each piece is cut at the trail angle after the pusher has moved
  ''' it past the saw by its length and the saw kerf.
  ''' </summary>
  Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
    On Error GoTo PROC_ERR
    If Not ValidAllFields() Then Exit Sub

    btnStart.Enabled = False
    frmMain.Cursor = Cursors.WaitCursor
    Stop_Button(0) = False
    SystemHalt = False
    bFabRunning = True
    Yas1.TurnOnOutput(YELLOW_LIGHT)

    Dim dPosition As Single = Val(txtStkLen.Text)
    Dim iPiece As Integer

    If Val(txtLTrim.Text) > 0 Then
      dPosition -= Val(txtLTrim.Text)
      lblStatusBar.Text = "LEAD TRIM"
      If Not CutAt(dPosition, Val(txtLAngle.Text)) Then GoTo STOPPED
    End If

    For iPiece = 1 To CInt(Val(txtRepeat.Text))
      dPosition -= Val(txtCutLength.Text) + Saw_Kerf
      If dPosition < Val(txtTTrim.Text) Then
        lblStatusBar.Text = "STOCK USED UP AFTER " & (iPiece - 1) & " PIECES"
        Exit For
      End If
      lblStatusBar.Text = "CUTTING PIECE " & iPiece & " OF " & CInt(Val(txtRepeat.Text))
      If Not CutAt(dPosition, Val(txtTAngle.Text)) Then GoTo STOPPED
      MeasuredLength = Val(txtCutLength.Text)
      txtMeasuredLength.Text = MeasuredLength
    Next
    If iPiece > CInt(Val(txtRepeat.Text)) Then lblStatusBar.Text = "CUT COMPLETED"

    Yas1.TurnOffOutput(YELLOW_LIGHT)
    bFabRunning = False
    btnStart.Enabled = True
    frmMain.Cursor = Cursors.Default
    Exit Sub

STOPPED:
    btnStart.Enabled = True
    frmMain.Cursor = Cursors.Default
    If Stop_Button(0) Then
      lblStatusBar.Text = "E-STOP"
      GoToEstop()
    Else
      bFabRunning = False
      lblStatusBar.Text = "CUT STOPPED"
    End If
    Exit Sub
PROC_ERR:
    btnStart.Enabled = True
    frmMain.Cursor = Cursors.Default
    bFabRunning = False
    SafelyDisplayError(Err.Description, "")
  End Sub

  ''' <summary>
  ''' Moves the pusher to Position, sets the miter to Angle and runs the saw at the saw feed (or
  ''' height on machines without a miter). False on a stop, halt or failed move.
  ''' </summary>
  Private Function CutAt(ByVal Position As Single, ByVal Angle As Single) As Boolean
    If Not Yas1.SMMove(Position, mPusher) Then Return False
    If Stop_Button(0) OrElse SystemHalt Then Return False
    Dim bResult As Boolean = True
    If bHasMiter AndAlso mMiter <> -1 Then
      If Not Yas1.SMMove(Angle, mMiter) Then Return False
      If Stop_Button(0) OrElse SystemHalt Then Return False
      bResult = Yas1.RunMiterSaw(PreMiterPosition, Val(txtSquareFeed.Text))
    ElseIf SAW_EXTEND <> -1 Then
      bResult = Yas1.RunUpcutSaw(SawHeight)
    End If
    If Not bResult Then Stop_Button(0) = True
    Return bResult AndAlso Not Stop_Button(0) AndAlso Not SystemHalt
  End Function

  Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
    ' The cut in progress sees the stop at its next check and ends in GoToEstop.
    Stop_Button(0) = True
    lblStatusBar.Text = "STOPPED"
  End Sub

End Class
