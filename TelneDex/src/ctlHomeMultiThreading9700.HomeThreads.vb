' Homes the machine's servo axes in ordered tranches of parallel threads, one thread per axis
' group. btnHome_Click clears the status array, disables the form and starts MultiThreadingHome on
' its own thread. It then polls bFinishedLoadingAllThreads until homing ends. MultiThreadingHome
' starts group threads with an axis index, joins them and writes "Homing..." or "Complete" into
' aHomeStatus at that index. Timer1 copies those strings into labels, and one shared TextChanged
' handler colours each label by its text. A started Thread cannot be started again, so
' InitializeHomeThreads rebuilds the saw, drill, back and bevel threads before each tranche that
' reuses them.
Imports YaskawaControls
Imports System.Threading
Partial Public Class ctlHomeMultiThreading9700
    Inherits BaseUC

    'Thread 

    Public Sub MultiThreadingHome(Optional ByVal Motors As String = "")
        ' Any runtime error jumps to Err_, which shows the message and still sets the finished
        ' flag so the UI polling loop in btnHome_Click ends.
        On Error GoTo Err_
        ' Cleared here as well as in btnHome_Click; the UI thread waits on this flag.
        bFinishedLoadingAllThreads = False
        'Saw
        'Pusher
        'Top
        'Bottom
        'Back
        'Bevel
        'Roller1
        'Roller2
        'Roller3
        'Roller4

        'Initialize Our Threads

        'INITIALIZE HOME THREADS
        InitializeHomeThreads()
        ' The pusher, roller and gripper threads are built only once because each is started at
        ' most once per run. The saw, drill, back and bevel threads are rebuilt later between
        ' tranches.
        InitializePusherHomeThread()
        InitializeRollerHomeThreads()
        ' The gripper thread exists only when both flags are set, and every later use of tGripper
        ' is guarded by the same test.
        If OffloaderSystem And bUseUnloader Then InitalizeGripperHomeThread()
        ' Homing runs only when Motors is empty; for any other value the method skips straight to
        ' setting the finished flag.
        If Motors = "" Then
            'Saw
            If mStroke <> -1 Then
                ' Tranche 1 starts with the saw stroke and, inside the same stroke guard, the
                ' bevel stroke. The bevel thread is passed mBevelStroke, while its guard tests
                ' mBevel.
                If tsSawOn.Checked = True Then
                    tSaw.Start(mStroke)
                    aHomeStatus(mStroke) = "Homing..."
                End If
                If mBevel <> -1 Then
                    If tsBevelOn.Checked Then
                        tBevel.Start(mBevelStroke)
                        aHomeStatus(mBevelStroke) = "Homing..."
                    End If
                End If
            End If

            If bHasDrills Then
                If bHasSharedFrontDrill Then
                    ' The shared front drill is homed synchronously on this thread, before any
                    ' drill thread starts, so the drill Z threads below begin only after it
                    ' returns.
                    Yas1.SMHome(mFZ, False)
                    ' Stop_Button(0) is checked only after the front drill home returns; a stop
                    ' then restores the cursor and the form and leaves without starting more
                    ' threads.
                    If Stop_Button(0) Then
                        btnHome.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Me.Enabled = True
                        Exit Sub
                    End If
                End If


                'Top
                If tsTopOn.Checked = True Then
                    ' Tranche 1 homes the Z axes of the top and bottom drills and the back drill's
                    ' X axis, all in parallel with the saw.
                    tTop.Start(mTZ)
                    aHomeStatus(mTZ) = "Homing..."
                End If

                'Bottom
                If tsBottomOn.Checked = True Then
                    tBottom.Start(mBZ)
                    aHomeStatus(mBZ) = "Homing..."
                End If

                If mBackX <> -1 Then
                    'Back
                    If tsBackOn.Checked Then
                        tBack.Start(mBackX)
                        aHomeStatus(mBackX) = "Homing..."
                    End If
                End If
            End If

            If bHasMiter Then
                'Saw Join
                If tsSawOn.Checked = True Then
                    ' On miter machines the saw and bevel stroke threads are joined before the
                    ' rollers start. On other machines the rollers start while the saw may still
                    ' be homing.
                    tSaw.Join()
                    aHomeStatus(mStroke) = "Complete"
                End If

                If mBevel <> -1 Then
                    If tsBevelOn.Checked Then
                        tBevel.Join()
                        aHomeStatus(mBevelStroke) = "Complete"
                    End If
                End If
            End If


            'Roller1
            If mRoller1 <> -1 Then
                If tsRollerOn.Checked Then
                    ' All four rollers share the single tsRollerOn switch. A roller whose index is
                    ' -1 is skipped both here and at its join.
                    tRoller1.Start(mRoller1)
                    aHomeStatus(mRoller1) = "Homing..."
                End If
            End If
            'Roller2
            If mRoller2 <> -1 Then
                If tsRollerOn.Checked Then
                    tRoller2.Start(mRoller2)
                    aHomeStatus(mRoller2) = "Homing..."
                End If
            End If
            'Roller3
            If mRoller3 <> -1 Then
                If tsRollerOn.Checked Then
                    tRoller3.Start(mRoller3)
                    aHomeStatus(mRoller3) = "Homing..."
                End If
            End If

            'Roller4
            If mRoller4 <> -1 Then
                If tsRollerOn.Checked Then
                    tRoller4.Start(mRoller4)
                    aHomeStatus(mRoller4) = "Homing..."
                End If
            End If

            If bHasDrills Then
                'Top
                If tsTopOn.Checked = True Then
                    ' The drill joins come after the roller starts, so the rollers home while the
                    ' drill Z moves finish.
                    tTop.Join()
                    aHomeStatus(mTZ) = "Complete"
                End If

                'Bottom
                If tsBottomOn.Checked = True Then
                    tBottom.Join()
                    aHomeStatus(mBZ) = "Complete"
                End If

                If mBackX <> -1 Then
                    'Back
                    If tsBackOn.Checked Then
                        tBack.Join()
                        aHomeStatus(mBackX) = "Complete"
                    End If
                End If
            End If

            'Roller1 Join
            If mRoller1 <> -1 Then
                If tsRollerOn.Checked Then
                    tRoller1.Join()
                    aHomeStatus(mRoller1) = "Complete"
                End If
            End If
            'Roller2 Join
            If mRoller2 <> -1 Then
                If tsRollerOn.Checked Then
                    tRoller2.Join()
                    aHomeStatus(mRoller2) = "Complete"
                End If
            End If

            ' Roller3 and Roller4 are joined only for these versions.
            If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS _
                OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                'Roller3 Join
                If mRoller3 <> -1 Then
                    If tsRollerOn.Checked Then
                        tRoller3.Join()
                        aHomeStatus(mRoller3) = "Complete"
                    End If
                End If
                'Roller4 Join
                If mRoller4 <> -1 Then
                    If tsRollerOn.Checked Then
                        tRoller4.Join()
                        aHomeStatus(mRoller4) = "Complete"
                    End If
                End If
            End If

            'start the next tranche of homing threads
            InitializeHomeThreads()

            'Gripper
            If OffloaderSystem And bUseUnloader Then
                If tsGripperOn.Checked = True Then
                    ' The pusher and gripper start in tranche 2 but are joined only at the end of
                    ' tranche 3, so they run across both tranches.
                    tGripper.Start(mGripper)
                    aHomeStatus(mGripper) = "Homing..."
                End If
            End If
            'Pusher
            If tsPusherOn.Checked = True Then
                tPusher.Start(mPusher)
                aHomeStatus(mPusher) = "Homing..."
            End If
            If bHasDrills Then
                'Top
                If tsTopOn.Checked = True Then
                    ' The same top and bottom threads now home the X axes. The back thread homes
                    ' mBackZ, but only when mBackX is configured.
                    tTop.Start(mTX)
                    aHomeStatus(mTX) = "Homing..."
                End If

                'Bottom
                If tsBottomOn.Checked = True Then
                    tBottom.Start(mBX)
                    aHomeStatus(mBX) = "Homing..."
                End If


                If mBackX <> -1 Then

                    If tsBackOn.Checked Then
                        tBack.Start(mBackZ)
                        aHomeStatus(mBackZ) = "Homing..."
                    End If
                End If
                'Top
                If tsTopOn.Checked = True Then
                    tTop.Join()
                    aHomeStatus(mTX) = "Complete"
                End If

                'Bottom
                If tsBottomOn.Checked = True Then
                    tBottom.Join()
                    aHomeStatus(mBX) = "Complete"
                End If

                If mBackX <> -1 Then

                    If tsBackOn.Checked Then
                        tBack.Join()
                        aHomeStatus(mBackZ) = "Complete"
                    End If
                End If

            End If 'bHasDrills

            'Start the next tranche of homing threads
            InitializeHomeThreads()

            If bHasMiter Then
                'Saw
                If tsSawOn.Checked Then
                    ' The saw thread now homes mMiter, the angle axis, after the stroke finished
                    ' in tranche 1.
                    tSaw.Start(mMiter)
                    aHomeStatus(mMiter) = "Homing..."
                End If

            End If

            ' The top and bottom Y axes are both gated on mTY alone; mBY is not tested before it
            ' is used as an index.
            If mTY <> -1 Then

                If tsTopOn.Checked Then
                    tTop.Start(mTY)
                    aHomeStatus(mTY) = "Homing..."
                End If

                If tsBottomOn.Checked Then
                    tBottom.Start(mBY)
                    aHomeStatus(mBY) = "Homing..."
                End If

            End If

            If mBackY <> -1 Then
                If tsBackOn.Checked Then
                    tBack.Start(mBackY)
                    aHomeStatus(mBackY) = "Homing..."
                End If
            End If

            If mTY <> -1 Then
                If tsTopOn.Checked Then
                    tTop.Join()
                    aHomeStatus(mTY) = "Complete"
                End If

                If tsBottomOn.Checked Then
                    tBottom.Join()
                    aHomeStatus(mBY) = "Complete"
                End If
            End If

            If mBackY <> -1 Then

                If tsBackOn.Checked Then
                    tBack.Join()
                    aHomeStatus(mBackY) = "Complete"
                End If
            End If

            ' The pusher, gripper and saw joins come last, so the method does not finish until
            ' every thread started in tranche 3 and the long-running pusher and gripper are done.
            If tsPusherOn.Checked Then
                tPusher.Join()
                aHomeStatus(mPusher) = "Complete"
            End If
            If OffloaderSystem And bUseUnloader Then
                'Gripper
                If tsGripperOn.Checked = True Then
                    tGripper.Join()
                    aHomeStatus(mGripper) = "Complete"
                End If
            End If

            If bHasMiter Then
                'Saw  Join
                If tsSawOn.Checked = True Then
                    tSaw.Join()
                    aHomeStatus(mMiter) = "Complete"
                End If
            End If

            ' The door table lift output is switched off only when rollers were homed, the output
            ' index is configured and PreDoorTableState is False.
            If tsRollerOn.Checked AndAlso DOOR_TABLE_LIFT > -1 Then
                If PreDoorTableState = False Then Call Yas1.TurnOffOutput(DOOR_TABLE_LIFT)
            End If
        End If
        ' Setting the flag releases the UI thread waiting in btnHome_Click.
        bFinishedLoadingAllThreads = True
        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")
        bFinishedLoadingAllThreads = True
        Exit Sub
        Resume
        Resume Next
    End Sub

    ''' <summary>
    ''' Builds a fresh unstarted thread for each of the saw, top, bottom, back and bevel groups.
    ''' Each thread runs SMHome on that group's own YASKAWA instance, with the axis index passed to
    ''' Start.
    ''' </summary>
    Private Sub InitializeHomeThreads()
        Dim yasSaw, yasTop, yasBottom, yasBack, yasBevel As YASKAWA
        'Release the current threads
        If Not tSaw Is Nothing Then tSaw = Nothing
        If Not tTop Is Nothing Then tTop = Nothing
        If Not tBottom Is Nothing Then tBottom = Nothing
        If Not tBack Is Nothing Then tBack = Nothing
        If Not tBevel Is Nothing Then tBevel = Nothing


        yasSaw = YasSawDLL
        ' The lambda captures the local yasSaw and unboxes the Start argument with CInt, so Start
        ' must be given an integer axis index such as mStroke.
        tSaw = New Thread(New ParameterizedThreadStart(Sub(x) yasSaw.SMHome(CInt(x), False)))
        tSaw.Name = "Home Saw"

        yasTop = YasTopDLL
        tTop = New Thread(New ParameterizedThreadStart(Sub(x) yasTop.SMHome(CInt(x), False)))
        tTop.Name = "Home Top"

        yasBottom = YasBottomDLL
        tBottom = New Thread(New ParameterizedThreadStart(Sub(x) yasBottom.SMHome(CInt(x), False)))
        tBottom.Name = "Home Bottom"

        yasBack = YasBackDLL
        tBack = New Thread(New ParameterizedThreadStart(Sub(x) yasBack.SMHome(CInt(x), False)))
        tBack.Name = "Home Back"

        yasBevel = YasBevelDLL
        tBevel = New Thread(New ParameterizedThreadStart(Sub(x) yasBevel.SMHome(CInt(x), False)))
        tBevel.Name = "Home Bevel"

    End Sub

    ''' <summary>
    ''' Same pattern as InitializeHomeThreads, for the four roller axes. It is called once per
    ''' homing run because each roller thread starts at most once.
    ''' </summary>
    Private Sub InitializeRollerHomeThreads()
        Dim yasRoller1, yasRoller2, yasRoller3, yasRoller4 As YASKAWA

        If Not tRoller1 Is Nothing Then tRoller1 = Nothing
        If Not tRoller2 Is Nothing Then tRoller2 = Nothing
        If Not tRoller3 Is Nothing Then tRoller3 = Nothing
        If Not tRoller4 Is Nothing Then tRoller4 = Nothing

        yasRoller1 = YasRoller1DLL
        tRoller1 = New Thread(New ParameterizedThreadStart(Sub(x) yasRoller1.SMHome(CInt(x), False)))
        tRoller1.Name = "Home Roller"

        yasRoller2 = YasRoller2DLL
        tRoller2 = New Thread(New ParameterizedThreadStart(Sub(x) yasRoller2.SMHome(CInt(x), False)))
        tRoller2.Name = "Home Roller"

        yasRoller3 = YasRoller3DLL
        tRoller3 = New Thread(New ParameterizedThreadStart(Sub(x) yasRoller3.SMHome(CInt(x), False)))
        tRoller3.Name = "Home Roller"

        yasRoller4 = YasRoller4DLL
        tRoller4 = New Thread(New ParameterizedThreadStart(Sub(x) yasRoller4.SMHome(CInt(x), False)))
        tRoller4.Name = "Home Roller"

    End Sub

    ''' <summary>
    ''' Creates the pusher thread, which is started in tranche 2 and joined at the end of the run.
    ''' </summary>
    Private Sub InitializePusherHomeThread()
        Dim yasPusher As YASKAWA

        yasPusher = YasPusherDLL
        tPusher = New Thread(New ParameterizedThreadStart(Sub(x) yasPusher.SMHome(CInt(x), False)))
        tPusher.Name = "Home Pusher"

    End Sub

    ''' <summary>
    ''' Creates the gripper thread. It is called only when OffloaderSystem and bUseUnloader are both
    ''' true, matching every use of tGripper.
    ''' </summary>
    Private Sub InitalizeGripperHomeThread()
        Dim yasGripper As YASKAWA

        yasGripper = YasGripperDLL
        tGripper = New Thread(New ParameterizedThreadStart(Sub(x) yasGripper.SMHome(CInt(x), False)))
        tGripper.Name = "Home Gripper"

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so it is the only place the worker's aHomeStatus strings reach the
    ''' labels.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Leaving the home screen stops the timer, but this tick still finishes updating the
        ' labels.
        If CurScreen <> ShowScreenTypes.HomeAxis Then Timer1.Stop()

        If bHasDrills Then
            'Top Status
            If mTZ <> -1 Then
                ' Top X and Z are shown whenever the top Z axis exists. Y is shown only if mTY is
                ' configured, and the bottom and back groups follow the same rule.
                lblTopXStatus.Text = aHomeStatus(mTX)
                If mTY <> -1 Then
                    lblTopYStatus.Text = aHomeStatus(mTY)
                End If
                lblTopZStatus.Text = aHomeStatus(mTZ)
            End If
            'Bottom Status
            If mBZ <> -1 Then
                lblBottomXStatus.Text = aHomeStatus(mBX)
                If mBY <> -1 Then
                    lblBottomYStatus.Text = aHomeStatus(mBY)
                End If
                lblBottomZStatus.Text = aHomeStatus(mBZ)
            End If
            'Back Status
            If mBackX <> -1 Then
                lblBackXStatus.Text = aHomeStatus(mBackX)
                If mBackY <> -1 Then
                    lblBackYStatus.Text = aHomeStatus(mBackY)
                End If
                lblBackZStatus.Text = aHomeStatus(mBackZ)
            End If
        End If
        If bHasDoorMachineCabinet Then
            'Roller 1
            If mRoller1 <> -1 Then lblRoller1Status.Text = aHomeStatus(mRoller1)
            'Roller 2
            If mRoller2 <> -1 Then lblRoller2Status.Text = aHomeStatus(mRoller2)
            'Roller 3
            If mRoller3 <> -1 Then lblRoller3Status.Text = aHomeStatus(mRoller3)
            'Roller 4
            If mRoller4 <> -1 Then lblRoller4Status.Text = aHomeStatus(mRoller4)
        End If
        If mBevelStroke <> -1 Then
            ' On the listed versions the bevel has its own label. On any other version the bevel
            ' status is written into lblBackXStatus, overwriting the back X value set earlier in
            ' this tick.
            If RhinoVersion = RV.v1650 OrElse RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS _
                OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                lblBevelStatus.Text = aHomeStatus(mBevelStroke)
            Else
                lblBackXStatus.Text = aHomeStatus(mBevelStroke)
            End If
        End If

        If OffloaderSystem And bUseUnloader Then
            'Gripper
            lblGripperStatus.Text = aHomeStatus(mGripper)
        End If
        'Pusher
        lblPusherStatus.Text = aHomeStatus(mPusher)

        If bHasMiter Then
            'Saw Status
            lblStrokeStatus.Text = aHomeStatus(mStroke)
            lblAngleStatus.Text = aHomeStatus(mMiter)
        End If
    End Sub


    ''' <summary>
    ''' One handler serves every status label. Empty or "Waiting..." gives silver, "Homing..."
    ''' yellow and "Complete" green; any other text leaves the colour unchanged.
    ''' </summary>
    Private Sub lblAngleStatus_TextChanged(sender As Object, e As EventArgs) Handles lblAngleStatus.TextChanged, lblBackZStatus.TextChanged, lblBackYStatus.TextChanged, lblBackXStatus.TextChanged, lblBottomZStatus.TextChanged, lblBottomYStatus.TextChanged, lblBottomXStatus.TextChanged, lblPusherStatus.TextChanged, lblStrokeStatus.TextChanged, lblTopZStatus.TextChanged, lblTopYStatus.TextChanged, lblTopXStatus.TextChanged, lblBevelStatus.TextChanged, lblRoller1Status.TextChanged, lblRoller2Status.TextChanged, lblRoller3Status.TextChanged, lblRoller4Status.TextChanged, lblGripperStatus.TextChanged
        Dim lbl As Label
        lbl = CType(sender, Label)

        If lbl.Text = "Waiting..." Or lbl.Text = "" Then
            lbl.BackColor = Color.Silver
        ElseIf lbl.Text = "Homing..." Then
            lbl.BackColor = Color.Yellow
        ElseIf lbl.Text = "Complete" Then
            lbl.BackColor = Color.ForestGreen
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Calls ShowScreen with the home-axis screen type and three True flags.
        Call ShowScreen(ShowScreenTypes.HomeAxis, True, True, True)
    End Sub

    ''' <summary>
    ''' Homes the machine as ctlHomeMultithreadingDoor does: MultiThreadingHome runs on its own
    ''' thread, starts one thread per axis group and waits for them; Timer1 shows each status.
    ''' </summary>
    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
        Dim i As Integer
        Try
            ' The stop flag and SystemHalt are cleared first, so a stop left over from an earlier
            ' run cannot end this one at once.
            Stop_Button(0) = False
            SystemHalt = False
            ' The oil check is skipped for the four Rhino pusher and stop versions. For other
            ' versions a True result from check_oil only shows a message, and homing continues.
            If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 _
                 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 _
                 And Yas1.check_oil() = True Then
                OPTMSG("CUTTING OIL IS LOW OR EMPTY - ADD OIL!", False)
            End If

            btnHome.Enabled = False

            ' Every slot is blanked, including axes not used on this machine, so all labels start
            ' silver.
            For i = 0 To aHomeStatus.Count - 1
                aHomeStatus(i) = ""
            Next

            ' If SMStop(0, False) returns True or stop is pressed, the run is abandoned before the
            ' form is disabled or any thread starts.
            If Yas1.SMStop(0, False) OrElse Stop_Button(0) Then
                btnHome.Enabled = True
                Exit Sub
            End If

            Me.Enabled = False
            frmMain.Cursor = Cursors.WaitCursor
            Timer1.Start()
            bFinishedLoadingAllThreads = False
            ' MultiThreadingHome is started with no argument, so Motors is empty and every enabled
            ' group is homed.
            tHome = New Thread(AddressOf MultiThreadingHome)
            tHome.Start()    'Start the thread
            ' The UI thread polls the flag in 0.25 steps through Wait instead of blocking on a
            ' Join.
            Do Until bFinishedLoadingAllThreads
                Wait(0.25)  'Wait for homing to finish
            Loop

            frmMain.Cursor = Cursors.Default
            Me.Enabled = True
            btnHome.Enabled = True
            ' If stop was pressed during homing the screen stays on the home page; otherwise a
            ' completed run moves to the main menu.
            If Stop_Button(0) Then Exit Sub
            ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
        Catch ex As Exception
            ' Any exception here restores the cursor and re-enables the form and button, so the
            ' screen stays usable.
            SafelyDisplayError(ex.Message, "")
            frmMain.Cursor = Cursors.Default
            Me.Enabled = True
            btnHome.Enabled = True
        End Try
    End Sub

End Class
