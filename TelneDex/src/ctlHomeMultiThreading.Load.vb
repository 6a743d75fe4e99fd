' Prepares the homing screen each time it loads. The Load handler stores this instance in a shared
' variable, swaps table panels when feed is not left to right, and then calls LoadScreen.
' LoadScreen resets every status label and toggle switch and picks machine pictures from the Y
' axis values and the feed direction. It hides sections for absent hardware, locks toggles when
' SkipHomeToggles is set, clears aHomeStatus and starts Timer1. One error handler covers
' LoadScreen, so a failure skips every later step.
Partial Public Class ctlHomeMultiThreading
    Inherits BaseUC

    Private Sub ctlHomeMultiThreading_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Stores this instance in a shared variable so other code can reach this screen.
        CurctlHomeMultithreading = Me

        If Not FEED_LEFT_TO_RIGHT Then
            ' Done before LoadScreen so the panels are already swapped when their controls are
            ' filled.
            tlpSwapControls(TableLayoutPanel2, TableLayoutPanel3, TableLayoutPanel8)
        End If

        LoadScreen()

    End Sub

    ''' <summary>
    ''' Public, so it can be called again to put the screen back to its starting state.
    ''' </summary>
    Public Sub LoadScreen()
        ' A failure at any step jumps to ErrHandler, so btnHome is not re-enabled and Timer1 is
        ' not started.
        On Error GoTo ErrHandler

        ' Every label is blanked first, and unused Y labels get N/A further down.
        lblTopXStatus.Text = ""
        lblTopYStatus.Text = ""
        lblTopZStatus.Text = ""
        lblFrontXStatus.Text = ""
        lblFrontYStatus.Text = ""
        lblFrontZStatus.Text = ""
        lblBottomXStatus.Text = ""
        lblBottomYStatus.Text = ""
        lblBottomZStatus.Text = ""
        lblBackXStatus.Text = ""
        lblBackYStatus.Text = ""
        lblBackZStatus.Text = ""
        lblStrokeStatus.Text = ""
        lblAngleStatus.Text = ""
        lblPusherStatus.Text = ""
        lblBevelStatus.text = ""
        lblGripperStatus.Text = ""

        ' Each switch has animation turned off and is passed to SetupToggleSwitches with False;
        ' the gripper switch gets this after its Checked is set.
        tsTopOn.UseAnimation = False
        SetupToggleSwitches(tsTopOn, False)
        tsFrontOn.UseAnimation = False
        SetupToggleSwitches(tsFrontOn, False)
        tsBottomOn.UseAnimation = False
        SetupToggleSwitches(tsBottomOn, False)
        tsBackOn.UseAnimation = False
        SetupToggleSwitches(tsBackOn, False)
        tsPusherOn.UseAnimation = False
        SetupToggleSwitches(tsPusherOn, False)
        tsSawOn.UseAnimation = False
        SetupToggleSwitches(tsSawOn, False)
        tsMultithreading.UseAnimation = False
        SetupToggleSwitches(tsMultithreading, False)
        tsBevelOn.UseAnimation = False
        SetupToggleSwitches(tsBevelOn, False)

        ' All switches start checked, and the bottom switch may be unchecked again below.
        tsTopOn.Checked = True
        tsFrontOn.Checked = True
        tsBottomOn.Checked = True
        tsBackOn.Checked = True
        tsSawOn.Checked = True
        tsPusherOn.Checked = True
        tsBevelOn.Checked = True
        tsGripperOn.UseAnimation = False
        tsGripperOn.Checked = True
        SetupToggleSwitches(tsGripperOn, False)

        ' Without OffloaderSystem the gripper row is hidden, but its switch stays checked.
        if not OffloaderSystem then
            tsGripperOn.Visible = false
            lblGripperStatus.Visible = false
            lblgrippertit.Visible = false
            PicGripper.Visible = false
        End If

        'Vertical Blade Top
        If mTY = -1 Then
            ' A Y value of -1 picks the 21 image whatever the feed direction; any other value
            ' picks the L or R image. For example, mTY = 3 with right to left feed gives TP31R.
            picTop.Image = My.Resources.RF1400_500_TP21
        Else

            If FEED_LEFT_TO_RIGHT = True Then
                picTop.Image = My.Resources.RF1400_500_TP31L
            Else
                picTop.Image = My.Resources.RF1400_500_TP31R
            End If
        End If

        'Vertical Blade Front
        If mFY = -1 Then
            picFront.Image = My.Resources.RF1400_500_FT21
        Else
            If FEED_LEFT_TO_RIGHT = True Then
                picFront.Image = My.Resources.RF1400_500_FT31L
            Else
                picFront.Image = My.Resources.RF1400_500_FT31R
            End If
        End If

        'Vertical Blade Bottom
        If mBY = -1 Then
            picBottom.Image = My.Resources.RF1400_500_BT21
        Else
            If FEED_LEFT_TO_RIGHT = True Then
                picBottom.Image = My.Resources.RF1400_500_BT31L
            Else
                picBottom.Image = My.Resources.RF1400_500_BT31R
            End If
        End If

        'Vertical Blade Back
        If mBackY = -1 Then
            picBack.Image = My.Resources.RF1400_500_BK21
        Else
            If FEED_LEFT_TO_RIGHT = True Then
                picBack.Image = My.Resources.RF1400_500_BK31L
            Else
                picBack.Image = My.Resources.RF1400_500_BK31R
            End If
        End If

        'Miter
        If FEED_LEFT_TO_RIGHT Then
            picSaw.Image = My.Resources.RF145_500_L
        Else
            picSaw.Image = My.Resources.RF145_500_R
        End If

        ' Back and bevel sections are hidden on every load.
        tlpBack.Visible = False
        picBack.Visible = False
        tlpBevel.Visible = False
        picBevel.Visible = False

        Select Case RhinoVersion
        End Select

        'Grey out unused yaxis status
        If mTY = -1 Then lblTopYStatus.Text = "N/A"
        ' Uses the same -1 test as the image choice, overwriting the blank text set earlier.
        If mBY = -1 Then lblBottomYStatus.Text = "N/A"
        If mFY = -1 Then lblFrontYStatus.Text = "N/A"
        If mBackY = -1 Then lblBackYStatus.Text = "N/A"

        ' Disables every switch but tsMultithreading and leaves their checked states as set above.
        If SkipHomeToggles = True Then
            tsBottomOn.Enabled = False
            tsFrontOn.Enabled = False
            tsPusherOn.Enabled = False
            tsGripperOn.Enabled = False
            tsSawOn.Enabled = False
            tsTopOn.Enabled = False
            tsBackOn.Enabled = False
            tsBevelOn.Enabled = False
        End If

        ' Runs after the SkipHomeToggles block, so with bottom Z at -1 the bottom switch is
        ' unchecked and disabled either way.
        If mBZ = -1 Then
            tsBottomOn.Checked = False
            tsBottomOn.Enabled = False
            tlpBottom.Visible = False
            picBottom.Visible = False
        End If

        ' Shows the current shared multithreading flag rather than a fixed default.
        tsMultithreading.Checked = bMultiThreading

        Dim i As Integer

        ' With an empty aHomeStatus, Count - 1 is -1 and the loop body never runs.
        For i = 0 To aHomeStatus.Count - 1
            aHomeStatus(i) = ""
        Next

        ' Reached only when every step above succeeded.
        btnHome.Enabled = True
        Me.Enabled = True
        Timer1.Enabled = True
        Timer1.Start()

        Exit Sub
ErrHandler:
        ' Shows Err.Description; controls keep whatever state they had reached when the error
        ' occurred.
        SafelyDisplayError(Err.Description, "")

    End Sub

End Class
