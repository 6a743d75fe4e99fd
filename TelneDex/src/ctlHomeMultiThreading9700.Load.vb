' Prepares the homing screen whenever the control loads: it stores itself in
' CurctlHomeMultiThreading9700, swaps three layout panels when FEED_LEFT_TO_RIGHT is False, then
' runs LoadScreen. LoadScreen clears the status labels, sets every toggle switch, picks diagram
' images by feed direction and the -1 values of mTY, mBY and mBackY, and shows or hides panels by
' RhinoVersion. It ends by clearing aHomeStatus and starting Timer1, so the timer starts from
' empty status entries. A runtime error in LoadScreen goes to SafelyDisplayError and skips the
' remaining setup.
Partial Public Class ctlHomeMultiThreading9700
    Inherits BaseUC

    Private Sub ctlHomeMultiThreading9700_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CurctlHomeMultiThreading9700 = Me
        If FEED_LEFT_TO_RIGHT = False Then
            ' The panels are swapped only here, so calling LoadScreen again does not swap them a
            ' second time.
            tlpSwapControls(TableLayoutPanel2, TableLayoutPanel3, TableLayoutPanel8)
        End If
        LoadScreen()
    End Sub

    ''' <summary>
    ''' This method is public, so it can run again after load. Because of On Error GoTo, a failure
    ''' at any step jumps straight to ErrorHandler and skips every later step.
    ''' </summary>
    Public Sub LoadScreen()
        On Error GoTo ErrorHandler
        ' Every status label is blanked first. The -1 checks after the Select Case then write N/A
        ' back into the Y labels of axes that are absent.
        lblTopXStatus.Text = ""
        lblTopYStatus.Text = ""
        lblTopZStatus.Text = ""
        lblBottomXStatus.Text = ""
        lblBottomYStatus.Text = ""
        lblBottomZStatus.Text = ""
        lblBackXStatus.Text = ""
        lblBackYStatus.Text = ""
        lblBackZStatus.Text = ""
        lblStrokeStatus.Text = ""
        lblAngleStatus.Text = ""
        lblPusherStatus.Text = ""
        lblBevelStatus.Text = ""
        lblGripperStatus.Text = ""



        ' Animation is turned off before each switch is set up and checked, so the switches show
        ' their starting state at once.
        tsTopOn.UseAnimation = False
        SetupToggleSwitches(tsTopOn, False)

        tsBottomOn.UseAnimation = False
        SetupToggleSwitches(tsBottomOn, False)

        tsBackOn.UseAnimation = False
        SetupToggleSwitches(tsBackOn, False)

        tsPusherOn.UseAnimation = False
        SetupToggleSwitches(tsPusherOn, False)

        tsSawOn.UseAnimation = False
        SetupToggleSwitches(tsSawOn, False)
        tsRollerOn.UseAnimation = False
        SetupToggleSwitches(tsRollerOn, False)

        tsMultithreading.UseAnimation = False
        SetupToggleSwitches(tsMultithreading, False)

        tsBevelOn.UseAnimation = False
        SetupToggleSwitches(tsBevelOn, False)

        ' All of these switches start checked. Further down, tsMultithreading takes
        ' bMultiThreading and mBZ = -1 unchecks tsBottomOn.
        tsTopOn.Checked = True
        tsBottomOn.Checked = True
        tsBackOn.Checked = True
        tsSawOn.Checked = True
        tsRollerOn.Checked = True
        tsPusherOn.Checked = True
        tsBevelOn.Checked = True
        tsGripperOn.UseAnimation = False
        tsGripperOn.Checked = True
        SetupToggleSwitches(tsGripperOn, False)
        ' Because this uses Or, the gripper switch, its labels and its picture stay visible only
        ' when OffloaderSystem and bUseUnloader are both True.
        If OffloaderSystem = False Or bUseUnloader = False Then
            tsGripperOn.Visible = False
            lblGripperStatus.Visible = False
            lblgrippertit.Visible = False
            PicGripper.Visible = False
        End If


        ' When mTY is -1 the TP21 image is used. Any other value picks the TP31 image that matches
        ' the feed direction. The bottom and back pictures follow the same rule with mBY and
        ' mBackY.
        If mTY = -1 Then
            picTop.Image = My.Resources.RF1400_500_TP21
        Else
            If FEED_LEFT_TO_RIGHT = True Then
                picTop.Image = My.Resources.RF1400_500_TP31L
            Else
                picTop.Image = My.Resources.RF1400_500_TP31R
            End If

        End If
        If mBY = -1 Then
            picBottom.Image = My.Resources.RF1400_500_BT21
        Else

            If FEED_LEFT_TO_RIGHT = True Then
                picBottom.Image = My.Resources.RF1400_500_BT31L
            Else
                picBottom.Image = My.Resources.RF1400_500_BT31R
            End If

        End If
        If mBackY = -1 Then
            picBack.Image = My.Resources.RF1400_500_BK21
        Else
            If FEED_LEFT_TO_RIGHT = True Then
                picBack.Image = My.Resources.RF1400_500_BK31L
            Else
                picBack.Image = My.Resources.RF1400_500_BK31R
            End If

        End If

        'Update Screen Images
        If FEED_LEFT_TO_RIGHT = True Then
            picSaw.Image = My.Resources.RF145_500_L
        Else
            picSaw.Image = My.Resources.RF145_500_R
        End If




        ' Only the controls named in the matching Case change, and all others keep their current
        ' visibility. A RhinoVersion with no Case changes nothing. For example, 13 hides the saw,
        ' top and bottom panels but leaves the back panel as it was.
        Select Case RhinoVersion
            ' RF400C
            Case 10, 11, 21
                tlpSaw.Visible = True
                picSaw.Visible = True

            Case 5, 6, 7, 8, 9, 20
                'RFH3000
                tlpSaw.Visible = False
                picSaw.Visible = False

            Case 24
                'TruBend 5320
                tlpSaw.Visible = False
                picSaw.Visible = False

                tlpBack.Visible = True
                picBack.Visible = True

            Case 0, 1, 26, 30, 38
                'SAW ONLY
                tlpSaw.Visible = True
                tlpTop.Visible = False
                tlpBottom.Visible = False
                picTop.Visible = False
                picBottom.Visible = False

            Case 13, 14, 15, 16, 17, 19
                'RF100C, RF200C, RF500C, RF2000C
                tlpSaw.Visible = False
                tlpTop.Visible = False
                tlpBottom.Visible = False
                picTop.Visible = False
                picBottom.Visible = False

            Case 12, 29
                tlpSaw.Visible = True

                tlpBack.Visible = True
                picBack.Visible = True

            ' Cases 18 and 22 reuse the back panel: they replace its image, hide its Y and Z
            ' status labels and Label26 and Label27, and retitle Label25 and Label5.
            Case 18
                'RF1500C
                tlpSaw.Visible = True

                    picSaw.Visible = True
                    picBack.Visible = True
                    picBack.Image = My.Resources.RF1350_600_1
                    tlpBack.Visible = True

                    lblBackYStatus.Visible = False
                    lblBackZStatus.Visible = False
                    Label26.Visible = False
                    Label27.Visible = False
                    Label25.Text = "BEVEL"
                    Label5.Text = "MITER"

            Case 28
                'marvel
                tlpSaw.Visible = True
                picSaw.Visible = True
                picBack.Visible = True
                tlpBack.Visible = True
                tlpBevel.Visible = True
                picBevel.Visible = True
                Label5.Text = "MITER"
            Case 22
                tlpSaw.Visible = True
                tlpTop.Visible = False
                tlpBottom.Visible = False
                picTop.Visible = False
                picBottom.Visible = False
                picBack.Visible = True
                picBack.Image = My.Resources.RF1350_600_1
                tlpBack.Visible = True


                tlpBack.Visible = True


                    Label25.Text = "BEVEL"
                    Label26.Visible = False
                    Label27.Visible = False
                    Label5.Text = "MITER"
                    lblBackYStatus.Visible = False
                    lblBackZStatus.Visible = False
            Case 31
                tlpSaw.Visible = False
                tlpTop.Visible = False
                tlpBottom.Visible = False
                picTop.Visible = False
                picBottom.Visible = False


            Case 32
                tlpSaw.Visible = False
                tlpTop.Visible = False
                tlpBottom.Visible = False
                picTop.Visible = False
                picBottom.Visible = False

            Case 33
                tlpBevel.Visible = False
                picBevel.Visible = False

        End Select
        ' These lines run after the Select Case. In Cases 18 and 22 lblBackYStatus still receives
        ' N/A but remains hidden.
        If mTY = -1 Then
            lblTopYStatus.Text = "N/A"
        End If

        If mBY = -1 Then
            lblBottomYStatus.Text = "N/A"
        End If

        If mBackY = -1 Then
            lblBackYStatus.Text = "N/A"
        End If

        ' SkipHomeToggles only disables these switches, so they keep the checked state set above.
        ' tsGripperOn, tsRollerOn and tsMultithreading stay enabled.
        If SkipHomeToggles = True Then
            tsBottomOn.Enabled = False
            tsPusherOn.Enabled = False
            tsSawOn.Enabled = False
            tsTopOn.Enabled = False
            tsBackOn.Enabled = False
            tsBevelOn.Enabled = False
        End If

        ' This block runs last for the bottom axis. It unchecks, disables and hides that axis
        ' whatever the RhinoVersion branch or SkipHomeToggles did.
        If mBZ = -1 Then
            tsBottomOn.Checked = False
            tsBottomOn.Enabled = False
            tlpBottom.Visible = False
            picBottom.Visible = False
        End If
        tsMultithreading.Checked = bMultiThreading


        ' Every aHomeStatus entry is emptied before Timer1 starts, so the first tick sees no
        ' result left from an earlier run. An empty array skips the loop.
        For n = 0 To aHomeStatus.Count() - 1
            aHomeStatus(n) = ""
        Next
        ' The button, the control and Timer1 are enabled only after all setup has succeeded.
        btnHome.Enabled = True
        Me.Enabled = True
        Timer1.Enabled = True
        Timer1.Start()
        Exit Sub
' After an error, controls that were already changed keep their new state, and this call leaves
' Timer1 and btnHome as they were.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Class
