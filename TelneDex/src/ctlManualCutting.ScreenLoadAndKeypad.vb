' Puts the cutting machine into a known idle state when the manual cutting screen loads, then lays
' out and fills the screen. The load handler turns off outputs, conveyor, drills and clamps, and
' moves the axes one at a time to a low or home position, checking the stop button after every
' move. It then arranges controls by feed direction, fence side and machine version, fills the
' entry boxes with defaults, records them as the previous values and picks the angle pictures.
' Each keypad button follows one pattern: it seeds the shared keypad form's sValue from its box,
' shows the keypad modally, writes the result back and calls that box's leave routine. The miter
' and bevel option handlers keep the shared MiterCut and BevelCut flags matched to the option
' buttons.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Threading
Imports TelneDex.modFenveTra
Imports TelneDex.CALTENIX
Imports TelneDex.modDbsUtils

Imports TelneDex.modScreens
Imports System.Data.OleDb

Partial Public Class ctlManualCutting
Inherits BaseUC


    ''' <summary>
    ''' Registers this control as the current manual cutting screen and its bottom menu before
    ''' anything else runs. Any runtime error jumps to ErrorHandler, which shows the error text and
    ''' leaves the rest of the setup undone.
    ''' </summary>
    Private Sub ctlManualCutting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        CurctlManualCutting = Me
        BottomMenu = tlpBottomMenu

        ' bLoading is set back to False only at the end of the successful path. The stop, halt and
        ' error exits all return with it still True.
        bLoading = True


        ' Animation is off while Checked is set from code, so the switch jumps straight to its
        ' state. It is turned back on afterwards, for the unloader below and for oil further down.
        toggleOil.UseAnimation = False
        ' The unloader switch is shown and forced on only when both OffloaderSystem and
        ' bUseUnloader are True.
        If OffloaderSystem = True And bUseUnloader = True Then
            toggleUseUnloader.Visible = True
            toggleUseUnloader.UseAnimation = False
            SetupToggleSwitches(toggleUseUnloader, False)
            toggleUseUnloader.Checked = True
            toggleUseUnloader.UseAnimation = True
        End If


        ' Each fence side label takes its die picture's old Left, and the picture moves right by
        ' the label's width. For example, picDie1.Left 100 with a label width of 40 puts the label
        ' at 100 and the picture at 140.
        If bPlaceFenceOnLeft = True Then
            panFenceSideLabel1.Left = picDie1.Left
            picDie1.Left = panFenceSideLabel1.Left + panFenceSideLabel1.Width
            panFenceSideLabel2.Left = picDie2.Left
            picDie2.Left = panFenceSideLabel2.Left + panFenceSideLabel2.Width
        End If

        ' For these two versions the part height, depth and offset values are zeroed and oil is
        ' turned on.
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            database_part_height = 0
            database_part_depth = 0
            database_part_oil = True
            DualMiterTrackOffset = 0
            MiterFeed = 0
            GlobalKerf_add = 0
        End If

        ' All outputs, conveyor, drills and clamps are switched off, then there is a half-second
        ' wait before any axis moves.
        Yas1.TurnOffAllOutput(False)

        Yas1.ConveyorOff()
        Yas1.AllDrillsOff(False)
        Yas1.AllClampsOff()
        CALTENIX.Wait(0.5)

        ' Axes move in this order: BZ, TZ, BackX, FX home, TX, BX home and FZ. After each move
        ' Stop_Button(0) is checked, and if it is pressed GoToEstop runs and no later axis moves.
        Yas1.SMMove(0.125, mBZ, False, False, 0, False, False, 0)
        If Stop_Button(0) = True Then
            GoToEstop()
            Exit Sub
        End If
        Yas1.SMMove(0.125, mTZ, False, False, 0, False, False, 0)
        If Stop_Button(0) = True Then
            GoToEstop()
            Exit Sub
        End If
        'Move the Back X down
        Yas1.SMMove(0.125, mBackX, False, False, 0, False, False, 0)
        If Stop_Button(0) = True Then
            GoToEstop()
            Exit Sub
        End If
        'move the front fence down
        Yas1.SMMoveAxisToHomePosition(mFX, 0)
        If Stop_Button(0) = True Then
            GoToEstop()
            Exit Sub
        End If

        'move the Top X down
        Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
        If Stop_Button(0) = True Then
            GoToEstop()
            Exit Sub
        End If

        'move the Back X down
        If bHasSharedFrontDrill = False Then
            Yas1.SMMoveAxisToHomePosition(mBX, 0)
        End If
        If Stop_Button(0) = True Then
            GoToEstop()
            Exit Sub
        End If
        Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0)
        If Stop_Button(0) = True Then
            GoToEstop()
            Exit Sub
        End If

        ' A value of -1 marks a stroke axis that is absent, so its move and checks are skipped.
        ' The stroke axes go to 0.25 instead of 0.125.
        If mStroke <> -1 Then
            Yas1.SMMove(0.25, mStroke, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then
                GoToEstop()
                Exit Sub
            End If

            ' A halt leaves without GoToEstop and clears SystemHalt, so the flag does not carry
            ' into later code.
            If SystemHalt = True Then
                SystemHalt = False
                Exit Sub
            End If
        End If

        If mStroke2 <> -1 Then
            Yas1.SMMove(0.25, mStroke2, False, False, 0, False, False, 0)
            If Stop_Button(0) = True Then
                GoToEstop()
                Exit Sub
            End If

            If SystemHalt = True Then
                SystemHalt = False
                Exit Sub
            End If
        End If

        ' Left-to-right feed swaps the lead and trail boxes, pictures and trim panels, so the lead
        ' side is on the side the stock enters.
        If FEED_LEFT_TO_RIGHT = True Then
            modDbsUtils.SwapControlLocations(TableLayoutPanelLead, TableLayoutPanelTrail)
            modDbsUtils.SwapControlLocations(picLead, picTrail)
            modDbsUtils.SwapControlLocations(TableLayoutPanelLTrim, TableLayoutPanelTTrim)
        Else
        End If

        Timer1.Enabled = True

        toggleOil.Checked = True
        SetupToggleSwitches(toggleOil, False)
        toggleOil.UseAnimation = True


        ' The old Automatic value must be saved before it is forced to 1. Swapping these two lines
        ' would lose it.
        AutomaticSave = Automatic

        Automatic = 1
        Ready2Cut = False
        BlockCut = False
        ' For the listed versions, ToolIndex(mStroke) is called without checking mStroke. Other
        ' versions use it only when mStroke exists, otherwise SawIndex falls back to 0.
        If RhinoVersion = RV.v545 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7Brivatia Or RhinoVersion = RV.v145_Sigma7 Or RhinoVersion = RV.v545_2 Or RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            SawIndex = ToolIndex(mStroke)
            btnMiterFeed.Visible = True
            txtMiterFeed.Visible = True
        ElseIf mStroke <> -1 Then
            SawIndex = ToolIndex(mStroke)
            btnMiterFeed.Visible = True
            txtMiterFeed.Visible = True
        Else
            SawIndex = 0
        End If

        SawStop = False

        optMiter.Checked = True
        optMiter.BackColor = Color.Green
        MiterCut = True
        txtPart.Text = Part_Name(0)

        New_Stock = True
        LastStkLen = 0
        lblStatusBar.Text = "Enter information -- Press Start..."
        txtPart.Text = Part_Name(0)
        ' These are the generic defaults. v645 and v214 then override the angles, part name and,
        ' for v214, height, depth and trail trim.
        txtHeight.Text = "5"
        txtDepth.Text = "10"
        txtStkLen.Text = "150"
        txtRepeat.Text = "1"
        txtCutLength.Text = "10"
        txtLAngle.Text = "90"
        txtTAngle.Text = "90"
        txtLTrim.Text = "0.5"
        txtTTrim.Text = "0.5"

        txtBarcode.Text = ""

        If RhinoVersion = RV.v645 Then
            txtLAngle.Text = "45"
            txtTAngle.Text = "135"
            txtPart.Text = "SAMPLE PART"


        End If

        If RhinoVersion = RV.v214 Then
            txtLAngle.Text = "45"
            txtTAngle.Text = "135"
            txtPart.Text = "Ashford"
            txtHeight.Text = "1"
            txtDepth.Text = ".625"
            txtTTrim.Text = "0.25"

        End If

        ' The previous values are taken after the version overrides, so they match the boxes
        ' shown. txtSquareFeed is read here, and again at the second capture, before the version
        ' Select sets it to "3" or "1", so dPrevSawFeed holds the box's earlier text.
        dPrevCutLen = Val(txtCutLength.Text)
        dPrevStockLen = Val(txtStkLen.Text)
        dPrevLAngle = Val(txtLAngle.Text)
        dPrevTAngle = Val(txtTAngle.Text)
        dPrevHeight = Val(txtHeight.Text)
        dPrevDepth = Val(txtDepth.Text)
        dPrevSawFeed = Val(txtSquareFeed.Text)
        dPrevRepeat = Val(txtRepeat.Text)
        dPrevTTrim = Val(txtTTrim.Text)

        ' Resets EngineProcess(0) to 0.
        EngineProcess(0) = 0

        ' Picks the pictures from the default angles. For v214 and v645 they are then replaced by
        ' L45/L135, and one of them is turned 180 degrees depending on feed direction.
        SetAngleImages()

        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            picLead.Image = My.Resources.L45
            picTrail.Image = My.Resources.L135
            If FEED_LEFT_TO_RIGHT = False Then
                picTrail.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
            Else
                picLead.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
            End If
        End If

        ' Each die image is mirrored horizontally in place. SizeMode is switched to AutoSize
        ' around the flip and back to Zoom afterwards.
        picDie2.SizeMode = PictureBoxSizeMode.AutoSize
        picDie2.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        picDie2.SizeMode = PictureBoxSizeMode.Zoom

        picDie1.SizeMode = PictureBoxSizeMode.AutoSize
        picDie1.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        picDie1.SizeMode = PictureBoxSizeMode.Zoom


        dPrevStockLen = Val(txtStkLen.Text)
        dPrevCutLen = Val(txtCutLength.Text)
        dPrevDepth = Val(txtDepth.Text)
        dPrevHeight = Val(txtHeight.Text)
        dPrevLAngle = Val(txtLAngle.Text)
        dPrevRepeat = Val(txtRepeat.Text)
        dPrevSawFeed = Val(txtSquareFeed.Text)
        dPrevTAngle = Val(txtTAngle.Text)

        ' Both end-type lists are filled and set to MITER, then disabled, so the operator cannot
        ' change them on this screen.
        cboLeadType.Items.Add("MITER")
        cboLeadType.Items.Add("BEVEL")
        cboLeadType.Text = "MITER"

        cboTrailType.Items.Add("MITER")
        cboTrailType.Items.Add("BEVEL")
        cboTrailType.Text = "MITER"


        cboLeadType.Enabled = False
        cboTrailType.Enabled = False

        ' Recut is hidden and off by default. Only the v214/v645/v545 case below shows it.
        lblRecut.Visible = False
        tsRecut.Visible = False
        tsRecut.Checked = False

        ' Sets the visible controls per version. v345 and the v145 group differ only in the saw
        ' height default (3 or 1) and in hiding Panel8. Versions not listed keep the designer
        ' layout.
        Select Case RhinoVersion
            Case RV.v345
                Panel10.Visible = False
                picDie2.Visible = False
                optBevel.Visible = False
                optMiter.Visible = False
                panFenceSideLabel2.Visible = False
                btnLeadAngle.Enabled = False
                btnTrailAngle.Enabled = False
                txtLAngle.Enabled = False
                txtTAngle.Enabled = False
                txtAngle.Enabled = False
                btnClear.Visible = False
                txtBarcode.Visible = False
                btnSquareFeed.Text = "SAW HEIGHT"
                txtSquareFeed.Text = "3"
            Case RV.v145, RV.v145_Sigma7, RV.v545_2
                Panel10.Visible = False
                picDie2.Visible = False
                optBevel.Visible = False
                optMiter.Visible = False
                panFenceSideLabel2.Visible = False
                btnLeadAngle.Enabled = False
                btnTrailAngle.Enabled = False
                txtLAngle.Enabled = False
                txtTAngle.Enabled = False
                txtAngle.Enabled = False
                btnClear.Visible = False
                txtBarcode.Visible = False
                btnSquareFeed.Text = "SAW HEIGHT"
                txtSquareFeed.Text = "1"
                Panel8.Visible = False
            Case RV.v214, RV.v645, RV.v545
                Panel10.Visible = True
                picDie2.Visible = True
                optBevel.Visible = False
                optMiter.Visible = True
                panFenceSideLabel2.Visible = False
                btnLeadAngle.Enabled = True
                btnTrailAngle.Enabled = True
                txtLAngle.Enabled = True
                txtTAngle.Enabled = True
                txtAngle.Enabled = True
                btnClear.Visible = False
                txtBarcode.Visible = False
                btnSquareFeed.Text = "SAW FEED"
                txtSquareFeed.Text = "3"
                lblRecut.Visible = True
                tsRecut.Visible = True
        End Select

        ' With no miter axis (-1), the cut-step entry is hidden.
        If mMiter = -1 Then
            btnCutSteps.Visible = False
            txtCutSteps.Visible = False
        End If

        ' The clearance level is compared as the string "1". At that level TableLayoutPanel9 is
        ' disabled, and at any other level it is enabled.
        If CurrentClearanceLevel = "1" Then
            TableLayoutPanel9.Enabled = False
        Else
            TableLayoutPanel9.Enabled = True
        End If
        bLoading = False
        Exit Sub
' Shows the error description and leaves the handler.
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Both flags are read from both option buttons, so they stay correct whichever button raised
    ''' the event. The die picture and dimensions change only when mBevel is -1.
    ''' </summary>
    Private Sub optBevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBevel.CheckedChanged
        On Error GoTo ErrorHandler

        Dim sTemp As String
        BevelCut = optBevel.Checked
        MiterCut = optMiter.Checked

        If mBevel = -1 Then
            If optBevel.Checked = True Then
                optBevel.BackColor = Color.Green
                picDie2.SizeMode = PictureBoxSizeMode.AutoSize
                ' Checking turns the picture 90 degrees and unchecking turns it 270, which brings
                ' it back to its starting orientation. Height and depth texts swap each time. For
                ' example, height 5 and depth 10 become 10 and 5, and unchecking swaps them back.
                picDie2.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                picDie2.SizeMode = PictureBoxSizeMode.Zoom
                sTemp = txtDepth.Text
                txtDepth.Text = txtHeight.Text
                txtHeight.Text = sTemp
            Else
                optBevel.BackColor = Color.Gray
                picDie2.SizeMode = PictureBoxSizeMode.AutoSize
                picDie2.Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                picDie2.SizeMode = PictureBoxSizeMode.Zoom
                sTemp = txtDepth.Text
                txtDepth.Text = txtHeight.Text
                txtHeight.Text = sTemp

            End If
        End If
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Updates both cut flags and shows the checked state as green and the unchecked state as gray.
    ''' Setting optMiter.Checked during load also runs this.
    ''' </summary>
    Private Sub optMiter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMiter.CheckedChanged
        On Error GoTo ErrorHandler
        BevelCut = optBevel.Checked
        MiterCut = optMiter.Checked

        If optMiter.Checked = True Then
            optMiter.BackColor = Color.Green
        Else
            optMiter.BackColor = Color.Gray
        End If
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Unlike the other keypad buttons here, this leaves frmKeypad.bPassCode as it was.
    ''' </summary>
    Private Sub btnHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeight.Click
        On Error GoTo ErrorHandler
        ' The keypad's sValue carries the value both into and out of the dialog. The box takes
        ' whatever sValue holds once ShowDialog returns.
        frmKeypad.sValue = txtHeight.Text
        frmKeypad.ShowDialog()
        txtHeight.Text = frmKeypad.sValue
        txtHeight.Focus()
        ' The leave routine is called with Nothing for sender and args, so it must not depend on
        ' them.
        txtHeight_leave(Nothing, Nothing)
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnDepth_Click( ByVal sender As System.Object,  ByVal e As System.EventArgs) Handles btnDepth.Click
        On Error GoTo ErrorHandler
        frmKeypad.sValue = txtDepth.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtDepth.Text = frmKeypad.sValue
        txtDepth.Focus()
        txtDepth_leave(Nothing, Nothing)
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Private Sub btnSquareFeed_Click( ByVal sender As System.Object,  ByVal e As System.EventArgs) Handles btnSquareFeed.Click
        On Error GoTo ErrorHandler
        frmKeypad.sValue = txtSquareFeed.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtSquareFeed.Text = frmKeypad.sValue
        txtSquareFeed.Focus()
        txtSquareFeed_leave(Nothing, Nothing)
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Private Sub btnStkLen_Click( ByVal sender As System.Object,  ByVal e As System.EventArgs) Handles btnStkLen.Click
        On Error GoTo ErrorHandler
        frmKeypad.sValue = txtStkLen.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtStkLen.Text = frmKeypad.sValue
        txtStkLen.Focus()
        txtStkLen_leave(Nothing, Nothing)
        ' Changing stock length through the keypad also sets New_Stock, after the leave routine
        ' has run.
        New_Stock = True
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Private Sub btnRepeat_Click( ByVal sender As System.Object,  ByVal e As System.EventArgs) Handles btnRepeat.Click
        On Error GoTo ErrorHandler
        frmKeypad.sValue = txtRepeat.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtRepeat.Text = frmKeypad.sValue
        txtRepeat.Focus()
        txtRepeat_leave(Nothing, Nothing)
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Private Sub btnCutLen_Click( ByVal sender As System.Object,  ByVal e As System.EventArgs) Handles btnCutLen.Click
        On Error GoTo ErrorHandler
        frmKeypad.sValue = txtCutLength.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtCutLength.Text = frmKeypad.sValue
        txtCutLength.Focus()
        txtCutLength_leave(Nothing, Nothing)
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Private Sub btnLeadAngle_Click( ByVal sender As System.Object,  ByVal e As System.EventArgs) Handles btnLeadAngle.Click
        On Error GoTo ErrorHandler
        frmKeypad.sValue = txtLAngle.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtLAngle.Text = frmKeypad.sValue
        txtLAngle.Focus()
        txtLAngle_leave(Nothing, Nothing)
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Private Sub btnTrailAngle_Click( ByVal sender As System.Object,  ByVal e As System.EventArgs) Handles btnTrailAngle.Click
        On Error GoTo ErrorHandler
        frmKeypad.sValue = txtTAngle.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtTAngle.Text = frmKeypad.sValue
        txtTAngle.Focus()

        txtTAngle_leave(Nothing, Nothing)
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Shows the lead and trail angle pictures for the angles in the angle boxes.
    ''' </summary>
    Public Sub SetAngleImages()
        ' Val reads the leading number of the text, so empty or non-numeric text gives 0 and
        ' matches no case. Angles outside 45 to 135 leave the picture unchanged.
        Select Case True
            ' A lead angle from 45 up to (not including) 90 shows L135, and one above 90 up to 135
            ' shows L45. Both apply only when the feed is not left to right; with left-to-right
            ' feed the picture is left unchanged. Exactly 90 shows A90 either way.
            Case Val(txtLAngle.Text) >= 45 And Val(txtLAngle.Text) < 90
                If FEED_LEFT_TO_RIGHT = True Then
                Else
                    picLead.Image = My.Resources.L135
                End If

            Case Val(txtLAngle.Text) = 90
                picLead.Image = My.Resources.A90
            Case Val(txtLAngle.Text) > 90 And Val(txtLAngle.Text) <= 135
                If FEED_LEFT_TO_RIGHT = True Then
                Else
                    picLead.Image = My.Resources.L45
                End If
        End Select
        Select Case True
            ' The trail side mirrors the lead side: L135 or L45 is set only for left-to-right
            ' feed. For example, a trail angle of 135 with right-to-left feed leaves picTrail
            ' unchanged.
            Case Val(txtTAngle.Text) >= 45 And Val(txtTAngle.Text) < 90
                If FEED_LEFT_TO_RIGHT = True Then
                    picTrail.Image = My.Resources.L135
                Else
                End If

            Case Val(txtTAngle.Text) = 90
                picTrail.Image = My.Resources.A90
            Case Val(txtTAngle.Text) > 90 And Val(txtTAngle.Text) <= 135
                If FEED_LEFT_TO_RIGHT = True Then
                    picTrail.Image = My.Resources.L45
                Else
                End If
        End Select
    End Sub

End Class
