' Loads one order's cut-list rows into an editable grid and shapes that grid for the controller
' type, manufacturer, user clearance and run type. LoadCutList runs under the bLoadingFabs flag,
' so row changes fired while rebinding do not reload the fab grid. It rebuilds dcCutlist, binds
' fgCutList to it, then sets columns, lookups, buttons and panel layout. The Load event calls
' LoadCutList before LoadFabrications. SaveCutList writes both dcCutlist and dcFabData; FAB LIST
' and Exit call it before switching screens.
Imports C1.Win.C1FlexGrid

Partial Public Class ctlFab2Cutlist
    Inherits BaseUC

    ''' <summary>
    ''' Declared WithEvents so the Handles clause below can catch its RowColChange; its data source
    ''' is dcCutlist.DT.DefaultView.
    ''' </summary>
    Private WithEvents fgCutList As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Only the column visibility of this grid is set here, in show-more mode.
    ''' </summary>
    Private WithEvents fgFabs As C1.Win.C1FlexGrid.C1FlexGrid

    ''' <summary>
    ''' Can be called again; each call disposes and rebuilds dcCutlist and redoes all grid settings,
    ''' so column state from an earlier call is overwritten.
    ''' </summary>
    Public Sub LoadCutList()
        ' Any runtime error jumps to EH, which ends the grid update, clears bLoadingFabs and shows
        ' the message.
        On Error GoTo EH
        ' Rebinding moves the grid cursor, which raises RowColChange; this flag makes that handler
        ' return early until loading ends, on both the normal and the error path.
        bLoadingFabs = True
        BottomMenu = tlpBottomMenu
        'Inits
        lblTitle.Text = "CUT LIST (" & FabRun.OrderName & ")"

        'Show items
        fgCutList.BeginUpdate()

        ' The previous DataCls is disposed before it is replaced, so repeated loads do not keep
        ' the old one alive.
        If (Not dcCutlist Is Nothing) Then
            dcCutlist.Dispose()
            dcCutlist = Nothing
        End If
        ' Angle types are uppercased in the database before the read, so stored values match the
        ' MITER|BEVEL combo list set further down.
        ExecuteSQL("UPDATE Cutlist SET LeadAngleType = UPPER(LeadAngleType), TrailAngleType = UPPER(TrailAngleType) WHERE OrderID = " & FabRun.OrderID, DataDB)
        ' FabOnly keeps only rows whose PKey appears as a CutListID in FabData for the same order;
        ' otherwise every cut-list row of the order is loaded.
        If FabOnly Then
            dcCutlist = New DataCls("SELECT * FROM CUTLIST WHERE PKey IN (SELECT CutListID FROM FabData WHERE (OrderID = " + FabRun.OrderID.ToString + ")) AND (OrderID = " + FabRun.OrderID.ToString + ")", DataDB, True, True, True)
        Else
            dcCutlist = New DataCls("SELECT * FROM CUTLIST WHERE (OrderID = " + FabRun.OrderID.ToString + ")", DataDB, True, True, True)
        End If
        ' The handler is attached to the new adapter each time, because the old DataCls was just
        ' disposed.
        AddHandler dcCutlist.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        btnFabList.Enabled = True

        With fgCutList
            ' The grid edits the DataTable rows through this view, and SaveCutList later writes
            ' those rows back.
            .DataSource = dcCutlist.DT.DefaultView

            ' Config options
            .AllowDelete = True
            ' New rows can be added only on custom runs or on a fixed set of computer names, some
            ' compared as written and some after ToUpper.
            If FabRun.IsCustom Or My.Computer.Name = "DEVBOX-01" Or My.Computer.Name.ToUpper = "DEVBOX-02" Or My.Computer.Name.ToUpper = "DEVBOX-03" Or My.Computer.Name = "DEVBOX-04" Or My.Computer.Name = "DEVBOX-05" Or My.Computer.Name.ToUpper = "DEVBOX-06" Or My.Computer.Name.ToUpper = "DEVBOX-07" Then
                .AllowAddNew = True
            Else
                .AllowAddNew = False
            End If
            .AllowEditing = True
            ' With no fixed columns, Move(1) below places Barcode in the second data column.
            .Cols.Fixed = 0
            .KeyActionEnter = KeyActionEnum.MoveDown
            .SelectionMode = SelectionModeEnum.CellRange
            .ExtendLastCol = True
            .Cols("PKey").Visible = False

            ' Change the view based on the controller type

            If RhinoVersion = RV.vDoorMachine OrElse
                RhinoVersion = RV.vDoorMachineFS Then

                ' Three parallel arrays: column names, captions and width percentages. Index i in
                ' each refers to the same column, so they must stay the same length. Here there
                ' are 10 of each, and the widths add up to 99.
                ShowVisibleCL = Split("NAME,FINISH,QTY_CUT,STICKID,LENGTH,Barcode,Pattern,DoorSide,FrameSet,FrameName", ",")
                NewCaptionCL = Split("NAME,FINISH,FABBED,STICK ID,LENGTH,Barcode,Pattern,Side,F-SET,F-NAME", ",")
                PercentWidthCL = Split("15,22,6,6,6,7,6,7,12,12", ",")
                ' Each type column moves to the index just after its angle column. FrameSet and
                ' then FrameName move to the last index, so FrameName ends last with FrameSet just
                ' before it.
                .Cols("LeadAngleType").Move(.Cols.IndexOf("LeadAngle") + 1)
                .Cols("TrailAngleType").Move(.Cols.IndexOf("TrailAngle") + 1)
                .Cols("Barcode").Move(1)
                .Cols("FrameSet").Move(.Cols.Count - 1)
                .Cols("FrameName").Move(.Cols.Count - 1)

            Else
                ' The manufacturer match ignores case and matches any part of Mfg.
                If Mfg.ToUpper.Contains("EVLETIA") Or Mfg.ToUpper.Contains("BRIVATIA") Then
                    ShowVisibleCL = Split("NAME,FINISH,QTY,QTY_CUT,STICKID,BIN_INFO,LENGTH,LeadAngle,TrailAngle,OrderLineWindow,Batch", ",")
                    NewCaptionCL = Split("NAME,FINISH,QTY,CUT,STICK ID,BIN,LENGTH,LEAD ANGLE,TRAIL ANGLE,Order.Line.Window,Batch", ",")
                    PercentWidthCL = Split("15,19,4,4,6,5,7,9,8,11,9", ",")
                    .Cols("Batch").Move(1)
                ElseIf Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                    ShowVisibleCL = Split("NAME,FINISH,QTY,QTY_CUT,STICKID,LENGTH,LeadAngle,LeadAngleType,TrailAngle,TrailAngleType,Barcode,FrameSet,FrameName,PartFunction", ",")
                    NewCaptionCL = Split("NAME,FINISH,QTY,CUT,STICK ID,LENGTH,LEAD ANGLE,L-TYPE,TRAIL ANGLE,T-TYPE,Barcode,F-SET,F-NAME,FUNCTION", ",")
                    PercentWidthCL = Split("9,16,4,4,6,7,9,7,9,7,10,12,12,10", ",")
                    .Cols("LeadAngleType").Move(.Cols.IndexOf("LeadAngle") + 1)
                    .Cols("TrailAngleType").Move(.Cols.IndexOf("TrailAngle") + 1)
                    .Cols("Barcode").Move(1)
                    .Cols("FrameSet").Move(.Cols.Count - 1)
                    .Cols("FrameName").Move(.Cols.Count - 1)
                    .Cols("FrameName").Move(.Cols.Count - 1)
                    ' For v245 only the names and captions are replaced; the widths from above are
                    ' not used, because the loop below autosizes instead of using percentages.
                    If RhinoVersion = RV.v245 Then
                        ShowVisibleCL = Split("NAME,FINISH,QTY,QTY_CUT,STICKID,LENGTH,Barcode,FrameSet,FrameName,PartFunction", ",")
                        NewCaptionCL = Split("NAME,FINISH,QTY,CUT,STICK ID,LENGTH,Barcode,F-SET,F-NAME,FUNCTION", ",")
                        .Cols("Barcode").Move(1)
                        .Cols("FrameSet").Move(.Cols.Count - 1)
                        .Cols("FrameName").Move(.Cols.Count - 1)
                        .Cols("FrameName").Move(.Cols.Count - 1)
                    End If
                Else
                    ShowVisibleCL = Split("NAME,FINISH,QTY,QTY_CUT,STICKID,LENGTH,LeadAngle,LeadAngleType,TrailAngle,TrailAngleType,Barcode,FrameSet,FrameName", ",")
                    NewCaptionCL = Split("NAME,FINISH,QTY,CUT,STICK ID,LENGTH,LEAD ANGLE,L-TYPE,TRAIL ANGLE,T-TYPE,Barcode,F-SET,F-NAME", ",")
                    PercentWidthCL = Split("15,22,4,4,6,7,9,7,9,7,10,12,12", ",")
                    .Cols("LeadAngleType").Move(.Cols.IndexOf("LeadAngle") + 1)
                    .Cols("TrailAngleType").Move(.Cols.IndexOf("TrailAngle") + 1)
                    .Cols("Barcode").Move(1)
                    .Cols("FrameSet").Move(.Cols.Count - 1)
                    .Cols("FrameName").Move(.Cols.Count - 1)
                End If
            End If

            ' Show-more mode makes every column visible. Outside custom runs and the listed
            ' computers, only QTY_CUT, LENGTH, QTY, NAME and FINISH stay editable.
            If chkShowMore.Checked Then
                'Show all columns
                For iCol As Integer = 0 To .Cols.Count - 1
                    .Cols(iCol).Visible = False
                    If (Not FabRun.IsCustom) And
                    My.Computer.Name <> "DEVBOX-01" And
                    My.Computer.Name.ToUpper <> "DEVBOX-03" And
                    My.Computer.Name <> "DEVBOX-04" And
                    My.Computer.Name.ToUpper <> "DEVBOX-07" And
                    My.Computer.Name.ToUpper <> "DEVBOX-02" Then
                        ' Select Case True runs the first Case whose expression is True; the
                        ' comma-separated conditions act as an OR.
                        Select Case True
                            Case .Cols(iCol).Name.ToUpper = "QTY_CUT", .Cols(iCol).Name.ToUpper = "LENGTH",
                                 .Cols(iCol).Name.ToUpper = "QTY",
                                 .Cols(iCol).Name.ToUpper = "NAME",
                                 .Cols(iCol).Name.ToUpper = "FINISH"
                                .Cols(iCol).AllowEditing = True
                            Case Else
                                .Cols(iCol).AllowEditing = False
                        End Select
                    End If
                    .Cols(iCol).Visible = True
                Next
                For iCol As Integer = 0 To fgFabs.Cols.Count - 1
                    fgFabs.Cols(iCol).Visible = True
                Next
            Else
                'Hide columns
                For iCol As Integer = 0 To .Cols.Count - 1
                    ' Every column is hidden first; only the names in ShowVisibleCL are shown
                    ' again in the loop below.
                    .Cols(iCol).Visible = False
                    If Not FabRun.IsCustom And My.Computer.Name <> "DEVBOX-01" And
                    My.Computer.Name.ToUpper <> "DEVBOX-03" And My.Computer.Name.ToUpper <> "DEVBOX-02" And
                    My.Computer.Name <> "DEVBOX-04" And My.Computer.Name <> "DEVBOX-05" And
                    My.Computer.Name <> "DEVBOX-06" And
                    My.Computer.Name.ToUpper <> "DEVBOX-07" Then
                        Select Case True
                            Case .Cols(iCol).Name.ToUpper = "QTY_CUT", .Cols(iCol).Name.ToUpper = "LENGTH",
                                 .Cols(iCol).Name.ToUpper = "QTY",
                                 .Cols(iCol).Name.ToUpper = "NAME",
                                 .Cols(iCol).Name.ToUpper = "FINISH"
                                .Cols(iCol).AllowEditing = True
                            Case Else
                                .Cols(iCol).AllowEditing = False
                        End Select
                    End If
                Next

                'Limit visible columns
                For iCol As Integer = 0 To ShowVisibleCL.Count - 1
                    .Cols(ShowVisibleCL(iCol)).Visible = True
                    .Cols(ShowVisibleCL(iCol)).Caption = NewCaptionCL(iCol)

                    If RhinoVersion = RV.v245 Then
                        fgCutList.AutoSizeCols()
                    Else
                        ' The width comes from the percentage string and the current grid width.
                        ' For example, a grid 1000 pixels wide and a value of "15" give 1000 * 15
                        ' / 100 = 150 pixels.
                        .Cols(ShowVisibleCL(iCol)).Width = fgCutList.Width * (PercentWidthCL(iCol) / 100)
                    End If
                Next
            End If

            'Set up lookups
            .Cols("LeadAngleType").ComboList = "MITER|BEVEL"
            ' ComboList entries are separated by pipes, so each angle type cell offers exactly
            ' these two values.
            .Cols("TrailAngleType").ComboList = "MITER|BEVEL"

            'Profile
            Dim lookupDV As DataView
            Dim i As Integer

            'Profile
            Dim sCombolist As String = ""
            ' Every value gets a leading pipe, so the list starts with "|", which C1FlexGrid
            ' treats as a drop-down that also accepts typed values. If the query returns no rows,
            ' the list stays empty.
            lookupDV = GetDataView("SELECT DISTINCT PART_NAME FROM EXTRUSION", DataDB, "", True)
            For i = 0 To lookupDV.Count - 1
                sCombolist &= "|" & lookupDV.Item(i).Item(0).ToString
            Next
            .Cols("NAME").ComboList = sCombolist

            'Color
            sCombolist = ""
            ' Finish choices come from the distinct STOCK finishes and are built the same way as
            ' the profile list.
            lookupDV = GetDataView("SELECT DISTINCT FINISH FROM STOCK", DataDB, "", True)
            For i = 0 To lookupDV.Count - 1
                sCombolist &= "|" & lookupDV.Item(i).Item(0).ToString
            Next
            .Cols("FINISH").ComboList = sCombolist
        End With

        'Turn off controls if needed
        If (Mfg.ToUpper.Contains("EVLETIA") Or Mfg.ToUpper.Contains("BRIVATIA") Or Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO")) AndAlso CurrentClearanceLevel = "1" Then
            ' For these manufacturers, at clearance level "1" the grid is read-only, deleting and
            ' exporting are off and the show-more box is hidden. The other branch does not re-show
            ' that box; grid-wide editing is set again each load.
            fgCutList.AllowEditing = False
            btnResetAllQtyCut.Enabled = False
            btnExportCutlist.Enabled = False
            btnExportFabData.Enabled = False
            fgCutList.AllowDelete = False
            chkShowMore.Visible = False
        Else
            btnResetAllQtyCut.Enabled = True
            btnExportFabData.Enabled = True
            btnExportCutlist.Enabled = True
            fgCutList.AllowDelete = True
        End If

        ' Add and Copy start hidden on every load and are shown only for custom runs in the branch
        ' below.
        btnAdd.Visible = False
        btnCopy.Visible = False

        'Hide image if no drills
        If bHasDrills = False Or FabRun.IsCustom Then
            ' With no drills, or on a custom run, row 2 gets an absolute height. Rows 0, 1 and 6
            ' and row 5's percentage share are taken off the panel height. For example, a panel of
            ' 800 with rows 0 and 1 at 40, row 5 at 12.87 percent (102.96) and row 6 at 50 leaves
            ' 567.04. Rows 3 and 4 collapse to zero.
            TableLayoutPanel1.RowStyles(2).SizeType = SizeType.Absolute
            ' Row 5's current height is read here, before it is set on the next lines.
            TableLayoutPanel1.RowStyles(2).Height = TableLayoutPanel1.Height - TableLayoutPanel1.RowStyles(0).Height - TableLayoutPanel1.RowStyles(1).Height - (TableLayoutPanel1.RowStyles(5).Height / 100 * TableLayoutPanel1.Height) - TableLayoutPanel1.RowStyles(6).Height
            TableLayoutPanel1.RowStyles(3).Height = 0
            TableLayoutPanel1.RowStyles(4).Height = 0

            TableLayoutPanel1.RowStyles(5).Height = 12.87
            If FabRun.IsCustom Then
                btnAdd.Visible = True
                btnCopy.Visible = True
            End If
        Else
            ' When drills exist, row 2 goes back to a percentage size and rows 3 to 5 get their
            ' percentage heights again.
            TableLayoutPanel1.RowStyles(2).SizeType = SizeType.Percent
            TableLayoutPanel1.RowStyles(2).Height = 43.57
            TableLayoutPanel1.RowStyles(3).Height = 37
            TableLayoutPanel1.RowStyles(4).Height = 43.57
            TableLayoutPanel1.RowStyles(5).Height = 12.87
        End If

        ' This pairs with BeginUpdate at the top; EH calls it too, so grid painting resumes even
        ' after an error.
        fgCutList.EndUpdate()

        bLoadingFabs = False
        Exit Sub
EH:
        fgCutList.EndUpdate()
        bLoadingFabs = False
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub ctlFab2Cutlist_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The instance is stored before loading. The cut list loads first, so its grid has rows
        ' before LoadFabrications runs.
        CurctlFab2Cutlist = Me
        LoadCutList()
        LoadFabrications()
    End Sub

    Private Sub fgCutList_RowColChange(sender As Object, e As EventArgs) Handles fgCutList.RowColChange
        ' The fab grid follows the selected cut-list piece.
        If bLoadingFabs Then Exit Sub
        LoadFabrications()
    End Sub

    ''' <summary>
    ''' Writes the edits, copies and deletes of both grids to the database.
    ''' </summary>
    Private Sub SaveCutList()
        ' Each DataCls is written only if it exists; bChanged is then cleared. Errors are not
        ' caught here and go to the caller.
        If dcCutlist IsNot Nothing Then dcCutlist.UpdateTable()
        If dcFabData IsNot Nothing Then dcFabData.UpdateTable()
        bChanged = False
    End Sub

    ''' <summary>
    ''' FAB LIST: the cut list is saved and the part or batch to run is chosen next.
    ''' </summary>
    Private Sub btnFabList_Click(sender As Object, e As EventArgs) Handles btnFabList.Click
        On Error GoTo EH
        ' The button stays disabled while saving and switching screens, so repeat clicks are
        ' blocked; it is enabled again on both the success and the error path.
        btnFabList.Enabled = False
        SaveCutList()
        ShowScreen(ShowScreenTypes.Fab3SelectPart, True, False, True)
        btnFabList.Enabled = True
        Exit Sub
EH:
        btnFabList.Enabled = True
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnResetAllQtyCut_Click(sender As Object, e As EventArgs) Handles btnResetAllQtyCut.Click
        On Error GoTo EH
        If dcCutlist Is Nothing Then Exit Sub
        ' Nothing changes unless the user confirms.
        If Not OptYesNo("RESET THE CUT QUANTITY OF EVERY PIECE IN THIS LIST TO 0?", False, 0) Then Exit Sub
        For Each dr As DataRow In dcCutlist.DT.Rows
            ' Deleted rows are skipped because reading or writing fields of a deleted DataRow
            ' raises an exception. Only the in-memory rows change here; they reach the database on
            ' the next SaveCutList.
            If dr.RowState <> DataRowState.Deleted Then dr("QTY_CUT") = 0
        Next
        bChanged = True
        fgCutList.Refresh()
        Exit Sub
EH:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Leaving the screen saves both tables before showing the main menu.
        SaveCutList()
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

End Class
