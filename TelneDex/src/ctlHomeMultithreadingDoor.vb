' Homes the machine's axes from a touch screen, either one axis at a time on the UI thread or
' through a background thread that homes groups of axes together. Both paths report progress
' through the shared aHomeStatus array. The homing code writes "Homing..." and "Complete" for each
' axis index, Timer1 copies those strings into the status labels, and the labels' TextChanged
' handler colours each one by its text. The Stop_Button(0) and SystemHalt flags are cleared when a
' run starts and checked after each step to abandon or restart it. Load calls LoadScreen, which
' sets the switches that choose which groups take part and starts the timer.
Imports System.Threading
Partial Public Class ctlHomeMultithreadingDoor
    Inherits BaseUC

    ''' <summary>
    ''' Per-group homing threads. Each is rebuilt before use because a .NET Thread can be started
    ''' only once. tHome runs MultiThreadingHome so that btnHome_Click can poll aHomeStatus while it
    ''' works.
    ''' </summary>
    Public tPusher As Thread
    Public tTop As Thread
    Public tBottom As Thread
    Public tBack As Thread
    Public tHome As Thread
    Public tRoller As Thread
    Public tRoller2 As Thread
    Public tRoller3 As Thread
    Public tRoller4 As Thread
    Private bSingleThreadHome As Boolean = True

    Private Sub ctlHomeMultithreadingDoor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CurctlHomeMultithreadingDoor = Me
        If FEED_LEFT_TO_RIGHT = True Then
            'Do nothing
        Else
            ' Only a right-to-left feed rearranges the three panels; a left-to-right feed keeps
            ' the designer layout.
            modDbsUtils.tlpSwapControls(TableLayoutPanel2, TableLayoutPanel3, TableLayoutPanel8)
        End If
        LoadScreen()
    End Sub

    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
        Dim i As Integer
        Dim msg As String
        Stop_Button(0) = False
        SystemHalt = False
        ' The oil warning is skipped on the pusher and stop variants listed here. On any other
        ' version, a low-oil result from check_oil only shows a message, and homing still goes on.
        If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 _
             And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 _
             And Yas1.check_oil() = True Then
            msg = "CUTTING OIL IS LOW OR EMPTY - ADD OIL!"
            OPTMSG(msg, False)
        End If

        ' The button stays disabled during homing and is re-enabled before each Exit Sub and at
        ' the end of a full run.
        btnHome.Enabled = False

        ' Blanking every entry clears the labels. It also makes sure no "Homing..." text left over
        ' from an earlier run keeps the threaded wait loop below spinning.
        For i = 0 To aHomeStatus.Count - 1
            aHomeStatus(i) = ""
        Next

        'If you get a E-Stop. This will exit the procedure.
        If Yas1.SMStop(0, False) Then
            btnHome.Enabled = True
            Exit Sub
        ElseIf Stop_Button(0) Then
            btnHome.Enabled = True
            Exit Sub
        ElseIf SystemHalt = True Then
            ' A halt raised before homing starts is cleared and homing continues; only an E-stop
            ' or the stop button ends the click at this point.
            btnHome.Enabled = True
            SystemHalt = False
        End If

        SkipHomeToggles = False

        'Using the single threading for Home.
        If tsMultithreading.Checked = False Then

            ' The Do loop runs once and leaves at Exit Do below. If a halt is raised after any
            ' axis, the flag is cleared and Continue Do restarts the sequence from the first
            ' enabled axis. For example, a halt while top X homes sends control back to top Z, so
            ' top Z is homed again.
            Do
                If bHasDrills Then

                    ' The top head homes Z, then X, then Y. Each axis is marked "Homing..." before
                    ' its blocking SMHome call and "Complete" after it, and the stop and halt
                    ' checks follow each axis, not the whole group.
                    If tsTopOn.Checked Then
                        aHomeStatus(mTZ) = "Homing..."
                        Yas1.SMHome(mTZ, False)
                        aHomeStatus(mTZ) = "Complete"
                        'If you get a E-Stop. This will exit the procedure.
                        If Stop_Button(0) Then
                            ' On a stop, the button, cursor and control are restored and the rest
                            ' of homing is abandoned, including the pusher and conveyor steps.
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        ElseIf SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If

                        aHomeStatus(mTX) = "Homing..."
                        Yas1.SMHome(mTX, False)
                        aHomeStatus(mTX) = "Complete"
                        'If you get a E-Stop. This will exit the procedure.
                        If Stop_Button(0) Then
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        ElseIf SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If

                        aHomeStatus(mTY) = "Homing..."
                        Yas1.SMHome(mTY, False)
                        aHomeStatus(mTY) = "Complete"
                        'If you get a E-Stop. This will exit the procedure.
                        If Stop_Button(0) Then
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        ElseIf SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If


                    End If

                    ' The bottom head follows the same Z, X, Y order as the top head.
                    If tsBottomOn.Checked Then
                        aHomeStatus(mBZ) = "Homing..."
                        Yas1.SMHome(mBZ, False)
                        aHomeStatus(mBZ) = "Complete"
                        'If you get a E-Stop. This will exit the procedure.
                        If Stop_Button(0) Then
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        ElseIf SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If

                        aHomeStatus(mBX) = "Homing..."
                        Yas1.SMHome(mBX, False)
                        aHomeStatus(mBX) = "Complete"
                        'If you get a E-Stop. This will exit the procedure.
                        If Stop_Button(0) Then
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        ElseIf SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If

                        aHomeStatus(mBY) = "Homing..."
                        Yas1.SMHome(mBY, False)
                        aHomeStatus(mBY) = "Complete"
                        'If you get a E-Stop. This will exit the procedure.
                        If Stop_Button(0) Then
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        ElseIf SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        End If

                    End If

                    ' The back head exists only when mBackX is not -1, and it homes X first, then
                    ' Z, then Y, unlike the top and bottom heads.
                    If mBackX <> -1 Then
                        If tsBackOn.Checked Then
                            aHomeStatus(mBackX) = "Homing..."
                            Yas1.SMHome(mBackX, False)
                            aHomeStatus(mBackX) = "Complete"
                            'If you get a E-Stop. This will exit the procedure.
                            If Stop_Button(0) Then
                                btnHome.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Me.Enabled = True
                                Exit Sub
                            ElseIf SystemHalt = True Then
                                SystemHalt = False
                                Continue Do
                            End If

                            aHomeStatus(mBackZ) = "Homing..."
                            Yas1.SMHome(mBackZ, False)
                            aHomeStatus(mBackZ) = "Complete"
                            'If you get a E-Stop. This will exit the procedure.
                            If Stop_Button(0) Then
                                btnHome.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Me.Enabled = True
                                Exit Sub
                            ElseIf SystemHalt = True Then
                                SystemHalt = False
                                Continue Do
                            End If

                            aHomeStatus(mBackY) = "Homing..."
                            Yas1.SMHome(mBackY, False)
                            aHomeStatus(mBackY) = "Complete"
                            'If you get a E-Stop. This will exit the procedure.
                            If Stop_Button(0) Then
                                btnHome.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Me.Enabled = True
                                Exit Sub
                            ElseIf SystemHalt = True Then
                                SystemHalt = False
                                Continue Do
                            End If

                        End If

                    End If

                End If 'End If bHasDrills

                '++++++++++++++++++++++++++++++++++++++++++++++++
                '++++++++++++++++ Roller HOME start ++++++++++++++
                '++++++++++++++++++++++++++++++++++++++++++++++++
                If bHasMiter Then
                    ' With the roller switch on, the stroke axis homes first. The miter homes only
                    ' in the Else branch, that is, when neither a stop nor a halt was raised after
                    ' the stroke.
                    If tsRollerOn.Checked Then
                        aHomeStatus(mStroke) = "Homing..."
                        Yas1.SMHome(mStroke, False)
                        aHomeStatus(mStroke) = "Complete"
                        'If you get a E-Stop. This will exit the procedure.
                        If Stop_Button(0) Then
                            btnHome.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Me.Enabled = True
                            Exit Sub
                        ElseIf SystemHalt = True Then
                            SystemHalt = False
                            Continue Do
                        Else
                            'Home Miter
                            aHomeStatus(mMiter) = "Homing..."
                            Yas1.SMHome(mMiter, False)
                            aHomeStatus(mMiter) = "Complete"

                            'If you get a E-Stop. This will exit the procedure.
                            If Stop_Button(0) Then
                                btnHome.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Me.Enabled = True
                                Exit Sub
                            ElseIf SystemHalt = True Then
                                SystemHalt = False
                                Continue Do
                            End If
                        End If
                    End If

                    ' The bevel stroke is controlled by the back-head switch, not the roller
                    ' switch.
                    If mBevel <> -1 Then
                        If tsBackOn.Checked Then
                            aHomeStatus(mBevelStroke) = "Homing..."
                            Yas1.SMHome(mBevelStroke, False)
                            aHomeStatus(mBevelStroke) = "Complete"
                        End If
                    End If
                End If

                ' Reached only when every enabled step passed without a halt, which ends the
                ' one-pass loop.
                Exit Do
            Loop

            '++++++++++++++++++++++++++++++++++++++++++++++++
            '+++++++++++++++++++ Pusher HOME start ++++++++++
            '++++++++++++++++++++++++++++++++++++++++++++++++

            If tsPusherOn.Checked Then
                'Home pusher
                Yas1.SMHome(mPusher, False)

                'If you get a E-Stop. This will exit the procedure.
                If Stop_Button(0) Then
                    btnHome.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    Exit Sub
                ElseIf MinDim(mPusher) > 0 Then 'Added 10-24-2012
                    ' When the pusher has a positive minimum dimension, the move target is built
                    ' from it. For example, MinDim 2 and Backup 1 give 2 + 0.125 + 1 = 3.125.
                    ' Otherwise the target is 0.125 + Backup, which is 1.125 for the same Backup.
                    ' A stop found right after the pusher homes skips this move.
                    Yas1.SMMove(MinDim(mPusher) + 0.125 + Backup, mPusher, False, False, 0, False, False, 0)  'Added 10-24-2012
                Else
                    Yas1.SMMove(0.125 + Backup, mPusher, False, False, 0, False, False, 0)
                End If

                'If you get a E-Stop. This will exit the procedure.
                If Stop_Button(0) Then
                    btnHome.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Me.Enabled = True
                    Exit Sub
                ElseIf SystemHalt = True Then
                    ' Unlike the axis checks inside the loop, a halt here ends the click instead
                    ' of restarting the sequence.
                    btnHome.Enabled = True
                    SystemHalt = False
                    Exit Sub
                End If
            End If

        Else 'Threading
            'Machines with drills (Top/Bottom/Back, with or without Rollers/Pusher
            'Machines with Miters only (With Rollers/Pusher.
            tHome = New Thread(AddressOf MultiThreadingHome)
            ' MultiThreadingHome runs on its own thread while this method stays in the polling
            ' loop below until homing is done.
            tHome.Start()    'Start the thread

            ' aHomeStatus was blanked above, so polling at once could find no "Homing..." entry
            ' and fall straight through. The pause gives MultiThreadingHome time to mark its first
            ' axes.
            Wait(0.5)  'Wait for homing to begin

            ' The loop ends once no entry reads "Homing...". On an error, MultiThreadingHome
            ' blanks such entries so this loop can still finish.
            Do Until Not aHomeStatus.Contains("Homing...")
                Wait(0.25)  'Wait for homing to finish
            Loop
        End If

        'Pusher backup
        If tsPusherOn.Checked Then
            ' Runs after either path. On the single-threaded path the pusher has already made the
            ' move above and now moves again, this time to Backup alone.
            Yas1.SMMove(Backup, mPusher, False, False, 0, False, False, 0)

            'If you get a E-Stop. This will exit the procedure.
            If Stop_Button(0) Then
                btnHome.Enabled = True
                frmMain.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            ElseIf SystemHalt = True Then
                btnHome.Enabled = True
                SystemHalt = False
                Exit Sub
            End If
        End If

        '++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++ Conveyor Stop ++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++
        Yas1.ConveyorProgramRUN(mConveyor, -1, False)

        'Return to Main Screen
        Me.Enabled = True
        btnHome.Enabled = True
        ' Only a run that reaches this point returns to the main menu; the early exits above leave
        ' the homing screen shown.
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)

    End Sub

    ''' <summary>
    ''' Builds fresh, unstarted threads for the three heads. Each thread targets its head's SMHome
    ''' and is started with an axis index as the argument, so one thread field can home any axis of
    ''' its head. The threads are rebuilt before every phase because a started Thread cannot be
    ''' started again.
    ''' </summary>
    Private Sub InitializeHomeThreads()
        If tTop IsNot Nothing Then tTop = Nothing
        If tBottom IsNot Nothing Then tBottom = Nothing
        If tBack IsNot Nothing Then tBack = Nothing

        tTop = New Thread(AddressOf YasTopDLL.SMHome)
        tTop.Name = "Home Top"

        tBottom = New Thread(AddressOf YasBottomDLL.SMHome)
        tBottom.Name = "Home Bottom"

        tBack = New Thread(AddressOf YasBackDLL.SMHome)
        tBack.Name = "Home Back"
    End Sub

    ''' <summary>
    ''' Works like InitializeHomeThreads for the four rollers. All four share the name "Home
    ''' Roller", so only the field tells them apart.
    ''' </summary>
    Private Sub InitializeRollerHomeThreads()
        If tRoller IsNot Nothing Then tRoller = Nothing
        If tRoller2 IsNot Nothing Then tRoller2 = Nothing
        If tRoller3 IsNot Nothing Then tRoller3 = Nothing
        If tRoller4 IsNot Nothing Then tRoller4 = Nothing

        tRoller = New Thread(AddressOf YasRoller1DLL.SMHome)
        tRoller.Name = "Home Roller"

        tRoller2 = New Thread(AddressOf YasRoller2DLL.SMHome)
        tRoller2.Name = "Home Roller"

        tRoller3 = New Thread(AddressOf YasRoller3DLL.SMHome)
        tRoller3.Name = "Home Roller"

        tRoller4 = New Thread(AddressOf YasRoller4DLL.SMHome)
        tRoller4.Name = "Home Roller"
    End Sub

    ''' <summary>
    ''' Builds the pusher thread, which is started only in the second phase of MultiThreadingHome.
    ''' </summary>
    Private Sub InitializePusherHomeThread()
        tPusher = New Thread(AddressOf YasPusherDLL.SMHome)
        tPusher.Name = "Home Pusher"

    End Sub

    ''' <summary>
    ''' Copies aHomeStatus into the labels, so the homing code reports progress by writing strings
    ''' rather than setting label text itself. Leaving the homing screen stops the timer, but this
    ''' tick still finishes its copy.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If CurScreen <> ShowScreenTypes.HomeAxis Then Timer1.Stop()

        If bHasDrills Then
            ' The top group is gated on its Z index but also reads X. The Y label is optional and
            ' is skipped when its index is -1. The bottom and back groups follow the same pattern.
            If mTZ <> -1 Then
                lblTopXStatus.Text = aHomeStatus(mTX)
                If mTY <> -1 Then lblTopYStatus.Text = aHomeStatus(mTY)
                lblTopZStatus.Text = aHomeStatus(mTZ)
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

        If RhinoVersion = RV.vDoorMachine Then
            If mRoller1 <> -1 Then lblRoller1Status.Text = aHomeStatus(mRoller1)
            If mRoller2 <> -1 Then lblRoller2Status.Text = aHomeStatus(mRoller2)
            If mRoller3 <> -1 Then lblRoller3Status.Text = aHomeStatus(mRoller3)
            If mRoller4 <> -1 Then lblRoller4Status.Text = aHomeStatus(mRoller4)
        End If

        ' The bevel stroke shares the back X label, so on machines that have one, it overwrites
        ' the back X status on every tick.
        If mBevelStroke <> -1 Then
            lblBackXStatus.Text = aHomeStatus(mBevelStroke)
        End If

        ' The pusher label is filled without a check, so mPusher must be a valid index into
        ' aHomeStatus.
        lblPusherStatus.Text = aHomeStatus(mPusher)

    End Sub

    Private Sub lblStatus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                 lblRoller1Status.TextChanged, lblPusherStatus.TextChanged, _
                 lblRoller2Status.TextChanged, lblRoller3Status.TextChanged, lblRoller4Status.TextChanged, _
                 lblTopXStatus.TextChanged, lblTopYStatus.TextChanged, lblTopZStatus.TextChanged, _
                 lblBottomXStatus.TextChanged, lblBottomYStatus.TextChanged, lblBottomZStatus.TextChanged, _
                 lblBackXStatus.TextChanged, lblBackYStatus.TextChanged, lblBackZStatus.TextChanged

        ' All fourteen status labels share this handler, and sender is cast to Label, so only
        ' labels may be wired to it.
        Dim s As System.Windows.Forms.Label = DirectCast(sender, System.Windows.Forms.Label)

        ' Text other than these four values leaves the label's previous colour in place.
        If s.Text = "Waiting..." Or s.Text = "" Then
            s.BackColor = System.Drawing.Color.Silver
        End If
        If s.Text = "Homing..." Then
            s.BackColor = System.Drawing.Color.Yellow
        End If
        If s.Text = "Complete" Then
            s.BackColor = System.Drawing.Color.ForestGreen
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

    ''' <summary>
    ''' Clears the status labels, sets up the switches (every axis group on, multithreading as
    ''' bMultiThreading), hides the groups this machine lacks and starts the status timer, as
    ''' ctlHomeMultiThreading9700.LoadScreen does.
    ''' </summary>
    Public Sub LoadScreen()
        On Error GoTo ErrorHandler
        Dim n As Integer
        lblTopXStatus.Text = ""
        lblTopYStatus.Text = ""
        lblTopZStatus.Text = ""
        lblBottomXStatus.Text = ""
        lblBottomYStatus.Text = ""
        lblBottomZStatus.Text = ""
        lblBackXStatus.Text = ""
        lblBackYStatus.Text = ""
        lblBackZStatus.Text = ""
        lblPusherStatus.Text = ""
        lblRoller1Status.Text = ""
        lblRoller2Status.Text = ""
        lblRoller3Status.Text = ""
        lblRoller4Status.Text = ""

        For Each ts As JCS.ToggleSwitch In {tsTopOn, tsBottomOn, tsBackOn, tsPusherOn, tsRollerOn, tsMultithreading}
            ts.UseAnimation = False
            SetupToggleSwitches(ts, False)
            ts.Checked = True
        Next

        ' Only the bottom, back and roller groups can be locked out here; the top and pusher
        ' switches stay on and enabled whatever their indexes are.
        If mBZ = -1 Then
            tsBottomOn.Checked = False
            tsBottomOn.Enabled = False
        End If
        If mBackX = -1 Then
            tsBackOn.Checked = False
            tsBackOn.Enabled = False
        End If
        If mRoller1 = -1 Then
            tsRollerOn.Checked = False
            tsRollerOn.Enabled = False
        End If
        tsMultithreading.Checked = bMultiThreading

        For n = 0 To aHomeStatus.Count() - 1
            aHomeStatus(n) = ""
        Next
        btnHome.Enabled = True
        Me.Enabled = True
        Timer1.Enabled = True
        Timer1.Start()
        Exit Sub
' Any runtime error above jumps here, so the remaining steps for that load, such as starting
' Timer1, are skipped.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' The threaded path of btnHome_Click: the plunge axes of the switched-on heads and the
    ''' rollers home together, then the pusher with the X axes, then the Y axes; each status reads
    ''' "Homing..." while its thread runs and "Complete" once joined.
    ''' </summary>
    Public Sub MultiThreadingHome()
        On Error GoTo Err_
        ' Threads are created fresh on every call, so a second press of Home never reuses a thread
        ' that has already run.
        InitializeHomeThreads()
        InitializeRollerHomeThreads()
        InitializePusherHomeThread()

        If bHasDrills Then
            ' Each enabled head gets its own thread, started with the axis index that its SMHome
            ' receives. Top and bottom start with Z, and the back head starts with X.
            If tsTopOn.Checked Then tTop.Start(mTZ) : aHomeStatus(mTZ) = "Homing..."
            If tsBottomOn.Checked Then tBottom.Start(mBZ) : aHomeStatus(mBZ) = "Homing..."
            If tsBackOn.Checked Then tBack.Start(mBackX) : aHomeStatus(mBackX) = "Homing..."
        End If
        ' The rollers start alongside the heads, each only when its index is set.
        If tsRollerOn.Checked Then
            If mRoller1 <> -1 Then tRoller.Start(mRoller1) : aHomeStatus(mRoller1) = "Homing..."
            If mRoller2 <> -1 Then tRoller2.Start(mRoller2) : aHomeStatus(mRoller2) = "Homing..."
            If mRoller3 <> -1 Then tRoller3.Start(mRoller3) : aHomeStatus(mRoller3) = "Homing..."
            If mRoller4 <> -1 Then tRoller4.Start(mRoller4) : aHomeStatus(mRoller4) = "Homing..."
        End If
        If bHasDrills Then
            ' Joins run in a fixed order, so a fast axis can keep showing "Homing..." until the
            ' slower threads ahead of it in this list are joined. For example, if bottom Z
            ' finishes before top Z, bottom Z stays "Homing..." until top Z's Join returns.
            If tsTopOn.Checked Then tTop.Join() : aHomeStatus(mTZ) = "Complete"
            If tsBottomOn.Checked Then tBottom.Join() : aHomeStatus(mBZ) = "Complete"
            If tsBackOn.Checked Then tBack.Join() : aHomeStatus(mBackX) = "Complete"
        End If
        If tsRollerOn.Checked Then
            If mRoller1 <> -1 Then tRoller.Join() : aHomeStatus(mRoller1) = "Complete"
            If mRoller2 <> -1 Then tRoller2.Join() : aHomeStatus(mRoller2) = "Complete"
            If mRoller3 <> -1 Then tRoller3.Join() : aHomeStatus(mRoller3) = "Complete"
            If mRoller4 <> -1 Then tRoller4.Join() : aHomeStatus(mRoller4) = "Complete"
        End If
        ' A stop during the first phase ends the method here, and the later axes are never homed.
        If Stop_Button(0) Then Exit Sub

        ' The head threads have already been started once, so they are rebuilt before the second
        ' phase.
        InitializeHomeThreads()
        ' The pusher starts alongside top X, bottom X and back Z, and it is joined only after all
        ' three head threads.
        If tsPusherOn.Checked Then tPusher.Start(mPusher) : aHomeStatus(mPusher) = "Homing..."
        If bHasDrills Then
            If tsTopOn.Checked Then tTop.Start(mTX) : aHomeStatus(mTX) = "Homing..."
            If tsBottomOn.Checked Then tBottom.Start(mBX) : aHomeStatus(mBX) = "Homing..."
            If tsBackOn.Checked Then tBack.Start(mBackZ) : aHomeStatus(mBackZ) = "Homing..."
            If tsTopOn.Checked Then tTop.Join() : aHomeStatus(mTX) = "Complete"
            If tsBottomOn.Checked Then tBottom.Join() : aHomeStatus(mBX) = "Complete"
            If tsBackOn.Checked Then tBack.Join() : aHomeStatus(mBackZ) = "Complete"
        End If
        If tsPusherOn.Checked Then tPusher.Join() : aHomeStatus(mPusher) = "Complete"
        If Stop_Button(0) Then Exit Sub

        ' The heads are rebuilt again for the Y phase. Each Start and its Join share the same -1
        ' test, so Join is never called on a thread that was not started.
        InitializeHomeThreads()
        If bHasDrills Then
            If tsTopOn.Checked AndAlso mTY <> -1 Then tTop.Start(mTY) : aHomeStatus(mTY) = "Homing..."
            If tsBottomOn.Checked AndAlso mBY <> -1 Then tBottom.Start(mBY) : aHomeStatus(mBY) = "Homing..."
            If tsBackOn.Checked AndAlso mBackY <> -1 Then tBack.Start(mBackY) : aHomeStatus(mBackY) = "Homing..."
            If tsTopOn.Checked AndAlso mTY <> -1 Then tTop.Join() : aHomeStatus(mTY) = "Complete"
            If tsBottomOn.Checked AndAlso mBY <> -1 Then tBottom.Join() : aHomeStatus(mBY) = "Complete"
            If tsBackOn.Checked AndAlso mBackY <> -1 Then tBack.Join() : aHomeStatus(mBackY) = "Complete"
        End If
        Exit Sub
' Entries still reading "Homing..." are blanked so that btnHome_Click's wait loop can end after a
' failure; entries already marked "Complete" are kept.
Err_:
        SafelyDisplayError(Err.Description, "")
        For n As Integer = 0 To aHomeStatus.Count() - 1
            If aHomeStatus(n) = "Homing..." Then aHomeStatus(n) = ""
        Next
    End Sub

End Class
