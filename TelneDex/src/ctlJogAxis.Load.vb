Partial Public Class ctlJogAxis
    Inherits TelneDex.BaseUC

    ''' <summary>
    ''' On Error GoTo sends any failing statement to err_, which shows the message and then resumes
    ''' at the statement after the one that failed, so the rest of the setup still runs after a
    ''' single error.
    ''' </summary>
    Private Sub ctlJogAxis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        ' These assignments come first, so CurctlJogAxis and BottomMenu point at this control
        ' before any hardware or layout code can raise an error.
        CurctlJogAxis = Me
        BottomMenu = tlpBottomMenu
        ' VB's And evaluates both sides, but both are plain flags, so the motor search runs only
        ' when bNeedToFindMotors is set and Demo is off.
        If bNeedToFindMotors And Not Demo Then
            Yas1.FindYasMotors(False)
        End If

        ' FEED_LEFT_TO_RIGHT selects the left- or right-facing image set; cases 30, 0 and 26 below
        ' replace picSaw's image again with the same left/right choice.
        If FEED_LEFT_TO_RIGHT Then
            PictureBox1.Image = My.Resources.RF1100_500_T_Left
            PictureBox2.Image = My.Resources.RF1100_500_F_Left
            PictureBox3.Image = My.Resources.RF1100_500_B_Left
            picSaw.Image = My.Resources.RF345_500_L2
            PictureBox5.Image = My.Resources.RhinoPusher_012_Left
        Else
            PictureBox1.Image = My.Resources.RF1100_500_T_Right
            PictureBox2.Image = My.Resources.RF1100_500_F_Right
            PictureBox3.Image = My.Resources.RF1100_500_B_Right
            picSaw.Image = My.Resources.RF345_500_R2
            PictureBox5.Image = My.Resources.RhinoPusher_012_Right
        End If
        ' A RhinoVersion value matched by no case leaves every control as the designer set it.
        Select Case RhinoVersion
            Case 10, 11, 21
                picSaw.Visible = True
                TableLayoutPanel12.Visible = True
                TableLayoutPanel9.Visible = True
                TableLayoutPanel2.Enabled = True
                btnHomeSaw.Visible = True
                btnHomeDrills.Visible = True
            Case 6, 7, 8, 9, 20, 24
                picSaw.Visible = False
                TableLayoutPanel12.Visible = False
                TableLayoutPanel9.Visible = False
                TableLayoutPanel2.Enabled = True
                btnHomeSaw.Visible = False
                btnHomeDrills.Visible = True
            Case 3, 4, 5
                picSaw.Visible = False
                TableLayoutPanel12.Visible = False
                TableLayoutPanel9.Visible = False
                TableLayoutPanel2.Enabled = True
                btnHomeSaw.Visible = False
                btnHomeDrills.Visible = True
                ' Cases 3, 4 and 5 share the visibility settings of the previous group and also
                ' disable the nine Y-axis move and jog buttons for top, front and bottom.
                btnTopYmove.Enabled = False
                btnTopYneg.Enabled = False
                btnTopYpos.Enabled = False
                btnFntYmove.Enabled = False
                btnFntYneg.Enabled = False
                btnFntYpos.Enabled = False
                btnBtmYmove.Enabled = False
                btnBtmYneg.Enabled = False
                btnBtmYpos.Enabled = False
            Case 1  'Crosscut machine
                picSaw.Visible = True
                TableLayoutPanel12.Visible = True
                TableLayoutPanel9.Visible = True
                ' Only case 1 hides TableLayoutPanel2; other cases merely enable or disable it.
                TableLayoutPanel2.Visible = False
                btnHomeSaw.Visible = True
                btnHomeDrills.Visible = False
            Case 30, 0, 26  'RF 145 plate saw
                picSaw.Visible = True
                TableLayoutPanel12.Visible = True
                TableLayoutPanel9.Visible = True
                TableLayoutPanel2.Enabled = False
                btnHomeSaw.Visible = True
                btnHomeDrills.Visible = False
                If FEED_LEFT_TO_RIGHT Then
                    picSaw.Image = My.Resources.RF145_500_L
                Else
                    picSaw.Image = My.Resources.RF145_500_R
                End If
            Case 13, 14, 15, 16, 17, 19, 31, 32
                ' Row 1 takes all the height and row 2 collapses to zero; picSaw and the panels
                ' keep their designer visibility.
                TableLayoutPanel4.RowStyles(1).SizeType = SizeType.Percent
                TableLayoutPanel4.RowStyles(1).Height = 100
                TableLayoutPanel4.RowStyles(2).Height = 0
                btnHomeDrills.Visible = False
                btnHomeSaw.Visible = False
            Case 18
                picSaw.Visible = True
                TableLayoutPanel12.Visible = True
                TableLayoutPanel9.Visible = True
                TableLayoutPanel2.Enabled = True
                btnHomeSaw.Visible = True
                btnHomeDrills.Visible = True
        End Select
        tmrJog.Enabled = True

        ' SMStop is always called because And does not short-circuit; SystemHalt is cleared only
        ' when SMStop returns False while SystemHalt is True.
        If Not Yas1.SMStop(mPusher, False) And SystemHalt Then
            SystemHalt = False
        End If
        ' Each load resets the jog speed to 1.0, shown in UoMformat, and sets MotorON back to
        ' False.
        speed = 1.0F
        lblVelocity.Text = Format(speed, UoMformat)
        MotorON = False

        ' Exit Sub keeps the normal path out of the error handler below it.
        Exit Sub
err_:
        SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

End Class
