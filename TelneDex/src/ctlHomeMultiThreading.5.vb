' Drives the homing screen, which sends each machine axis to its home position, shows per-axis
' progress, and then returns to the main menu. The Home button homes the enabled axis groups one
' at a time on the UI thread, or hands the work to a background thread running MultiThreadingHome
' and polls until it finishes. Both paths share the global aHomeStatus array: homing code writes
' "Homing..." and "Complete" into it, Timer1_Tick copies entries into the status labels, and the
' labels' TextChanged handler colours them. After homing, the pusher gets a final move, the
' conveyor program is run, and the screen switches back.
Imports System.Threading
Public Class ctlHomeMultiThreading
    'declare the new home axis threads
    Public tSaw As Threading.Thread
    Public tPusher As Threading.Thread
    Public tTop As Threading.Thread
    Public tFront As Threading.Thread
    Public tBottom As Threading.Thread
    Public tBack As Threading.Thread
    ''' <summary>
    ''' Thread that runs MultiThreadingHome when the multithreading switch is on; the Home button
    ''' starts it and then polls aHomeStatus rather than joining it.
    ''' </summary>
    Public tHome As Threading.Thread
    Public tBevel As Threading.Thread
    Private bSingleThreadHome As Boolean = True

    ''' <summary>
    ''' Publishes this instance through the global CurctlHomeMultithreading so other code can reach
    ''' the screen. When FEED_LEFT_TO_RIGHT is off, the three layout panels are swapped before
    ''' LoadScreen fills them in.
    ''' </summary>
    Private Sub ctlHomeMultiThreading_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CurctlHomeMultithreading = Me
        If Not FEED_LEFT_TO_RIGHT Then
            tlpSwapControls(TableLayoutPanel2, TableLayoutPanel3, TableLayoutPanel8)
        End If
        LoadScreen()
    End Sub

    Private Sub btnHome_Click(sender As Object, e As EventArgs) Handles btnHome.Click
        ' Both flags are cleared first so that a stop or halt left over from an earlier run does
        ' not abort this one before any axis moves.
        Stop_Button(0) = False
        SystemHalt = False
        'check oil level in reservoir
        If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 And Yas1.check_oil() = True Then
            OPTMSG("CUTTING OIL IS LOW OR EMPTY - ADD OIL!", False)
        End If
        btnHome.Enabled = False
        ' Every status entry is blanked so the labels go back to silver and the polling loop in
        ' the threaded path cannot see a stale "Homing..." from a previous run.
        For i = 0 To aHomeStatus.Count - 1
            aHomeStatus(i) = ""
        Next
        'Check to see if any axis are obstructing the chamber or have limit switches pressed
        If Yas1.SMStop(0, False) = True Then
            btnHome.Enabled = True
            Exit Sub
        End If
        If Stop_Button(0) = True Then
            btnHome.Enabled = True
            Exit Sub
        End If
        ' A halt raised at this point is only cleared; unlike a stop, it does not end the handler.
        If SystemHalt = True Then
            btnHome.Enabled = True
            SystemHalt = False
        End If
        'disable multithreading for Stop UM1
        If RhinoVersion = RV.v545_2 Then tsMultithreading.Checked = False
        SkipHomeToggles = False
        'HOMING OPTION 1: MANUALLY HOME EACH AXIS ONE BY ONE
        If tsMultithreading.Checked = False Then
            ' The loop body normally runs once and leaves at Exit Do. Each "Continue Do" after a
            ' halt clears SystemHalt and starts again from the first enabled group. For example, a
            ' halt while homing mTX sends the loop back to rehome mTZ. A stop instead restores the
            ' button, cursor and control, then leaves the handler, which skips the pusher backup,
            ' the conveyor program and the return to the main menu.
            Do 'Loop continuously until no more stops are active or halts are sent.
                If bHasDrills Then
                    ' This group homes in the order mTZ, mTX, mTY, and the bottom group below uses
                    ' the same Z, X, Y order. The front and back groups home their X index before
                    ' Z.
                    If tsTopOn.Checked Then
                        aHomeStatus(mTZ) = "Homing..."
                        Yas1.SMHome(mTZ, False)
                        aHomeStatus(mTZ) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                        aHomeStatus(mTX) = "Homing..."
                        Yas1.SMHome(mTX, False)
                        aHomeStatus(mTX) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                        aHomeStatus(mTY) = "Homing..."
                        Yas1.SMHome(mTY, False)
                        aHomeStatus(mTY) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                    End If
                    If tsBottomOn.Checked Then
                        aHomeStatus(mBZ) = "Homing..."
                        Yas1.SMHome(mBZ, False)
                        aHomeStatus(mBZ) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                        aHomeStatus(mBX) = "Homing..."
                        Yas1.SMHome(mBX, False)
                        aHomeStatus(mBX) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                        aHomeStatus(mBY) = "Homing..."
                        Yas1.SMHome(mBY, False)
                        aHomeStatus(mBY) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                    End If
                    If tsFrontOn.Checked Then
                        aHomeStatus(mFX) = "Homing..."
                        Yas1.SMHome(mFX, False)
                        aHomeStatus(mFX) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                        aHomeStatus(mFZ) = "Homing..."
                        Yas1.SMHome(mFZ, False)
                        aHomeStatus(mFZ) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                        aHomeStatus(mFY) = "Homing..."
                        Yas1.SMHome(mFY, False)
                        aHomeStatus(mFY) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                    End If
                    ' An index of -1 marks an axis the machine does not have. The same check
                    ' guards mStroke, mStroke2, mMiter and mBevel below, and the status labels in
                    ' Timer1_Tick.
                    If mBackX <> -1 AndAlso tsBackOn.Checked Then
                        aHomeStatus(mBackX) = "Homing..."
                        Yas1.SMHome(mBackX, False)
                        aHomeStatus(mBackX) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                        aHomeStatus(mBackZ) = "Homing..."
                        Yas1.SMHome(mBackZ, False)
                        aHomeStatus(mBackZ) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                        aHomeStatus(mBackY) = "Homing..."
                        Yas1.SMHome(mBackY, False)
                        aHomeStatus(mBackY) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                    End If
                End If
                ' The stroke axis is homed only when the saw switch is on. mStroke2 and mMiter are
                ' reached only through the Else branch, so they are skipped whenever the stroke
                ' homing ended in a halt.
                If mStroke <> -1 Then
                    If tsSawOn.Checked Then
                        aHomeStatus(mStroke) = "Homing..."
                        Yas1.SMHome(mStroke, False)
                        aHomeStatus(mStroke) = "Complete"
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        Else
                            If mStroke2 <> -1 Then
                                aHomeStatus(mStroke2) = "Homing 2..."
                                Yas1.SMHome(mStroke2, False)
                                aHomeStatus(mStroke2) = "Complete"
                                If Stop_Button(0) = True Then
                                    btnHome.Enabled = True
                                    My.Forms.frmMain.Cursor = Cursors.Default
                                    Me.Enabled = True
                                    Exit Sub
                                End If
                                If SystemHalt = True Then
                                    SystemHalt = False
                                    Continue Do
                                End If ' finish the loop
                            End If
                            If mMiter <> -1 Then
                                aHomeStatus(mMiter) = "Homing..."
                                Yas1.SMHome(mMiter, False)
                                aHomeStatus(mMiter) = "Complete"
                                If Stop_Button(0) = True Then
                                    btnHome.Enabled = True
                                    My.Forms.frmMain.Cursor = Cursors.Default
                                    Me.Enabled = True
                                    Exit Sub
                                End If
                                If SystemHalt = True Then
                                    SystemHalt = False
                                    Continue Do
                                End If ' finish the loop
                            End If
                        End If
                    End If
                    ' On v1650 the bevel stroke follows the bevel switch; on every other version
                    ' it follows the back switch. The stop and halt checks after this run even
                    ' when neither switch caused a move.
                    If mBevel <> -1 Then
                        If RhinoVersion = RV.v1650 Then
                            If tsBevelOn.Checked Then
                                aHomeStatus(mBevelStroke) = "Homing..."
                                Yas1.SMHome(mBevelStroke, False)
                                aHomeStatus(mBevelStroke) = "Complete"
                            End If
                        ElseIf tsBackOn.Checked Then
                            aHomeStatus(mBevelStroke) = "Homing..." 'both bevel and back on
                            Yas1.SMHome(mBevelStroke, False)
                            aHomeStatus(mBevelStroke) = "Complete"
                        End If
                        If Stop_Button(0) = True Then
                            btnHome.Enabled = True
                            My.Forms.frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If ' finish the loop
                    End If
                End If

                ' The pusher is homed and then moved clear. MinDim(mPusher) is added only when
                ' positive: with MinDim 2 and Backup 0.5 the target is 2 + 0.125 + 0.5 = 2.625,
                ' and with MinDim 0 it is 0.125 + 0.5 = 0.625. No halt check follows these moves,
                ' so a halt here does not restart the loop.
                If tsPusherOn.Checked Then
                    'If the pusher is on then home the pusher
                    'Home the pusher relative to the center of the chamber
                    Yas1.SMHome(mPusher, False)
                    If Stop_Button(0) = True Then
                        btnHome.Enabled = True
                        My.Forms.frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If
                    If MinDim(mPusher) > 0 Then
                        Yas1.SMMove(CSng(MinDim(mPusher) + 0.125 + Backup), mPusher, False, False, 0, False, False, 0)
                    Else
                        Yas1.SMMove(CSng(0.125 + Backup), mPusher, False, False, 0, False, False, 0)
                    End If
                    If Stop_Button(0) = True Then
                        btnHome.Enabled = True
                        My.Forms.frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If
                End If
                Exit Do
            Loop
        Else
            '=========================== USE THREADING ==============================================
            'home axis in a separate thread for each group of axis
            tHome = New Thread(Sub() MultiThreadingHome(""))
            tHome.Start()
            'while the home thread runs, check the values 
            Wait(0.5)
            Do While aHomeStatus.Contains("Homing...")
                Wait(0.25)
            Loop
            ' A stop seen after the worker finishes ends the handler the same way as in the
            ' sequential path.
            If Stop_Button(0) = True Then
                btnHome.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If
        End If
        'do a little backup

        If tsPusherOn.Checked = True Then
            Yas1.SMMove(Backup, mPusher, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then
                Halt_ALL_Runs()
                Exit Sub
            End If
            If SystemHalt = True Then SystemHalt = False
        End If
        ' The conveyor program is run only after every homing step has completed without a stop;
        ' the screen then switches back to the main menu.
        Yas1.ConveyorProgramRUN(mConveyor, -1, False)
        Enabled = True
        btnHome.Enabled = True
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
    End Sub


    ''' <summary>
    ''' Builds six named threads, each bound to the SMHome of a different object, without starting
    ''' them. A .NET Thread can be started only once, so new Thread objects have to be created
    ''' before each homing run that uses them.
    ''' </summary>
    Private Sub InitializeHomeThreads()
        If tSaw IsNot Nothing Then tSaw = Nothing
        If tTop IsNot Nothing Then tTop = Nothing
        If tFront IsNot Nothing Then tFront = Nothing
        If tBottom IsNot Nothing Then tBottom = Nothing
        If tBack IsNot Nothing Then tBack = Nothing
        If tBevel IsNot Nothing Then tBevel = Nothing
        tSaw = New Thread(AddressOf YasSawDLL.SMHome)
        tSaw.Name = "Home Saw"
        tTop = New Thread(AddressOf YasTopDLL.SMHome)
        tTop.Name = "Home Top"
        tFront = New Thread(AddressOf YasFrontDLL.SMHome)
        tFront.Name = "Home Front"
        tBottom = New Thread(AddressOf YasBottomDLL.SMHome)
        tBottom.Name = "Home Bottom"
        tBack = New Thread(AddressOf YasBackDLL.SMHome)
        tBack.Name = "Home Back"
        tBevel = New Thread(AddressOf YasBevelDLL.SMHome)
        tBevel.Name = "Home Bevel"

    End Sub
    ''' <summary>
    ''' The pusher thread is built apart from the other six, so it can be recreated without
    ''' rebuilding them.
    ''' </summary>
    Private Sub InitializePusherHomeThread()
        'home axis in a separate thread for each group of axis
        tPusher = New Thread(AddressOf YasPusherDLL.SMHome)
        tPusher.Name = "Home Pusher"
    End Sub

    ''' <summary>
    ''' Copies aHomeStatus into the labels on each tick. When the screen is no longer HomeAxis the
    ''' timer is stopped, but the rest of this tick still runs.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        'update the homing status
        If CurScreen <> ShowScreenTypes.HomeAxis Then Timer1.Stop()
        ' Each group refreshes its labels only when its guarding index is not -1, and its Y label
        ' has a separate guard because some groups have no Y axis.
        If bHasDrills Then
            If mTZ <> -1 Then
                lblTopXStatus.Text = aHomeStatus(mTX)
                If mTY <> -1 Then lblTopYStatus.Text = aHomeStatus(mTY)
                lblTopZStatus.Text = aHomeStatus(mTZ)
            End If
            If mFX <> -1 Then
                lblFrontXStatus.Text = aHomeStatus(mFX)
                If mFY <> -1 Then lblFrontYStatus.Text = aHomeStatus(mFY)
                lblFrontZStatus.Text = aHomeStatus(mFZ)
            End If
            If mBZ <> -1 Then
                lblBottomXStatus.Text = aHomeStatus(mBX)
                If mBY <> -1 Then lblBottomYStatus.Text = aHomeStatus(mBY)
                lblBottomZStatus.Text = aHomeStatus(mBZ)
            End If
            If mBackX <> -1 Then
                lblBackXStatus.Text = aHomeStatus(mBackX)
                If mBackY <> -1 Then lblBackYStatus.Text = aHomeStatus(mBackY)
                lblBackZStatus.Text = aHomeStatus(mBackZ)
            End If
        End If
        ' On versions other than v1650, the bevel stroke status goes to the back X label,
        ' replacing the back X value written above in the same tick.
        If mBevelStroke <> -1 Then
            If RhinoVersion = RV.v1650 Then
                lblBevelStatus.Text = aHomeStatus(mBevelStroke)
            Else
                'back x is used for bevel stroke on this machine
                lblBackXStatus.Text = aHomeStatus(mBevelStroke)
            End If
        End If
        'pusher
        lblPusherStatus.Text = aHomeStatus(mPusher)

        'miter
        If bHasMiter Then
            lblStrokeStatus.Text = aHomeStatus(mStroke)
            lblAngleStatus.Text = aHomeStatus(mMiter)
        End If
    End Sub

    ''' <summary>
    ''' One handler colours all fifteen status labels from their text: empty or "Waiting..." gives
    ''' silver, "Homing..." gives yellow and "Complete" gives forest green. Any other text leaves
    ''' the colour unchanged. lblBevelStatus is not in the Handles list, so its colour is never set
    ''' here.
    ''' </summary>
    Private Sub lblAngleStatus_TextChanged(sender As Object, e As EventArgs) Handles lblBackXStatus.TextChanged, lblBackYStatus.TextChanged, lblBackZStatus.TextChanged, lblBottomXStatus.TextChanged, lblBottomYStatus.TextChanged, lblBottomZStatus.TextChanged, lblTopXStatus.TextChanged, lblTopYStatus.TextChanged, lblTopZStatus.TextChanged, lblFrontXStatus.TextChanged, lblFrontYStatus.TextChanged, lblFrontZStatus.TextChanged, lblPusherStatus.TextChanged, lblStrokeStatus.TextChanged, lblAngleStatus.TextChanged
        Dim lbl As Label = sender
        If lbl.Text = "Waiting..." Or lbl.Text = "" Then lbl.BackColor = Color.Silver
        If lbl.Text = "Homing..." Then lbl.BackColor = Color.Yellow
        If lbl.Text = "Complete" Then lbl.BackColor = Color.ForestGreen
    End Sub

    ''' <summary>
    ''' Leaves the screen without homing. Its ShowScreen call differs from the one at the end of the
    ''' Home handler only in its third argument.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

End Class
