' Builds and shows the fabrication list for the current pattern, sets up this control's visible
' fields when it loads, and refreshes part details when the pattern-details grid row changes.
' LoadFabrications2 either restores a saved list after an emergency-stop resume or computes a new
' one through CalculateFabRun and GetFabList. It then binds the list to fgFabList and derives a
' minimum length from the last row's pusher position. The load handler registers this instance in
' CurctlFab6FabJob, resets skip flags, shows or hides controls by DrillType, manufacturer text and
' RhinoVersion, then calls LoadPatterns. Each method sends errors to an On Error handler that
' shows the message through SafelyDisplayError and exits.
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports System.IO
Imports C1.Win.C1Command
Imports YaskawaControls.ControllerConn
Imports YaskawaControls
Imports YaskawaControlsInterpolated
Imports JCS


Partial Public Class ctlFab6FabJob
    Inherits BaseUC

    Sub LoadFabrications2()
        ' Any runtime error jumps to PROC_ERR, which balances BeginUpdate with EndUpdate when
        ' bInUpdate is set.
        On Error GoTo PROC_ERR

        Dim i, j As Integer
        Dim alRows As New ArrayList
        Dim sPartNumber As String
        Dim dvPattern As DataView
        Dim PartDepth As Single
        Dim drv() As DataRowView
        Dim bInUpdate As Boolean

        ' No rebuild while a run is active, so the bound list is never swapped out mid-run.
        If bFabRunning Then Exit Sub

        '=============================================================================

        PartDepth = GetPartDepth(FabRun.PartName)

        ' The saved list is reused only when the pattern number in txtCurrentPattern matches the
        ' one stored for the resume; otherwise a fresh list is computed below.
        If FabRun.EstopResume AndAlso Val(txtCurrentPattern.Text) = EStopResume.iPatternNumber Then

            ' New view over the saved table with no filter or sort, current rows only.
            dvFabList = New DataView(EStopResume.dvFabList.Table, "", "", DataViewRowState.CurrentRows)

            For j = 0 To dvFabList.Count - 1
                If dvFabList(j)("IsComplete") = True Then alRows.Add(j)
            Next

            ' Indexes are deleted highest first, because deleting a lower row shifts later ones.
            ' For example, with completed rows 1 and 3, row 3 goes before row 1; deleting row 1
            ' first would move the old row 3 to index 2.
            alRows.Reverse()

            For i = 0 To alRows.Count - 1
                dvFabList.Delete(alRows(i))
            Next

            dvFabList.Sort = "[Pusher Position] DESC"

            ' Returns early, so the column layout below is skipped on this path.
            ShowFabList()
            Exit Sub
        End If

        '=============================================================================

        dvFabSeq = CalculateFabRun(dvPatternDetails, Val(txtStockSize.Text), FabRun.PartName)

        ' A Nothing sequence leaves the grid as it was.
        If dvFabSeq Is Nothing Then
            Exit Sub
        Else
            ' Reads the pattern from the first detail row, so dvPatternDetails needs at least one
            ' row. The stored PatternLength then replaces txtStockSize, and that value is what
            ' GetFabList receives.
            dvPattern = GetDataView("SELECT * FROM Patterns WHERE PKey = " & NullCheckLong(dvPatternDetails(0)("PatternID")).ToString, DataDB, "", True)

            If dvPattern.Count > 0 Then
                txtStockSize.Text = NullCheckStr(dvPattern(0)("PatternLength"))
                txtDrop.Text = NullCheckStr(dvPattern(0)("Drop"))
            End If
        End If

        SystemHalt = False

        ' Clear grid
        fgFabList.BeginUpdate()
        ' Marks that BeginUpdate is pending, so the error handler can end it.
        bInUpdate = True
        fgFabList.DataSource = Nothing

        dvFabList = GetFabList(txtStockSize.Text, dvFabSeq)

        ' Minimum length is the stock length minus the last row's pusher position, with MinDim
        ' added back when it is positive. With stock 240, last pusher 200 and MinDim 10, this
        ' gives 240 - (200 - 10) = 50; with MinDim 0 it gives 40. An empty list raises an error
        ' here.
        If MinDim(mPusher) > 0 Then
            txtMinLength.Text = Math.Round(Val(txtStockSize.Text) - (dvFabList(dvFabList.Count - 1)("Pusher Position") - MinDim(mPusher)), 3)
        Else
            txtMinLength.Text = Math.Round(Val(txtStockSize.Text) - dvFabList(dvFabList.Count - 1)("Pusher Position"), 3)
        End If

        ' Rows can be deleted but not added or edited, and selection covers whole row ranges.
        With fgFabList
            .DataSource = dvFabList
            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = False

            .Cols.Fixed = 0
            .SelectionMode = SelectionModeEnum.RowRange
            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True

            .Cols("YShift").Visible = False
            .Cols("FabCode").Visible = False
            .Cols("FabID").Visible = False

            ' The listed widths add up to 97% of the grid width, and ExtendLastCol fills the rest.
            ' Every named column must exist in dvFabList, or the error handler runs.
            .Cols("Pusher Position").Width = Math.Round(fgFabList.Width * 0.09)
            .Cols("Type").Width = Math.Round(fgFabList.Width * 0.11)
            .Cols("Location").Width = Math.Round(fgFabList.Width * 0.08)
            .Cols("XPosition").Width = Math.Round(fgFabList.Width * 0.07)
            .Cols("YPosition").Width = Math.Round(fgFabList.Width * 0.07)
            .Cols("ZPosition").Width = Math.Round(fgFabList.Width * 0.07)
            .Cols("Width").Width = Math.Round(fgFabList.Width * 0.07)
            .Cols("Height").Width = Math.Round(fgFabList.Width * 0.07)
            .Cols("C-Diameter").Width = Math.Round(fgFabList.Width * 0.08)
            .Cols("DrillDepth").Width = Math.Round(fgFabList.Width * 0.08)
            .Cols("Angle").Width = Math.Round(fgFabList.Width * 0.07)
            .Cols("StickEnd").Width = Math.Round(fgFabList.Width * 0.07)
            .Cols("IsComplete").Width = Math.Round(fgFabList.Width * 0.04)

            .Cols("C-Diameter").Caption = "C-DIA"
            .Cols("Pusher Position").Caption = "Pusher Pos"
            .Cols("XPosition").Caption = "X"
            .Cols("YPosition").Caption = "Y"
            .Cols("ZPosition").Caption = "Z"
            .Cols("DrillDepth").Caption = "Depth"

            .Cols("IsComplete").Caption = "Done"

            .Cols("StartTime").Visible = False
            .Cols("EndTime").Visible = False
            .Cols("HasCollision").Visible = False
            .Cols("T-Diameter").Visible = False

            .Cols("CutListID").Visible = False
            .Cols("UniqueFabID").Visible = False

            .ExtendLastCol = True
        End With

        fgFabList.EndUpdate()
        bInUpdate = False
        ' Lets the grid repaint before returning.
        My.Application.DoEvents()

        ' dvPattern is set only on the path through the pattern lookup above, which every run
        ' reaching this line has taken.
        dvPattern.Dispose()
        dvPattern = Nothing

        '=============================================================================

        Exit Sub

PROC_ERR:
        If bInUpdate Then
            bInUpdate = False
            fgFabList.EndUpdate()
        End If
        ' The Resume after Exit Sub is never reached.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub ctlFab6FabJob_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        ' Publishes this instance through the shared CurctlFab6FabJob reference.
        CurctlFab6FabJob = Me

        Dim Ans As MsgBoxResult
        BottomMenu = tlpBottomMenu
        ' When loading a tab always set back up locations back to default. To prevent additional retract
        Yas1.ResetBackupDistances()
        bSkipInfeedVertRoller = False
        bSkipBlowOff = False
        bSkipOil = False
        ' Drill temperature is shown only for DrillType 2, in black on white.
        If DrillType = 2 Then
            lblDrillTemp.Visible = True
            txtDrillTemp.Visible = True
            txtDrillTemp.BackColor = Color.White
            txtDrillTemp.ForeColor = Color.Black
        Else
            lblDrillTemp.Visible = False
            txtDrillTemp.Visible = False
        End If
        ' With the fence on the left, the side label takes the die picture's old left edge and the
        ' picture moves just right of the label.
        If bPlaceFenceOnLeft = True Then
            panFenceSideLabel.Left = picDie.Left
            picDie.Left = panFenceSideLabel.Left + panFenceSideLabel.Width
        End If


        ' Manufacturer matching ignores case because both sides are upper case.
        If Mfg.ToUpper.Contains("EVLETIA") Then
            picUser.Visible = True
            txtUserLevel.Visible = True
            txtUserName.Visible = True
        Else
            ' For the listed versions, unless the manufacturer text contains the other name,
            ' layout row 2 becomes 80 high and row 4 collapses.
            If Not (Mfg.ToUpper.Contains("TORROLIO")) AndAlso ((RhinoVersion = RV.v545) Or (RhinoVersion = RV.v100) Or (RhinoVersion = RV.v100_Sigma5) Or (RhinoVersion = RV.vRhinoPusher_1) Or (RhinoVersion = RV.vRhinoStop_1) Or (RhinoVersion = RV.vRhinoPusher_2) Or (RhinoVersion = RV.vRhinoStop_2)) Then
                TableLayoutPanel1.RowStyles(2).Height = 80
                TableLayoutPanel1.RowStyles(4).Height = 0
            End If

            If RhinoVersion = RV.v214 Then
                Panel6.Visible = False
                fgFabList.Visible = False
            End If
        End If
        tsSawInfo.UseAnimation = False
        SetupToggleSwitches(tsSawInfo, False)

        ' Saw RPM visibility depends on version; for door machines it also depends on
        ' DoorMachineMode.
        Select Case RhinoVersion
            Case RV.v545, RV.v100_Sigma5
                txtSawRPM.Visible = True
                lblSawRPM.Visible = True

            Case RV.v100
                txtSawRPM.Visible = False
                lblSawRPM.Visible = False
                btnPullList.Visible = False

            Case RV.vDoorMachine, RV.vDoorMachineFS
                If FabRun.DoorMachineMode = DoorMode.Door Then
                    txtSawRPM.Visible = False
                    lblSawRPM.Visible = False
                    btnPullList.Visible = False
                Else
                    txtSawRPM.Visible = True
                    lblSawRPM.Visible = True

                End If

            Case Else
                txtSawRPM.Visible = False
                lblSawRPM.Visible = False
        End Select

        ' Without a saw, or in fab-only mode, the saw toggle is hidden and unchecked.
        If bNoSaw = True Or FabOnly Then
            tsSawInfo.Visible = False
            Label8.Visible = False
            tsSawInfo.Checked = False
        End If
        If bHasMiter Then
            txtAngle.Visible = True
            lblAngle.Visible = True
            txtSawTorque.Visible = True
            lblSawTorque.Visible = True
        Else
            txtAngle.Visible = False
            lblAngle.Visible = False
            txtSawTorque.Visible = False
            lblSawTorque.Visible = False
        End If

        LoadPatterns()


        If OffloaderSystem And bUseUnloader Then
            ' Fills missing TrailingGap values with 0.5 in the database before the unloader
            ' options load.
            ExecuteSQL("UPDATE PatternDetails SET TrailingGap = 0.5 WHERE TrailingGap IS NULL", DataDB)
            lblUnloaderMethod.Visible = True
            LoadUnloaderoptimizer()
            ' CInt fails on non-numeric pattern text and dv(0) needs a matching row; either
            ' failure goes to PROC_ERR. Any optimizer value other than PATTERN or ZONE shows
            ' Standard.
            Dim dv As DataView = GetDataView("SELECT * FROM Patterns WHERE PatternNumber = " & CInt(txtCurrentPattern.Text) & "", DataDB, "", True)
            If dv(0)("UnloaderOptimizer") = "PATTERN" Then
                lblUnloaderMethod.Text = "Unloader Method: Pattern"
            ElseIf dv(0)("UnloaderOptimizer") = "ZONE" Then
                lblUnloaderMethod.Text = "Unloader Method: Zone"
            Else
                lblUnloaderMethod.Text = "Unloader Method: Standard"
            End If

        Else
            lblUnloaderMethod.Visible = False

        End If

        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub fgPatternDetails_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgPatternDetails.RowColChange
        On Error GoTo PROC_ERR

        ' Rows below 1 are ignored, and so is a grid without a NAME column.
        If fgPatternDetails.Row < 1 Then Exit Sub
        If fgPatternDetails.Cols.Contains("NAME") = False Then Exit Sub

        txtPartNumber.Text = NullCheckStr(fgPatternDetails(fgPatternDetails.Row, "NAME"))

        ' Door parts get the door image on door machines or in door mode.
        If ((RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS) OrElse FabRun.DoorMachineMode = DoorMode.Door) AndAlso FabRun.IsDoorPart Then
            SetDoorImage()
        Else
            ' The die image file is named from FabRun.PartName, not from the grid's NAME cell.
            If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & FabRun.PartName & ".jpg") = True Then
                Dim newImage As Image
                Using fs As Stream = File.OpenRead(GetAppPath(True) & "\DIES\" & FabRun.PartName & ".jpg")
                    newImage = ImageFromStreamCopy(fs)
                    fs.Close()
                End Using

                ' The old image is disposed only after the new one is assigned, so picDie never
                ' holds a disposed image.
                Dim oldImage As Image = picDie.Image
                picDie.Image = newImage
                If oldImage IsNot Nothing Then oldImage.Dispose()
            Else
                picDie.Image = Nothing
            End If
        End If


        ' Finish text wider than the box switches to wrapped text at double itxtFinishHeight;
        ' otherwise the box goes back to one line at that height.
        If txtFinish.Width < GetStringWidth(NullCheckStr(fgPatternDetails(fgPatternDetails.Row, "FINISH")), txtFinish.Font) Then
            txtFinish.Multiline = True
            txtFinish.WordWrap = True
            txtFinish.Height = (itxtFinishHeight * 2)
        Else
            txtFinish.Multiline = False
            txtFinish.Height = itxtFinishHeight
        End If

        txtFinish.Text = NullCheckStr(fgPatternDetails(fgPatternDetails.Row, "FINISH"))

        ' Only visible extrusion panels are refreshed for the new row.
        If tlpExtrusion1.Visible Then ShowCurrentPiece(tlpExtrusion1)
        If tlpExtrusion2.Visible Then ShowCurrentPiece(tlpExtrusion2)
        If tlpExtrusion3.Visible Then ShowCurrentPiece(tlpExtrusion3)
        If tlpExtrusion4.Visible Then ShowCurrentPiece(tlpExtrusion4)
        If tlpExtrusion5.Visible Then ShowCurrentPiece(tlpExtrusion5)

        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Class
