' Sets up the jog screen and turns pressing and releasing the jog buttons into a motor choice and
' a direction. LoadScreen does the setup. It resets the face-selection flags, picks images by feed
' direction, adjusts the layout by RhinoVersion, removes tabs and disables buttons for axes whose
' motor value is -1, and enables tmrJog. Each MouseDown handler writes the shared JogMotor and
' sets JogDir to -1 or 1, and each MouseUp handler sets JogDir back to 0, so a press followed by a
' release leaves a direction of 0. The angle and stroke handlers choose their motor from the
' caption of the selected tab. Every method reports a runtime error through SafelyDisplayError and
' then exits.
Partial Public Class ctlJogAxis9700
    Inherits BaseUC

    ''' <summary>
    ''' An error stops setup at the failing step, shows the message and exits, so later steps such
    ''' as enabling tmrJog are skipped.
    ''' </summary>
    Public Sub LoadScreen()
        On Error GoTo PROC_ERR

        ' The top face and miter start selected, and every other face flag is cleared.
        topClicked = True
        miterClicked = True

        bottomClicked = False
        frontClicked = False
        backClicked = False
        bevelClicked = False
        miterClicked = True

        Me.BottomMenu = Me.tlpBottomMenu

        Yas1.MoveBevelGateDown(-1, True)

        If bNeedToFindMotors Then Yas1.FindYasMotors(False)

        ' The saw, pusher and fab images each come in a left and a right variant, chosen by
        ' FEED_LEFT_TO_RIGHT.
        If FEED_LEFT_TO_RIGHT Then
            Me.picSaw.Image = My.Resources.RF345_500_L2
            Me.PictureBox5.Image = My.Resources.RhinoPusher_012_Left
            Me.picFab.Image = My.Resources.RF1400_500_TP31L
        Else
            Me.picSaw.Image = My.Resources.RF345_500_R2
            Me.PictureBox5.Image = My.Resources.RhinoPusher_012_Right
            Me.picFab.Image = My.Resources.RF1400_500_TP31R
        End If


        Me.lblStroke.BackColor = System.Drawing.Color.Green
        Me.lblStroke.Text = "Z"
        Me.lblStrokeBevel.BackColor = System.Drawing.Color.Green
        Me.lblStrokeBevel.Text = "Z"

        Select Case RhinoVersion
            Case RV.v9600, RV.v9700, RV.v9700FS
                picSaw.Visible = True
                Me.TableLayoutPanel12.Visible = True
                Me.TableLayoutPanel9.Visible = True
                Me.TableLayoutPanel2.Enabled = True
                Me.btnHomeSaw.Visible = True
                Me.btnHomeDrills.Visible = True
                ' Row 3 of TableLayoutPanel8 gets zero height under its designer SizeType; only
                ' the v9600FS branch switches it to Percent first.
                Me.TableLayoutPanel8.RowStyles.Item(3).Height = 0.0#
            Case RV.v9600FS
                picSaw.Visible = True
                Me.TableLayoutPanel12.Visible = True
                Me.TableLayoutPanel9.Visible = True
                Me.TableLayoutPanel2.Enabled = True
                Me.btnHomeSaw.Visible = True
                Me.btnHomeDrills.Visible = True
                Me.TableLayoutPanel8.RowStyles.Item(3).SizeType = SizeType.Percent
                Me.TableLayoutPanel8.RowStyles.Item(3).Height = 0.0#

                ' Reassigns the saw image already chosen above by the same feed test, so the
                ' picture does not change.
                If FEED_LEFT_TO_RIGHT Then
                    Me.picSaw.Image = My.Resources.RF345_500_L2
                Else
                    Me.picSaw.Image = My.Resources.RF345_500_R2
                End If
            ' Any version not listed keeps the layout from the designer.
        End Select

        ' Nothing here adds a tab back, so calling LoadScreen again cannot restore a tab it has
        ' already removed.
        If mCarousel = -1 Then
            Me.TabControl1.TabPages.Remove(Me.tabCarousel)
        End If

        If mBevel = -1 Then
            Me.TabControl1.TabPages.Remove(Me.tabBevel)
        End If

        If mMiter = -1 Then
            Me.TabControl1.TabPages.Remove(Me.tabMiter)
        End If

        If mRoller1 = -1 Then
            Me.TabControl1.TabPages.Remove(Me.tabRollers)
        End If

        ' The Y controls start enabled with a red label and are grayed out below only when mTY is
        ' -1.
        Me.lblYPos.Enabled = True
        Me.lblY.BackColor = System.Drawing.Color.Red

        If mTY = -1 Then
            Me.btnYMoveTo.Enabled = False
            Me.btnYNeg.Enabled = False
            Me.btnYPos.Enabled = False
            Me.lblYPos.Enabled = False
            Me.lblY.BackColor = System.Drawing.Color.DimGray
        End If

        If mTZ = -1 Then
            Me.btnTop.Enabled = False
            ' Calls the bottom button's click handler directly with no sender or arguments, so
            ' that handler must not rely on either.
            Me.btnBottom_Click(Nothing, Nothing)
        End If

        If mFX = -1 Then
            ' The front button stays enabled when mFX is -1, as long as bHasSharedFrontDrill is
            ' set.
            If bHasSharedFrontDrill = False Then
                Me.btnFront.Enabled = False
            End If

        End If

        If mBZ = -1 Then
            Me.btnBottom.Enabled = False
        End If

        Me.tmrJog.Enabled = True

        ' Not applies to the SMStop result before And, and VB's And does not short-circuit, so
        ' SMStop is always called; SystemHalt is cleared only when it was True and SMStop returned
        ' False.
        If Not Yas1.SMStop(mPusher, False) And SystemHalt Then SystemHalt = False

        ' Jog speed resets to 1 on every load, while pusherVelocity keeps its current value and is
        ' only redisplayed.
        Me.speed = 1
        Me.lblVelocity.Text = Format(Me.speed, UoMformat)
        Me.lblVelocityBevel.Text = Format(Me.speed, UoMformat)
        Me.txtPusherVelocity.Text = Format(Me.pusherVelocity, UoMformat)
        Me.MotorON = False

        Me.btnTop.BackColor = System.Drawing.Color.Green
        Me.btnTop.ForeColor = System.Drawing.Color.Black

        ' Without drills all four face buttons turn gray, which overrides the green just given to
        ' the top button.
        If bHasDrills = False Then
            Me.btnTop.BackColor = System.Drawing.Color.DimGray
            Me.btnFront.BackColor = System.Drawing.Color.DimGray
            Me.btnBottom.BackColor = System.Drawing.Color.DimGray
            Me.btnBack.BackColor = System.Drawing.Color.DimGray
        End If


PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnPusherNeg_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseDown
        On Error GoTo PROC_ERR

        ' Pressing sets the pusher motor with a negative direction; the matching MouseUp sets the
        ' direction back to 0.
        JogMotor = mPusher
        JogDir = -1

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnPusherPos_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseDown
        On Error GoTo PROC_ERR

        JogMotor = mPusher
        JogDir = 1

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnAngleNeg_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAngleNeg.MouseDown, btnAngleNegBevel.MouseDown
        On Error GoTo PROC_ERR

        ' The caption match ignores case and outer spaces, so " Miter " counts as MITER; on any
        ' other tab neither JogMotor nor JogDir changes.
        If Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "MITER" Then
            JogMotor = mMiter
            JogDir = -1
        ElseIf Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "BEVEL" Then
            JogMotor = mBevel
            ' For these four versions the bevel direction is inverted, so the Neg button gives
            ' JogDir 1 while other versions give -1; btnAnglePos_MouseDown mirrors this with the
            ' signs swapped.
            If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                JogDir = 1
            Else
                JogDir = -1
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnAnglePos_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAnglePos.MouseDown, btnAnglePosBevel.MouseDown
        On Error GoTo PROC_ERR

        ' If no tab is selected, reading the caption raises an error, which PROC_ERR displays.
        If Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "MITER" Then
            JogMotor = mMiter
            JogDir = 1
        ElseIf Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "BEVEL" Then
            JogMotor = mBevel
            If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                JogDir = -1
            Else
                JogDir = 1
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Release always sets the pusher motor with direction 0, whichever pusher button was pressed.
    ''' </summary>
    Private Sub btnPusherNeg_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseUp
        On Error GoTo PROC_ERR

        JogMotor = mPusher
        JogDir = 0

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnPusherPos_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseUp
        On Error GoTo PROC_ERR

        JogMotor = mPusher
        JogDir = 0

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnAngleNeg_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAngleNeg.MouseUp, btnAngleNegBevel.MouseUp
        On Error GoTo PROC_ERR

        ' On a tab other than MITER or BEVEL, JogMotor keeps its previous value, but JogDir is
        ' still set to 0 below.
        If Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "MITER" Then
            JogMotor = mMiter
        ElseIf Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "BEVEL" Then
            JogMotor = mBevel
        End If

        JogDir = 0

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnAnglePos_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAnglePos.MouseUp, btnAnglePosBevel.MouseUp
        On Error GoTo PROC_ERR

        If Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "MITER" Then
            JogMotor = mMiter
        ElseIf Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "BEVEL" Then
            JogMotor = mBevel
        End If

        JogDir = 0

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnStrokeNeg_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokeNeg.MouseDown, btnStrokeNegBevel.MouseDown
        On Error GoTo PROC_ERR

        ' Unlike the angle handlers, this sets JogDir even when the caption matches neither tab,
        ' which pairs the previous JogMotor with -1.
        If Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "MITER" Then
            JogMotor = mStroke
        ElseIf Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "BEVEL" Then
            JogMotor = mBevelStroke
        End If

        JogDir = -1

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnStrokePos_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokePos.MouseDown, btnStrokePosBevel.MouseDown
        On Error GoTo PROC_ERR

        ' Same motor choice as the Neg handler, so on the BEVEL tab both stroke buttons drive
        ' mBevelStroke and differ only in sign.
        If Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "MITER" Then
            JogMotor = mStroke
        ElseIf Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "BEVEL" Then
            JogMotor = mBevelStroke
        End If

        JogDir = 1

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnStrokeNeg_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokeNeg.MouseUp, btnStrokeNegBevel.MouseUp
        On Error GoTo PROC_ERR

        ' The motor is chosen again before the stop, so JogDir 0 is paired with the stroke motor
        ' of the tab now showing.
        If Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "MITER" Then
            JogMotor = mStroke
        ElseIf Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "BEVEL" Then
            JogMotor = mBevelStroke
        End If

        JogDir = 0

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub btnStrokePos_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokePos.MouseUp, btnStrokePosBevel.MouseUp
        On Error GoTo PROC_ERR

        ' Mirrors the Neg release: the motor is taken from the current tab, then the direction is
        ' cleared.
        If Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "MITER" Then
            JogMotor = mStroke
        ElseIf Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "BEVEL" Then
            JogMotor = mBevelStroke
        End If

        JogDir = 0

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

End Class
