Public Class frmAdjustSawCalibration

    Public dvFabList As DataView            'The DataView holding the Fab list
    Public dvPatternDetailsCopy As DataView 'tglPatterns().dvPatternDetails.
    Public Start_Length As Single          'tglPatterns().dStartLength the start_length for the grid
    Public PartName As String               'tglParts.PartName is the name of the part we need to keep calling up.


    Private Sub frmAdjustSawCalibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        ' Put the proper default values in each textbox of the "ORIGINAL" column
        txtBevelBladeThickness.Text = BevelBladeThickness
        ' Each New box starts equal to its Original value, so a field the operator leaves alone is
        ' written back unchanged on Apply.
        txtBevelBladeThicknessNew.Text = BevelBladeThickness
        txtBevelKerf.Text = BevelKerf
        txtBevelKerfNew.Text = BevelKerf
        txtBevelZOffset.Text = dBevelZOffset
        txtBevelZOffsetNew.Text = dBevelZOffset
        txtMiterBladeThickness.Text = MiterBladeThickness
        txtMiterBladeThicknessNew.Text = MiterBladeThickness
        If mBevel <> -1 Then
            txtRotationalOffset.Text = YOffset(mBevel)
            txtRotationalOffsetNew.Text = YOffset(mBevel)
            txtBevelStrokeYOffset.Text = YOffset(mBevelStroke)
            txtBevelStrokeYOffsetNew.Text = YOffset(mBevelStroke)
        End If
        txtSawKerf.Text = Saw_Kerf
        txtSawKerfNew.Text = Saw_Kerf
        txtSawXOffset.Text = FenceOffset
        txtSawXOffsetNew.Text = FenceOffset

        'add new fields
        modDbsUtils.AddDataViewColumns(dvFabList, "NewPosition,OrigMove,NewMove,OrigLength,NewLength", "SINGLE,SINGLE,SINGLE,SINGLE,SINGLE", "", "")

        'Make sure that each Fab piece thinks its from the original starting location.
        'Set the OrigMoves then the OrigStarts here too.


        Dim StickEnd As String = ""
        Dim StickEndp1 As String = ""
        Dim counter As Integer = 0
        ' Only blank or TRAIL rows get an OrigMove and an OrigLength, and each is compared with
        ' the row before it.
        For i As Integer = 0 To dvFabList.Count - 1
            StickEnd = NullCheckStr(dvFabList(i)("StickEnd")).Trim
            If StickEnd = "" OrElse StickEnd = "TRAIL" Then
                'So the JPP to work with is a TRAIL or a Blank End JPP
                'collect the Next JPPs stickend
                If i > 0 Then StickEndp1 = NullCheckStr(dvFabList(i - 1)("StickEnd")).Trim

                'this determines the original length shift
                Select Case StickEndp1
                    Case "LEAD"
                        ' OrigMove is the previous row's LENGTH minus this row's, e.g. 40 - 37.5 =
                        ' 2.5. If the previous row is neither LEAD nor TRAIL, no move is set.
                        dvFabList(i)("OrigMove") = NullCheckSingle(dvFabList(i - 1)("LENGTH"), 0) - _
                                                   NullCheckSingle(dvFabList(i)("LENGTH"), 0)
                    Case "TRAIL"
                        dvFabList(i)("OrigMove") = NullCheckSingle(dvFabList(i - 1)("LENGTH"), 0) - _
                                                   NullCheckSingle(dvFabList(i)("LENGTH"), 0)
                End Select

                'then smear the OrigLength
                counter += 1
                ' The counter counts only blank or TRAIL rows, so rows after the sixth get no
                ' OrigLength here.
                Select Case counter
                    Case 1
                        dvFabList(i)("OrigLength") = 14.953125
                    Case 2
                        dvFabList(i)("OrigLength") = 15.9375
                    Case 3
                        dvFabList(i)("OrigLength") = 16.96875
                    Case 4
                        dvFabList(i)("OrigLength") = 17.96875
                    Case 5
                        dvFabList(i)("OrigLength") = 19
                    Case 6
                        dvFabList(i)("OrigLength") = 20.03125
                End Select
            Else
                'This is a LEAD or a Blank End JPP with other data!
            End If
        Next

        'set the datasource to the grid
        With C1FlexGrid1 'dvFabList
            .DataSource = dvFabList

            'hide the Archive held data
            .Cols("CutlistID").Visible = False
            .Cols("FabDataID").Visible = False
            'hide the TPS specific TempID
            .Cols("TempID").Visible = False
            'TPS specific Qdrop settings
            .Cols("Width").Visible = False
            .Cols("YShift").Visible = False
            .Cols("CenterOffset").Visible = False

            ' LeadTipPosition is not always in the list, so it is checked first. The columns above
            ' must exist.
            If .Cols.Contains("LeadTipPosition") Then
                .Cols("LeadTipPosition").Visible = False
            End If

        End With

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        On Error GoTo ErrHandler

        ' Bevel settings are only written when mBevel is not -1. Saw kerf and fence offset are
        ' always written.
        If mBevel <> -1 Then
            'Put updates in their variables from the "NEW" textboxes
            BevelBladeThickness = txtBevelBladeThicknessNew.Text
            BevelKerf = txtBevelKerfNew.Text
            dBevelZOffset = txtBevelZOffsetNew.Text
            MiterBladeThickness = txtMiterBladeThicknessNew.Text
            YOffset(mBevel) = txtRotationalOffsetNew.Text
            YOffset(mBevelStroke) = txtBevelStrokeYOffsetNew.Text
        End If
        Saw_Kerf = txtSawKerfNew.Text
        FenceOffset = txtSawXOffsetNew.Text

        'Save all modifications
        PID_TPS.Update_defaults()

        'Insert new data for testing
        'Get the Fablist again.
        Dim dvFabList_Tester As DataView
        ' The new values are already set and saved before the run is recalculated.
        dvFabList_Tester = modOptimize.CalculateFabRun(dvPatternDetailsCopy, Start_Length, PartName)

        'Now make up fields for the CHANGES!!
        Dim StickEnd As String = ""
        Dim StickEndp1 As String = ""
        For i As Integer = 0 To dvFabList.Count - 1
            ' The rows are matched by index, so the recalculated run must list the pieces in the
            ' same order and have at least as many rows.
            dvFabList(i)("NewPosition") = dvFabList_Tester(i)("Length")

            'Now change that translate-table to figure out the new topline starts
            StickEnd = NullCheckStr(dvFabList(i)("StickEnd")).Trim
            If StickEnd = "" OrElse StickEnd = "TRAIL" Then
                'So the JPP to work with is a TRAIL or a Blank End JPP
                'collect the Next JPPs stickend
                If i > 0 Then StickEndp1 = NullCheckStr(dvFabList(i - 1)("StickEnd")).Trim

                'this determines the old and new length shift
                Select Case StickEndp1
                    Case "LEAD"
                        dvFabList(i)("NewMove") = NullCheckSingle(dvFabList_Tester(i - 1)("LENGTH"), 0) - _
                                                   NullCheckSingle(dvFabList_Tester(i)("LENGTH"), 0)
                    Case "TRAIL"
                        dvFabList(i)("NewMove") = NullCheckSingle(dvFabList_Tester(i - 1)("LENGTH"), 0) - _
                                                   NullCheckSingle(dvFabList_Tester(i)("LENGTH"), 0)
                End Select

                ' NewLength shifts OrigLength by the change in move, e.g. 15.9375 + (2.5 - 2.25) =
                ' 16.1875.
                dvFabList(i)("NewLength") = NullCheckSingle(dvFabList(i)("OrigLength"), 0) + _
                                                    (NullCheckSingle(dvFabList(i)("OrigMove"), 0) - _
                                                     NullCheckSingle(dvFabList(i)("NewMove"), 0))

            End If
        Next

        'set the datasource to the grid
        C1FlexGrid1.DataSource = dvFabList

        'Re-Display the data
        C1FlexGrid1.Refresh()

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
