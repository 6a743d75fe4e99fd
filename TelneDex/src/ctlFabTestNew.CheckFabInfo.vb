' Validates the fab rows in dvFabs before they are used, and builds per-face sorted views of those
' rows. CheckFabInfo walks every row in view order. It renumbers the row, checks plunge limits,
' runs a collision check for the row's face, and asks the user to confirm a doubtful tool choice.
' It then raises small sizes to the tool diameter and assigns a two-letter FabCode. SetDontRetract
' reads the same shared table and rebuilds dvTopFabs, dvBottomFabs, dvFrontFabs and dvBackFabs,
' each filtered to one Location and sorted for that face. The face controls and the tool array are
' shared state, and the code assumes they already hold the current tool setup.
Imports C1.Win.C1FlexGrid.Classic
Partial Public Class ctlFabTestNew
    Inherits BaseUC

    ''' <summary>
    ''' Returns True only if every row passes or the user accepts every warning. Any failure stops
    ''' the loop at that row, so later rows keep their previous IsComplete and FabID values.
    ''' </summary>
    Private Function CheckFabInfo() As Boolean
        On Error GoTo ErrHandler

        Dim index As Integer
        Dim strValid As String
        For index = 0 To dvFabs.Count - 1
            ' Every row is marked incomplete, and FabID is rebuilt as a 1-based position in the
            ' current view order. For example, the third row gets 3, the same number shown in the
            ' error messages below.
            dvFabs.Item(index)("IsComplete") = False
            dvFabs.Item(index)("FabID") = index + 1
            'general checks of all variables without a location during drill
            strValid = CheckMinMaxPlunge(dvFabs.Item(index))
            If strValid <> "GOOD" Then
                Dim strMess As String = "LINE: " & index + 1 & " " & strValid
                OPTMSG(strMess, False)
                Return False
            End If
            ' A null YShift is stored back as 0, so later code that sorts or reads this column
            ' sees a number.
            dvFabs.Item(index)("YShift") = NullCheckNum(dvFabs.Item(index)("YShift"), 0)
            ' Each face uses its own tool combo, diameter box, plane box and tool slot: TOP 1,
            ' BOTTOM 2, FRONT 3, BACK 4. A row with any other Location skips collision and size
            ' checks but still gets a FabCode below.
            Select Case dvFabs.Item(index)("Location")
                Case "TOP"
                    'CHECK FOR COLLISION
                    If (Not CollisionChecker2(dvFabs.Item(index)("Location").ToString, NullCheckSingle(dvFabs.Item(index)("ZPosition"), 0), NullCheckSingle(txtHeight.Text, 0), NullCheckSingle(txtDepth.Text, 0), NullCheckSingle(dvFabs.Item(index)("DrillDepth"), 0), cboToolTop.Text, NullCheckSingle(txtIPlaneTop.Text, 0), Nothing)) Then
                        Dim strMess As String = "DRILL COLLISION DETECTED, PLEASE CHECK FAB/PART DATA. ERROR IN FAB " & index + 1
                        OPTMSG(strMess, False)
                        Return False
                    End If
                    ' Val reads leading numeric text only, so a non-numeric diameter box stores 0
                    ' as the tool diameter.
                    dvFabs.Item(index)("T-Diameter") = Val(txtDIATOP.Text)
                    ' A countersink needs a tool name starting with CSD or CSR, and any type other
                    ' than DRILL or CTSK needs one starting with EM. If the user answers no, the
                    ' check fails; if yes, it continues.
                    If dvFabs.Item(index)("Type") = "CTSK" Then
                        If Not cboToolTop.Text.StartsWith("CSD") AndAlso Not cboToolTop.Text.StartsWith("CSR") Then
                            Dim strMessage As String = "YOU ARE ATTEMPTING TO MAKE A COUNTERSINK WITHOUT A COUNTERSINK TOOL SELECTED, WOULD YOU LIKE TO CONTINUE?"
                            If Not OptYesNo(strMessage, False, 0) Then Return False
                        End If
                    ElseIf dvFabs.Item(index)("Type") <> "DRILL" Then
                        If Not cboToolTop.Text.StartsWith("EM") Then
                            Dim strMessage As String = "YOU ARE ATTEMPTING TO MAKE A ROUT WITHOUT AN END MILL SELECTED, WOULD YOU LIKE TO CONTINUE?"
                            If Not OptYesNo(strMessage, False, 0) Then Return False
                        End If
                    End If
                    ' Width, Height and C-Diameter are raised to at least the tool's DrillDia
                    ' rounded to 4 places. A null counts as 0, so it is always raised. For
                    ' example, DrillDia 0.25 and Width 0.1 give Width 0.25.
                    If NullCheckNum(dvFabs.Item(index)("Width"), 0) < Math.Round(tool(1).DrillDia, 4) Then dvFabs.Item(index)("Width") = Math.Round(tool(1).DrillDia, 4)
                    If NullCheckNum(dvFabs.Item(index)("Height"), 0) < Math.Round(tool(1).DrillDia, 4) Then dvFabs.Item(index)("Height") = Math.Round(tool(1).DrillDia, 4)
                    If NullCheckNum(dvFabs.Item(index)("C-Diameter"), 0) < Math.Round(tool(1).DrillDia, 4) Then dvFabs.Item(index)("C-Diameter") = Math.Round(tool(1).DrillDia, 4)
                Case "BOTTOM"
                    'CHECK FOR COLLISION
                    If (Not CollisionChecker2(dvFabs.Item(index)("Location").ToString, NullCheckSingle(dvFabs.Item(index)("ZPosition"), 0), NullCheckSingle(txtHeight.Text, 0), NullCheckSingle(txtDepth.Text, 0), NullCheckSingle(dvFabs.Item(index)("DrillDepth"), 0), cboToolBottom.Text, NullCheckSingle(txtIPlaneBottom.Text, 0), Nothing)) Then
                        Dim strMess As String = "DRILL COLLISION DETECTED, PLEASE CHECK FAB/PART DATA. ERROR IN FAB " & index + 1
                        OPTMSG(strMess, False)
                        Return False
                    End If
                    dvFabs.Item(index)("T-Diameter") = Val(txtDiaBottom.Text)
                    If dvFabs.Item(index)("Type") = "CTSK" Then
                        If Not cboToolBottom.Text.StartsWith("CSD") AndAlso Not cboToolBottom.Text.StartsWith("CSR") Then
                            Dim strMessage As String = "YOU ARE ATTEMPTING TO MAKE A COUNTERSINK WITHOUT A COUNTERSINK TOOL SELECTED, WOULD YOU LIKE TO CONTINUE?"
                            If Not OptYesNo(strMessage, False, 0) Then Return False
                        End If
                    ElseIf dvFabs.Item(index)("Type") <> "DRILL" Then
                        If Not cboToolBottom.Text.StartsWith("EM") Then
                            Dim strMessage As String = "YOU ARE ATTEMPTING TO MAKE A ROUT WITHOUT AN END MILL SELECTED, WOULD YOU LIKE TO CONTINUE?"
                            If Not OptYesNo(strMessage, False, 0) Then Return False
                        End If
                    End If
                    If NullCheckNum(dvFabs.Item(index)("Width"), 0) < Math.Round(tool(2).DrillDia, 4) Then dvFabs.Item(index)("Width") = Math.Round(tool(2).DrillDia, 4)
                    If NullCheckNum(dvFabs.Item(index)("Height"), 0) < Math.Round(tool(2).DrillDia, 4) Then dvFabs.Item(index)("Height") = Math.Round(tool(2).DrillDia, 4)
                    If NullCheckNum(dvFabs.Item(index)("C-Diameter"), 0) < Math.Round(tool(2).DrillDia, 4) Then dvFabs.Item(index)("C-Diameter") = Math.Round(tool(2).DrillDia, 4)
                Case "FRONT"
                    'CHECK FOR COLLISION
                    If (Not CollisionChecker2(dvFabs.Item(index)("Location").ToString, NullCheckSingle(dvFabs.Item(index)("XPosition"), 0), NullCheckSingle(txtHeight.Text, 0), NullCheckSingle(txtDepth.Text, 0), NullCheckSingle(dvFabs.Item(index)("DrillDepth"), 0), cboToolFront.Text, NullCheckSingle(txtIPlaneFront.Text, 0), Nothing)) Then
                        Dim strMess As String = "DRILL COLLISION DETECTED, PLEASE CHECK FAB/PART DATA. ERROR IN FAB " & index + 1
                        OPTMSG(strMess, False)
                        Return False
                    End If
                    dvFabs.Item(index)("T-Diameter") = Val(txtDiaFront.Text)
                    If dvFabs.Item(index)("Type") = "CTSK" Then
                        If Not cboToolFront.Text.StartsWith("CSD") AndAlso Not cboToolFront.Text.StartsWith("CSR") Then
                            Dim strMessage As String = "YOU ARE ATTEMPTING TO MAKE A COUNTERSINK WITHOUT A COUNTERSINK TOOL SELECTED, WOULD YOU LIKE TO CONTINUE?"
                            If Not OptYesNo(strMessage, False, 0) Then Return False
                        End If
                    ElseIf dvFabs.Item(index)("Type") <> "DRILL" Then
                        If Not cboToolFront.Text.StartsWith("EM") Then
                            Dim strMessage As String = "YOU ARE ATTEMPTING TO MAKE A ROUT WITHOUT AN END MILL SELECTED, WOULD YOU LIKE TO CONTINUE?"
                            If Not OptYesNo(strMessage, False, 0) Then Return False
                        End If
                    End If
                    If NullCheckNum(dvFabs.Item(index)("Width"), 0) < Math.Round(tool(3).DrillDia, 4) Then dvFabs.Item(index)("Width") = Math.Round(tool(3).DrillDia, 4)
                    If NullCheckNum(dvFabs.Item(index)("Height"), 0) < Math.Round(tool(3).DrillDia, 4) Then dvFabs.Item(index)("Height") = Math.Round(tool(3).DrillDia, 4)
                    If NullCheckNum(dvFabs.Item(index)("C-Diameter"), 0) < Math.Round(tool(3).DrillDia, 4) Then dvFabs.Item(index)("C-Diameter") = Math.Round(tool(3).DrillDia, 4)
                ' Same steps as FRONT, using the back controls and tool slot 4.
                Case "BACK"
                    'CHECK FOR COLLISION
                    If (Not CollisionChecker2(dvFabs.Item(index)("Location").ToString, NullCheckSingle(dvFabs.Item(index)("XPosition"), 0), NullCheckSingle(txtHeight.Text, 0), NullCheckSingle(txtDepth.Text, 0), NullCheckSingle(dvFabs.Item(index)("DrillDepth"), 0), cboToolBack.Text, NullCheckSingle(txtIPlaneBack.Text, 0), Nothing)) Then
                        Dim strMess As String = "DRILL COLLISION DETECTED, PLEASE CHECK FAB/PART DATA. ERROR IN FAB " & index + 1
                        OPTMSG(strMess, False)
                        Return False
                    End If
                    dvFabs.Item(index)("T-Diameter") = Val(txtDiaBack.Text)
                    If dvFabs.Item(index)("Type") = "CTSK" Then
                        If Not cboToolBack.Text.StartsWith("CSD") AndAlso Not cboToolBack.Text.StartsWith("CSR") Then
                            Dim strMessage As String = "YOU ARE ATTEMPTING TO MAKE A COUNTERSINK WITHOUT A COUNTERSINK TOOL SELECTED, WOULD YOU LIKE TO CONTINUE?"
                            If Not OptYesNo(strMessage, False, 0) Then Return False
                        End If
                    ElseIf dvFabs.Item(index)("Type") <> "DRILL" Then
                        If Not cboToolBack.Text.StartsWith("EM") Then
                            Dim strMessage As String = "YOU ARE ATTEMPTING TO MAKE A ROUT WITHOUT AN END MILL SELECTED, WOULD YOU LIKE TO CONTINUE?"
                            If Not OptYesNo(strMessage, False, 0) Then Return False
                        End If
                    End If
                    If NullCheckNum(dvFabs.Item(index)("Width"), 0) < Math.Round(tool(4).DrillDia, 4) Then dvFabs.Item(index)("Width") = Math.Round(tool(4).DrillDia, 4)
                    If NullCheckNum(dvFabs.Item(index)("Height"), 0) < Math.Round(tool(4).DrillDia, 4) Then dvFabs.Item(index)("Height") = Math.Round(tool(4).DrillDia, 4)
                    If NullCheckNum(dvFabs.Item(index)("C-Diameter"), 0) < Math.Round(tool(4).DrillDia, 4) Then dvFabs.Item(index)("C-Diameter") = Math.Round(tool(4).DrillDia, 4)
            End Select
            ' Maps Type to FabCode. A Type not listed here leaves the existing FabCode unchanged.
            Select Case dvFabs.Item(index)("Type")
                Case "DRILL"
                    dvFabs.Item(index)("FabCode") = "DR"
                Case "SLOT"
                    dvFabs.Item(index)("FabCode") = "OR"
                Case "RECTANGLE"
                    dvFabs.Item(index)("FabCode") = "RA"
                Case "CIRCLE"
                    dvFabs.Item(index)("FabCode") = "CL"

                    ' C-Diameter has already been raised to the drill diameter above, but
                    ' T-Diameter comes from the text box. Equal values, such as 0.5 and 0.5, still
                    ' trigger the prompt because the test is less than or equal.
                    If NullCheckNum(dvFabs.Item(index)("C-Diameter"), 0) <= NullCheckNum(dvFabs.Item(index)("T-Diameter"), 0) Then
                        Dim str As String = "CIRCLE DIAMETER IS LESS THAN OR EQUAL TO TOOL DIAMETER. THIS CAN CAUSE ISSUES, WOULD YOU LIKE TO CONTINUE?"
                        If (Not OptYesNo(str, False, 0)) Then
                            Return False
                        End If
                    End If
                Case "CTSK"
                    dvFabs.Item(index)("FabCode") = "CS"
            End Select
        Next
        Return True
' A runtime error shows its description, and the function then ends without a Return, so it gives
' the Boolean default False.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Function

    ''' <summary>
    ''' Rebuilds the four per-face views on every call, replacing the previous ones. Edits made
    ''' through these views write into the shared dvFabs table.
    ''' </summary>
    Private Sub SetDontRetract()
        On Error GoTo ErrHandler
        ' TOP sorts by Pusher Position descending, then XPosition, YShift descending, ZPosition
        ' descending, then DrillDepth. Only current rows are included, so deleted rows are left
        ' out.
        dvTopFabs = New DataView(dvFabs.Table, "Location = 'TOP'", " [Pusher Position] DESC, XPosition, YShift DESC, ZPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
        Dim intCount As Integer
        ' The loop starts at 1 so each row can be compared with the one before it in sorted order.
        For intCount = 1 To dvTopFabs.Count - 1
            dvTopFabs.Item(intCount)("YShift") = NullCheckNum(dvTopFabs.Item(intCount)("YShift"), 0)
            If dvTopFabs.Item(intCount)("XPosition") = dvTopFabs.Item(intCount - 1)("XPosition") Then
            End If
        Next

        ' BOTTOM uses the same keys as TOP except ZPosition, which is ascending here.
        dvBottomFabs = New DataView(dvFabs.Table, "Location = 'BOTTOM'", " [Pusher Position] DESC, XPosition, YShift DESC, ZPosition, DrillDepth", DataViewRowState.CurrentRows)
        For intCount = 1 To dvBottomFabs.Count - 1
            dvBottomFabs.Item(intCount)("YShift") = NullCheckNum(dvBottomFabs.Item(intCount)("YShift"), 0)
            If dvBottomFabs.Item(intCount)("XPosition") = dvBottomFabs.Item(intCount - 1)("XPosition") Then
            End If
        Next

        ' Side faces sort on ZPosition first and put XPosition after YShift. FRONT sorts XPosition
        ' descending, while BACK sorts it ascending.
        dvFrontFabs = New DataView(dvFabs.Table, "Location = 'FRONT'", " [Pusher Position] DESC, ZPosition, YShift DESC, XPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
        For intCount = 1 To dvFrontFabs.Count - 1
            dvFrontFabs.Item(intCount)("YShift") = NullCheckNum(dvFrontFabs.Item(intCount)("YShift"), 0)
            ' FRONT treats two Z values as equal when they differ by less than 0.1, so 2.00 and
            ' 2.05 match. BACK compares them exactly.
            If Math.Abs(dvFrontFabs.Item(intCount)("ZPosition") - dvFrontFabs.Item(intCount - 1)("ZPosition")) < 0.1 Then
            End If
        Next

        dvBackFabs = New DataView(dvFabs.Table, "Location = 'BACK'", " [Pusher Position] DESC, ZPosition, YShift DESC, XPosition, DrillDepth", DataViewRowState.CurrentRows)
        For intCount = 1 To dvBackFabs.Count - 1
            dvBackFabs.Item(intCount)("YShift") = NullCheckNum(dvBackFabs.Item(intCount)("YShift"), 0)
            If dvBackFabs.Item(intCount)("ZPosition") = dvBackFabs.Item(intCount - 1)("ZPosition") Then
            End If
        Next
        ' Exit Sub keeps the normal path from running into the error handler.
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

End Class
