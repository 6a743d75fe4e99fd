Imports C1.Win.C1FlexGrid
Partial Public Class ctlFab6FabJob
    Inherits BaseUC


    Private Sub ShowFabList()
        ' Any failure below, such as a column name the view lacks, jumps to ErrHandler and skips
        ' the remaining settings.
        On Error GoTo ErrHandler

        With fgFabList
            ' Bind first: the named column lookups below need the columns created from the view.
            .DataSource = dvFabList
            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = False
            .Cols.Fixed = 0 'column count of fixed columns
            .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row ' highlights entire selected row
            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True
            .Cols("YShift").Visible = False
            .Cols("FabCode").Visible = False
            .Cols("FabID").Visible = False
            ' Widths use the grid's width when this runs and add up to 97%, so ExtendLastCol fills
            ' the rest; a 1000 px grid gives Pusher Position 90 px.
            .Cols("Pusher Position").Width = CInt(fgFabList.Width * 0.09)
            .Cols("Type").Width = CInt(fgFabList.Width * 0.11)
            .Cols("Location").Width = CInt(fgFabList.Width * 0.08)
            .Cols("XPosition").Width = CInt(fgFabList.Width * 0.07)
            .Cols("YPosition").Width = CInt(fgFabList.Width * 0.07)
            .Cols("ZPosition").Width = CInt(fgFabList.Width * 0.07)
            .Cols("Width").Width = CInt(fgFabList.Width * 0.07)
            .Cols("Height").Width = CInt(fgFabList.Width * 0.07)
            .Cols("C-Diameter").Width = CInt(fgFabList.Width * 0.08)
            .Cols("DrillDepth").Width = CInt(fgFabList.Width * 0.08)
            .Cols("Angle").Width = CInt(fgFabList.Width * 0.07)
            .Cols("StickEnd").Width = CInt(fgFabList.Width * 0.07)
            .Cols("IsComplete").Width = CInt(fgFabList.Width * 0.04)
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
            .Cols("CutlistID").Visible = False

            ' Only FabLevel is checked before use.
            If .Cols.Contains("FabLevel") Then .Cols("FabLevel").Visible = False

            .ExtendLastCol = True

        End With
        fgFabList.EndUpdate()

        My.Application.DoEvents()

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Ends a run after a stop press or a failed step: saws, drills and clamps off, fab threads
    ''' stopped, the motion log saved and the loader flags reset. The screen then returns to job
    ''' select through Return_to_main_Click, unless bStayOnScreen asks to keep the job open (a
    ''' failed door tool-change or rotation check, which the operator fixes before going on).
    ''' </summary>
    Public Sub GoToEstop(Optional ByVal bStayOnScreen As Boolean = False)
        On Error GoTo PROC_ERR

        MDR(0) = False
        Yas1.YasTriggerJog(SAW_MOTOR, False)
        If SAW_MOTOR2 <> -1 Then Yas1.YasTriggerJog(SAW_MOTOR2, False)
        Yas1.YasTriggerJog(mBevelDrive, False)
        Yas1.ParkDrills("")
        Yas1.AllDrillsOff(False)
        Yas1.AllClampsOff()
        Yas1.TurnOffOutput(YELLOW_LIGHT)
        Yas1.SMHalt(mPusher, False)
        For Each t As Threading.Thread In FabThreads
            If t.IsAlive Then t.Abort()
        Next
        FabThreads.Clear()
        bFabRunning = False
        bEngineRunning = False
        If bMotionLog Then Call SaveMotionLog()
        ' The loaded flag ends equal to LOADER_TURNED_ON.
        AUTO_LOADER_LOADED = False
        If LOADER_TURNED_ON Then AUTO_LOADER_LOADED = True
        Yas1.TurnOffOutput(DUST)

        btnStart.BackColor = Color.Red
        btnStart.Text = "START"
        btnChangeMillSize.Enabled = True
        lblStatus.Text = "STOPPED"

        If Not bStayOnScreen Then Call Return_to_main_Click()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

    ''' <summary>
    ''' The part's depth from the parts library (EXTRUSION.DEPTH), or -1 with a message when the part
    ''' is not in the library.
    ''' </summary>
    Private Function GetPartDepth(ByVal PartName As String) As Single
        Dim dv As DataView = ParamView("SELECT DEPTH FROM EXTRUSION WHERE PART_NAME = @p0", DataDB, PartName)
        If dv Is Nothing OrElse dv.Count = 0 Then
            OPTMSG("PART " & PartName & " IS NOT IN THE PARTS LIBRARY", True)
            Return -1
        End If
        Return NullCheckSingle(dv(0)("DEPTH"), 0)
    End Function

    ''' <summary>
    ''' Shows the door picture of the side the current door is fabbed on (the first fab side in
    ''' pattern order), as the door-select screen does.
    ''' </summary>
    Private Sub SetDoorImage()
        On Error GoTo PROC_ERR
        Dim Location As DataView = ParamView("SELECT DISTINCT DoorSide, Pattern FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey " &
                                             "WHERE (CUTLIST.QTY_CUT < CUTLIST.QTY) AND (FabData.OrderID = @p0) AND (CUTLIST.FINISH = @p1) AND (CUTLIST.NAME = @p2) AND (CUTLIST.BATCH = @p3) AND DoorGUID = @p4 ORDER BY Cutlist.Pattern",
                                             DataDB, FabRun.OrderID, FabRun.Finish, FabRun.PartName, FabRun.Batch, FabRun.DoorGUID.ToString)
        If Location.Count = 0 Then Exit Sub
        Select Case NullCheckStr(Location(0)("DoorSide"))
            Case "HINGE"
                picDie.Image = My.Resources.Resources.DoorImageHinge
            Case "LOCK"
                picDie.Image = My.Resources.Resources.DoorImageLock
        End Select
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Marks the piece selected in fgPatternDetails on the extrusion bar: its section turns blue and
    ''' the other part sections green; trim and drop keep their colours. The bar is drawn first when
    ''' it has no sections yet.
    ''' </summary>
    Private Sub ShowCurrentPiece(ByVal tlpExtrusion As TableLayoutPanel)
        On Error GoTo EZError
        Dim iSections As Integer = fgPatternDetails.Rows.Count + 1
        If tlpExtrusion.Controls.Count <> iSections Then ShowExtrusion(tlpExtrusion)
        Dim iCurrent As Integer = fgPatternDetails.Row
        ' ShowExtrusion reverses the sections when feeding left to right.
        If FEED_LEFT_TO_RIGHT Then iCurrent = iSections - 1 - iCurrent
        For i As Integer = 1 To tlpExtrusion.Controls.Count - 2
            Dim ctl As Control = tlpExtrusion.Controls("panel" & i)
            If ctl IsNot Nothing Then ctl.BackColor = If(i = iCurrent, Color.Blue, Color.Green)
        Next
        Exit Sub
EZError:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Loads the pieces of the pattern in txtCurrentPattern into fgPatternDetails: each PatternDetails
    ''' row of this order with the cut-list line it is cut for (one piece each). The stock length,
    ''' trim, drop and yield come from the pattern; the extrusion bar and the fab list follow. An
    ''' E-stop resume of this pattern reuses the details saved at the stop.
    ''' </summary>
    Private Sub LoadPatternDetails()
        On Error GoTo PROC_ERR
        Dim dvPattern As DataView

        If FabRun.EstopResume AndAlso Val(txtCurrentPattern.Text) = EStopResume.iPatternNumber AndAlso EStopResume.dvPatternDetails IsNot Nothing Then
            dvPatternDetails = New DataView(EStopResume.dvPatternDetails.Table, "", "", DataViewRowState.CurrentRows)
        Else
            dvPatternDetails = ParamView("SELECT PatternDetails.*, 1 AS QTY, CUTLIST.LENGTH AS Length, CUTLIST.REMARKS, CUTLIST.StickID, CUTLIST.Barcode, CUTLIST.FrameSet, CUTLIST.FrameName, " &
                                           "CUTLIST.PartFunction, CUTLIST.PartDescription, CUTLIST.PartRouting, CUTLIST.ProductLine, CUTLIST.ProjectName, CUTLIST.ToolingCode, CUTLIST.MaterialFlow, " &
                                           "CUTLIST.OrderLineWindow, CUTLIST.ReinforcementCode, CUTLIST.QASetting1, CUTLIST.QASetting2 FROM PatternDetails INNER JOIN CUTLIST ON PatternDetails.CutlistID = CUTLIST.PKey " &
                                           "WHERE PatternDetails.OrderID = @p0 AND PatternDetails.PatternNumber = @p1 ORDER BY PatternDetails.PKey", DataDB, FabRun.OrderID, CInt(Val(txtCurrentPattern.Text)))
        End If
        If dvPatternDetails Is Nothing Then Exit Sub

        With fgPatternDetails
            .DataSource = dvPatternDetails
            .AllowAddNew = False
            .AllowDelete = False
            .AllowEditing = False
            .Cols.Fixed = 0
            .SelectionMode = SelectionModeEnum.Row
            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True
            For Each sCol As String In Split("Pkey,PatternID,OrderID,CutlistID,PartIDRow,ActualLAngle,ActualTAngle,GripperDropoff", ",")
                If .Cols.Contains(sCol) Then .Cols(sCol).Visible = False
            Next
        End With

        If dvPatternDetails.Count > 0 Then
            dvPattern = ParamView("SELECT * FROM Patterns WHERE PKey = @p0", DataDB, NullCheckLong(dvPatternDetails(0)("PatternID")))
            If dvPattern.Count > 0 Then
                txtStockSize.Text = NullCheckStr(dvPattern(0)("PatternLength"))
                txtDrop.Text = NullCheckStr(dvPattern(0)("Drop"))
                txtTrim.Text = NullCheckSingle(dvPattern(0)("LeadTrim"), FabRun.LeadTrim).ToString
                If Val(txtStockSize.Text) > 0 Then txtYield.Text = Format((Val(txtStockSize.Text) - Val(txtDrop.Text)) / Val(txtStockSize.Text) * 100, "0.0") & "%"
            End If
            fgPatternDetails.Select(1, 1)
        End If

        ShowExtrusion(tlpExtrusion1)
        LoadFabrications2()
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Makes sure the fab list of the current pattern is loaded before it runs; bContinue keeps a
    ''' list already loaded for this pattern. False when a stop or halt came up or there is nothing
    ''' to run.
    ''' </summary>
    Private Function GetFabListAndLoad(ByVal bContinue As Boolean) As Boolean
        If Not bContinue OrElse dvFabList Is Nothing OrElse dvPatternDetails Is Nothing Then LoadPatternDetails()
        If Stop_Button(0) OrElse SystemHalt Then Return False
        Return dvFabList IsNot Nothing AndAlso dvFabList.Count > 0
    End Function

    ''' <summary>
    ''' Door jobs without the robot: the tools the current door's fabs need are compared with the
    ''' tools loaded; when they differ the operator is asked to load them. bShowOnly just reports.
    ''' False when the operator declines to go on.
    ''' </summary>
    Private Function CheckForToolChange(Optional ByVal bShowOnly As Boolean = False) As Boolean
        On Error GoTo PROC_ERR
        Dim dvTools As DataView = ParamView("SELECT DISTINCT FabData.FabLocation, FabData.Tool FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE FabData.OrderID = @p0" &
                                            " AND CUTLIST.QTY_CUT < CUTLIST.QTY AND CUTLIST.DoorGUID = @p1", DataDB, FabRun.OrderID, FabRun.DoorGUID.ToString)
        Dim sMissing As String = ""
        For i As Integer = 0 To dvTools.Count - 1
            Dim iTool As Integer
            Select Case NullCheckStr(dvTools(i)("FabLocation")).ToUpper
                Case "TOP" : iTool = 1
                Case "BOTTOM" : iTool = 2
                Case "FRONT" : iTool = 3
                Case "BACK" : iTool = 4
                Case Else : Continue For
            End Select
            If NullCheckStr(dvTools(i)("Tool")) <> "" AndAlso NullCheckStr(dvTools(i)("Tool")) <> NullCheckStr(tool(iTool).DrillName) Then
                sMissing &= NullCheckStr(dvTools(i)("FabLocation")) & ": " & NullCheckStr(dvTools(i)("Tool")) & vbNewLine
            End If
        Next
        If sMissing = "" Then Return True
        Dim sMsg As String = "LOAD THESE TOOLS BEFORE THIS DOOR:" & vbNewLine & sMissing
        If bShowOnly Then
            OPTMSG(sMsg, False)
            Return True
        End If
        Return OptYesNo(sMsg & "CONTINUE?", False, 0)
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Return False
    End Function

    ''' <summary>
    ''' Door jobs: when the current door is fabbed on the other side than the door before, the
    ''' operator is told to turn the door. bShowOnly just reports. False when the operator declines.
    ''' </summary>
    Private Function CheckForDoorRotation(Optional ByVal bShowOnly As Boolean = False) As Boolean
        On Error GoTo PROC_ERR
        Static sLastSide As String = ""
        Dim dvSide As DataView = ParamView("SELECT DISTINCT FabData.DoorSide FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE FabData.OrderID = @p0" &
                                           " AND CUTLIST.DoorGUID = @p1", DataDB, FabRun.OrderID, FabRun.DoorGUID.ToString)
        If dvSide.Count = 0 Then Return True
        Dim sSide As String = NullCheckStr(dvSide(0)("DoorSide"))
        If sLastSide = "" OrElse sSide = "" OrElse sSide = sLastSide Then
            sLastSide = sSide
            Return True
        End If
        sLastSide = sSide
        Dim sMsg As String = "TURN THE DOOR TO THE " & sSide & " SIDE"
        If bShowOnly Then
            OPTMSG(sMsg, False)
            Return True
        End If
        Return OptYesNo(sMsg & ". CONTINUE?", False, 0)
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Return False
    End Function

    ''' <summary>
    ''' Before a run the drills that no fab of this part uses are pulled out and parked, so only the
    ''' needed spindles come near the part. False on a stop, halt or failed move.
    ''' </summary>
    Private Function ParkUnusedDrills() As Boolean
        On Error GoTo PROC_ERR
        Yas1.pull_drills_out()
        If Stop_Button(0) OrElse SystemHalt Then Return False
        Yas1.ParkDrills("")
        If Stop_Button(0) OrElse SystemHalt Then Return False
        Return True
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Return False
    End Function

    ''' <summary>
    ''' Counts the piece just cut in the external cut-list database (table cuts: Qty, FrameName)
    ''' when one is set up in the system settings.
    ''' </summary>
    Public Sub LogCutToExtServer()
        On Error GoTo PROC_ERR
        If Not OpenExternalDB() Then Exit Sub
        Dim sFrame As String = ""
        If fgPatternDetails.Row > 0 AndAlso fgPatternDetails.Cols.Contains("FrameName") Then sFrame = NullCheckStr(fgPatternDetails(fgPatternDetails.Row, "FrameName"))
        Dim cmd As New SqlClient.SqlCommand("INSERT INTO cuts (Qty, FrameName) VALUES (@Qty, @FrameName)", ExtDB)
        cmd.Parameters.AddWithValue("@Qty", 1)
        cmd.Parameters.AddWithValue("@FrameName", sFrame)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "LogCutToExtServer")
    End Sub

    ''' <summary>
    ''' Records the stick just finished (part, finish, stock length, one piece of stock) in the
    ''' external database's StockLog, when one is set up and has that table; only the columns it has
    ''' are filled.
    ''' </summary>
    Public Sub LogStockToExtServer()
        On Error GoTo PROC_ERR
        If Not OpenExternalDB() Then Exit Sub
        Dim dvLookup As DataView = GetDataView("SELECT name FROM SYS.TABLES", ExtDB, "", True)
        dvLookup.Sort = "name"
        If dvLookup.Find("StockLog") = -1 Then Exit Sub
        Dim dc As New DataCls("SELECT * FROM StockLog WHERE 1 = 0", ExtDB, False, True, False)
        Dim dr As DataRow = dc.DT.NewRow
        Dim vals As New Dictionary(Of String, Object) From {{"PartName", FabRun.PartName}, {"Finish", FabRun.Finish}, {"Length", Val(txtStockSize.Text)}, {"Qty", 1}, {"OrderName", FabRun.OrderName}, {"Date", Now}}
        For Each kv As KeyValuePair(Of String, Object) In vals
            If dc.DT.Columns.Contains(kv.Key) Then dr(kv.Key) = kv.Value
        Next
        dc.DT.Rows.Add(dr)
        dc.UpdateTable()
        dc.Dispose()
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "LogStockToExtServer")
    End Sub

    ''' <summary>
    ''' Chooses how the unloader takes the pieces of one pattern and stores it in
    ''' Patterns.UnloaderOptimizer: PATTERN when all pieces with their trailing gaps fit on the
    ''' outfeed table together (OutfeedTableLength x 12, as RemovePart measures), else ZONE.
    ''' </summary>
    Private Sub UnloaderOptimizer(ByVal PatternDetails As DataView, ByVal PatternNo As Integer)
        On Error GoTo PROC_ERR
        If PatternDetails.Count = 0 Then Exit Sub
        Dim dTotal As Double = 0
        For i As Integer = 0 To PatternDetails.Count - 1
            dTotal += NullCheckNum(PatternDetails(i)("CutLength"), 0) + NullCheckNum(PatternDetails(i)("TrailingGap"), 0)
        Next
        Dim sMethod As String = If(OutfeedTableLength > 0 AndAlso dTotal <= OutfeedTableLength * 12, "PATTERN", "ZONE")
        Dim cmd As New SqlClient.SqlCommand("UPDATE Patterns SET UnloaderOptimizer = @Method WHERE OrderID = @OrderID AND PatternNumber = @PatternNumber", DataDB)
        cmd.Parameters.AddWithValue("@Method", sMethod)
        cmd.Parameters.AddWithValue("@OrderID", FabRun.OrderID)
        cmd.Parameters.AddWithValue("@PatternNumber", PatternNo)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' START runs the current part: the ordered-fabs engine when the operator set a fab order on
    ''' the load-tools screen, the dual-stroke engine on machines with a second stroke, otherwise the
    ''' single-thread engine.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        On Error GoTo PROC_ERR
        If bEngineRunning Then Exit Sub
        bStarted = True
        Stop_Button(0) = False
        SystemHalt = False
        btnStart.BackColor = Color.Green
        btnStart.Text = "RUNNING"
        btnChangeMillSize.Enabled = False
        Yas1.TurnOnOutput(YELLOW_LIGHT)

        Dim dvOrdered As DataView = ParamView("SELECT COUNT(*) AS Ordered FROM FabData WHERE OrderID = @p0 AND SortOrder <> 'N/A' AND SortOrder <> ''", DataDB, FabRun.OrderID)
        If dvOrdered IsNot Nothing AndAlso dvOrdered.Count > 0 AndAlso NullCheckLong(dvOrdered(0)("Ordered")) > 0 Then
            OrderedFabsEngine()
        ElseIf mStroke2 <> -1 Then
            DualStrokeEngine()
        Else
            SingleThreadEngine()
        End If
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' STOP: the running engine sees the stop at its next check and ends in GoToEstop.
    ''' </summary>
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        Stop_Button(0) = True
        lblStatus.Text = "STOPPING"
        If Not bEngineRunning Then Halt_ALL_Runs()
    End Sub

    ''' <summary>
    ''' SKIP: the selected piece is marked skipped in the cut list and the next piece is selected.
    ''' </summary>
    Private Sub btnSkip_Click(sender As Object, e As EventArgs) Handles btnSkip.Click
        On Error GoTo PROC_ERR
        If fgPatternDetails.Row < 1 Then Exit Sub
        If Not OptYesNo("SKIP " & NullCheckStr(fgPatternDetails(fgPatternDetails.Row, "NAME")) & "?", False, 0) Then Exit Sub
        Dim cmd As New SqlClient.SqlCommand("UPDATE CUTLIST SET Skipped = 1 WHERE PKey = @PKey", DataDB)
        cmd.Parameters.AddWithValue("@PKey", NullCheckLong(fgPatternDetails(fgPatternDetails.Row, "CutlistID")))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        btnNextRecord_Click(Nothing, Nothing)
        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub tsSawInfo_CheckedChanged(sender As Object, e As EventArgs) Handles tsSawInfo.CheckedChanged
        ' The switch shows or hides the saw readings; angle and torque exist only with a miter.
        bShowSawinfo = tsSawInfo.Checked
        txtSawRPM.Visible = tsSawInfo.Checked
        lblSawRPM.Visible = tsSawInfo.Checked
        txtAngle.Visible = tsSawInfo.Checked AndAlso bHasMiter
        lblAngle.Visible = tsSawInfo.Checked AndAlso bHasMiter
        txtSawTorque.Visible = tsSawInfo.Checked AndAlso bHasMiter
        lblSawTorque.Visible = tsSawInfo.Checked AndAlso bHasMiter
    End Sub

    ''' <summary>
    ''' Refreshes the live readings: pusher position, and with the saw readings shown the miter angle
    ''' and saw torque.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        If mPusher <> -1 Then txtPusherPosition.Text = Format(Yas1.SMPosition(mPusher, True), "0.000")
        If tsSawInfo.Checked Then
            If bHasMiter AndAlso mMiter <> -1 Then txtAngle.Text = Format(Yas1.SMPosition(mMiter), "0.00")
            If bHasMiter AndAlso SAW_MOTOR <> -1 Then txtSawTorque.Text = Format(Yas1.ReadVFDTorque(SAW_MOTOR), "0")
        End If
    End Sub

    Private Sub txtCurrentPattern_TextChanged(sender As Object, e As EventArgs) Handles txtCurrentPattern.TextChanged
        ' A new pattern number stepped to while no run is going loads that pattern.
        If bEngineRunning OrElse Not Me.Visible OrElse Val(txtCurrentPattern.Text) < 1 Then Exit Sub
        LoadPatternDetails()
    End Sub

    Private Sub txtStockSize_TextChanged(sender As Object, e As EventArgs) Handles txtStockSize.TextChanged
        ' The extrusion bar is drawn to the stock length.
        If Val(txtStockSize.Text) > 0 Then ShowExtrusion(tlpExtrusion1)
    End Sub

End Class
