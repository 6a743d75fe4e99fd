' Runs a fixture calibration form. Load copies the current auto-calibration positions into
' NewCalibrationPositions, reads the per-motor calibration torques from MotorSettings, fills the
' before, tool-index and change boxes, and starts a two-second timer. Apply adds the typed offsets
' to the stored ToolIndex values and shows the results without saving them. Save parses the
' tool-index boxes back into ToolIndex, copies the working positions into AutoCalibrationPosition,
' calls PID_TPS.Update_defaults and appends the new indices to ToolIndexLog. Load and Save touch
' the front and back groups only when mFX or mBackX is not -1.
Imports System.Data
Imports System.Windows.Forms

Partial Public Class frmCalibrateUsingFixture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form opens, before the user can press Apply or Save, so those handlers
    ''' always find the boxes filled and NewCalibrationPositions seeded.
    ''' </summary>
    Private Sub frmCalibrateUsingFixture_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errHandler

        Dim dvMotorTorque As DataView
        Dim MTQ As Integer

        ' NewCalibrationPositions needs at least as many elements as AutoCalibrationPosition, or
        ' the copy raises an error and jumps to errHandler before anything is displayed.
        For I As Integer = 0 To AutoCalibrationPosition.Count() - 1
            NewCalibrationPositions(I) = AutoCalibrationPosition(I)
        Next

        ' The query selects only the rows whose MachineNumber matches RhinoVersion, which is
        ' concatenated into the SQL text.
        dvMotorTorque = GetDataView("SELECT PKey, Motor_Number, CalibrationTorque FROM MotorSettings WHERE MachineNumber = " & CStr(RhinoVersion), DataDB, "", True)
        ' DataView.Find searches the sort key. Sorting by Motor_Number is what lets the index
        ' values below be looked up as motor numbers, and Find raises an error if no sort is set.
        dvMotorTorque.Sort = "Motor_Number"
        If mTZ <> -1 Then
            ' Find returns the row position, or -1 when no Motor_Number matches. A -1 position
            ' makes the next line raise an error, which lands in errHandler with the remaining
            ' torques unread.
            MTQ = dvMotorTorque.Find(mTZ)
            ' 0 is passed to NullCheckNum as the fallback for this column.
            TopTorque = NullCheckNum(dvMotorTorque(MTQ)("CalibrationTorque"), 0)
        End If

        If mFX <> -1 Then
            MTQ = dvMotorTorque.Find(mFX)
            FrontTorque = NullCheckNum(dvMotorTorque(MTQ)("CalibrationTorque"), 0)
        End If

        If mBZ <> -1 Then
            MTQ = dvMotorTorque.Find(mBZ)
            BottomTorque = NullCheckNum(dvMotorTorque(MTQ)("CalibrationTorque"), 0)
        End If

        If mBackX <> -1 Then
            MTQ = dvMotorTorque.Find(mBackX)
            BackTorque = NullCheckNum(dvMotorTorque(MTQ)("CalibrationTorque"), 0)
        End If

        ' The view is disposed and set to Nothing here, so errHandler's IsNot Nothing test does
        ' not dispose it again when a later line fails.
        dvMotorTorque.Dispose()
        dvMotorTorque = Nothing

        PID_TPS.Load_Defaults(False)

        ' "0.####" prints up to four decimals and drops trailing zeros: 12.5 shows as "12.5", 3 as
        ' "3" and 1.23456 as "1.2346". These boxes show the positions as they stood when the form
        ' opened.
        txtTapPositionTopXBefore.Text = AutoCalibrationPosition(mTX).ToString("0.####")
        txtTapPositionTopYBefore.Text = AutoCalibrationPosition(mTY).ToString("0.####")
        txtTapPositionTopZBefore.Text = AutoCalibrationPosition(mTZ).ToString("0.####")
        If mFX <> -1 Then
            txtTapPositionFrontXBefore.Text = AutoCalibrationPosition(mFX).ToString("0.####")
            txtTapPositionFrontYBefore.Text = AutoCalibrationPosition(mFY).ToString("0.####")
            txtTapPositionFrontZBefore.Text = AutoCalibrationPosition(mFZ).ToString("0.####")
        End If
        txtTapPositionBottomXBefore.Text = AutoCalibrationPosition(mBX).ToString("0.####")
        txtTapPositionBottomYBefore.Text = AutoCalibrationPosition(mBY).ToString("0.####")
        txtTapPositionBottomZBefore.Text = AutoCalibrationPosition(mBZ).ToString("0.####")
        If mBackX <> -1 Then
            txtTapPositionBackXBefore.Text = AutoCalibrationPosition(mBackX).ToString("0.####")
            txtTapPositionBackYBefore.Text = AutoCalibrationPosition(mBackY).ToString("0.####")
            txtTapPositionBackZBefore.Text = AutoCalibrationPosition(mBackZ).ToString("0.####")
        End If

        ' The tool-index boxes start at the stored ToolIndex values. Apply overwrites them and
        ' Save reads them back.
        txtToolIndexTopX.Text = ToolIndex(mTX).ToString("0.####")
        txtToolIndexTopY.Text = ToolIndex(mTY).ToString("0.####")
        txtToolIndexTopZ.Text = ToolIndex(mTZ).ToString("0.####")
        If mFX <> -1 Then
            txtToolIndexFrontX.Text = ToolIndex(mFX).ToString("0.####")
            txtToolIndexFrontY.Text = ToolIndex(mFY).ToString("0.####")
            txtToolIndexFrontZ.Text = ToolIndex(mFZ).ToString("0.####")
        End If
        txtToolIndexBottomX.Text = ToolIndex(mBX).ToString("0.####")
        txtToolIndexBottomY.Text = ToolIndex(mBY).ToString("0.####")
        txtToolIndexBottomZ.Text = ToolIndex(mBZ).ToString("0.####")
        If mBackX <> -1 Then
            txtToolIndexBackX.Text = ToolIndex(mBackX).ToString("0.####")
            txtToolIndexBackY.Text = ToolIndex(mBackY).ToString("0.####")
            txtToolIndexBackZ.Text = ToolIndex(mBackZ).ToString("0.####")
        End If

        ' The Integer 0 becomes the text "0" on assignment. With every change box at zero, Apply
        ' alters nothing until the user types an offset.
        txtChangeTopX.Text = 0
        txtChangeTopY.Text = 0
        txtChangeTopZ.Text = 0
        If mFX <> -1 Then
            txtChangeFrontX.Text = 0
            txtChangeFrontY.Text = 0
            txtChangeFrontZ.Text = 0
        End If
        txtChangeBottomX.Text = 0
        txtChangeBottomY.Text = 0
        txtChangeBottomZ.Text = 0
        If mBackX <> -1 Then
            txtChangeBackX.Text = 0
            txtChangeBackY.Text = 0
            txtChangeBackZ.Text = 0
        End If

        ' The timer fires every 2000 ms while it stays enabled; Timer1_Tick keeps it running.
        Timer1.Interval = 2000
        Timer1.Enabled = True

        ' Resets the main form's cursor on success; errHandler does the same on failure.
        frmMain.Cursor = Cursors.Default

        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "")
        If dvMotorTorque IsNot Nothing Then dvMotorTorque.Dispose()
        frmMain.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Commits the edits in a fixed order. First the arrays are updated, then the defaults are
    ''' updated and the log is written, and only then are the boxes refreshed, so each later step
    ''' sees the saved values.
    ''' </summary>
    Private Sub btnSaveChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveChanges.Click
        On Error GoTo errHandler

        ' Disabling the form stops a second save or an Apply from starting mid-save. Both the
        ' normal exit and errHandler re-enable it.
        Enabled = False
        Cursor = Cursors.WaitCursor

        ' Val reads the leading numeric part of the text, so "1.234567mm" gives 1.234567 and "abc"
        ' gives 0. ToString("0.####") rounds that to "1.2346", and CSng turns the string back into
        ' a number, so the stored value is the four-decimal rounding of what was typed.
        ToolIndex(mTX) = CSng(Val(txtToolIndexTopX.Text).ToString("0.####"))
        ToolIndex(mTY) = CSng(Val(txtToolIndexTopY.Text).ToString("0.####"))
        ToolIndex(mTZ) = CSng(Val(txtToolIndexTopZ.Text).ToString("0.####"))
        If mFX <> -1 Then
            ToolIndex(mFX) = CSng(Val(txtToolIndexFrontX.Text).ToString("0.####"))
            ToolIndex(mFY) = CSng(Val(txtToolIndexFrontY.Text).ToString("0.####"))
            ToolIndex(mFZ) = CSng(Val(txtToolIndexFrontZ.Text).ToString("0.####"))
        End If
        ToolIndex(mBX) = CSng(Val(txtToolIndexBottomX.Text).ToString("0.####"))
        ToolIndex(mBY) = CSng(Val(txtToolIndexBottomY.Text).ToString("0.####"))
        ToolIndex(mBZ) = CSng(Val(txtToolIndexBottomZ.Text).ToString("0.####"))
        If mBackX <> -1 Then
            ToolIndex(mBackX) = CSng(Val(txtToolIndexBackX.Text).ToString("0.####"))
            ToolIndex(mBackY) = CSng(Val(txtToolIndexBackY.Text).ToString("0.####"))
            ToolIndex(mBackZ) = CSng(Val(txtToolIndexBackZ.Text).ToString("0.####"))
        End If

        ' The saved positions are whatever NewCalibrationPositions holds at this point; Load
        ' seeded it from AutoCalibrationPosition.
        AutoCalibrationPosition(mTX) = NewCalibrationPositions(mTX)
        AutoCalibrationPosition(mTY) = NewCalibrationPositions(mTY)
        AutoCalibrationPosition(mTZ) = NewCalibrationPositions(mTZ)
        If mFX <> -1 Then
            AutoCalibrationPosition(mFX) = NewCalibrationPositions(mFX)
            AutoCalibrationPosition(mFY) = NewCalibrationPositions(mFY)
            AutoCalibrationPosition(mFZ) = NewCalibrationPositions(mFZ)
        End If
        AutoCalibrationPosition(mBX) = NewCalibrationPositions(mBX)
        AutoCalibrationPosition(mBY) = NewCalibrationPositions(mBY)
        AutoCalibrationPosition(mBZ) = NewCalibrationPositions(mBZ)
        If mBackX <> -1 Then
            AutoCalibrationPosition(mBackX) = NewCalibrationPositions(mBackX)
            AutoCalibrationPosition(mBackY) = NewCalibrationPositions(mBackY)
            AutoCalibrationPosition(mBackZ) = NewCalibrationPositions(mBackZ)
        End If

        ' Both calls come after the arrays are written, so Update_defaults runs on the new values
        ' and LogToolIndices reads the new ToolIndex entries. LogToolIndices traps its own errors,
        ' so a logging failure still lets the boxes below be refreshed.
        Call PID_TPS.Update_defaults()
        Call LogToolIndices()


        ' The before boxes now show the positions just saved, and the change boxes are zeroed for
        ' the next round of offsets.
        txtTapPositionTopXBefore.Text = AutoCalibrationPosition(mTX).ToString("0.####")
        txtTapPositionTopYBefore.Text = AutoCalibrationPosition(mTY).ToString("0.####")
        txtTapPositionTopZBefore.Text = AutoCalibrationPosition(mTZ).ToString("0.####")
        If mFX <> -1 Then
            txtTapPositionFrontXBefore.Text = AutoCalibrationPosition(mFX).ToString("0.####")
            txtTapPositionFrontYBefore.Text = AutoCalibrationPosition(mFY).ToString("0.####")
            txtTapPositionFrontZBefore.Text = AutoCalibrationPosition(mFZ).ToString("0.####")
        End If
        txtTapPositionBottomXBefore.Text = AutoCalibrationPosition(mBX).ToString("0.####")
        txtTapPositionBottomYBefore.Text = AutoCalibrationPosition(mBY).ToString("0.####")
        txtTapPositionBottomZBefore.Text = AutoCalibrationPosition(mBZ).ToString("0.####")
        If mBackX <> -1 Then
            txtTapPositionBackXBefore.Text = AutoCalibrationPosition(mBackX).ToString("0.####")
            txtTapPositionBackYBefore.Text = AutoCalibrationPosition(mBackY).ToString("0.####")
            txtTapPositionBackZBefore.Text = AutoCalibrationPosition(mBackZ).ToString("0.####")
        End If

        txtChangeTopX.Text = 0
        txtChangeTopY.Text = 0
        txtChangeTopZ.Text = 0
        If mFX <> -1 Then
            txtChangeFrontX.Text = 0
            txtChangeFrontY.Text = 0
            txtChangeFrontZ.Text = 0
        End If
        txtChangeBottomX.Text = 0
        txtChangeBottomY.Text = 0
        txtChangeBottomZ.Text = 0
        If mBackX <> -1 Then
            txtChangeBackX.Text = 0
            txtChangeBackY.Text = 0
            txtChangeBackZ.Text = 0
        End If

        Cursor = Cursors.Default
        Enabled = True
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "")
        Cursor = Cursors.Default
        Enabled = True
    End Sub

    ''' <summary>
    ''' Appends one ToolIndexLog row for each axis index that is not -1, up to twelve rows. Each row
    ''' holds the index as MotorNumber, its motor name, the rounded ToolIndex value and the current
    ''' time. The rows are built in DC_Log.DT and handed on in one UpdateTable call, so a failure
    ''' partway through jumps to errHandler before UpdateTable and none of that batch is passed on.
    ''' </summary>
    Private Sub LogToolIndices()
        On Error GoTo errHandler

        Dim DC_Log As DataCls
        Dim DR_Log As DataRow

        DC_Log = New DataCls("SELECT * FROM ToolIndexLog", DataDB, True, True, True)
        If mTX <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mTX
            DR_Log("MotorName") = GetMotorNameFromIndex(mTX)
            ' Rounding to four places matches the precision Save parses to and drops any
            ' floating-point tail left in the stored value.
            DR_Log("Value") = Math.Round((ToolIndex(mTX)), 4)
            ' Now is read separately for each row, so rows from one save can differ by a few
            ' ticks.
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mTY <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mTY
            DR_Log("MotorName") = GetMotorNameFromIndex(mTY)
            DR_Log("Value") = Math.Round((ToolIndex(mTY)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mTZ <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mTZ
            DR_Log("MotorName") = GetMotorNameFromIndex(mTZ)
            DR_Log("Value") = Math.Round((ToolIndex(mTZ)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mFX <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mFX
            DR_Log("MotorName") = GetMotorNameFromIndex(mFX)
            DR_Log("Value") = Math.Round((ToolIndex(mFX)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mFY <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mFY
            DR_Log("MotorName") = GetMotorNameFromIndex(mFY)
            DR_Log("Value") = Math.Round((ToolIndex(mFY)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mFZ <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mFZ
            DR_Log("MotorName") = GetMotorNameFromIndex(mFZ)
            DR_Log("Value") = Math.Round((ToolIndex(mFZ)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mBX <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mBX
            DR_Log("MotorName") = GetMotorNameFromIndex(mBX)
            DR_Log("Value") = Math.Round((ToolIndex(mBX)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mBY <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mBY
            DR_Log("MotorName") = GetMotorNameFromIndex(mBY)
            DR_Log("Value") = Math.Round((ToolIndex(mBY)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mBZ <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mBZ
            DR_Log("MotorName") = GetMotorNameFromIndex(mBZ)
            DR_Log("Value") = Math.Round((ToolIndex(mBZ)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mBackX <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mBackX
            DR_Log("MotorName") = GetMotorNameFromIndex(mBackX)
            DR_Log("Value") = Math.Round((ToolIndex(mBackX)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mBackY <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mBackY
            DR_Log("MotorName") = GetMotorNameFromIndex(mBackY)
            DR_Log("Value") = Math.Round((ToolIndex(mBackY)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If
        If mBackZ <> -1 Then
            DR_Log = DC_Log.DT.NewRow
            DR_Log("MotorNumber") = mBackZ
            DR_Log("MotorName") = GetMotorNameFromIndex(mBackZ)
            DR_Log("Value") = Math.Round((ToolIndex(mBackZ)), 4)
            DR_Log("Time") = Now
            DC_Log.DT.Rows.Add(DR_Log)
        End If

        ' UpdateTable is called once, after every row has been added.
        DC_Log.UpdateTable()
        DC_Log.Dispose()
        DC_Log = Nothing
        Exit Sub
errHandler:
        ' Disposes DC_Log if it was created, then re-enables the form, which btnSaveChanges
        ' disabled before calling here.
        If DC_Log IsNot Nothing Then DC_Log.Dispose()
        DC_Log = Nothing
        SafelyDisplayError(Err.Description, "")
        Enabled = True
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Previews new tool indices without saving them. For each nonzero change box, the matching
    ''' tool-index box becomes the stored ToolIndex plus the offset. The base is ToolIndex rather
    ''' than the box text, so repeated Applies before Save do not stack: with ToolIndex at 10,
    ''' applying 0.5 shows 10.5, and applying 0.2 next shows 10.2, not 10.7.
    ''' </summary>
    Private Sub btnApplyOffsets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyOffsets.Click
        On Error GoTo errHandler

        ' A zero offset leaves the box untouched, so a value typed straight into a tool-index box
        ' survives Apply.
        If NullCheckSingle(txtChangeTopX.Text, 0) <> 0 Then txtToolIndexTopX.Text = (ToolIndex(mTX) + NullCheckSingle(txtChangeTopX.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeTopY.Text, 0) <> 0 Then txtToolIndexTopY.Text = (ToolIndex(mTY) + NullCheckSingle(txtChangeTopY.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeTopZ.Text, 0) <> 0 Then txtToolIndexTopZ.Text = (ToolIndex(mTZ) + NullCheckSingle(txtChangeTopZ.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeFrontX.Text, 0) <> 0 Then txtToolIndexFrontX.Text = (ToolIndex(mFX) + NullCheckSingle(txtChangeFrontX.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeFrontY.Text, 0) <> 0 Then txtToolIndexFrontY.Text = (ToolIndex(mFY) + NullCheckSingle(txtChangeFrontY.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeFrontZ.Text, 0) <> 0 Then txtToolIndexFrontZ.Text = (ToolIndex(mFZ) + NullCheckSingle(txtChangeFrontZ.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeBottomX.Text, 0) <> 0 Then txtToolIndexBottomX.Text = (ToolIndex(mBX) + NullCheckSingle(txtChangeBottomX.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeBottomY.Text, 0) <> 0 Then txtToolIndexBottomY.Text = (ToolIndex(mBY) + NullCheckSingle(txtChangeBottomY.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeBottomZ.Text, 0) <> 0 Then txtToolIndexBottomZ.Text = (ToolIndex(mBZ) + NullCheckSingle(txtChangeBottomZ.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeBackX.Text, 0) <> 0 Then txtToolIndexBackX.Text = (ToolIndex(mBackX) + NullCheckSingle(txtChangeBackX.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeBackY.Text, 0) <> 0 Then txtToolIndexBackY.Text = (ToolIndex(mBackY) + NullCheckSingle(txtChangeBackY.Text, 0)).ToString("0.####")
        If NullCheckSingle(txtChangeBackZ.Text, 0) <> 0 Then txtToolIndexBackZ.Text = (ToolIndex(mBackZ) + NullCheckSingle(txtChangeBackZ.Text, 0)).ToString("0.####")

        ' All change boxes are reset, so pressing Apply again without new input leaves the
        ' tool-index boxes as they are.
        txtChangeTopX.Text = "0"
        txtChangeTopY.Text = "0"
        txtChangeTopZ.Text = "0"
        txtChangeFrontX.Text = "0"
        txtChangeFrontY.Text = "0"
        txtChangeFrontZ.Text = "0"
        txtChangeBottomX.Text = "0"
        txtChangeBottomY.Text = "0"
        txtChangeBottomZ.Text = "0"
        txtChangeBackX.Text = "0"
        txtChangeBackY.Text = "0"
        txtChangeBackZ.Text = "0"

        Exit Sub
errHandler:
        ' Shows the error and re-enables the form; the change boxes keep whatever values they held
        ' when the error was raised.
        SafelyDisplayError(Err.Description, "")
        Enabled = True
    End Sub

    ''' <summary>
    ''' Disabling the timer for the duration of the call means no further tick is raised while it
    ''' runs. It is re-enabled on both the normal and the error path, so the call repeats about
    ''' every two seconds for as long as the form is open.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo errHandler

        Timer1.Enabled = False

        Yas1.SMStop(0, False)

        Timer1.Enabled = True
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "")
        Timer1.Enabled = True
        Enabled = True
    End Sub


End Class
