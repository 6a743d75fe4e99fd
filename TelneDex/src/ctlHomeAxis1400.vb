' Lets the operator choose which axis groups to home, then homes them one motor at a time through
' Yas1. On load, every group switch starts on, and the switches are locked when SkipHomeToggles is
' set. The saw and pusher pictures follow the feed direction, and all outputs are turned off. The
' Home click builds an ordered motor list from the switches, homes each motor in turn and records
' the machine as homed unless a stop occurred.
Imports JCS
Imports MSI.Yaskawa1400


Public Class ctlHomeAxis1400

    Public Sub New()
        InitializeComponent()
        ' btnHome_Click has no Handles clause, so this AddHandler is its only link to the button.
        AddHandler btnHome.Click, AddressOf btnHome_Click
    End Sub

    Private Sub ctlHomeAxis1400_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        BottomMenu = tlpBottomMenu

        SetupToggleSwitches(tsBottomOnOff, False)
        SetupToggleSwitches(tsFrontOnOff, False)
        SetupToggleSwitches(tsPusherOnOff, False)
        SetupToggleSwitches(tsSawOnOff, False)
        SetupToggleSwitches(tsTopOnOff, False)
        SetupToggleSwitches(tsBackOnOFf, False)

        ' Switches are turned on after setup, so by default every group is homed.
        tsBackOnOFf.Checked = True
        tsBottomOnOff.Checked = True
        tsFrontOnOff.Checked = True
        tsPusherOnOff.Checked = True
        tsSawOnOff.Checked = True
        tsTopOnOff.Checked = True

        ' With SkipHomeToggles set, the operator cannot deselect any group.
        If SkipHomeToggles = True Then
            tsBottomOnOff.Enabled = False
            tsFrontOnOff.Enabled = False
            tsPusherOnOff.Enabled = False
            tsSawOnOff.Enabled = False
            tsTopOnOff.Enabled = False
            tsBackOnOFf.Enabled = False

        End If

        If FEED_LEFT_TO_RIGHT = True Then
            picSaw.Image = My.Resources.RF345_500_L2
            picPusher.Image = My.Resources.RhinoPusher_Left
        Else
            picSaw.Image = My.Resources.RF345_500_R2
            picPusher.Image = My.Resources.RhinoPusher_Right
        End If
        Select Case RhinoVersion
        End Select
        Yas1.TurnOffAllOutput()

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ShowScreen(ShowScreenTypes.HomeAxis, True, False, True)
    End Sub
    ''' <summary>
    ''' Homes every axis group whose switch is on: the drill heads first (plunge axes before the
    ''' others, so the drills are clear of the part), then the saw, then the pusher. A stop ends
    ''' the sequence; when it completes the machine is marked homed.
    ''' </summary>
    Private Sub btnHome_Click(sender As Object, e As EventArgs)
        On Error GoTo ErrHandler
        ' Clearing both flags first keeps a stop or halt left from an earlier run from ending this
        ' sequence at once.
        Stop_Button(0) = False
        SystemHalt = False
        btnHome.Enabled = False
        Me.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor

        Dim Motors As New List(Of Integer)
        If tsTopOnOff.Checked Then Motors.AddRange({mTZ, mTX, mTY})
        If tsFrontOnOff.Checked Then Motors.AddRange({mFX, mFY, mFZ})
        If tsBottomOnOff.Checked Then Motors.AddRange({mBZ, mBX, mBY})
        If tsBackOnOFf.Checked Then Motors.AddRange({mBackX, mBackY, mBackZ})
        If tsSawOnOff.Checked Then Motors.AddRange({mStroke, mMiter})
        If tsPusherOnOff.Checked Then Motors.Add(mPusher)

        For Each Motor As Integer In Motors
            ' Entries of -1 are skipped rather than passed to SMHome.
            If Motor <> -1 Then
                If SystemHalt Then SystemHalt = False
                Yas1.SMHome(Motor)
                ' The stop flag is checked only after SMHome returns, so the current motor
                ' finishes and the remaining ones are not homed.
                If Stop_Button(0) Then Exit For
            End If
        Next
        ' A stopped run leaves bMachine_Homed at its previous value.
        If Not Stop_Button(0) Then bMachine_Homed = True

        frmMain.Cursor = Cursors.Default
        Me.Enabled = True
        btnHome.Enabled = True
        Exit Sub
' On error, the controls and cursor are restored, but the machine is not marked homed.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        frmMain.Cursor = Cursors.Default
        Me.Enabled = True
        btnHome.Enabled = True
    End Sub

End Class
