''' <summary>
''' Lets an operator correct drill tool offsets by entering expected and measured positions for the
''' top, front, bottom and back stations. On load, each station whose gating motor index is -1 has
''' its row hidden in both panels. On the button click, each shown station's expected-minus-measured
''' differences are applied to the shared ToolIndex, YOffset and SAW_TO_DRILL_OFFSET values. A
''' completed pass then calls Update_defaults, writes every installed motor's value to ToolIndexLog
''' through LogToolIndices, and reports success, so both handlers must use the same -1 tests for
''' each station.
''' </summary>
Public Class frmManualDrillCalibration

    Private Sub frmManualDrillCalibration_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        'DISPLAY ANY MOTORS THAT HAVE BEEN INSTALLED:
        Dim i As Integer
        ' Rows 0 to 3 of both panels are TOP, FRONT, BOTTOM and BACK. A motor index of -1 hides
        ' that row, and btnEnterValues_Click skips the same row with the same test. Every cell in
        ' these rows must hold a control, because GetControlFromPosition gives Nothing for an
        ' empty cell, and that error jumps to ErrHandler with the later rows still shown.
        If mTZ = -1 Then
            'HIDE ALL TABLE LAYOUT PANALE
            For i = 0 To tlpExpected.ColumnCount - 1
                tlpExpected.GetControlFromPosition(i, 0).Visible = False
            Next
            For i = 0 To tlpMeasured.ColumnCount - 1
                tlpMeasured.GetControlFromPosition(i, 0).Visible = False
            Next
        End If
        If mFX = -1 Then
            'HIDE ALL TABLE LAYOUT PANALE
            For i = 0 To tlpExpected.ColumnCount - 1
                tlpExpected.GetControlFromPosition(i, 1).Visible = False
            Next
            For i = 0 To tlpMeasured.ColumnCount - 1
                tlpMeasured.GetControlFromPosition(i, 1).Visible = False
            Next
        End If
        If mBZ = -1 Then
            'HIDE ALL TABLE LAYOUT PANALE
            For i = 0 To tlpExpected.ColumnCount - 1
                tlpExpected.GetControlFromPosition(i, 2).Visible = False
            Next
            For i = 0 To tlpMeasured.ColumnCount - 1
                tlpMeasured.GetControlFromPosition(i, 2).Visible = False
            Next
        End If
        If mBackX = -1 Then
            'HIDE ALL TABLE LAYOUT PANALE
            For i = 0 To tlpExpected.ColumnCount - 1
                tlpExpected.GetControlFromPosition(i, 3).Visible = False
            Next
            For i = 0 To tlpMeasured.ColumnCount - 1
                tlpMeasured.GetControlFromPosition(i, 3).Visible = False
            Next
        End If

        Exit Sub
' Any error, including a row cell that holds no control, ends the load here after its description
' is shown; rows already hidden stay hidden.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnEnterValues_Click(sender As Object, e As EventArgs) Handles btnEnterValues.Click

        On Error GoTo ErrHandler

        ' The button stays disabled while offsets change, and every exit path below, including the
        ' error handler, enables it again.
        btnEnterValues.Enabled = False
        ' Diff is reused for each axis in turn; each value is expected minus measured.
        Dim Diff As Single
        Dim Msg As String

        If mTZ <> -1 Then
            'TOP Z
            Diff = Val(txtTopX.Text) - Val(txtTopMeasuredX.Text)
            ' Val reads the leading number and gives 0 for blank or non-numeric text, so an empty
            ' box counts as 0. X and Z corrections add Diff: expected 10.00 and measured 10.25
            ' give Diff -0.25, lowering ToolIndex(mTX) by 0.25.
            ToolIndex(mTX) += Diff

            If FEED_LEFT_TO_RIGHT Then
                'TOP Y
                If mTY = -1 Then
                    ' Y corrections are subtracted. When the station has no Y motor, the
                    ' correction goes into YOffset at the station's X motor index instead.
                    Diff = Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)
                    YOffset(mTX) -= Diff
                Else
                    Diff = Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)
                    ToolIndex(mTY) -= Diff
                End If
            Else
                'TOP Y
                If mTY = -1 Then
                    Diff = Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)
                    YOffset(mTX) -= Diff
                Else
                    Diff = Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)
                    ' A zero difference leaves ToolIndex(mTY) and the saw to drill offset
                    ' untouched.
                    If Diff <> 0 Then
                        'IF ACTION BRINGS SAW TO DRILL OFFSET CLOSER TO CORRECT, ALLOW IT
                        If ToolIndex(mTY) - Diff > 0 Then
                            ToolIndex(mTY) -= Diff
                        Else
                            'IF ACTION BRINGS SAW TO DRILL OFFSET AWAY FROM OR, SHOW ERROR
                            SAW_TO_DRILL_OFFSET = SAW_TO_DRILL_OFFSET - Diff
                            ' The rejected Diff is not applied to top Y. It is taken from
                            ' SAW_TO_DRILL_OFFSET and added to the front Y motor and to any
                            ' installed bottom and back Y motors.
                            ToolIndex(mFY) += Diff
                            If mBY <> -1 Then
                                ToolIndex(mBY) += Diff
                            End If
                            If mBackY <> -1 Then
                                ToolIndex(mBackY) += Diff
                            End If
                            Msg = "SAW TO DRILL OFFSET WAS INCORRECT, YOU MUST RECALIBRATE"
                            OPTMSG(Msg, False)
                            btnEnterValues.Enabled = True
                            ' This returns before the front, bottom and back stations are read and
                            ' before Update_defaults and LogToolIndices. The top X change made
                            ' above stays in ToolIndex.
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' The front station uses the same Y handling in both feed directions, with no check that
        ' the result stays positive.
        If mFX <> -1 Then
            'FRONT Z
            Diff = Val(txtFrontZ.Text) - Val(txtFrontMeasuredZ.Text)
            ToolIndex(mFZ) += Diff
            If FEED_LEFT_TO_RIGHT Then
                'FRONT Y
                If mFY = -1 Then
                    Diff = Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)
                    YOffset(mFX) -= Diff
                Else
                    Diff = Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)
                    ToolIndex(mFY) -= Diff
                End If
            Else
                'FRONT Y
                If mFY = -1 Then
                    Diff = Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)
                    YOffset(mFX) -= Diff
                Else
                    Diff = Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)
                    ToolIndex(mFY) -= Diff
                End If
            End If
        End If

        If mBZ <> -1 Then
            'BOTTOM Z
            Diff = Val(txtBottomX.Text) - Val(txtBottomMeasuredX.Text)
            ' The bottom station follows the top station's pattern, and the positive-result check
            ' on its Y motor also applies only when FEED_LEFT_TO_RIGHT is false.
            ToolIndex(mBX) += Diff
            If FEED_LEFT_TO_RIGHT Then
                'BOTTOM Y
                If mBY = -1 Then
                    Diff = Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)
                    YOffset(mBX) -= Diff
                Else
                    Diff = Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)
                    ToolIndex(mBY) -= Diff
                End If
            Else
                'BOTTOM Y
                If mBY = -1 Then
                    Diff = Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)
                    YOffset(mBX) -= Diff
                Else
                    Diff = Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)
                    If Diff <> 0 Then
                        'IF ACTION BRINGS SAW TO DRILL OFFSET CLOSER TO CORRECT, ALLOW IT
                        If ToolIndex(mBY) - Diff > 0 Then
                            ToolIndex(mBY) -= Diff
                        Else
                            'IF ACTION BRINGS SAW TO DRILL OFFSET AWAY FROM OR, SHOW ERROR
                            SAW_TO_DRILL_OFFSET = SAW_TO_DRILL_OFFSET - Diff
                            ' This mirrors the top case, shifting the front Y motor and any
                            ' installed top and back Y motors by the rejected Diff.
                            ToolIndex(mFY) += Diff
                            If mTY <> -1 Then
                                ToolIndex(mTY) += Diff
                            End If
                            If mBackY <> -1 Then
                                ToolIndex(mBackY) += Diff
                            End If
                            Msg = "SAW TO DRILL OFFSET WAS INCORRECT, YOU MUST RECALIBRATE"
                            OPTMSG(Msg, False)
                            btnEnterValues.Enabled = True
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If


        ' The back station does not depend on FEED_LEFT_TO_RIGHT. It is gated on mBackX, while its
        ' Z correction goes to mBackZ.
        If mBackX <> -1 Then
            'BACK
            'Z
            Diff = Val(txtBackZ.Text) - Val(txtBackMeasuredZ.Text)
            ToolIndex(mBackZ) += Diff
            'Y
            If mBackY = -1 Then
                Diff = Val(txtBackY.Text) - Val(txtBackMeasuredY.Text)
                YOffset(mBackX) -= Diff
            Else
                Diff = Val(txtBackY.Text) - Val(txtBackMeasuredY.Text)
                ToolIndex(mBackY) -= Diff
            End If
        End If


        ' The new values are saved before they are logged. LogToolIndices handles its own errors,
        ' so a logging failure shows an error and then the success message still appears.
        Call Update_defaults()
        LogToolIndices()
        Msg = "TOOL INDEXES CALIBRATED"
        OptOK(Msg, False, 0)

        btnEnterValues.Enabled = True
        Exit Sub
ErrHandler:
        ' Both the button and the form are enabled again, so the operator can retry after an
        ' error.
        btnEnterValues.Enabled = True
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Exit Sub
        Resume
    End Sub
    Private Sub LogToolIndices()

        On Error GoTo ErrHandler

        ' One DataCls covers the whole ToolIndexLog table. Rows are added to its DataTable here
        ' and written together by a single UpdateTable call.
        Dim DC As New DataCls("SELECT * FROM ToolIndexLog", DataDB, True, True, True)
        Dim DR As DataRow

        ' Each of the twelve motor indices gets one row unless it is -1. Values are rounded to 4
        ' decimals, so 12.345678 logs as 12.3457. Now is read separately for each row.
        If mTX <> -1 Then
            'TOP Z
            DR = DC.DT.NewRow
            DR("MotorNumber") = mTX
            DR("MotorName") = GetMotorNameFromIndex(mTX)
            DR("Value") = Math.Round(ToolIndex(mTX), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mTY <> -1 Then
            'TOP Y
            DR = DC.DT.NewRow
            DR("MotorNumber") = mTY
            DR("MotorName") = GetMotorNameFromIndex(mTY)
            DR("Value") = Math.Round(ToolIndex(mTY), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mTZ <> -1 Then
            'TOP X
            DR = DC.DT.NewRow
            DR("MotorNumber") = mTZ
            DR("MotorName") = GetMotorNameFromIndex(mTZ)
            DR("Value") = Math.Round(ToolIndex(mTZ), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mFX <> -1 Then
            'FRONT Z
            DR = DC.DT.NewRow
            DR("MotorNumber") = mFX
            DR("MotorName") = GetMotorNameFromIndex(mFX)
            DR("Value") = Math.Round(ToolIndex(mFX), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mFY <> -1 Then
            'FRONT Y
            DR = DC.DT.NewRow
            DR("MotorNumber") = mFY
            DR("MotorName") = GetMotorNameFromIndex(mFY)
            DR("Value") = Math.Round(ToolIndex(mFY), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mFZ <> -1 Then
            'FRONT X
            DR = DC.DT.NewRow
            DR("MotorNumber") = mFZ
            DR("MotorName") = GetMotorNameFromIndex(mFZ)
            DR("Value") = Math.Round(ToolIndex(mFZ), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mBX <> -1 Then
            'BOTTOM Z
            DR = DC.DT.NewRow
            DR("MotorNumber") = mBX
            DR("MotorName") = GetMotorNameFromIndex(mBX)
            DR("Value") = Math.Round(ToolIndex(mBX), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mBY <> -1 Then
            'BOTTOM Y
            DR = DC.DT.NewRow
            DR("MotorNumber") = mBY
            DR("MotorName") = GetMotorNameFromIndex(mBY)
            DR("Value") = Math.Round(ToolIndex(mBY), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mBZ <> -1 Then
            'BOTTOM X
            DR = DC.DT.NewRow
            DR("MotorNumber") = mBZ
            DR("MotorName") = GetMotorNameFromIndex(mBZ)
            DR("Value") = Math.Round(ToolIndex(mBZ), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mBackX <> -1 Then
            'BACK X
            DR = DC.DT.NewRow
            DR("MotorNumber") = mBackX
            DR("MotorName") = GetMotorNameFromIndex(mBackX)
            DR("Value") = Math.Round(ToolIndex(mBackX), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mBackY <> -1 Then
            'BACK Y
            DR = DC.DT.NewRow
            DR("MotorNumber") = mBackY
            DR("MotorName") = GetMotorNameFromIndex(mBackY)
            DR("Value") = Math.Round(ToolIndex(mBackY), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If
        If mBackZ <> -1 Then
            'BACK Z
            DR = DC.DT.NewRow
            DR("MotorNumber") = mBackZ
            DR("MotorName") = GetMotorNameFromIndex(mBackZ)
            DR("Value") = Math.Round(ToolIndex(mBackZ), 4)
            DR("Time") = Now
            DC.DT.Rows.Add(DR)
        End If

        ' An error raised before this call goes straight to ErrHandler and skips UpdateTable for
        ' this call.
        DC.UpdateTable()
        DC.Dispose()
        DC = Nothing

        Exit Sub
ErrHandler:
        ' DC is Nothing here if the DataCls constructor itself raised the error.
        If DC IsNot Nothing Then DC.Dispose()
        DC = Nothing
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Exit Sub
        Resume
    End Sub

End Class
