''' <summary>
''' Steps a pusher or stop axis through a run of manual cuts, waiting for the operator's Continue
''' before each move. Keypad buttons edit the stock length, repeat count, cut length and two trim
''' fields. Each field's Leave handler checks the entry and, when it rejects one, restores the last
''' accepted value from the matching dPrev field. btnStart_Click runs either StartCutting or
''' ManualStop, chosen by RhinoVersion. Both sequences share MASTER_POSITION(0) as the running
''' target, repeat a move while SystemHalt is set, and jump to E_STOP when Stop_Button(0) is set.
''' </summary>
Public Class ctlManualCuttingStop

    ''' <summary>
    ''' Last accepted value of each field, written back into its text box when that field's Leave
    ''' handler rejects a new entry.
    ''' </summary>
    Dim dPrevStockLen As Double
    Dim dPrevRepeat As Double
    Dim dPrevCutLen As Double
    Dim dPrevTTrim As Double
    Dim dPrevLTrim As Double
    ''' <summary>
    ''' While True, every Leave handler returns at once without checking anything; nothing in this
    ''' class sets it.
    ''' </summary>
    Dim bLoading As Boolean

    ''' <summary>
    ''' Pusher sequence. It loads the machine, makes an optional trim move, then makes one move per
    ''' repeat, each time stepping the target back by the cut length plus kerf.
    ''' </summary>
    Private Sub StartCutting()

        On Error GoTo PROC_ERR

        Dim iCtr As Integer
        Dim sglCutA As Single, sglBackupA As Single
        Dim sglMerchA As Single, sglTrimC As Single
        Dim sglAdjCutl As Single, sglPrevA As Single
        Dim sglStockLen As Single
        Dim itemp As Integer

        sglAdjCutl = 0

        'ONLY 1 SIDE PUSHER
        'THE MACHINE MUST BE LOADED BASED ON THE 'SPECIFIED STOCK LENGTH, NOT THE RT STOP!
        'PREVENTS ZERO LENGTH PARTS THAT CAN BE MADE INTO SHORTER LENGTH!
        sglStockLen = CSng(Val(txtStkLen.Text) + Backup)
        LOAD_MACHINE(sglStockLen, txtStkLen.Text, False)

        ' CInt rounds to the nearest integer, with halves going to the even value, so a stock
        ' length of 120.5 gives 120 and 121.5 gives 122.
        itemp = CInt(Val(txtStkLen.Text))

        sglTrimC = CSng(Val(txtLTrim.Text))
        sglBackupA = CSng(Val(txtTTrim.Text))  '//CHANGED AS PER INSTRUCTION - V5.3.6

        ' Both angles are fixed at 90, so neither angled branch below runs and sglAdjCutl stays 0.
        ' Stock 100 with trim 5 gives a target of 95 + MiterAdjust(90, 0).
        sglCutA = 90
        sglMerchA = 90
        If sglTrimC > 0 Then
            ' SystemHalt is cleared on entry, so the trim move repeats only if a halt is raised
            ' again during the prompt or the move.
            Do
                If SystemHalt = True Then SystemHalt = False

                If FEED_LEFT_TO_RIGHT = True Then
                    If sglCutA > 90 Then
                        sglAdjCutl = AngleCutAdd(sglCutA, sglPrevA, False)
                    End If
                Else
                    If sglCutA < 90 Then
                        sglAdjCutl = AngleCutAdd(sglCutA, sglPrevA, False)
                    End If
                End If

                MASTER_POSITION(0) = itemp - sglTrimC + MiterAdjust(sglCutA, 0) - sglAdjCutl

                lblStatusBar.Text = "PRESS CONTINUE TO MOVE ON"
                FindContinue()

                Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, 0, False, False, 0)

                If Stop_Button(0) = True Then
                    GoTo E_STOP
                End If

                If SystemHalt = False Then Exit Do
            Loop
            ' Recording the angle here makes sglPrevA equal sglCutA, so the repeat loop's waste
            ' step is skipped.
            sglPrevA = sglCutA
        Else
            ' With no trim, the target starts at the whole stock length and no move is made until
            ' the first cut.
            MASTER_POSITION(0) = itemp
        End If

        iCtr = 0
        Do While iCtr < Val(txtRepeat.Text)

            ' The trim move has already set the position, so the first pass goes straight to the
            ' cut move.
            If iCtr = 0 And sglTrimC > 0 Then GoTo NextStep

            'CHECK IF THERE'S WASTE FROM CHANGE OF ANGLE
            If sglPrevA = sglCutA Then GoTo NextStep

            ' Waste step. sglPrevA starts at 0 and becomes 90 after the first pass, so with both
            ' angles at 90 this runs only on the first pass and only when the trim is 0. Only
            ' right-to-left feed changes the target.
            Do
                If SystemHalt = True Then SystemHalt = False

                If FEED_LEFT_TO_RIGHT = False Then
                    'MERCHANT
                    MASTER_POSITION(0) = MASTER_POSITION(0) - (sglMerchA + AngleCutAdd(sglCutA, sglPrevA, False) + AngleKerf(sglCutA, 90 + sglMerchA))
                End If

                lblStatusBar.Text = "PRESS CONTINUE TO MOVE ON"
                FindContinue()

                Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, 0, False, False, 0)

                If Stop_Button(0) = True Then
                    GoTo E_STOP
                End If

                If SystemHalt = True Then
                    ' Adds back what was subtracted above so the retry computes the same target
                    ' instead of stepping twice.
                    If FEED_LEFT_TO_RIGHT = False Then MASTER_POSITION(0) = MASTER_POSITION(0) + (sglMerchA + AngleCutAdd(sglCutA, sglPrevA, False) + AngleKerf(sglCutA, 90 + sglMerchA))
                Else
                    Exit Do
                End If
            Loop

NextStep:
            Do
                If SystemHalt = True Then SystemHalt = False

                ' Example: a target of 95 with a cut length of 20 becomes 75 minus AngleKerf(90,
                ' 90 + the TTrim value).
                MASTER_POSITION(0) = MASTER_POSITION(0) - (AngleKerf(sglCutA, 90 + sglBackupA) + Val(txtCutLength.Text))

                lblStatusBar.Text = "PRESS CONTINUE TO MOVE ON"
                FindContinue()

                Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, 0, False, False, 0)

                If Stop_Button(0) = True Then
                    GoTo E_STOP
                End If

                If SystemHalt = True Then
                    ' Undoes this pass's subtraction so a halted cut is retried at the same
                    ' target.
                    MASTER_POSITION(0) = MASTER_POSITION(0) + (AngleKerf(sglCutA, 90 + sglBackupA) + Val(txtCutLength.Text))
                Else
                    Exit Do
                End If

            Loop

            ' sglMerchA is 90, equal to sglCutA, so every later pass skips the waste step.
            sglPrevA = sglMerchA
            iCtr = iCtr + 1
        Loop

        lblStatusBar.Text = "CUT COMPLETED"

        Exit Sub

E_STOP:
        ' Only the status is set here; btnStart_Click restores Enabled and the cursor once this
        ' returns.
        lblStatusBar.Text = "E-STOP"

        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The control stays disabled with a wait cursor until the chosen sequence returns. A
    ''' RhinoVersion other than the three listed runs nothing.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Me.Enabled = False
        My.Forms.frmMain.Cursor = Cursors.WaitCursor
        If RhinoVersion = RV.vRhinoPusher_1 Then
            StartCutting()
        ElseIf RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then
            ManualStop()
        End If

        Me.Enabled = True
        My.Forms.frmMain.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Publishes this instance through CurctlManualCuttingStop and hides three layout panels for
    ''' the stop versions.
    ''' </summary>
    Private Sub ctlManualCuttingStop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CurctlManualCuttingStop = Me
        If RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then
            TableLayoutPanel5.Visible = False
            TableLayoutPanel1.Visible = False
            TableLayoutPanel2.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Fills the keypad with the current text, shows it modally and copies the result back. It then
    ''' calls the Leave handler directly, so the entry is checked at once. New_Stock is set even
    ''' when that check rejects the value.
    ''' </summary>
    Private Sub btnStkLen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStkLen.Click
        On Error GoTo PROC_ERR

        My.Forms.frmKeypad.sValue = txtStkLen.Text
        My.Forms.frmKeypad.bPassCode = False
        My.Forms.frmKeypad.ShowDialog()
        txtStkLen.Text = My.Forms.frmKeypad.sValue
        txtStkLen.Focus()
        txtStkLen_leave(Nothing, Nothing)
        New_Stock = True


        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepeat.Click
        On Error GoTo PROC_ERR


        My.Forms.frmKeypad.sValue = txtRepeat.Text
        My.Forms.frmKeypad.bPassCode = False
        My.Forms.frmKeypad.ShowDialog()
        txtRepeat.Text = My.Forms.frmKeypad.sValue
        txtRepeat.Focus()
        txtRepeat_leave(Nothing, Nothing)

        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnCutLen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCutLen.Click
        On Error GoTo PROC_ERR


        My.Forms.frmKeypad.sValue = txtCutLength.Text
        My.Forms.frmKeypad.bPassCode = False
        My.Forms.frmKeypad.ShowDialog()
        txtCutLength.Text = My.Forms.frmKeypad.sValue
        txtCutLength.Focus()
        txtCutLength_leave(Nothing, Nothing)


        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Val reads only the leading number, so text such as "abc" becomes 0 and is rejected. The
    ''' stock length must also be greater than the cut length: with a cut length of 30, an entry of
    ''' 30 is rejected.
    ''' </summary>
    Private Sub txtStkLen_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStkLen.Leave
        On Error GoTo PROC_ERR

        If bLoading = True Then Exit Sub

        Dim sMsg As String
        If Val(txtStkLen.Text) <= 0 Then
            sMsg = "STOCK LENGTH IS TOO SMALL!" & vbCrLf & vbCrLf & "MUST BE AT LEAST 0"
            OptOK(sMsg, False, 0)
            txtStkLen.Text = dPrevStockLen
            txtStkLen.Focus()
            Exit Sub
        End If

        If Val(txtStkLen.Text) <= Val(txtCutLength.Text) Then
            sMsg = "STOCK LENGTH IS TOO SMALL!" & vbCrLf & vbCrLf & "MUST BE GREATER THAN CUT LENGTH"
            OptOK(sMsg, False, 0)
            txtStkLen.Text = dPrevStockLen
            txtStkLen.Focus()
            Exit Sub
        End If

        dPrevStockLen = Val(txtStkLen.Text)


        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Rejects any count of 0 or less and restores the last accepted count.
    ''' </summary>
    Private Sub txtRepeat_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRepeat.Leave
        On Error GoTo PROC_ERR

        If bLoading = True Then Exit Sub

        Dim sMsg As String
        If Val(txtRepeat.Text) <= 0 Then
            sMsg = "INVALID INPUT" & vbCrLf & vbCrLf & "MUST BE AT LEAST 0"
            OptOK(sMsg, False, 0)
            txtRepeat.Text = dPrevRepeat
            txtRepeat.Focus()
            Exit Sub
        End If


        dPrevRepeat = Val(txtRepeat.Text)


        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Cut length is stored without any check. Its relation to stock length is tested only when the
    ''' stock length is edited.
    ''' </summary>
    Private Sub txtCutLength_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCutLength.Leave
        On Error GoTo PROC_ERR
        If bLoading = True Then Exit Sub


        dPrevCutLen = Val(txtCutLength.Text)


        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnLTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLTrim.Click
        On Error GoTo PROC_ERR


        My.Forms.frmKeypad.sValue = txtLTrim.Text
        My.Forms.frmKeypad.bPassCode = False
        My.Forms.frmKeypad.ShowDialog()
        txtLTrim.Text = My.Forms.frmKeypad.sValue
        txtLTrim.Focus()
        txtLTrim_Leave(Nothing, Nothing)

        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    Private Sub btnTTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTrim.Click
        On Error GoTo PROC_ERR


        My.Forms.frmKeypad.sValue = txtTTrim.Text
        My.Forms.frmKeypad.bPassCode = False
        My.Forms.frmKeypad.ShowDialog()
        txtTTrim.Text = My.Forms.frmKeypad.sValue
        txtTTrim.Focus()
        txtTTrim_Leave(Nothing, Nothing)

        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Rejects a value that is not smaller than the current stock length and restores dPrevLTrim.
    ''' </summary>
    Private Sub txtLTrim_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLTrim.Leave

        On Error GoTo PROC_ERR
        If bLoading = True Then Exit Sub


        If Val(txtLTrim.Text) >= Val(txtStkLen.Text) Then
            Dim sMsg As String = "CUT LENGTH CANNOT EXCEED STOCK LENGTH!"
            OptOK(sMsg, False, 0)
            txtLTrim.Text = dPrevLTrim
            txtLTrim.Focus()
            Exit Sub
        End If
        dPrevLTrim = Val(txtLTrim.Text)


        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same rule as the LTrim field, checked against stock length and restored from dPrevTTrim.
    ''' </summary>
    Private Sub txtTTrim_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTTrim.Leave

        On Error GoTo PROC_ERR

        If bLoading = True Then Exit Sub

        If Val(txtTTrim.Text) >= Val(txtStkLen.Text) Then
            Dim sMsg As String = "CUT LENGTH CANNOT EXCEED STOCK LENGTH!"
            OptOK(sMsg, False, 0)
            txtTTrim.Text = dPrevTTrim
            txtTTrim.Focus()
            Exit Sub
        End If

        dPrevTTrim = Val(txtTTrim.Text)


        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Stop sequence. For each repeat it moves to the cut length, then optionally to cut length
    ''' plus Backup. A halt during either move restarts both moves for that repeat.
    ''' </summary>
    Private Sub ManualStop()
        On Error GoTo lerror


        Dim i As Integer

        For i = 1 To Val(txtRepeat.Text)

            Do
                If SystemHalt = True Then SystemHalt = False
                MASTER_POSITION(0) = CSng(Val(txtCutLength.Text))
                ' Below MinDim the operator is told to fit the jig and every move adds Jigtool.
                ' For example, a cut of 10 with MinDim 15 and Jigtool 50 moves to 60.
                If MASTER_POSITION(0) < MinDim(mPusher) Then
                    Dim sMsg As String = "ATTACH JIG TOOL"
                    OPTMSG(sMsg, False)
                End If
                lblStatusBar.Text = "PRESS CONTINUE TO MOVE TO CUT POSITION"
                FindContinue()
                lblStatusBar.Text = "MOVING TO CUT POSITION..."
                If MASTER_POSITION(0) < MinDim(mPusher) Then
                    Yas1.SMMove(MASTER_POSITION(0) + Jigtool, mPusher, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, 0, False, False, 0)
                End If
                txtPusherPosition.Text = Yas1.SMPosition(mPusher, False)
                If Stop_Button(0) = True Then GoTo E_STOP
                ' Continue Do returns to the top of the loop, clearing SystemHalt and redoing the
                ' cut move.
                If SystemHalt = True Then Continue Do


                ' When Backup is 0 there is no second move and the repeat ends after the cut move.
                If Backup > 0 Then
                    lblStatusBar.Text = "PRESS CONTINUE TO MOVE TO BACKUP POSITION"
                    FindContinue()
                    lblStatusBar.Text = "MOVING TO BACKUP POSITION..."
                    If MASTER_POSITION(0) < MinDim(mPusher) Then
                        Yas1.SMMove(MASTER_POSITION(0) + Backup + Jigtool, mPusher, False, False, 0, False, False, 0)
                    Else
                        Yas1.SMMove(MASTER_POSITION(0) + Backup, mPusher, False, False, 0, False, False, 0)
                    End If
                    txtPusherPosition.Text = Yas1.SMPosition(mPusher, False)
                    If Stop_Button(0) = True Then GoTo E_STOP
                    ' A halt during the backup move restarts from the cut move.
                    If SystemHalt = False Then Exit Do
                Else
                    Exit Do
                End If
            Loop
        Next

        lblStatusBar.Text = "CUT COMPLETED"

        Exit Sub
E_STOP:
        ' Unlike StartCutting, this stops the axis and restores Enabled and the cursor itself
        ' before returning.
        Yas1.SMHalt(mPusher, False)
        Me.Enabled = True
        My.Forms.frmMain.Cursor = Cursors.Default

        Exit Sub
lerror:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Leaves this screen for the main menu.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub


End Class
