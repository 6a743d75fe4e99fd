' Checks and stores the values on a drill calibration screen. Each measured-value box recolors
' itself on every edit, turning red when it differs from its expected coordinate by more than
' 0.125. CheckEnteredValues applies the same limit to every enabled side and reports the first
' failure in a message. Button handlers open the keypad to fill value boxes, open the fixture and
' manual calibration dialogs, reset the controls, or return to the calibration menu. Saving copies
' the toggles, tool and chuck names, coordinates, part sizes and run settings into one settings
' row.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Partial Public Class ctlCalibrateDrills
    Inherits BaseUC

    ''' <summary>
    ''' Compares against txtTopX. For example, expected 10.000 and measured 10.130 differ by 0.13,
    ''' which is above 0.125, so the box turns red; measured 10.100 differs by 0.1 and stays white.
    ''' Only edits to this box recheck it; a later change to txtTopX leaves the color as it was.
    ''' </summary>
    Private Sub txtTopMeasuredX_TextChanged(sender As Object, e As EventArgs) Handles txtTopMeasuredX.TextChanged

        ' While bLoading is True the handler returns at once and the color is left unchanged.
        If bLoading Then Exit Sub

        ' An empty expected box always gives white. Val reads only the leading number and gives 0
        ' for an empty or non-numeric measured box, so with expected 2 an empty measured box
        ' differs by 2 and shows red.
        If txtTopX.Text <> "" AndAlso Math.Abs(Val(txtTopX.Text) - Val(txtTopMeasuredX.Text)) > 0.125 Then
            txtTopMeasuredX.BackColor = Color.Red
        Else
            txtTopMeasuredX.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the top X box, checked against txtTopY.
    ''' </summary>
    Private Sub txtTopMeasuredY_TextChanged(sender As Object, e As EventArgs) Handles txtTopMeasuredY.TextChanged
        If bLoading Then Exit Sub

        If txtTopY.Text <> "" AndAlso Math.Abs(Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)) > 0.125 Then
            txtTopMeasuredY.BackColor = Color.Red
        Else
            txtTopMeasuredY.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Same tolerance rule as the top boxes, checked against txtBottomX.
    ''' </summary>
    Private Sub txtBottomMeasuredX_TextChanged(sender As Object, e As EventArgs) Handles txtBottomMeasuredX.TextChanged

        If bLoading Then Exit Sub

        If txtBottomX.Text <> "" AndAlso txtBottomX.Text <> "" AndAlso Math.Abs(Val(txtBottomX.Text) - Val(txtBottomMeasuredX.Text)) > 0.125 Then
            txtBottomMeasuredX.BackColor = Color.Red
        Else
            txtBottomMeasuredX.BackColor = Color.White
        End If
    End Sub

    Private Sub txtBottomMeasuredY_TextChanged(sender As Object, e As EventArgs) Handles txtBottomMeasuredY.TextChanged
        If bLoading Then Exit Sub

        If txtBottomY.Text <> "" AndAlso Math.Abs(Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)) > 0.125 Then
            txtBottomMeasuredY.BackColor = Color.Red
        Else
            txtBottomMeasuredY.BackColor = Color.White
        End If
    End Sub


    ''' <summary>
    ''' The front and back sides compare Z and Y rather than X and Y, each with the same 0.125 limit
    ''' and the same white-when-expected-is-empty rule.
    ''' </summary>
    Private Sub txtFrontMeasuredZ_TextChanged(sender As Object, e As EventArgs) Handles txtFrontMeasuredZ.TextChanged
        If bLoading Then Exit Sub

        If txtFrontZ.Text <> "" AndAlso Math.Abs(Val(txtFrontZ.Text) - Val(txtFrontMeasuredZ.Text)) > 0.125 Then
            txtFrontMeasuredZ.BackColor = Color.Red
        Else
            txtFrontMeasuredZ.BackColor = Color.White
        End If
    End Sub

    Private Sub txtFrontMeasuredY_TextChanged(sender As Object, e As EventArgs) Handles txtFrontMeasuredY.TextChanged
        If bLoading Then Exit Sub

        If txtFrontY.Text <> "" AndAlso Math.Abs(Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)) > 0.125 Then
            txtFrontMeasuredY.BackColor = Color.Red
        Else
            txtFrontMeasuredY.BackColor = Color.White
        End If
    End Sub


    Private Sub txtBackMeasuredZ_TextChanged(sender As Object, e As EventArgs) Handles txtBackMeasuredZ.TextChanged
        If bLoading Then Exit Sub

        If txtBackZ.Text <> "" AndAlso Math.Abs(Val(txtBackZ.Text) - Val(txtBackMeasuredZ.Text)) > 0.125 Then
            txtBackMeasuredZ.BackColor = Color.Red
        Else
            txtBackMeasuredZ.BackColor = Color.White
        End If
    End Sub

    Private Sub txtBackMeasuredY_TextChanged(sender As Object, e As EventArgs) Handles txtBackMeasuredY.TextChanged
        If bLoading Then Exit Sub

        If txtBackY.Text <> "" AndAlso Math.Abs(Val(txtBackY.Text) - Val(txtBackMeasuredY.Text)) > 0.125 Then
            txtBackMeasuredY.BackColor = Color.Red
        Else
            txtBackMeasuredY.BackColor = Color.White
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : CheckEnteredValues
    ' Created On: 9/7/18
    ' Description: Checks the differences in the entered values measured with the actual
    '---------------------------------------------------------------------------------------
    Private Function CheckEnteredValues()

        ' Any runtime error jumps to WrapItUp. Sides are checked in the order top, front, bottom,
        ' back, and within a side X or Z comes before Y. The first pair over 0.125 shows its
        ' message and returns False, so at most one message appears per call.
        On Error GoTo WrapItUp

        ' A side whose toggle is off is skipped entirely, whatever its boxes hold. Unlike the
        ' TextChanged handlers there is no test for an empty expected box: an empty expected box
        ' with measured 0.2 gives a difference of 0.2 and fails.
        If tsTopON.Checked = True Then
            If Math.Abs(Val(txtTopX.Text) - Val(txtTopMeasuredX.Text)) > 0.125 Then
                OPTMSG("TOP X: THE DIFFERENCE BETWEEN THE MEASURED VALUE AND THE EXPECTED VALUE IS TOO GREAT. PLEASE CALL SOLTALIN GROUP AT 555-555-0100", False)
                Return False
            End If

            If Math.Abs(Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)) > 0.125 Then
                OPTMSG("TOP Y: THE DIFFERENCE BETWEEN THE MEASURED VALUE AND THE EXPECTED VALUE IS TOO GREAT. PLEASE CALL SOLTALIN GROUP AT 555-555-0100", False)
                Return False

            End If
        End If

        If tsFrontON.Checked = True Then

            If Math.Abs(Val(txtFrontZ.Text) - Val(txtFrontMeasuredZ.Text)) > 0.125 Then
                OPTMSG("FRONT Z: THE DIFFERENCE BETWEEN THE MEASURED VALUE AND THE EXPECTED VALUE IS TOO GREAT. PLEASE CALL SOLTALIN GROUP AT 555-555-0100", False)
                Return False
            End If
            If Math.Abs(Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)) > 0.125 Then
                OPTMSG("FRONT Y: THE DIFFERENCE BETWEEN THE MEASURED VALUE AND THE EXPECTED VALUE IS TOO GREAT. PLEASE CALL SOLTALIN GROUP AT 555-555-0100", False)
                Return False
            End If
        End If

        If tsBottomON.Checked = True Then
            If Math.Abs(Val(txtBottomX.Text) - Val(txtBottomMeasuredX.Text)) > 0.125 Then
                OPTMSG("BOTTOM X: THE DIFFERENCE BETWEEN THE MEASURED VALUE AND THE EXPECTED VALUE IS TOO GREAT. PLEASE CALL SOLTALIN GROUP AT 555-555-0100", False)
                Return False
            End If
            If Math.Abs(Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)) > 0.125 Then
                OPTMSG("BOTTOM Y: THE DIFFERENCE BETWEEN THE MEASURED VALUE AND THE EXPECTED VALUE IS TOO GREAT. PLEASE CALL SOLTALIN GROUP AT 555-555-0100", False)
                Return False
            End If
        End If


        If tsBackON.Checked = True Then

            If Math.Abs(Val(txtBackZ.Text) - Val(txtBackMeasuredZ.Text)) > 0.125 Then
                OPTMSG("BACK Z: THE DIFFERENCE BETWEEN THE MEASURED VALUE AND THE EXPECTED VALUE IS TOO GREAT. PLEASE CALL SOLTALIN GROUP AT 555-555-0100", False)
                Return False
            End If

            If Math.Abs(Val(txtBackY.Text) - Val(txtBackMeasuredY.Text)) > 0.125 Then
                OPTMSG("BACK Y: THE DIFFERENCE BETWEEN THE MEASURED VALUE AND THE EXPECTED VALUE IS TOO GREAT. PLEASE CALL SOLTALIN GROUP AT 555-555-0100", False)
                Return False
            End If
        End If

        ' Reached only when every enabled side passes, or when no side is enabled at all.
        Return True

' Error path: shows the message, then ResetControls restores the screen before the function exits.
WrapItUp:
        Call SafelyDisplayError(Err.Description, "")
        Call ResetControls()
        Exit Function
        Resume

    End Function

    Private Sub btnResetControls_Click(sender As Object, e As EventArgs) Handles btnResetControls.Click
        Call ResetControls()
    End Sub


    ''' <summary>
    ''' frmManualDrillCalibration is used as a default form instance and shown modally, so this
    ''' handler waits until it closes.
    ''' </summary>
    Private Sub btnManualAdjustment_Click(sender As Object, e As EventArgs) Handles btnManualAdjustment.Click
        Call frmManualDrillCalibration.ShowDialog()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.CalibrationMenu, True, True, True)
    End Sub

    Private Sub btnCalibrateFixture_Click(sender As Object, e As EventArgs) Handles btnCalibrateFixture.Click
        On Error GoTo WrapItUp

        ' The control is disabled and the main form shows a wait cursor for as long as the fixture
        ' dialog is open. Both are restored after it closes, and also on the error path.
        Me.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor

        ' A new dialog is created for each click, and the Using block disposes it once ShowDialog
        ' returns.
        Using frmCalibrateUsingFixture As New frmCalibrateUsingFixture
            frmCalibrateUsingFixture.ShowDialog()
        End Using

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

' Re-enables the control and resets the cursor here as well, so an error while the dialog opens
' does not leave the screen disabled.
WrapItUp:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Call ResetControls()
        Exit Sub
        Resume

    End Sub


    ''' <summary>
    ''' Opens the keypad on a value box and writes the entry back, as btnHeight and btnDepth do.
    ''' </summary>
    Private Sub EnterValue(txt As TextBox)
        On Error GoTo PROC_ERR
        ' The keypad opens with the box's current text and bPassCode set to False. After the modal
        ' dialog closes, its sValue replaces the box text, which raises that box's TextChanged
        ' handler where one exists.
        frmKeypad.sValue = txt.Text
        frmKeypad.bPassCode = False

        frmKeypad.ShowDialog()
        txt.Text = frmKeypad.sValue
        txt.Focus()
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Each of these buttons only routes its own text box through EnterValue.
    ''' </summary>
    Private Sub btnTopIPlane_Click(sender As Object, e As EventArgs) Handles btnTopIPlane.Click
        EnterValue(txtTopIPlane)
    End Sub

    Private Sub btnFrontIPlane_Click(sender As Object, e As EventArgs) Handles btnFrontIPlane.Click
        EnterValue(txtFrontIPlane)
    End Sub

    Private Sub btnBottomIPlane_Click(sender As Object, e As EventArgs) Handles btnBottomIPlane.Click
        EnterValue(txtBottomIPlane)
    End Sub

    Private Sub btnBackIPlane_Click(sender As Object, e As EventArgs) Handles btnBackIPlane.Click
        EnterValue(txtBackIPlane)
    End Sub

    Private Sub btnTrim_Click(sender As Object, e As EventArgs) Handles btnTrim.Click
        EnterValue(txtTrim)
    End Sub

    Private Sub btnCutLength_Click(sender As Object, e As EventArgs) Handles btnCutLength.Click
        EnterValue(txtCutLength)
    End Sub

    Private Sub btnSawSetting_Click(sender As Object, e As EventArgs) Handles btnSawSetting.Click
        EnterValue(txtSawSetting)
    End Sub

    Private Sub btnQty_Click(sender As Object, e As EventArgs) Handles btnQty.Click
        EnterValue(txtQty)
    End Sub

    ''' <summary>
    ''' Stores the screen in the first row of CalibrateDrillsSettings, the row ResetControls reads
    ''' back.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        On Error GoTo ErrHandler
        ' Reads the whole CalibrateDrillsSettings table; only the first row is used, so the table
        ' holds one settings record.
        Dim DataClass1 As New DataCls("SELECT * FROM CalibrateDrillsSettings", DataDB, True, True, True)
        Dim r As DataRow

        ' An empty table gets a new row added before it is filled. The first save therefore
        ' creates the record, and later saves overwrite row 0 in place.
        If DataClass1.DT.Rows.Count = 0 Then
            r = DataClass1.DT.NewRow()
            DataClass1.DT.Rows.Add(r)
        Else
            r = DataClass1.DT.Rows(0)
        End If

        ' Toggle states are stored as Booleans, and tool and chuck names as the combo box text.
        r("TopOn") = tsTopON.Checked
        r("TopTool") = cboToolNameTOP.Text
        r("TopChuck") = cboHSKChuckTOP.Text
        r("TopTap") = tsTopTap.Checked
        ' Val stores 0 for an empty box and the leading number for text like "12.5x", so invalid
        ' entries are saved as numbers rather than rejected. The measured boxes are not stored.
        r("TopX") = Val(txtTopX.Text)
        r("TopY") = Val(txtTopY.Text)
        r("TopZ") = Val(txtTopZ.Text)
        r("TopDepth") = Val(txtTopDepth.Text)

        r("FrontOn") = tsFrontON.Checked
        r("FrontTool") = cboToolNameFront.Text
        r("FrontChuck") = cboHSKChuckFront.Text
        r("FrontTap") = tsFrontTap.Checked
        r("FrontX") = Val(txtFrontX.Text)
        r("FrontY") = Val(txtFrontY.Text)
        r("FrontZ") = Val(txtFrontZ.Text)
        r("FrontDepth") = Val(txtFrontDepth.Text)

        r("BottomOn") = tsBottomON.Checked
        r("BottomTool") = cboToolNameBottom.Text
        r("BottomChuck") = cboHSKChuckBottom.Text
        r("BottomTap") = tsBottomTap.Checked
        r("BottomX") = Val(txtBottomX.Text)
        r("BottomY") = Val(txtBottomY.Text)
        r("BottomZ") = Val(txtBottomZ.Text)
        r("BottomDepth") = Val(txtBottomDepth.Text)

        r("BackOn") = tsBackON.Checked
        r("BackTool") = cboToolNameBack.Text
        r("BackChuck") = cboHSKChuckBack.Text
        r("BackTap") = tsBackTap.Checked
        r("BackX") = Val(txtBackX.Text)
        r("BackY") = Val(txtBackY.Text)
        r("BackZ") = Val(txtBackZ.Text)
        r("BackDepth") = Val(txtBackDepth.Text)

        ' txtStockSize fills the PartLength column.
        r("PartLength") = Val(txtStockSize.Text)
        r("PartHeight") = Val(txtHeight.Text)
        r("PartDepth") = Val(txtDepth.Text)
        r("IPlaneTop") = Val(txtTopIPlane.Text)
        r("IPlaneFront") = Val(txtFrontIPlane.Text)
        r("IPlaneBottom") = Val(txtBottomIPlane.Text)
        r("IPlaneBack") = Val(txtBackIPlane.Text)
        r("Trim") = Val(txtTrim.Text)
        r("CutLength") = Val(txtCutLength.Text)
        ' CInt rounds half to even, so "2.5" saves 2 and "3.5" saves 4. A value beyond the Integer
        ' range raises an error, which jumps to ErrHandler before UpdateTable, so nothing is
        ' written.
        r("SawSetting") = CInt(Val(txtSawSetting.Text))
        r("Quantity") = CInt(Val(txtQty.Text))

        ' Changes to the row reach the database only through UpdateTable; any earlier error skips
        ' this call.
        DataClass1.UpdateTable()
        DataClass1.Dispose()
        Exit Sub
' Errors are only reported; the screen keeps the entered values for another try.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

End Class
