' Prepares the fabrication job screen and works out which patterns the run covers. LoadPatterns
' sets which saw, angle and torque fields are shown from the machine version, saw and miter flags
' and the saw-info toggle. It then reads the lowest and highest pattern numbers for the order, or
' reuses the e-stop resume data, before calling LoadPatternDetails. LoadUnloaderoptimizer reads
' dvPatterns, so LoadPatterns must run first. Both routines use On Error with Resume Next, so a
' failing statement shows its error and execution carries on with the next one.
Imports System.ComponentModel
Imports System.Threading


Partial Public Class ctlFab6FabJob
    Inherits BaseUC

    Public Shared bGetNextPart As Boolean = False

    Private Sub btnPullList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPullList.Click

        btnPullList.Enabled = False
        ShowScreen(ShowScreenTypes.Fab5PullList, True, False, True)
        btnPullList.Enabled = True

    End Sub

    Public Sub LoadPatterns()
        On Error GoTo Error_Handler

        If TestSettings.bTestRun AndAlso TestSettings.bAutoStartNextPart Then
            swAutoSelectPart.Start()
        End If
        bStarted = False

        Select Case RhinoVersion
            Case RV.vDoorMachine,
            RV.vDoorMachineFS, RV.v145_Sigma7
                txtSawRPM.Visible = True
                lblSawRPM.Visible = True
            Case Else
                txtSawRPM.Visible = False
                lblSawRPM.Visible = False
        End Select

        If bNoSaw Or FabOnly Then
            tsSawInfo.Visible = False
            Label8.Visible = False
            tsSawInfo.Checked = False
        End If

        If (bHasMiter) Then 'if tue, the X axis has an Angle

            txtAngle.Visible = True
            lblAngle.Visible = True
            txtSawTorque.Visible = True
            lblSawTorque.Visible = True

            '---<<Make Invisible>>---
        Else
            txtAngle.Visible = False
            lblAngle.Visible = False
            txtSawTorque.Visible = False
            lblSawTorque.Visible = False
        End If

        If tsSawInfo.Checked = False Then
            txtSawRPM.Visible = False
            lblSawRPM.Visible = False
            txtAngle.Visible = False
            lblAngle.Visible = False
            txtSawTorque.Visible = False
            lblSawTorque.Visible = False

        End If


        Timer1.Start()
        If Mfg.ToUpper.Contains("EVLETIA") = True Then
            picUser.Visible = True
            txtUserLevel.Visible = True
            txtUserName.Visible = True
            ' Single quotes in the user ID are doubled so they stay inside the SQL string literal.
            Dim dvID As DataView = GetDataView("SELECT * FROM Users WHERE UserID = '" & Replace(CurrentUserID, "'", "''") & "'", DataDB, "", True)
            If dvID.Count > 0 Then
                txtUserName.Text = dvID(0)("FirstName") & " " & dvID(0)("LastName")
                picUser.ImageLocation = NullCheckStr(dvID(0)("PhotoLocation"))
            End If
            txtUserLevel.Text = "Level " & CurrentClearanceLevel
        End If

        Enabled = True

        lblCutListName.Text = "CUT LIST (" & FabRun.OrderName & ")"

        itxtFinishHeight = txtFinish.Height

        btnPullList.Enabled = True

        If FabRun.EstopResume Then
            ' On e-stop resume, the view comes from the saved pattern table and not from a query.
            ' It must still hold MinNum and MaxNum columns, because those are read below.
            dvPatterns = New DataView(EStopResume.dvPatterns.Table, "", "", DataViewRowState.CurrentRows)
        Else
            ' Door mode leaves pattern 99 out of the range. With patterns 1 to 5 plus 99, MaxNum
            ' is 5 rather than 99.
            If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then
                dvPatterns = GetDataView("SELECT MIN(PatternNumber) AS MinNum, MAX(PatternNumber) AS MaxNum FROM Patterns WHERE PatternNumber <> 99 AND (OrderID = " & FabRun.OrderID.ToString & ")", DataDB, "", True)
            Else
                dvPatterns = GetDataView("SELECT MIN(PatternNumber) AS MinNum, MAX(PatternNumber) AS MaxNum FROM Patterns WHERE (OrderID = " & FabRun.OrderID.ToString & ")", DataDB, "", True)
            End If
        End If

        '---<<Populate current pattern number and last pattern number>>---
        If dvPatterns.Count > 0 Then
            txtCurrentPattern.Text = NullCheckLong(dvPatterns(0)("MinNum")).ToString
            txtTotalPatterns.Text = NullCheckLong(dvPatterns(0)("MaxNum")).ToString
        Else
            txtCurrentPattern.Text = "0"
            txtTotalPatterns.Text = "0"
        End If

        If FabRun.MatchPart <> "" Then
            frmMatchPart.ShowDialog()
        End If

        If RhinoVersion = RV.v145_Sigma7 AndAlso Mfg.ToUpper.Contains("TORROLIO") AndAlso FabRun.Multiplier > 1 Then
            tlpExtrusion1.Size = New Size(960, 42)
            tlpExtrusion1.Location = New Size(49, 69)
            lblMultiplier.Visible = True
            lblMultiplier.Text = FabRun.Multiplier.ToString & "x"
        Else
            lblMultiplier.Visible = False
            tlpExtrusion1.Size = New Size(999, 42)
            tlpExtrusion1.Location = New Size(10, 69)
        End If

        If (Mfg.ToUpper.Contains("EVLETIA") Or Mfg.ToUpper.Contains("BRIVATIA")) AndAlso CurrentClearanceLevel = "1" Then
            btnChangeMillSize.Enabled = False
            TableLayoutPanel2.Enabled = False
        Else
            btnChangeMillSize.Enabled = True
            TableLayoutPanel2.Enabled = True
        End If

        If FabRun.EstopResume Then
            txtCurrentPattern.Text = EStopResume.iPatternNumber
        End If

        tsSawInfo.Checked = bShowSawinfo

        LoadPatternDetails()
        Exit Sub

Error_Handler:
        SafelyDisplayError(Err.Description, "")
        ' Resume Next re-enters at the statement after the one that failed, so the later setup
        ' steps still run.
        Resume Next
    End Sub

    Private Sub LoadUnloaderoptimizer()
        On Error GoTo Error_Handler
        ' TotalPartLength is a running sum of CutLength in PKey order over all rows returned, and
        ' it does not restart for each pattern.
        Dim PatternDetails As DataView = GetDataView("SELECT PatternNumber,CutLength,LeadAngle,TrailAngle,TrailingGap,Pkey, sum(Cutlength) OVER(ORDER BY PKey) AS TotalPartLength FROM PatternDetails ORDER BY PatternNumber ASC, CutLength ASC", DataDB, "", True)
        PatternDetails.Sort = "PatternNumber"

        ' The loop always starts at pattern 1, whatever MinNum is. With MaxNum 3, patterns 1, 2
        ' and 3 are each filtered and optimized in turn.
        For PatternNo As Integer = 1 To NullCheckLong(dvPatterns(0)("MaxNum"))
            ' One view is reused: each pass replaces the filter, so UnloaderOptimizer only sees
            ' the current pattern's rows.
            PatternDetails.RowFilter = "PatternNumber = " & PatternNo.ToString & " "
            UnloaderOptimizer(PatternDetails, PatternNo)
        Next
        PatternDetails.Dispose()
        PatternDetails = Nothing
        Exit Sub
Error_Handler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

End Class
