''' <summary>
''' Runs a miter-saw calibration screen that cuts one test piece and then corrects either the saw
''' kerf or the X-offset from the piece's measured length. The operator picks the step in cb1 and
''' types the stock, trim, part and cut sizes through the shared frmKeypad dialog. btnStart loads
''' and measures the stock, clamps it, and builds a one-row cut list that CalculateFabRun expands
''' into a table of pusher stops. It then drives the pusher and saw through that table, checking
''' Stop_Button(0) and SystemHalt after each motion. Only a completed run enables tlpEnterValues;
''' btnUpdate adds the difference between the requested and measured lengths to Saw_Kerf or
''' FenceOffset, saves defaults and locks the panel again, so each correction follows a fresh cut.
''' </summary>
Public Class ctlCalibrateMiterSaw
    Private Sub ctlCalibrateMiterSaw_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Publishes this instance through modScreens.CurctlCalibrateMiterSaw before LoadScreen
        ' fills the fields.
        modScreens.CurctlCalibrateMiterSaw = Me
        LoadScreen()
    End Sub
    ''' <summary>
    ''' Setting SelectedIndex raises cb1_SelectedIndexChanged when the index changes, which sets
    ''' lblInfo and the btnUpdate caption for the kerf step. The stock box is refilled from
    ''' dDefaultStockLength, and the entry panel stays locked until a run completes.
    ''' </summary>
    Public Sub LoadScreen()
        cb1.SelectedIndex = 0
        txtStockSize.Text = dDefaultStockLength
        tlpEnterValues.Enabled = False
    End Sub

    ''' <summary>
    ''' Keypad round trip: the current text seeds frmKeypad.sValue, ShowDialog blocks until the
    ''' modal form closes, and whatever sValue holds then is written back. bPassCode is not set
    ''' here, so the dialog keeps whatever mode the last caller left on the shared frmKeypad.
    ''' </summary>
    Private Sub btnPartLength_Click(sender As System.Object, e As System.EventArgs) Handles btnPartLength.Click
        On Error GoTo ErrHandler
        frmKeypad.sValue = txtStockSize.Text
        frmKeypad.ShowDialog()
        txtStockSize.Text = frmKeypad.sValue
        txtStockSize.Focus()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Same round trip as btnPartLength, but bPassCode is cleared first. The trim value feeds both
    ''' FabRun.LeadTrim and TrailTrim at start and is subtracted from the stock after a run.
    ''' </summary>
    Private Sub btnTrim_Click(sender As System.Object, e As System.EventArgs) Handles btnTrim.Click
        On Error GoTo ErrHandler
        frmKeypad.sValue = txtTrim.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtTrim.Text = frmKeypad.sValue
        txtTrim.Focus()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' The cut length is both the piece length written into the cut list and the reference that
    ''' btnUpdate compares the measured value against.
    ''' </summary>
    Private Sub btnCutLength_Click(sender As System.Object, e As System.EventArgs) Handles btnCutLength.Click
        On Error GoTo ErrHandler
        frmKeypad.sValue = txtCutLength.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtCutLength.Text = frmKeypad.sValue
        txtCutLength.Focus()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Like btnPartLength, this leaves bPassCode untouched. btnStart converts txtHeight with CSng,
    ''' so it must hold a number before a run.
    ''' </summary>
    Private Sub btnHeight_Click(sender As System.Object, e As System.EventArgs) Handles btnHeight.Click
        On Error GoTo ErrHandler
        frmKeypad.sValue = txtHeight.Text
        frmKeypad.ShowDialog()
        txtHeight.Text = frmKeypad.sValue
        txtHeight.Focus()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' btnStart also converts txtDepth with CSng, so non-numeric text ends the run in its error
    ''' handler before any stock is loaded.
    ''' </summary>
    Private Sub btnDepth_Click(sender As System.Object, e As System.EventArgs) Handles btnDepth.Click
        On Error GoTo ErrHandler
        frmKeypad.sValue = txtDepth.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtDepth.Text = frmKeypad.sValue
        txtDepth.Focus()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The length measured on the finished test piece goes here; btnUpdate subtracts it from
    ''' txtCutLength.
    ''' </summary>
    Private Sub btnMeasuredValue_Click(sender As System.Object, e As System.EventArgs) Handles btnMeasuredValue.Click
        On Error GoTo ErrHandler
        frmKeypad.sValue = txtMeasuredValue.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMeasuredValue.Text = frmKeypad.sValue
        txtMeasuredValue.Focus()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' This one value sets both SquareFeed and MiterFeed when a run starts.
    ''' </summary>
    Private Sub btnMiterFeed_Click(sender As System.Object, e As System.EventArgs) Handles btnMiterFeed.Click
        On Error GoTo ErrHandler
        frmKeypad.sValue = txtMiterFeed.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMiterFeed.Text = frmKeypad.sValue
        txtMiterFeed.Focus()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnSelectPart_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectPart.Click
        ' SelectPartBool is raised before ShowScreen switches to the parts library.
        SelectPartBool = True
        ShowScreen(ShowScreenTypes.PartsLibrary, True, False, True)
    End Sub

    ''' <summary>
    ''' Copies the selected part's lead trim, height, depth and oil flag from the EXTRUSION table
    ''' into the form and FabRun, rounded to 3 decimals (a stored height of 1.23456 shows as 1.235).
    ''' Returns True when SelectedPart is empty or a row was found. It returns False, the Boolean
    ''' default, when no row matches or an error occurs.
    ''' </summary>
    Public Function UpdatePartParam() As Boolean
        On Error GoTo ErrHandler
        Dim dvTable As DataView
        If SelectedPart <> "" Then
            ' Single quotes in the part name are doubled, so a name such as 2'x4 becomes 2''x4
            ' inside the SQL literal.
            dvTable = GetDataView("SELECT * FROM EXTRUSION WHERE PART_NAME = '" & Replace(SelectedPart, "'", "''") & "'", DataDB, "", True)
            If dvTable.Table.Rows.Count > 0 Then
                ' A zero lead trim keeps the trim the operator already typed. Height and depth are
                ' always overwritten, with 0 passed as the NullCheckSingle fallback.
                If Math.Round(NullCheckSingle(dvTable(0)("LeadTrim"), 0), 3) <> 0 Then txtTrim.Text = Math.Round(NullCheckSingle(dvTable(0)("LeadTrim"), 0), 3)
                txtHeight.Text = Math.Round(NullCheckSingle(dvTable(0)("HEIGHT"), 0), 3)
                txtDepth.Text = Math.Round(NullCheckSingle(dvTable(0)("DEPTH"), 0), 3)
                FabRun.Oil = NullCheckBool(dvTable(0)("Oil"))
            Else
                ' Leaves without setting the return value, so the caller sees False.
                Exit Function
            End If
            dvTable.Dispose()
            dvTable = Nothing
        End If
        UpdatePartParam = True
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    Private Sub cb1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cb1.SelectedIndexChanged
        ' Only these two texts change the labels; any other combo text leaves lblInfo and
        ' btnUpdate as they were.
        Select Case cb1.Text
            Case "1. Set Kerf"
                lblInfo.Text = "Machine will make 90 Miter - 90 Miter cut."
                btnUpdate.Text = "Update Kerf"
            Case "2. Set X-Offset"
                ' The X-offset test uses a 45 degree lead miter when feeding left to right and 135
                ' otherwise, matching the LeadAngle that btnStart writes for this step.
                If FEED_LEFT_TO_RIGHT Then
                    lblInfo.Text = "Machine will make 45 Miter - 90 Miter cut."
                Else
                    lblInfo.Text = "Machine will make 135 Miter - 90 Miter cut."
                End If
                btnUpdate.Text = "Update X-Offset"
        End Select
    End Sub

    ''' <summary>
    ''' An error in any step is shown and the steps after it still run.
    ''' </summary>
    Public Sub GoToEstop()
        On Error GoTo ErrHandler
        MDR(0) = False

        ' Stops jogging on the saw motor, on the second saw motor when one is configured
        ' (SAW_MOTOR2 not -1) and on the bevel drive, then calls AllClampsOff.
        Yas1.YasTriggerJog(SAW_MOTOR, False)
        If SAW_MOTOR2 <> -1 Then Yas1.YasTriggerJog(SAW_MOTOR2, False)
        Yas1.YasTriggerJog(mBevelDrive, False)
        Yas1.AllClampsOff()
        Yas1.TurnOffOutput(YELLOW_LIGHT)
        bFabRunning = False
        If bMotionLog Then SaveMotionLog()
        ' AUTO_LOADER_LOADED ends up equal to LOADER_TURNED_ON: it is cleared, then set again if
        ' the loader is on.
        AUTO_LOADER_LOADED = False
        If LOADER_TURNED_ON Then AUTO_LOADER_LOADED = True
        Yas1.TurnOffOutput(DUST)
        Exit Sub
ErrHandler:
        ' The error is not passed on, so every caller goes on to set its own status text and jump
        ' to its exit.
        SafelyDisplayError(Err.Description, "GoToEStop")
        Resume Next
        Resume
    End Sub

    ''' <summary>
    ''' Applies the test-cut correction: the difference is the requested cut length minus the
    ''' measured length, added to the current setting. For example, Saw_Kerf 0.125 with cut 20 and
    ''' measured 19.98 gives a difference of 0.02 and a new kerf of 0.145.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdate.Click
        Dim diffVal As Double
        Dim newkerf As Double
        Select Case cb1.Text
            Case "1. Set Kerf"
                ' Val reads a leading number and gives 0 for empty text, so a blank measured value
                ' makes the difference the whole cut length.
                diffVal = Val(txtCutLength.Text) - Val(txtMeasuredValue.Text)
                newkerf = Math.Round((Saw_Kerf + diffVal), 4)
                Dim msg As String = "KERF WILL BE CHANGED FROM " & Math.Round(Saw_Kerf, 4) & " TO " & newkerf
                ' The new value is assigned after OptOK returns, with no branch on its outcome.
                OptOK(msg, False, 0)
                Saw_Kerf = newkerf
                ' A difference within 0.01 either way moves the combo to the
                ' X-Offset step. That fires cb1_SelectedIndexChanged and relabels the page.
                If Math.Abs(diffVal) < 0.01 Then cb1.SelectedIndex = 1
            Case "2. Set X-Offset"
                diffVal = Val(txtCutLength.Text) - Val(txtMeasuredValue.Text)
                ' Same correction applied to FenceOffset. This step never moves the combo to
                ' another step.
                newkerf = Math.Round((FenceOffset + diffVal), 4)
                Dim msg As String = "X-OFFSET WILL BE CHANGED FROM " & Math.Round(FenceOffset, 4) & " TO " & newkerf
                OptOK(msg, False, 0)
                FenceOffset = newkerf
        End Select
        ' Update_defaults runs for either step, and also for unrecognised combo text, where
        ' nothing changed. The entry panel then stays locked until the next completed run.
        Update_defaults()
        tlpEnterValues.Enabled = False
    End Sub

    ''' <summary>
    ''' Sequence: clear the stop flags, position the bevel axes, load, measure and clamp the stock,
    ''' build and expand the cut plan, then move the pusher and cut row by row. It ends by pushing
    ''' the remainder back and unlocking the entry panel. Every exit except one cut-failure stop
    ''' passes through ExitRun or ErrHandler, which re-enable the form and restore the cursor.
    ''' </summary>
    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        On Error GoTo ErrHandler
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The whole control is disabled during the run, and both exit paths re-enable it.
        Me.Enabled = False

        ' Stop and halt flags left from a previous run are cleared so the first checks below do
        ' not abort at once.
        If Stop_Button(0) Then
            Stop_Button(0) = False
        End If

        If SystemHalt Then
            SystemHalt = False
        End If

        Dim dvCutList As DataView
        Dim drMiterCuts As DataView = New DataView
        Dim drCutList As DataRowView
        Dim dPartLength As Double
        Dim dC, dD As Double
        Dim iIndex As Integer
        Dim dLastPos As Single
        PreMiterPosition = 0
        ' Val turns empty feed text into 0 for both rates.
        SquareFeed = Val(txtMiterFeed.Text)
        MiterFeed = Val(txtMiterFeed.Text)

        ' The bevel steps run only when mBevelStroke is not -1. A failed stroke move leaves
        ' through ExitRun with no status text.
        If mBevelStroke <> -1 Then
            Yas1.SMJog(mBevelDrive, 0, 0)
            If Not Yas1.SMMove(0.125, mBevelStroke, False, False, 0, False, False, 0) Then GoTo ExitRun
            If Stop_Button(0) OrElse SystemHalt Then
                Call GoToEstop()
                lblStatus.Text = "ESTOP"
                GoTo ExitRun
            End If
            Yas1.Y_UnattendedMove(mBevel, 180, 0, False)
            If Stop_Button(0) OrElse SystemHalt Then
                Call GoToEstop()
                lblStatus.Text = "ESTOP"
                GoTo ExitRun
            End If
        End If

        ' Lead and trail trim both take the one trim value.
        FabRun.LeadTrim = Val(txtTrim.Text)
        FabRun.TrailTrim = Val(txtTrim.Text)
        FabRun.PartDepth = Val(txtDepth.Text)
        FabRun.PartHeight = Val(txtHeight.Text)
        ' Unlike Val, CSng throws on text that is not a number, which lands in ErrHandler before
        ' any stock is loaded.
        PartHeight = CSng(txtHeight.Text)
        PartDepth = CSng(txtDepth.Text)
        Load_Defaults(False)
        Yas1.ParkDrills("")

Start_Process:
        ' Start_Process is the re-entry point after a SystemHalt during loading, measuring or
        ' clamping: it calls SMStop, clears the halt and loads again.
        Yas1.SMStop(0, False)

        If SystemHalt Then
            SystemHalt = False
        End If
        ' The first load length is the stock length plus Backup; for example, stock 144 with
        ' Backup 2 gives 146.
        Dim dFirstPartLength As Double = Val(txtStockSize.Text) + Backup
Cut_Part:
        If Stop_Button(0) Then
            Call GoToEstop()
            lblStatus.Text = "ESTOP"
            GoTo ExitRun
        End If

        If SystemHalt Then
            GoTo Start_Process
        End If

        LOAD_MACHINE(dFirstPartLength, Val(txtStockSize.Text), False)
Cut_Part1:
        ' From here on Stop_Button(0) is ignored in Demo mode, unlike the check at Cut_Part.
        If Stop_Button(0) And Not Demo Then
            Call GoToEstop()
            lblStatus.Text = "ESTOP"
            GoTo ExitRun
        End If

        If SystemHalt Then
            GoTo Start_Process
        End If

Cut_Part2:
        ' The pusher position read here feeds both Measure and InfeedClampPart.
        dC = CDbl(Yas1.SMPosition(mPusher, False))

        dPartLength = Measure(dC, txtStockSize.Text)
Measure1:
        ' Measure signals failure with -1. After a stop or halt is ruled out, the run aborts as an
        ' invalid measurement with the machine stopped.
        If dPartLength = -1 Then
            If Stop_Button(0) And Not Demo Then
                Call GoToEstop()
                lblStatus.Text = "ESTOP"
                GoTo ExitRun
            End If

            If SystemHalt Then
                GoTo Start_Process
            End If

            Call GoToEstop()
            lblStatus.Text = "INVALID MEASUREMENT"
            GoTo ExitRun
        End If

        FabRun.CurrentPartLength = dPartLength
        txtMeasuredLength.Text = dPartLength

Infeed_Clamp1:
        ' Same pattern for the clamp: a stop ends in ESTOP, a halt restarts loading, and any other
        ' failure aborts.
        If Not InfeedClampPart(CSng(dC), CSng(dPartLength)) Then
            If Stop_Button(0) And Not Demo Then
                Call GoToEstop()
                lblStatus.Text = "ESTOP"
                GoTo ExitRun
            End If

            If SystemHalt Then
                GoTo Start_Process
            End If

            Call GoToEstop()
            lblStatus.Text = "INFEED CLAMP FAILED"
            GoTo ExitRun
        End If
        If Not dvCutList Is Nothing Then
            dvCutList.Dispose()
            dvCutList = Nothing
        End If
        ' A fresh single-row cut list in the column layout passed to CalculateFabRun; the second
        ' argument gives one type letter per column.
        dvCutList = CreateDataView("CutListID, Length, CutLength, LeadAngle, TrailAngle, LeadAngleType, TrailAngleType, ActualLAngle, ActualTAngle", "I,D,D,D,D,S,S,D,D")
        drCutList = dvCutList.AddNew
        ' Kerf step cuts a 90/90 piece. X-offset step cuts a 45 or 135 lead miter with a 90 trail.
        ' Both use txtCutLength as the length, and other combo text leaves the new row's fields
        ' unset.
        Select Case cb1.Text
            Case "1. Set Kerf"
                drCutList.Item("CutlistID") = -1
                drCutList.Item("Length") = Val(txtCutLength.Text)
                drCutList.Item("CutLength") = Val(txtCutLength.Text)
                drCutList.Item("LeadAngle") = 90
                drCutList.Item("TrailAngle") = 90
                drCutList.Item("LeadAngleType") = "MITER"
                drCutList.Item("TrailAngleType") = "MITER"
            Case "2. Set X-Offset"
                drCutList.Item("CutlistID") = -1
                drCutList.Item("Length") = Val(txtCutLength.Text)
                drCutList.Item("CutLength") = Val(txtCutLength.Text)
                If FEED_LEFT_TO_RIGHT Then
                    drCutList.Item("LeadAngle") = 45
                Else
                    drCutList.Item("LeadAngle") = 135
                End If
                drCutList.Item("TrailAngle") = 90
                drCutList.Item("LeadAngleType") = "MITER"
                drCutList.Item("TrailAngleType") = "MITER"
        End Select
        drCutList.EndEdit()
        ' CalculateFabRun plans the rows for the measured length; Nothing means there is no plan,
        ' and the run stops.
        drMiterCuts = CType(CalculateFabRun(dvCutList, dPartLength, ""), DataView)

        If drMiterCuts Is Nothing Then
            Call GoToEstop()
            lblStatus.Text = "NO FABS FOUND"
            GoTo ExitRun
        End If

        Dim dvFabRun As DataView
        ' The executable plan: one row per operation, with the pusher position, operation type,
        ' saw location, angle and the stick end it forms.
        dvFabRun = CreateDataView("Pusher Position, Type, Location, Angle, StickEnd", "D,S,S,D,S")

        Dim sFab As String
        Dim Angle As String

        ' Row 0 of the planner output is skipped. Row 1 is also skipped when there is no lead
        ' trim, unless RhinoVersion equals the version tested.
        For iindex = 1 To drMiterCuts.Count - 1
            If iindex = 1 And FabRun.LeadTrim = 0 And RhinoVersion <> RV.v545 Then Continue For
            ' Fields are read from this comma list with TEXTRACT: field 2 is compared with SAW and
            ' field 3 holds the angle text. The location is the third comma item of FAB itself,
            ' upper-cased.
            sFab = drMiterCuts(iindex)("LENGTH") & "," & drMiterCuts(iindex)("FAB") & ",0," & drMiterCuts(iindex)("StickEnd") & ","
            drCutList = dvFabRun.AddNew
            drCutList.Item("Pusher Position") = Math.Round(Val(drMiterCuts(iindex)("LENGTH")), 3)
            ' A SAW entry becomes two CUT rows at the same pusher position. The angle before the
            ' bar closes the TRAIL end of one piece and the one after it starts the LEAD end of
            ' the next; for example, angle text 45|90 gives a TRAIL row at 45 and a LEAD row at
            ' 90.
            If TEXTRACT(sFab, 2, ",") = "SAW" Then
                drCutList.Item("Type") = "CUT"
                drCutList.Item("Location") = drMiterCuts(iindex)("fab").ToString.Split(",")(2).ToUpper
                Angle = TEXTRACT(sFab & ",", 3, ",")
                drCutList.Item("Angle") = Val(TEXTRACT(Angle & "|", 1, "|"))
                drCutList.Item("StickEnd") = "TRAIL"
                drCutList.EndEdit()
                drCutList = dvFabRun.AddNew
                drCutList.Item("Pusher Position") = Math.Round(Val(drMiterCuts(iindex)("LENGTH")), 3)
                drCutList.Item("Type") = "CUT"
                drCutList.Item("Location") = drMiterCuts(iindex)("fab").ToString.Split(",")(2).ToUpper
                drCutList.Item("Angle") = Val(TEXTRACT(Angle & "|", 2, "|"))
                drCutList.Item("StickEnd") = "LEAD"
                drCutList.EndEdit()
            Else
                ' Other operations, such as TRIM tested below, keep their type text and take
                ' StickEnd from the planner row.
                drCutList.Item("Type") = TEXTRACT(sFab, 2, ",")
                drCutList.Item("Location") = drMiterCuts(iindex)("fab").ToString.Split(",")(2).ToUpper
                drCutList.Item("Angle") = Val(TEXTRACT(sFab & ",", 3, ","))
                drCutList.Item("StickEnd") = NullCheckStr(drMiterCuts(iindex)("StickEnd"))
                drCutList.EndEdit()
            End If
        Next

        ' For each plan row: move the pusher if the position changed, then cut or trim, then
        ' handle the piece.
        For iIndex = 0 To dvFabRun.Count - 1
Move_Material:
            If SystemHalt Then
                SystemHalt = False
            End If
            MASTER_POSITION(0) = CSng(Math.Round(Val(dvFabRun(iIndex).Item("Pusher Position")), 3))
            ' The pusher moves only when the target differs from the last reached position by more
            ' than 0.001, so the TRAIL and LEAD rows of one saw cut share a single move. dLastPos
            ' starts at 0.
            If Math.Abs(dLastPos - MASTER_POSITION(0)) > 0.001 Then
                BackUpMove = 0
                ' BackUpMove is zeroed before SafeZoneCheckNew, and any non-zero value it holds
                ' afterwards causes the extra pusher move below.
                SafeZoneCheckNew(MASTER_POSITION(0), False, False)
Move_Material1:
                If Stop_Button(0) And Not Demo Then
                    Call GoToEstop()
                    lblStatus.Text = "ESTOP"
                    GoTo ExitRun
                End If

                If SystemHalt Then
                    ' A halt jumps back to Move_Material, which clears it and repeats the move.
                    GoTo Move_Material
                End If

                ' A pending slow move covers at most 8.5 units at SlowMoveVelocity. If the pusher
                ' is within 8.5 of the target it goes all the way slowly; otherwise only the first
                ' 8.5 is slow. For example, pusher at 60 and target 40 gives a slow move to 51.5,
                ' then the normal move to 40.
                If NEXT_MOVE_SLOW Then
                    If (Yas1.SMPosition(mPusher, False) - MASTER_POSITION(0)) < 8.5 Then
                        Yas1.SMVelMove(MASTER_POSITION(0), mPusher, SlowMoveVelocity, False, False, -1)
                    Else
                        Yas1.SMVelMove(CSng(Yas1.SMPosition(mPusher, False) - 8.5), mPusher, SlowMoveVelocity, False, False, -1)
                    End If

                    If Stop_Button(0) And Not Demo Then
                        Call GoToEstop()
                        lblStatus.Text = "ESTOP"
                        GoTo ExitRun
                    End If

                    If SystemHalt Then
                        GoTo Move_Material
                    End If

                    NEXT_MOVE_SLOW = False
                End If

                Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, 0, False, False, 0)
                If Stop_Button(0) And Not Demo Then
                    Call GoToEstop()
                    lblStatus.Text = "ESTOP"
                    GoTo ExitRun
                End If

                If SystemHalt Then
                    GoTo Move_Material
                End If

                If BackUpMove <> 0 Then
                    Yas1.SMMove(BackUpMove, mPusher, False, False, 0, False, False, 0)
                    If Stop_Button(0) And Not Demo Then
                        Call GoToEstop()
                        lblStatus.Text = "ESTOP"
                        GoTo ExitRun
                    End If

                    If SystemHalt Then
                        GoTo Move_Material
                    End If
                End If
                dLastPos = MASTER_POSITION(0)
            End If

Chop_Part:
            If SystemHalt Then
                SystemHalt = False
            End If
            ' A failed trim retries from Chop_Part until it succeeds or the stop button, outside
            ' Demo, ends the run.
            If dvFabRun(iIndex).Item("Type") = "TRIM" Then
                ' Without a miter head, a trim makes the next pusher move start slowly.
                If Not bHasMiter Then NEXT_MOVE_SLOW = True
                If ExecuteCutorTrim(dvFabRun(iIndex).Item("Angle"), dD, True, False, dvFabRun(iIndex).Item("Location"), 0, "", -99, False) = False Then
                    If Stop_Button(0) And Not Demo Then
                        Call GoToEstop()
                        lblStatus.Text = "ESTOP"
                        GoTo ExitRun
                    End If
                    GoTo Chop_Part
                End If
                ' With a miter, a trim angled past 90 leaves an offcut. The angle must be under 90
                ' by more than 0.001 when feeding right to left, or over 90 by more than 0.001
                ' when feeding left to right. The stroke axis then moves to MinDim(mStroke) +
                ' 0.125, the saws are stopped and waited for, and the green light stays on while
                ' the operator is told to remove the piece.
                If bHasMiter AndAlso Not FEED_LEFT_TO_RIGHT And dvFabRun(iIndex).Item("Angle") - 90 < -0.001 Then
                    Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke, False, False, 0, False, False, 0)
                    If Stop_Button(0) And Not Demo Then
                        Call GoToEstop()
                        lblStatus.Text = "ESTOP"
                        GoTo ExitRun
                    End If

                    If SystemHalt Then
                        GoTo Chop_Part
                    End If

                    If Not Yas1.StopSawsWaitForCompleteStop Then
                        Call GoToEstop()
                        lblStatus.Text = "ISSUE TURNING OFF SAW"
                        GoTo ExitRun
                    End If
                    Yas1.TurnOnOutput(GREEN_LIGHT)
                    OPTMSG("REMOVE SMALL PART", False)
                    Yas1.TurnOffOutput(GREEN_LIGHT)
                ElseIf bHasMiter AndAlso FEED_LEFT_TO_RIGHT And dvFabRun(iIndex).Item("Angle") - 90 > 0.001 Then
                    Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke, False, False, 0, False, False, 0)

                    If Stop_Button(0) And Not Demo Then
                        Call GoToEstop()
                        lblStatus.Text = "ESTOP"
                        GoTo ExitRun
                    End If

                    If SystemHalt Then
                        GoTo Chop_Part
                    End If

                    If Not Yas1.StopSawsWaitForCompleteStop Then
                        Call GoToEstop()
                        lblStatus.Text = "ISSUE TURNING OFF SAW"
                        GoTo ExitRun
                    End If
                    Yas1.TurnOnOutput(GREEN_LIGHT)
                    OPTMSG("REMOVE SMALL PART", False)
                    Yas1.TurnOffOutput(GREEN_LIGHT)
                End If
            Else
                If ExecuteCutorTrim(dvFabRun(iIndex).Item("Angle"), dD, False, False, dvFabRun(iIndex).Item("Location"), 0, "", -99, False) = False Then
                    If Stop_Button(0) Then
                        Call GoToEstop()
                        Me.Enabled = True
                        Me.Enabled = True
                        lblStatus.Text = "ESTOP"
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        ' This stop exits directly instead of through ExitRun, so it restores
                        ' Enabled and the cursor itself. Unlike the trim branch, it honours the
                        ' stop button in Demo mode too, and SystemHalt is left as it is.
                        Exit Sub
                    End If
                    GoTo Chop_Part
                End If

            End If
            ' The pusher position after the cut is stored as the current part length.
            FabRun.CurrentPartLength = Yas1.SMPosition(mPusher, False)

            ' LEAD rows raise the removal prompt only with a miter and a previous row.
            ' Left-to-right, that is when the angle rose by more than 0.001 from the previous row;
            ' right-to-left, when it dropped by more than 0.001.
            If dvFabRun(iIndex).Item("StickEnd") = "LEAD" Then
                If bHasMiter Then
                    If iIndex > 0 Then
                        If FEED_LEFT_TO_RIGHT Then
                            If ((Val(dvFabRun(iIndex - 1).Item("Angle")) - Val(dvFabRun(iIndex).Item("Angle"))) < -0.001) Then
                                Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke, False, False, 0, False, False, 0)

                                If Stop_Button(0) And Not Demo Then
                                    Call GoToEstop()
                                    lblStatus.Text = "ESTOP"
                                    GoTo ExitRun
                                End If

                                If SystemHalt Then
                                    GoTo Chop_Part
                                End If

                                If Not Yas1.StopSawsWaitForCompleteStop Then
                                    Call GoToEstop()
                                    lblStatus.Text = "ISSUE TURNING OFF SAW"
                                    GoTo ExitRun
                                End If
                                Yas1.TurnOnOutput(GREEN_LIGHT)
                                OPTMSG("REMOVE SMALL PART", False)
                                Yas1.TurnOffOutput(GREEN_LIGHT)
                            End If
                        Else
                            If Val(dvFabRun(iIndex - 1).Item("Angle")) - Val(dvFabRun(iIndex).Item("Angle")) > 0.001 Then
                                Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke, False, False, 0, False, False, 0)

                                If Stop_Button(0) And Not Demo Then
                                    Call GoToEstop()
                                    lblStatus.Text = "ESTOP"
                                    GoTo ExitRun
                                End If

                                If SystemHalt Then
                                    GoTo Chop_Part
                                End If

                                If Not Yas1.StopSawsWaitForCompleteStop Then
                                    Call GoToEstop()
                                    lblStatus.Text = "ISSUE TURNING OFF SAW"
                                    GoTo ExitRun
                                End If
                                Yas1.TurnOnOutput(GREEN_LIGHT)
                                OPTMSG("REMOVE SMALL PART", False)
                                Yas1.TurnOffOutput(GREEN_LIGHT)
                            End If
                        End If
                    End If
                End If
            Else
                ' RemovePart, and ManageDrop on the last row, are retried until they succeed.
                ' Between tries SystemHalt is cleared, and only the stop button outside Demo ends
                ' the loop.
                While 1
                    If Not RemovePart(0) Then
                        If Stop_Button(0) And Not Demo Then
                            Call GoToEstop()
                            lblStatus.Text = "ESTOP"
                            GoTo ExitRun
                        End If
                        SystemHalt = False
                    Else
                        Exit While
                    End If
                End While

                ' ManageDrop is handled only after the last plan row, using that row's angle and
                ' location.
                If iIndex = (dvFabRun.Count - 1) Then
                    While 1
                        If Not ManageDrop(False, True, 0, dvFabRun(iIndex).Item("Angle"), dvFabRun(iIndex).Item("Location")) Then
                            If Stop_Button(0) And Not Demo Then
                                Call GoToEstop()
                                lblStatus.Text = "ESTOP"
                                GoTo ExitRun
                            End If
                            SystemHalt = False
                        Else
                            Exit While
                        End If
                    End While
                End If
            End If
        Next
        ' The stock box is reduced by what this run used: stock minus cut minus trim minus kerf.
        ' For example, 144 - 20 - 0.5 - 0.125 = 123.375.
        Dim dKerf As Double = Saw_Kerf
        txtStockSize.Text = Val(txtStockSize.Text) - Val(txtCutLength.Text) - Val(txtTrim.Text) - dKerf
        lblStatus.Text = "CUTS COMPLETE -- EMPTY MACHINE"
        ' The pusher then goes to the remaining stock plus Backup at 1.75 times its normal
        ' velocity.
        Yas1.SMMove(CSng(Val(txtStockSize.Text) + Backup), mPusher, False, False, CSng(Vel(mPusher) * 1.75), False, False, 0)
        If Stop_Button(0) And Not Demo Then
            Call GoToEstop()
            lblStatus.Text = "ESTOP"
            GoTo ExitRun
        End If

        ' A halt at this stage is treated as an estop rather than a restart.
        If SystemHalt Then
            Call GoToEstop()
            lblStatus.Text = "ESTOP"
            GoTo ExitRun
        End If
        Yas1.TurnOffOutput(YELLOW_LIGHT)
        LOADER_TURNED_ON = False
        AUTO_LOADER_LOADED = False
        Yas1.YasTriggerJog(SAW_MOTOR, False)
        Yas1.SMJog(SAW_MOTOR, 0, 0)

        If Stop_Button(0) And Not Demo Then
            Call GoToEstop()
            lblStatus.Text = "ESTOP"
            GoTo ExitRun
        End If

        ' Only a run that gets this far unlocks tlpEnterValues for the measured value.
        tlpEnterValues.Enabled = True

ExitRun:
        ' Common exit: re-enables the form, restores the cursor and clears any leftover halt.
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        SystemHalt = False
        Exit Sub
ErrHandler:
        ' Errors, including CSng on non-numeric height or depth, land here; this path restores
        ' only the user interface and does not call GoToEstop.
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        SystemHalt = False
        Exit Sub
        Resume
    End Sub
End Class
