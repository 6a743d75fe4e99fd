Imports JCS
Imports MSI.Yaskawa1400


Public Class ctlHomeAxis1400

    Public Sub New()
        InitializeComponent()
        ' btnHome has no Handles clause in this file, so this line is its only wiring here. Adding
        ' a Handles clause as well would run the handler twice per click.
        AddHandler btnHome.Click, AddressOf btnHome_Click
    End Sub

    Private Sub ctlHomeAxis2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        BottomMenu = tlpBottomMenu

        SetupToggleSwitches(tsBottomOnOff, False)
        SetupToggleSwitches(tsFrontOnOff, False)
        SetupToggleSwitches(tsPusherOnOff, False)
        SetupToggleSwitches(tsSawOnOff, False)
        SetupToggleSwitches(tsTopOnOff, False)
        SetupToggleSwitches(tsBackOnOFf, False)

        ' All six switches start checked, including any the model case later hides. A hidden axis
        ' therefore stays on.
        tsBackOnOFf.Checked = True
        tsBottomOnOff.Checked = True
        tsFrontOnOff.Checked = True
        tsPusherOnOff.Checked = True
        tsSawOnOff.Checked = True
        tsTopOnOff.Checked = True

        ' The switches keep the checked state set above but cannot be changed.
        If SkipHomeToggles = True Then
            tsBottomOnOff.Enabled = False
            tsFrontOnOff.Enabled = False
            tsPusherOnOff.Enabled = False
            tsSawOnOff.Enabled = False
            tsTopOnOff.Enabled = False
            tsBackOnOFf.Enabled = False

        End If

        ' This sets the default pictures for the feed direction. Some model cases below replace
        ' picSaw, so this must run before the Select.
        If FEED_LEFT_TO_RIGHT = True Then
            picSaw.Image = My.Resources.RF345_500_L2
            picPusher.Image = My.Resources.RhinoPusher_Left
        Else
            picSaw.Image = My.Resources.RF345_500_R2
            picPusher.Image = My.Resources.RhinoPusher_Right
        End If
        ' A model not listed here keeps the designer layout, with all six axes and the Back column
        ' showing.
        Select Case RhinoVersion
            Case RV.Cannonball, RV.Seahawk, RV.SeaHawk2D
                picSaw.Visible = True
                tsSawOnOff.Visible = True
                picTop.Visible = True
                picFront.Visible = True
                picBottom.Visible = True
                tsBottomOnOff.Visible = True
                tsTopOnOff.Visible = True
                tsFrontOnOff.Visible = True
                Label1.Visible = True
                Label2.Visible = True
                Label4.Visible = True
                Panel6.Visible = False
                ' Column 3 is an absolute 244 in the designer. Hiding Panel6 alone would leave an
                ' empty gap, so the column is collapsed to width 0. tsBackOnOFf sits in that
                ' column and is hidden along with it.
                TableLayoutPanel4.ColumnStyles(3).Width = 0
            Case RV.Dolphin7000, RV.Dolphin8000, RV.Dolphin9000, RV.Coronado8000, RV.rhino3000, RV.rhino8000Z
                picSaw.Visible = False
                tsSawOnOff.Visible = False
                picTop.Visible = True
                picFront.Visible = True
                picBottom.Visible = True
                tsBottomOnOff.Visible = True
                tsTopOnOff.Visible = True
                tsFrontOnOff.Visible = True
                Label1.Visible = True
                Label2.Visible = True
                Label4.Visible = True
                Panel6.Visible = False
                TableLayoutPanel4.ColumnStyles(3).Width = 0
            Case RV.PHD6000
                picSaw.Visible = True
                tsSawOnOff.Visible = True
                picTop.Visible = False
                picFront.Visible = False
                picBottom.Visible = False
                tsBottomOnOff.Visible = False
                tsTopOnOff.Visible = False
                tsFrontOnOff.Visible = False
                Label1.Visible = False
                Label2.Visible = False
                Label4.Visible = False
                Panel6.Visible = False
                TableLayoutPanel4.ColumnStyles(3).Width = 0
            Case RV.Phd130S, RV.PHD120, RV.zRhino3D
                picSaw.Visible = True
                If FEED_LEFT_TO_RIGHT = True Then
                    picSaw.Image = My.Resources.RF145_500_L
                Else
                    picSaw.Image = My.Resources.RF145_500_R
                End If
                tsSawOnOff.Visible = True
                picTop.Visible = False
                picFront.Visible = False
                picBottom.Visible = False
                tsBottomOnOff.Visible = False
                tsTopOnOff.Visible = False
                tsFrontOnOff.Visible = False
                Label1.Visible = False
                Label2.Visible = False
                Label4.Visible = False
                Panel6.Visible = False
                TableLayoutPanel4.ColumnStyles(3).Width = 0
            Case RV.PHD3000S, RV.PHD110
                picSaw.Visible = True
                tsSawOnOff.Visible = True
                picTop.Visible = True
                picFront.Visible = True
                picBottom.Visible = True
                tsBottomOnOff.Visible = True
                tsTopOnOff.Visible = True
                tsFrontOnOff.Visible = True
                Label1.Visible = True
                Label2.Visible = True
                Label4.Visible = True
                Panel6.Visible = True
                ' Columns 2 and 3 are fixed widths in the designer (261 and 244). Setting all four
                ' to 25 percent splits the row evenly, so at 1010 wide each axis gets about 252
                ' pixels.
                For i = 0 To TableLayoutPanel4.ColumnCount - 1
                    TableLayoutPanel4.ColumnStyles(i).SizeType = SizeType.Percent
                    TableLayoutPanel4.ColumnStyles(i).Width = 25
                Next
                If FEED_LEFT_TO_RIGHT = True Then
                    picSaw.Image = My.Resources.RF145_500_L
                Else
                    picSaw.Image = My.Resources.RF145_500_R
                End If
                ' A value of -1 selects the image that does not depend on feed direction. Any
                ' other value picks the L or R image from FEED_LEFT_TO_RIGHT. The same rule
                ' repeats for mFY, mBY and mBackY.
                If mTY = -1 Then
                    picTop.Image = My.Resources.RF1400_500_TP21
                Else
                    If FEED_LEFT_TO_RIGHT = True Then
                        picTop.Image = My.Resources.RF1400_500_TP31L
                    Else
                        picTop.Image = My.Resources.RF1400_500_TP31R
                    End If

                End If
                If mFY = -1 Then
                    picFront.Image = My.Resources.RF1400_500_FT21
                Else
                    If FEED_LEFT_TO_RIGHT = True Then
                        picFront.Image = My.Resources.RF1400_500_FT31L
                    Else
                        picFront.Image = My.Resources.RF1400_500_FT31R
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
            Case RV.Phd115S
                picSaw.Visible = True
                tsSawOnOff.Visible = True
                picTop.Visible = True
                picFront.Visible = True
                picBottom.Visible = True
                tsBottomOnOff.Visible = True
                tsTopOnOff.Visible = True
                tsFrontOnOff.Visible = True
                Label1.Visible = True
                Label2.Visible = True
                Label4.Visible = True
                Panel6.Visible = False
                TableLayoutPanel4.ColumnStyles(3).Width = 0
        End Select
        ' This runs on every Load, after the layout is set.
        Yas1.TurnOffAllOutput()

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ShowScreen(ShowScreenTypes.stStartup, True, False, True)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.stTPSCurrentSheetGrid, True, True, True)
    End Sub


    ''' <summary>
    ''' Button1 is also captioned HOME but only calls ShowScreen. It does not run btnHome_Click.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ShowScreen(ShowScreenTypes.stHomeAxis, True, False, True)
    End Sub
End Class
