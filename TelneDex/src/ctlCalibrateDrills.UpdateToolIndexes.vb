Option Explicit On

Partial Public Class ctlCalibrateDrills
    Inherits BaseUC

    ''' <summary>
    ''' Applies each switched-on side's test-hole error to the stored tool indexes, then saves and
    ''' logs them. Sides are processed in order Top, Front, Bottom, Back, so an early exit leaves
    ''' the later sides untouched.
    ''' </summary>
    Private Sub btnUpdateSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateSettings.Click, btnEnterValues.Click
        'Requires Tool Indexes (TX, TY, FX, FY, FZ, BX, BY and BZ)
        'to be selected *before* this function is called
        'if any are missing it assumes you didn't use that axis
        Dim delta As Single
        Dim msg As String

        On Error GoTo eh

        ' A failed entry check leaves every tool index unchanged.
        If CheckEnteredValues() = False Then Exit Sub

        '***************
        'TOP is Top or Right depending on orientation of part flipping
        '***************
        If tsTopON.Checked = True Then
            ' Val returns 0 for blank or non-numeric text, so an empty measured box reads as a
            ' measurement of 0. delta is nominal minus measured, e.g. 10.000 - 10.012 = -0.012,
            ' which lowers the X index by 0.012.
            delta = Val(txtTopX.Text) - Val(txtTopMeasuredX.Text)
            ToolIndex(mTX) = ToolIndex(mTX) + delta

            'added March 21, 2012
            'IF WE FEED Left to Right
            If FEED_LEFT_TO_RIGHT = True Then
                ' -1 means no Y tool is assigned, so the Y error goes into the X tool's YOffset
                ' instead of a Y index.
                If mTY = -1 Then
                    delta = Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)
                    YOffset(mTX) = YOffset(mTX) - delta
                Else
                    delta = Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)
                    ToolIndex(mTY) = ToolIndex(mTY) - delta

                    'Z axis "normally" moves and need to keep dimple depth 'constant'
                    delta = 0.02 - Val(txtTopDimpleDepth.Text)
                    ' The dimple depth target is 0.02. A measured 0.015 gives delta 0.005, which
                    ' is added to the Z index.
                    ToolIndex(mTZ) = ToolIndex(mTZ) + delta
                End If
            Else
                'IF WE FEED RIGHT TO LEFT
                If mTY = -1 Then
                    'SINCE TOP is on the side opposite TX we subtract
                    delta = Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)
                    YOffset(mTX) = YOffset(mTX) - delta
                Else

                    'Z axis "normally" moves and need to keep dimple depth 'constant
                    delta = 0.02 - Val(txtTopDimpleDepth.Text)
                    ToolIndex(mTZ) = ToolIndex(mTZ) + delta

                    delta = Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)
                    ' A zero Y error skips the adjustment. Otherwise the Y index is lowered only
                    ' while it stays above 0. At or below 0, the error is moved into
                    ' SAW_TO_DRILL_OFFSET and the other Y indexes instead.
                    If delta = 0 Then
                    Else

                        'drill Y motor is always driven forward to push into the saw
                        If ToolIndex(mTY) - delta > 0 Then
                            'since we are pulling material over, lower the tool index
                            ToolIndex(mTY) = ToolIndex(mTY) - delta
                        Else
                            'too far forward, ADJUST SAW_TO_DRILL_OFFSET AND ALL OTHER DRILL INDEXES
                            SAW_TO_DRILL_OFFSET = SAW_TO_DRILL_OFFSET - delta
                            ' FY is shifted only when assigned, like the guarded BY and BackY
                            ' below.
                            If mFY <> -1 Then ToolIndex(mFY) = ToolIndex(mFY) + delta
                            If mBY <> -1 Then ToolIndex(mBY) = ToolIndex(mBY) + delta
                            If mBackY <> -1 Then ToolIndex(mBackY) = ToolIndex(mBackY) + delta
                            ' The exit skips Update_defaults and LogToolIndices, even though
                            ' ToolIndex and SAW_TO_DRILL_OFFSET were already changed above.
                            msg = "SAW TO DRILL OFFSET WAS INCORRECT, YOU MUST RECALIBRATE"
                            OPTMSG(msg, False)
                            ResetControls()
                            Exit Sub

                        End If
                    End If
                End If
            End If
        End If
        ' Only Front also needs an FX tool assigned. The other sides run with just their toggle
        ' set.
        If tsFrontON.Checked = True And mFX <> -1 Then

            delta = Val(txtFrontZ.Text) - Val(txtFrontMeasuredZ.Text)
            ' Z and X indexes add delta, while Y indexes subtract it. Keep the signs matched to
            ' the other sides.
            ToolIndex(mFZ) = ToolIndex(mFZ) + delta
            'added March 21, 2012
            'IF WE FEED Left to Right
            If FEED_LEFT_TO_RIGHT = True Then
                If mFY = -1 Then
                    delta = Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)
                    YOffset(mFX) = YOffset(mFX) - delta
                Else
                    delta = Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)
                    ToolIndex(mFY) = ToolIndex(mFY) - delta

                    'X axis normally moves and need to keep dimple depth 'constant'
                    delta = 0.02 - Val(txtFrontDimpleDepth.Text)
                    ToolIndex(mFX) = ToolIndex(mFX) + delta
                End If
            Else
                'IF WE FEED RIGHT TO LEFT
                If mFY = -1 Then
                    delta = Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)
                    YOffset(mFX) = YOffset(mFX) - delta
                Else
                    delta = Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)
                    ToolIndex(mFY) = ToolIndex(mFY) - delta

                    'X axis normally moves and need to keep dimple depth 'constant'
                    delta = 0.02 - Val(txtFrontDimpleDepth.Text)
                    ToolIndex(mFX) = ToolIndex(mFX) + delta
                End If
            End If

        End If
        If tsBottomON.Checked = True Then
            delta = Val(txtBottomX.Text) - Val(txtBottomMeasuredX.Text)
            ToolIndex(mBX) = ToolIndex(mBX) + delta

            'added March 21, 2012
            'IF WE FEED Left to Right
            If FEED_LEFT_TO_RIGHT = True Then
                ' In this direction the Y error is applied after the dimple correction, the
                ' reverse of the Top side's order. Each step uses its own delta, so the order does
                ' not change the result.
                If mBY = -1 Then
                    delta = Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)
                    YOffset(mBX) = YOffset(mBX) - delta
                Else

                    'Z axis normally moves and need to keep dimple depth 'constant'
                    delta = 0.02 - Val(txtBottomDimpleDepth.Text)
                    ToolIndex(mBZ) = ToolIndex(mBZ) + delta

                    delta = Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)
                    ToolIndex(mBY) = ToolIndex(mBY) - delta
                End If
            Else
                'IF WE FEED RIGHT TO LEFT
                If mBY = -1 Then
                    delta = Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)
                    YOffset(mBX) = YOffset(mBX) - delta
                Else
                    'Z axis normally moves and need to keep dimple depth 'constant'
                    delta = 0.02 - Val(txtBottomDimpleDepth.Text)
                    ToolIndex(mBZ) = ToolIndex(mBZ) + delta

                    delta = Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)
                    ' This follows the same positive-index rule as the Top side.
                    If delta = 0 Then
                    Else
                        'drill Y motor is always driven forward to push into the saw
                        If ToolIndex(mBY) - delta > 0 Then
                            'since we are pulling material over, lower the tool index
                            ToolIndex(mBY) = ToolIndex(mBY) - delta
                        Else
                            'too far forward, ADJUST SAW_TO_DRILL_OFFSET AND ALL OTHER DRILL INDEXES
                            SAW_TO_DRILL_OFFSET = SAW_TO_DRILL_OFFSET - delta
                            ' Here TY is shifted as well when assigned, even if the Top side
                            ' already corrected it earlier in this click.
                            If mFY <> -1 Then ToolIndex(mFY) = ToolIndex(mFY) + delta
                            'for a false Y like that you need to move TY as well
                            If mTY <> -1 Then ToolIndex(mTY) = ToolIndex(mTY) + delta
                            If mBackY <> -1 Then ToolIndex(mBackY) = ToolIndex(mBackY) + delta
                            msg = "SAW TO DRILL OFFSET WAS INCORRECT, YOU MUST RECALIBRATE"
                            OPTMSG(msg, False)
                            ResetControls()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        '***************
        'BACK
        '***************
        If tsBackON.Checked = True Then
            delta = Val(txtBackZ.Text) - Val(txtBackMeasuredZ.Text)
            ToolIndex(mBackZ) = ToolIndex(mBackZ) + delta
            ' Back has no feed-direction branch, and its Y index is always lowered without the
            ' positive check.
            If mBackY = -1 Then
                delta = Val(txtBackY.Text) - Val(txtBackMeasuredY.Text)
                YOffset(mBackX) = YOffset(mBackX) - delta
            Else

                'X axis normally moves and need to keep dimple depth 'constant'
                delta = 0.02 - Val(txtBackDimpleDepth.Text)
                ToolIndex(mBackX) = ToolIndex(mBackX) + delta

                delta = Val(txtBackY.Text) - Val(txtBackMeasuredY.Text)
                ToolIndex(mBackY) = ToolIndex(mBackY) - delta
            End If
        End If

        ' This is reached only when no side hit the saw-to-drill exit. Saving comes before
        ' logging, so the log records the values just saved.
        PID_TPS.Update_defaults()
        LogToolIndices()

        msg = "TOOL INDEXES CALIBRATED"
        OptOK(msg, False, 0)
        ResetControls()

        Exit Sub

eh:
        ' The error path re-enables the control and does not reset the entry boxes. Any ToolIndex
        ' changes made before the error stay in memory unsaved.
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Writes one row per assigned motor (index not -1), whether or not its side was switched on.
    ''' This gives a full snapshot of every tool position at each calibration.
    ''' </summary>
    Private Sub LogToolIndices()
        Dim dc As DataCls
        Dim dr As DataRow

        On Error GoTo eh

        ' The log table is opened in full only to add rows. No existing row is read or changed.
        dc = New DataCls("SELECT * FROM ToolIndexLog", DataDB, True, True, True)

        If mTX <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mTX
            dr.Item("MotorName") = GetMotorNameFromIndex(mTX)
            ' Values are rounded to 4 decimals, e.g. 3.14159 is stored as 3.1416.
            dr.Item("Value") = Math.Round(ToolIndex(mTX), 4)
            ' Now is read separately for each row, so the timestamps within one snapshot can
            ' differ slightly.
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If

        If mTY <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mTY
            dr.Item("MotorName") = GetMotorNameFromIndex(mTY)
            dr.Item("Value") = Math.Round(ToolIndex(mTY), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If

        If mTZ <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mTZ
            dr.Item("MotorName") = GetMotorNameFromIndex(mTZ)
            dr.Item("Value") = Math.Round(ToolIndex(mTZ), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If

        If mFX <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mFX
            dr.Item("MotorName") = GetMotorNameFromIndex(mFX)
            dr.Item("Value") = Math.Round(ToolIndex(mFX), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If

        If mFY <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mFY
            dr.Item("MotorName") = GetMotorNameFromIndex(mFY)
            dr.Item("Value") = Math.Round(ToolIndex(mFY), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If

        If mFZ <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mFZ
            dr.Item("MotorName") = GetMotorNameFromIndex(mFZ)
            dr.Item("Value") = Math.Round(ToolIndex(mFZ), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If

        If mBX <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mBX
            dr.Item("MotorName") = GetMotorNameFromIndex(mBX)
            dr.Item("Value") = Math.Round(ToolIndex(mBX), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If

        If mBY <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mBY
            dr.Item("MotorName") = GetMotorNameFromIndex(mBY)
            dr.Item("Value") = Math.Round(ToolIndex(mBY), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If

        If mBZ <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mBZ
            dr.Item("MotorName") = GetMotorNameFromIndex(mBZ)
            dr.Item("Value") = Math.Round(ToolIndex(mBZ), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If
        '***************
        'BACK
        '***************
        If mBackX <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mBackX
            dr.Item("MotorName") = GetMotorNameFromIndex(mBackX)
            dr.Item("Value") = Math.Round(ToolIndex(mBackX), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If
        If mBackY <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mBackY
            dr.Item("MotorName") = GetMotorNameFromIndex(mBackY)
            dr.Item("Value") = Math.Round(ToolIndex(mBackY), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If
        If mBackZ <> -1 Then
            dr = dc.DT.NewRow
            dr.Item("MotorNumber") = mBackZ
            dr.Item("MotorName") = GetMotorNameFromIndex(mBackZ)
            dr.Item("Value") = Math.Round(ToolIndex(mBackZ), 4)
            dr.Item("Time") = Now
            dc.DT.Rows.Add(dr)
        End If

        ' All rows are written in one UpdateTable call after they are built. A failure here sends
        ' control to the handler before Dispose runs.
        dc.UpdateTable()
        dc.Dispose()
        dc = Nothing

        Exit Sub
eh:
        If dc IsNot Nothing Then dc.Dispose()
        dc = Nothing
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Exit Sub
        Resume
    End Sub

End Class
