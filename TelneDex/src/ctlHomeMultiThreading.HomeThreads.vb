' Homes the machine's motors by running each axis group's SMHome routine on its own thread, in
' three phases. Each phase starts threads and records "Homing..." in the shared aHomeStatus array,
' then joins them and records "Complete". A Thread can be started only once, so
' InitializeHomeThreads rebuilds the saw, drill, back and bevel threads before each phase, while
' the pusher and gripper threads are built once and span the last two phases. Timer1_Tick copies
' aHomeStatus into the status labels, and the shared TextChanged handler colours each label by its
' text.
Imports System.Threading
Imports TelneDex.modFenveTra
Imports TelneDex.modFabFunctions
Imports TelneDex.modUnloader
Imports TelneDex.modDbsUtils
Imports TelneDex.modScreens

Partial Public Class ctlHomeMultiThreading
    Inherits TelneDex.BaseUC

    ''' <summary>
    ''' Homing only runs when Motors is empty; any other value still builds the threads but starts
    ''' none. An index field equal to -1 marks an absent axis, and each switch such as tsTopOn gates
    ''' its group in every phase. A start and its matching Join must therefore test the same
    ''' conditions, or Join would throw on a thread that was never started.
    ''' </summary>
    Public Sub MultiThreadingHome(Optional ByVal Motors As String = "")

        ' Any runtime error jumps to ErrHandler, which reports it and abandons the rest of the
        ' sequence, so no later phase is started.
        On Error GoTo ErrHandler

        'Initialize threads to home each motor
        InitializeHomeThreads()
        ' The pusher thread is built only here, not in InitializeHomeThreads, so it survives the
        ' rebuilds below; it is started in the second phase and joined at the very end.
        InitializePusherHomeThread()

        'check to see if it has the unloader
        If OffloaderSystem And bUseUnloader Then
            ' Built only on unloader systems; every later use of tGripper repeats this same
            ' OffloaderSystem And bUseUnloader test.
            InitalizeGripperHomeThread()
        End If

        'For Saw, top, front and bottom
        If Motors = "" Then
            'Start home thread for saw and bevel
            If mStroke <> -1 Then
                If tsSawOn.Checked Then
                    ' Start hands the motor index to SMHome as its argument, which is how one
                    ' routine per head homes different axes; after a rebuild the saw thread homes
                    ' mMiter instead.
                    tSaw.Start(mStroke)
                    aHomeStatus(mStroke) = "Homing..."
                End If
                'Have to start saw so z rotation isn't in the way
                'Then continue to start the other data collector/drills
                If mBevel <> -1 Then
                    ' On v1650 the bevel follows its own switch; on other versions it is started
                    ' whenever present, as the trim station's bevel saw.
                    If RhinoVersion = RV.v1650 Then
                        If tsBevelOn.Checked Then
                            tBevel.Start(mBevelStroke)
                            aHomeStatus(mBevelStroke) = "Homing..."
                        End If
                    Else
                        'Bevel Saw for trim station
                        tBevel.Start(mBevelStroke)
                        aHomeStatus(mBevelStroke) = "Homing..."
                    End If
                End If
            End If
            'Start home thread for Top, Front, and Bottom
            If bHasDrills Then
                If tsTopOn.Checked Then
                    ' The first drill phase homes top Z, front X, bottom Z and back X together;
                    ' the second phase later takes the remaining horizontal axis of each head.
                    tTop.Start(mTZ)
                    aHomeStatus(mTZ) = "Homing..."
                End If
                If tsFrontOn.Checked Then
                    tFront.Start(mFX)
                    aHomeStatus(mFX) = "Homing..."
                End If
                If tsBottomOn.Checked Then
                    tBottom.Start(mBZ)
                    aHomeStatus(mBZ) = "Homing..."
                End If

                If mBackX <> -1 Then
                    If tsBackOn.Checked Then
                        tBack.Start(mBackX)
                        aHomeStatus(mBackX) = "Homing..."
                    End If

                End If
            End If
            'Wait for Saw and Bevel to finish Homing before continuing
            If bHasMiter Then
                If tsSawOn.Checked Then
                    ' Join blocks the caller until that homing routine returns, so "Complete" is
                    ' written only once the axis has actually finished.
                    tSaw.Join()
                    aHomeStatus(mStroke) = "Complete"
                End If
                ' Repeats the version test used when the bevel was started, so Join is not called
                ' on a bevel thread that the switch left unstarted.
                If mBevel <> -1 AndAlso (RhinoVersion <> RV.v1650 OrElse tsBevelOn.Checked) Then
                    tBevel.Join()
                    aHomeStatus(mBevelStroke) = "Complete"
                End If
            End If
            'Wait for Top, Front, and Bottom to finish before continuing
            If bHasDrills Then
                If tsTopOn.Checked Then
                    tTop.Join()
                    aHomeStatus(mTZ) = "Complete"
                End If
                If tsFrontOn.Checked Then
                    tFront.Join()
                    aHomeStatus(mFX) = "Complete"
                End If
                If tsBottomOn.Checked Then
                    tBottom.Join()
                    aHomeStatus(mBZ) = "Complete"
                End If
                If mBackX <> -1 Then
                    If tsBackOn.Checked Then
                        tBack.Join()
                        aHomeStatus(mBackX) = "Complete"
                    End If
                End If
            End If

            'reinitialize threads for them to be home again
            InitializeHomeThreads()

            'For Gripper, pusher, top, front and bottom 
            'You have to home the pusher and gripper at the same time
            'so that you don't break anything
            If OffloaderSystem And bUseUnloader And tsGripperOn.Checked Then
                ' Gripper and pusher start in the same phase and keep running through the third
                ' phase; they are joined only at the end.
                tGripper.Start(mGripper)
                aHomeStatus(mGripper) = "Homing..."
            End If
            If tsPusherOn.Checked Then
                tPusher.Start(mPusher)
                aHomeStatus(mPusher) = "Homing..."
            End If
            If bHasDrills Then
                If tsTopOn.Checked Then
                    ' The second phase homes top X, front Z, bottom X and back Z, on the freshly
                    ' rebuilt thread objects.
                    tTop.Start(mTX)
                    aHomeStatus(mTX) = "Homing..."
                End If
                If tsFrontOn.Checked Then
                    tFront.Start(mFZ)
                    aHomeStatus(mFZ) = "Homing..."
                End If
                If tsBottomOn.Checked Then
                    tBottom.Start(mBX)
                    aHomeStatus(mBX) = "Homing..."
                End If
                If mBackX <> -1 Then
                    If tsBackOn.Checked Then
                        tBack.Start(mBackZ)
                        aHomeStatus(mBackZ) = "Homing..."
                    End If

                End If
                'Wait for Top, Front, and Bottom to finish before continuing
                If tsTopOn.Checked Then
                    tTop.Join()
                    aHomeStatus(mTX) = "Complete"
                End If
                If tsFrontOn.Checked Then
                    tFront.Join()
                    aHomeStatus(mFZ) = "Complete"
                End If
                If tsBottomOn.Checked Then
                    tBottom.Join()
                    aHomeStatus(mBX) = "Complete"
                End If
                If mBackX <> -1 Then
                    If tsBackOn.Checked Then
                        tBack.Join()
                        aHomeStatus(mBackZ) = "Complete"
                    End If
                End If
            End If
            'reinitialize threads for them to be home again
            InitializeHomeThreads()
            If bHasMiter Then
                If tsSawOn.Checked Then
                    'home miter
                    tSaw.Start(mMiter)
                    aHomeStatus(mMiter) = "Homing..."
                End If
            End If
            ' The third phase homes the Y axes; top, front and bottom Y are all gated by mTY
            ' alone, while back Y has its own index check.
            If mTY <> -1 Then
                If tsTopOn.Checked Then
                    tTop.Start(mTY)
                    aHomeStatus(mTY) = "Homing..."
                End If
                If tsFrontOn.Checked Then
                    tFront.Start(mFY)
                    aHomeStatus(mFY) = "Homing..."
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


            'Wait for Topy, fronty, and bottomy to finish before continuing
            If mTY <> -1 Then
                If tsTopOn.Checked Then
                    tTop.Join()
                    aHomeStatus(mTY) = "Complete"
                End If
                If tsFrontOn.Checked Then
                    tFront.Join()
                    aHomeStatus(mFY) = "Complete"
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

            ' The pusher and gripper are joined last because they were started in the second phase
            ' and ran alongside the Y and miter homing.
            If tsPusherOn.Checked Then
                tPusher.Join()
                aHomeStatus(mPusher) = "Complete"
            End If
            If OffloaderSystem And bUseUnloader And tsGripperOn.Checked Then
                tGripper.Join()
                aHomeStatus(mGripper) = "Complete"
            End If
            If bHasMiter Then
                If tsSawOn.Checked Then
                    'wait for miter saw to be home
                    tSaw.Join()
                    aHomeStatus(mMiter) = "Complete"
                End If
            End If
        End If
        Exit Sub

ErrHandler:
        ' The error text is shown and the sub ends; threads already started are not joined or
        ' marked complete.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next


    End Sub

    ''' <summary>
    ''' Replaces the saw, top, front, bottom, back and bevel fields with fresh, unstarted threads
    ''' bound to each SMHome routine. It must run before every phase that starts these fields again.
    ''' </summary>
    Private Sub InitializeHomeThreads()

        If tSaw IsNot Nothing Then
            tSaw = Nothing
        End If
        If tTop IsNot Nothing Then
            tTop = Nothing
        End If
        If tFront IsNot Nothing Then
            tFront = Nothing
        End If
        If tBottom IsNot Nothing Then
            tBottom = Nothing
        End If
        If tBack IsNot Nothing Then
            tBack = Nothing
        End If
        If tBevel IsNot Nothing Then
            tBevel = Nothing
        End If

        'Initialize threads to home each motor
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

    Private Sub InitializePusherHomeThread()

        'Initialize threads to home each motor
        tPusher = New Thread(AddressOf YasPusherDLL.SMHome)
        tPusher.Name = "Home Pusher"

    End Sub

    ''' <summary>
    ''' Called only when the unloader is in use, so tGripper is built only on those systems.
    ''' </summary>
    Private Sub InitalizeGripperHomeThread()

        'Initialize threads to home each motor
        tGripper = New Thread(AddressOf YasGripperDLL.SMHome)
        tGripper.Name = "Home Gripper"

    End Sub

    ''' <summary>
    ''' MultiThreadingHome only writes aHomeStatus, so the labels change here, on the timer, by
    ''' copying each present axis's entry.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Leaving the home screen stops the timer, but this tick still finishes updating the
        ' labels.
        If CurScreen <> ShowScreenTypes.HomeAxis Then Timer1.Stop()

        If bHasDrills Then
            ' Each drill head's labels are filled only if its guard index is not -1; the Y label
            ' has its own check because a head may lack a Y axis.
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
        If mBevelStroke <> -1 Then
            If RhinoVersion = RV.v1650 Then
                lblBevelStatus.Text = aHomeStatus(mBevelStroke)
            Else
                ' On versions other than v1650 the bevel status goes into the back X label;
                ' because this runs after the drill block, it overwrites any back X status written
                ' above.
                lblBackXStatus.Text = aHomeStatus(mBevelStroke)
            End If
        End If

        If OffloaderSystem And bUseUnloader Then
            ' The gripper label is read only on unloader systems, matching the condition under
            ' which the gripper is homed.
            lblGripperStatus.Text = aHomeStatus(mGripper)
        End If
        lblPusherStatus.Text = aHomeStatus(mPusher)

        If bHasMiter Then
            lblStrokeStatus.Text = aHomeStatus(mStroke)
            lblAngleStatus.Text = aHomeStatus(mMiter)
        End If
    End Sub

    Private Sub lblAngleStatus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
 Handles lblAngleStatus.TextChanged, lblTopXStatus.TextChanged, lblTopYStatus.TextChanged, _
 lblTopZStatus.TextChanged, lblFrontXStatus.TextChanged, lblFrontYStatus.TextChanged, lblFrontZStatus.TextChanged, _
 lblBottomXStatus.TextChanged, lblBottomYStatus.TextChanged, lblBottomZStatus.TextChanged, lblStrokeStatus.TextChanged, lblPusherStatus.TextChanged, _
 lblBackXStatus.TextChanged, lblBackYStatus.TextChanged, lblBackZStatus.TextChanged, lblGripperStatus.TextChanged, lblBevelStatus.TextChanged
        ' Colours each label from its status text: "Waiting..." or empty gives silver, "Homing..."
        ' yellow and "Complete" green; any other text leaves the current colour unchanged.
        With CType(sender, Label)
            If .Text = "Waiting..." Or .Text = "" Then
                .BackColor = Color.Silver
            ElseIf .Text = "Homing..." Then
                .BackColor = Color.Yellow
            ElseIf .Text = "Complete" Then
                .BackColor = Color.ForestGreen
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Returns to the main menu; nothing here stops or joins homing threads that are still
        ' running.
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub
End Class
