Partial Public Class ctlFab2Cutlist
    Inherits BaseUC

    ''' <summary>
    ''' Collects the selected fabrication rows and works out the overall Y span their cutter centres
    ''' cover. It opens the fab test screen with their PKeys only when that span is narrower than
    ''' the fab window width.
    ''' </summary>
    Private Sub btnRunInFabTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRunInFabTest.Click
        Dim mSelLow As Double
        Dim mSumHigh As Double
        Dim mSumLow As Double
        Dim mFabWindowWidth As Double
        Dim i As Integer
        Dim mSelHigh As Double
        Dim mSelection As Double
        Dim mCurSelection As Integer
        Dim mIDs() As Integer
        Dim mCurSelectionValue As Double

        ' Any runtime error in the loop or in the screen calls jumps to Err_Handler, which shows
        ' the message and leaves the handler.
        On Error GoTo Err_Handler
        i = 0
        ' The drill library is loaded on first use because each selected row's tool diameter is
        ' read from it below.
        If dvGlobalDrillLib Is Nothing Then
            PID_TPS.OpenGlobalDrillLibrary()
        End If

        '' ----- generate a list of selected fabrication ID's to populate the FabTest App with
        If fgFabs.Selection.r1 > -1 And fgFabs.Rows.Count > 1 Then
            ' ReDim takes an upper bound, so this gives one slot per selected row from r1 through
            ' r2, which i fills in order.
            ReDim mIDs(fgFabs.Selection.r2 - fgFabs.Selection.r1)
            ''---- need to determine total size ot the selected items.
            For mCurSelection = fgFabs.Selection.r1 To fgFabs.Selection.r2
                ' Finds the row's Tool in the drill library and takes its DrillDia as the cutter
                ' diameter used to shrink the feature bounds.
                mCurSelectionValue = Val(dvGlobalDrillLib(dvGlobalDrillLib.Find(fgFabs(mCurSelection, "Tool").ToString()))("DrillDia"))
                ''---- need to determin if its a circular hole or a slot.
                Select Case fgFabs(mCurSelection, "ActionDescriptor").ToString()
                    ' The cutter centre stays half a cutter inside the feature edge, so the bounds
                    ' are YLocation ± (Width/2 − DrillDia/2); for example, Y 10, Width 4 and
                    ' DrillDia 1 give 8.5 to 11.5.
                    Case "SLOT", "RECTANGLE"
                        ' need to adjust bounds by cutter diameter
                        mSelLow = Val(fgFabs(mCurSelection, "YLocation")) - ((Val(fgFabs(mCurSelection, "Width")) / 2) - (mCurSelectionValue / 2))

                        ' The first selected row seeds the running minimum, and later rows replace
                        ' it only when lower; without the seed the initial 0 would stay the
                        ' minimum for any all-positive selection.
                        If mCurSelection = fgFabs.Selection.r1 Or mSumLow > mSelLow Then
                            mSumLow = mSelLow
                        End If

                        mSelHigh = Val(fgFabs(mCurSelection, "YLocation")) + ((Val(fgFabs(mCurSelection, "Width")) / 2) - (mCurSelectionValue / 2))
                        If mCurSelection = fgFabs.Selection.r1 Or mSumHigh < mSelHigh Then
                            mSumHigh = mSelHigh
                        End If
                    Case "CIRCLE"
                        ' Circles use the same inset, with Diameter in place of Width.
                        mSelLow = Val(fgFabs(mCurSelection, "YLocation")) - ((Val(fgFabs(mCurSelection, "Diameter")) / 2) - (mCurSelectionValue / 2))

                        If mCurSelection = fgFabs.Selection.r1 Or mSumLow > mSelLow Then
                            mSumLow = mSelLow
                        End If

                        mSelHigh = Val(fgFabs(mCurSelection, "YLocation")) + ((Val(fgFabs(mCurSelection, "Diameter")) / 2) - (mCurSelectionValue / 2))
                        If mCurSelection = fgFabs.Selection.r1 Or mSumHigh < mSelHigh Then
                            mSumHigh = mSelHigh
                        End If
                    Case Else
                        ' Other actions are treated as points at YLocation, with no cutter
                        ' allowance.
                        mSelection = Val(fgFabs(mCurSelection, "YLocation"))
                        If mCurSelection = fgFabs.Selection.r1 Or mSumLow > mSelection Then
                            mSumLow = mSelection
                        End If

                        If mCurSelection = fgFabs.Selection.r1 Or mSumHigh < mSelection Then
                            mSumHigh = mSelection
                        End If
                End Select

                mIDs(i) = CInt(fgFabs(mCurSelection, "PKey"))
                i = i + 1
            Next
            ''this is typicall is the door's width
            mFabWindowWidth = GetFabWindowWidth()
            ''---- Test to determine if we are going to show the screen at all.
            ' Screen will only show if selected parts fit in one interval..
            If (mSumHigh - mSumLow) < mFabWindowWidth Then
                ' Only reached when the span fits one window; otherwise the click has no visible
                ' effect.
                ShowScreen(ShowScreenTypes.FabTestNew, True, False, True)
                ' Hands over the selected PKeys, the upper Y bound and the NAME of the current
                ' cutlist row.
                CurctlFabTestNew.ImportFromJob(mIDs, mSumHigh, fgCutList(fgCutList.Row, "NAME").ToString)
            End If
        End If
        Exit Sub

' Shows the error text and exits without retrying.
Err_Handler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Opens the door plot dialog modally for the highlighted cutlist row and disposes it once it
    ''' closes.
    ''' </summary>
    Private Sub btnViewFabs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnViewFabs.Click
        On Error GoTo Err_Handler
        Dim frmWin As New frmPlotDoor
        ''---- get highlighted door frm
        frmWin.CutlistID = CInt(fgCutList(fgCutList.Row, "PKey"))
        frmWin.ShowDialog()
        ' Needed after ShowDialog returns because a form shown modally is hidden, not disposed,
        ' when closed.
        frmWin.Dispose()
        Exit Sub

Err_Handler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
