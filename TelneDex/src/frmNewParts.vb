' Lets the user review part and stock rows, fill in defaults, and save them to the Extrusion and
' STOCK tables. The caller sets dvNewParts and dvNewStock before the form loads. Load binds them
' to fgParts and fgStock and lays out the columns for the current RhinoVersion and Mfg.
' btnUpdate_Click saves parts first through UpdateParts, then stock through UpdateStock, and
' closes only when both succeed; PartsSaved stops a repeated click from inserting the parts again
' after a stock failure. Every close stores the inverse of chkDontShow in Options and calls
' CurctlFab1JobSelect.ClearPartsToAdd.
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid

Public Class frmNewParts

    ''' <summary>
    ''' Bound to fgParts in Load, so it must be assigned before the form is shown. UpdateParts
    ''' copies each grid column into an Extrusion row by name, so its column names must exist in
    ''' Extrusion.
    ''' </summary>
    Public dvNewParts As DataView
    ''' <summary>
    ''' Bound to fgStock in Load. UpdateStock copies each grid column into a STOCK row by name, so
    ''' its column names must exist in STOCK.
    ''' </summary>
    Public dvNewStock As DataView

    ''' <summary>
    ''' Set from the result of UpdateParts, so a retry after a stock failure skips the parts insert
    ''' instead of adding the same rows twice.
    ''' </summary>
    Private PartsSaved As Boolean
    ''' <summary>
    ''' Cleared at the start of each UpdateStock and set only after the STOCK rows are written;
    ''' btnUpdate_Click keeps the form open while it is False.
    ''' </summary>
    Private StockSaved As Boolean

    ''' <summary>
    ''' Runs for every close, including Cancel and the close after a successful update, so the
    ''' option is written and the pending parts are cleared even when nothing was saved.
    ''' </summary>
    Private Sub frmNewParts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim AddParts As Boolean
        AddParts = chkDontShow.Checked
        AddParts = Not AddParts

        ' The checkbox means "don't show", so the stored flag is its inverse; the Boolean is
        ' concatenated into the SQL as the text True or False.
        ExecuteSQL("UPDATE Options SET AddPartsOnMerge = '" & AddParts & "'", DataDB)
        CurctlFab1JobSelect.ClearPartsToAdd()
        ' The form is shown again for the next merge's parts, which are not saved yet.
        PartsSaved = False

    End Sub

    Private Sub frmNewParts_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Assign the dataviews to the grids
        fgParts.DataSource = dvNewParts
        fgStock.DataSource = dvNewStock

        ' Column setup addresses columns by name, and those columns come from the bound views, so
        ' it must run after the data sources are assigned; widths are taken as fractions of the
        ' grid width at this moment.
        SetUpPartCols()
        SetUpStockCols()

        CenterOnPrimaryScreen(Me)

    End Sub

    ''' <summary>
    ''' Fills defaults and table-derived sizes into fgParts, then inserts every row that passed the
    ''' checks into Extrusion. Returns False, the default, if an error reaches the handler. Rows
    ''' that fail a check are skipped without a message and the function still returns True, so
    ''' btnUpdate_Click will not call it again for them.
    ''' </summary>
    Private Function UpdateParts() As Boolean

        On Error GoTo UpdatePartsErr

        Dim pl As DataCls
        Dim Row As DataRow
        Dim ParseData As New List(Of Integer)
        Dim dvParts As DataView
        Dim dvFabData As DataView
        Dim pos As Integer
        Dim i As Integer
        Dim c As Integer

        'Get data
        dvParts = GetDataView("SELECT * FROM Cutlist", DataDB, "", True)
        ' Sorting by NAME lets Find look up a part by its name, and sorting FabData by CutlistID
        ' lets the Cutlist PKey be found in it.
        dvParts.Sort = "NAME"

        dvFabData = GetDataView("SELECT * FROM FabData", DataDB, "", True)
        dvFabData.Sort = "CutlistID"

        ' Starts at 1 to step over the grid's fixed header row.
        For i = 1 To fgParts.Rows.Count - 1

            If fgParts.Rows(i).Index = -1 Then
                Continue For
            End If

            ' Empty trims default to 0.5, stroke speed to 1 and Oil to True; these are written
            ' into the grid cells, so they also reach the insert below.
            If IsDBNull(fgParts(i, "LeadTrim")) = True Then
                fgParts(i, "LeadTrim") = 0.5
            End If

            If IsDBNull(fgParts(i, "TrailTrim")) = True Then
                fgParts(i, "TrailTrim") = 0.5
            End If

            If IsDBNull(fgParts(i, "StrokeSpeed")) = True Then
                fgParts(i, "StrokeSpeed") = 1
            End If

            If IsDBNull(fgParts(i, "Oil")) = True Then
                fgParts(i, "Oil") = True
            End If

            ' A row with no part name is only marked for skipping; the loop goes on and the
            ' lookups below still run for it. Select moves the cursor to the cell, but any later
            ' Select in this loop replaces it.
            If IsDBNull(fgParts(i, "PART_NAME")) = True Then
                fgParts.Select(i, fgParts.Cols.IndexOf("PART_NAME"))
                ParseData.Add(i)
            End If

            ' pos ends up as an index into dvFabData or -1. A name absent from Cutlist gives -1,
            ' and so does a name found in Cutlist whose PKey has no FabData row.
            pos = dvParts.Find(fgParts(i, "PART_NAME"))

            If pos <> -1 Then
                'Find table parameters
                pos = dvFabData.Find(dvParts(pos)("PKey"))
            End If

            ' The two stop and two pusher variants skip the depth and height checks, so their rows
            ' are inserted with whatever sizes the grid holds.
            If (RhinoVersion <> RV.vRhinoStop_1) And (RhinoVersion <> RV.vRhinoPusher_1) And
               (RhinoVersion <> RV.vRhinoStop_2) And (RhinoVersion <> RV.vRhinoPusher_2) Then

                ' NullCheckNum with 0 treats an empty cell as 0, so empty and non-positive depths
                ' both fall back to FabData. If there is no positive MaterialWidth the row is
                ' skipped. A row can be added to ParseData more than once, which Contains below
                ' handles.
                If NullCheckNum(fgParts(i, "DEPTH"), 0) <= 0 Then

                    fgParts.Select(i, fgParts.Cols.IndexOf("DEPTH"))

                    If pos <> -1 Then
                        If NullCheckNum(dvFabData(pos)("MaterialWidth"), 0) > 0 Then
                            fgParts(i, "DEPTH") = dvFabData(pos)("MaterialWidth")
                        Else
                            ParseData.Add(i)
                        End If
                    Else
                        ParseData.Add(i)
                    End If

                End If


                ' Same rule for HEIGHT with MaterialHeight: HEIGHT 0 with MaterialHeight 2.5
                ' becomes 2.5, while MaterialHeight 0 or no FabData row marks the row to skip.
                If NullCheckNum(fgParts(i, "HEIGHT"), 0) <= 0 Then

                    fgParts.Select(i, fgParts.Cols.IndexOf("HEIGHT"))

                    If pos <> -1 Then
                        If NullCheckNum(dvFabData(pos)("MaterialHeight"), 0) > 0 Then
                            fgParts(i, "HEIGHT") = dvFabData(pos)("MaterialHeight")
                        Else
                            ParseData.Add(i)
                        End If
                    Else
                        ParseData.Add(i)
                    End If

                End If

            End If

            'Set i planes if none
            If pos <> -1 Then
                ' Runs for every version. An I-plane at or below 0 is replaced by the FabData
                ' value as stored, which is copied even if that value is itself empty or zero.
                If NullCheckNum(fgParts(i, "IPLANETOP"), 0) <= 0 Then
                    fgParts(i, "IPLANETOP") = dvFabData(pos)("TopIPlane")
                End If

                If NullCheckNum(fgParts(i, "IPLANEBOTTOM"), 0) <= 0 Then
                    fgParts(i, "IPLANEBOTTOM") = dvFabData(pos)("BottomIPlane")
                End If

                If NullCheckNum(fgParts(i, "IPLANEFRONT"), 0) <= 0 Then
                    fgParts(i, "IPLANEFRONT") = dvFabData(pos)("FrontIPlane")
                End If

                If NullCheckNum(fgParts(i, "IPLANEBACK"), 0) <= 0 Then
                    fgParts(i, "IPLANEBACK") = dvFabData(pos)("BackIPlane")
                End If
            End If

        Next

        dvParts.Dispose()
        dvFabData.Dispose()

        ' Used for the Extrusion column layout: rows are added to pl.DT and then written by
        ' UpdateTable.
        pl = New DataCls("SELECT * FROM Extrusion WHERE PKey = -1", DataDB, True, True, True)

        'Add new parts
        For i = 1 To fgParts.Rows.Count - 1

            'If "don't process" add then continue
            If ParseData.Contains(i) = True Then
                Continue For
            End If

            ' Every grid column, hidden ones included, is copied into the column of the same name.
            ' A grid column missing from Extrusion raises an error, and the handler returns False
            ' before UpdateTable runs.
            Row = pl.DT.NewRow()

            For c = 0 To fgParts.Cols.Count - 1
                Row(fgParts.Cols(c).Name) = fgParts(i, c)
            Next

            pl.DT.Rows.Add(Row)

        Next

        pl.UpdateTable()
        pl.Dispose()
        'set to nothing here
        pl = Nothing

        UpdateParts = True
        Exit Function
UpdatePartsErr:
        ' UpdateParts was never assigned on this path, so it returns False and btnUpdate_Click
        ' re-enables the form for another try; defaults already written into the grid remain.
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Fills stock defaults and rack lookups into fgStock, then inserts every row into STOCK.
    ''' Unlike UpdateParts, it does not skip incomplete rows: a missing finish or part name stops
    ''' the whole save. The outcome is reported through StockSaved rather than a return value.
    ''' </summary>
    Private Sub UpdateStock()

        On Error GoTo UpdateStockErr

        ' Reset first so that every early exit or error leaves it False.
        StockSaved = False

        Dim pl As DataCls
        Dim Row As DataRow
        Dim dvRackNames As DataView
        Dim pos As Integer
        Dim i As Integer
        Dim j() As DataRowView
        Dim c As Integer


        'GET RACK NAMES STOCK
        dvRackNames = GetDataView("Select RackName, RackType, RackID FROM RACKNAMES WHERE (RACKTYPE = 'STOCK')" _
                                  & " ORDER BY RACKNAME", DataDB, "", True)

        For i = 1 To fgStock.Rows.Count - 1

            ' Empty quantity defaults to 999, empty length to dDefaultStockLength and empty bin to
            ' 1. These are set before the required-field checks, so a row rejected later already
            ' carries them on the next attempt.
            If IsDBNull(fgStock(i, "QTY")) = True Then
                fgStock(i, "QTY") = 999
            End If

            If IsDBNull(fgStock(i, "LENGTH")) = True Then
                fgStock(i, "LENGTH") = dDefaultStockLength
            End If

            If IsDBNull(fgStock(i, "BINNO")) = True Then
                fgStock(i, "BINNO") = 1
            End If

            ' A missing finish or part name stops the save of all stock rows. Control then returns
            ' to btnUpdate_Click, which keeps the form open, and parts saved earlier stay saved.
            If IsDBNull(fgStock(i, "FINISH")) = True Then
                fgStock.Select(i, fgStock.Cols.IndexOf("FINISH"))
                MsgBox("PLEASE ENTER A FINISH")
                ' The form is re-enabled here as well as in btnUpdate_Click, so it is usable once
                ' the message is dismissed, with the offending cell selected.
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            If IsDBNull(fgStock(i, "PARTNAME")) = True Then
                fgStock.Select(i, fgStock.Cols.IndexOf("PARTNAME"))
                MsgBox("PLEASE ENTER A PART NAME")
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Every loaded rack has type STOCK, because the query filters on it, so FindRows
            ' matches them all and the first one in the RackType sort is used. With no stock
            ' racks, RACKNAME and RACKID stay empty.
            If IsDBNull(fgStock(i, "RACKNAME")) = True Then

                'find rack for stock
                dvRackNames.Sort = "RackType"
                j = dvRackNames.FindRows("STOCK")

                If j.Count > 0 Then
                    fgStock(i, "RACKNAME") = j(0)("RACKNAME")
                    fgStock(i, "RACKID") = j(0)("RACKID")
                End If

            Else
                'Look up the rack id for the rack name
                If IsDBNull(fgStock(i, "RACKID")) = True Then
                    ' A named rack without an id gets its id by a name lookup. The sort is set
                    ' back to RackType only when the name is found, which has no effect because
                    ' each branch sets the sort it needs before searching. An unknown rack name
                    ' leaves RACKID empty.
                    dvRackNames.Sort = "RackName"
                    pos = dvRackNames.Find(fgStock(i, "RACKNAME"))
                    If pos <> -1 Then
                        fgStock(i, "RACKID") = dvRackNames(pos)("RACKID")
                        dvRackNames.Sort = "RackType"
                    End If
                End If
            End If

        Next

        ' Commits any cell still being edited, so the copy below reads its final value.
        fgStock.FinishEditing()

        ' As in UpdateParts, this result supplies the STOCK column layout; every grid row is
        ' inserted, with no skip list.
        pl = New DataCls("SELECT * FROM STOCK WHERE PKey = -1", DataDB, True, True, True)

        For i = 1 To fgStock.Rows.Count - 1
            Row = pl.DT.NewRow()

            For c = 0 To fgStock.Cols.Count - 1
                Row(fgStock.Cols(c).Name) = fgStock(i, c)
            Next

            pl.DT.Rows.Add(Row)

        Next

        pl.UpdateTable()
        pl.Dispose()
        'set to nothing here
        pl = Nothing

        StockSaved = True
        Exit Sub

UpdateStockErr:
        ' An error leaves StockSaved False, so btnUpdate_Click keeps the form open and restores
        ' the cursor and enabled state.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Configures fgParts in layers: captions and visibility first, then a block per RhinoVersion
    ''' for widths and order, then a manufacturer block that can override both, then miter captions
    ''' and a per-version hide. Where two layers touch the same column, the later one wins.
    ''' </summary>
    Private Sub SetUpPartCols()
        On Error GoTo PartsGridErr

        Dim List As DataView
        Dim i As Integer
        Dim PartsStr As String

        With fgParts

            .BeginUpdate()

            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = True

            ' With no fixed columns, index 0 is the first data column, and the Move targets below
            ' count from there.
            .Cols.Fixed = 0

            .SelectionMode = SelectionModeEnum.Row
            .FocusRect = FocusRectEnum.Heavy

            .Cols("PART_NAME").Caption = "Name".ToUpper
            .Cols("IPLANEFRONT").Caption = "F-IPLANE".ToUpper
            .Cols("IPLANETOP").Caption = "T-IPLANE".ToUpper
            .Cols("IPLANEBOTTOM").Caption = "BT-IPLANE".ToUpper
            .Cols("IPLANEBACK").Caption = "BK-IPLANE".ToUpper
            .Cols("STOCK_SIZE").Caption = "STOCK SIZE"
            .Cols("STOCK_WEIGHT").Caption = "STOCK WEIGHT"
            .Cols("SAW_kerf").Caption = "SAW KERF"
            .Cols("STOCK_SIZE").Caption = "STOCK SIZE"

            .Cols("StrokeSpeed").Caption = "SAW FEED"

            .Cols("SawHeight").Caption = "SAW HEIGHT"
            .Cols("LeadTrim").Caption = "L-TRIM"
            .Cols("TrailTrim").Caption = "T-TRIM"

            .Cols("LabelOffset").Caption = "LBL OFFSET"
            .Cols("LabelQuantity").Caption = "LBL QTY"
            .Cols("MatchPart").Caption = "MATCH PART"
            .Cols("MatchFinish").Caption = "MATCH FINISH"
            .Cols("Multiplier").Caption = "MULTIPLIER"
            .Cols("SortOrder").Caption = "SORT"

            .ExtendLastCol = True

            .Cols("GroupID").Visible = False
            .Cols("PKey").Visible = False
            .Cols("Stock_Size").Visible = False
            .Cols("Quantity").Visible = False
            .Cols("SAW_Kerf").Visible = False
            .Cols("Offset").Visible = False
            .Cols("Tolerance").Visible = False
            .Cols("Stock_weight").Visible = False
            .Cols("MAX_MULTIPLES").Visible = False
            .Cols("REMARKS").Visible = False
            .Cols("OPTIMIZE").Visible = False
            .Cols("INFO").Visible = False
            .Cols("strTEMP").Visible = False
            .Cols("TRIM").Visible = False
            .Cols("LabelOffset").Visible = False
            .Cols("Multiplier").Visible = False
            .Cols("LabelQuantity").Visible = False
            .Cols("CustomLabel").Visible = True
            .Cols("MatchFinish").Visible = False
            .Cols("MatchPart").Visible = False
            .Cols("Multiples").Visible = False
            .Cols("ALOffset").Visible = False
            .Cols("BevelFeed").Visible = False
            .Cols("MiterFeed").Visible = False

            ' With a miter, StrokeSpeed is shown instead of SawHeight; the version and
            ' manufacturer blocks below may change this again.
            If bHasMiter = True Then

                .Cols("StrokeSpeed").Visible = True
                .Cols("SawHeight").Visible = False

            Else

                .Cols("StrokeSpeed").Visible = False
                .Cols("SawHeight").Visible = True

            End If

            ' Sent to the last position; the stop/pusher block moves it there again after its own
            ' moves.
            .Cols("CustomLabel").Move(.Cols.Count - 1)

            ' These four variants are the ones whose DEPTH and HEIGHT UpdateParts does not fill.
            ' Here the I-plane, oil and feed columns are hidden and kerf, multiples and label
            ' quantity are shown. On a 1000-pixel grid, 0.22 gives PART_NAME 220 pixels and each
            ' trim and size column 190.
            If RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoStop_1 Or
               RhinoVersion = RV.vRhinoPusher_2 Or RhinoVersion = RV.vRhinoStop_2 Then

                .Cols("PART_NAME").Width = fgParts.Width * 0.22

                .Cols("LeadTrim").Width = fgParts.Width * 0.19
                .Cols("TrailTrim").Width = fgParts.Width * 0.19

                .Cols("IPLANEFRONT").Visible = False
                .Cols("IPLANETOP").Visible = False
                .Cols("IPLANEBOTTOM").Visible = False
                .Cols("IPLANEBACK").Visible = False

                .Cols("DEPTH").Width = fgParts.Width * 0.19
                .Cols("HEIGHT").Width = fgParts.Width * 0.19

                .Cols("OIL").Visible = False

                .Cols("StrokeSpeed").Visible = False
                .Cols("SawHeight").Visible = False

                ' Move places a column at the given index and shifts the columns in between, so
                ' the order of these calls matters and later moves can displace columns placed
                ' earlier.
                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)

                .Cols("Saw_Kerf").Visible = True

                .Cols("CustomLabel").Move(.Cols.Count - 1)
                .Cols("Multiples").Visible = True
                .Cols("LabelQuantity").Visible = True

            ElseIf RhinoVersion = RV.v1400 Or RhinoVersion = RV.v1450 Then

                ' The widths set in this block add up to 0.99 of the grid width, though ALOffset
                ' and StrokeSpeed may still be hidden; ExtendLastCol fills any remainder.
                .Cols("SortOrder").Width = fgParts.Width * 0.04

                .Cols("PART_NAME").Width = fgParts.Width * 0.16

                .Cols("LeadTrim").Width = fgParts.Width * 0.06
                .Cols("TrailTrim").Width = fgParts.Width * 0.06

                .Cols("IPLANEFRONT").Width = fgParts.Width * 0.08
                .Cols("IPLANETOP").Width = fgParts.Width * 0.08
                .Cols("IPLANEBOTTOM").Width = fgParts.Width * 0.09
                .Cols("IPLANEBACK").Width = fgParts.Width * 0.08

                .Cols("DEPTH").Width = fgParts.Width * 0.07
                .Cols("HEIGHT").Width = fgParts.Width * 0.07

                .Cols("OIL").Width = fgParts.Width * 0.03

                .Cols("StrokeSpeed").Width = fgParts.Width * 0.06

                .Cols("ALOffset").Width = fgParts.Width * 0.05

                .Cols("MiterFeed").Width = fgParts.Width * 0.06

                .Cols("MiterFeed").Visible = True

                ' These two are followed by moves of IPLANEFRONT and IPLANETOP to the same indexes
                ' 4 and 5, so IPLANEBOTTOM and IPLANEBACK do not end at those positions.
                .Cols("IPLANEBOTTOM").Move(4)
                .Cols("IPLANEBACK").Move(5)

                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)
                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)

            ElseIf RhinoVersion = RV.v1350 Then

                ' 1350 hides IPLANEBACK and shows both bevel and miter feed columns with short
                ' captions.
                .Cols("PART_NAME").Width = fgParts.Width * 0.17

                .Cols("LeadTrim").Width = fgParts.Width * 0.065
                .Cols("TrailTrim").Width = fgParts.Width * 0.065

                .Cols("IPLANEFRONT").Width = fgParts.Width * 0.075
                .Cols("IPLANETOP").Width = fgParts.Width * 0.075
                .Cols("IPLANEBOTTOM").Width = fgParts.Width * 0.08
                .Cols("IPLANEBACK").Visible = False

                .Cols("DEPTH").Width = fgParts.Width * 0.065
                .Cols("HEIGHT").Width = fgParts.Width * 0.065

                .Cols("OIL").Width = fgParts.Width * 0.035

                .Cols("StrokeSpeed").Width = fgParts.Width * 0.06
                .Cols("MiterFeed").Width = fgParts.Width * 0.06

                .Cols("BevelFeed").Visible = True
                .Cols("MiterFeed").Visible = True

                .Cols("BevelFeed").Width = fgParts.Width * 0.06

                .Cols("MiterFeed").Caption = "M-FEED"
                .Cols("StrokeSpeed").Caption = "S-FEED"
                .Cols("BevelFeed").Caption = "B-FEED"

                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)

                .Cols("DEPTH").Move(7)
                .Cols("HEIGHT").Move(8)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)

            ElseIf RhinoVersion = RV.v1650 Then

                ' Unlike 1350, IPLANEBACK is moved to 7, so DEPTH, HEIGHT, SAWHEIGHT and OIL each
                ' land one index later than in that block.
                .Cols("PART_NAME").Width = fgParts.Width * 0.17

                .Cols("LeadTrim").Width = fgParts.Width * 0.065
                .Cols("TrailTrim").Width = fgParts.Width * 0.065

                .Cols("IPLANEFRONT").Width = fgParts.Width * 0.075
                .Cols("IPLANETOP").Width = fgParts.Width * 0.075
                .Cols("IPLANEBOTTOM").Width = fgParts.Width * 0.08
                .Cols("IPLANEBACK").Width = fgParts.Width * 0.08

                .Cols("IPLANEBACK").Visible = True

                .Cols("DEPTH").Width = fgParts.Width * 0.065
                .Cols("HEIGHT").Width = fgParts.Width * 0.065

                .Cols("OIL").Width = fgParts.Width * 0.035

                .Cols("StrokeSpeed").Width = fgParts.Width * 0.06
                .Cols("MiterFeed").Width = fgParts.Width * 0.06

                .Cols("BevelFeed").Visible = True
                .Cols("MiterFeed").Visible = True

                .Cols("BevelFeed").Width = fgParts.Width * 0.06

                .Cols("MiterFeed").Caption = "M-FEED"
                .Cols("StrokeSpeed").Caption = "S-FEED"
                .Cols("BevelFeed").Caption = "B-FEED"

                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)
                .Cols("IPLANEBACK").Move(7)

                .Cols("DEPTH").Move(8)
                .Cols("HEIGHT").Move(9)

                .Cols("SAWHEIGHT").Move(13)
                .Cols("OIL").Move(14)


            ElseIf RhinoVersion = RV.v1100 Or RhinoVersion = RV.v1150 Then

                ' 1100 and 1150 hide SawHeight even when bHasMiter is False, and show MiterFeed.
                .Cols("PART_NAME").Width = fgParts.Width * 0.17

                .Cols("LeadTrim").Width = fgParts.Width * 0.07
                .Cols("TrailTrim").Width = fgParts.Width * 0.07

                .Cols("IPLANEFRONT").Width = fgParts.Width * 0.085
                .Cols("IPLANETOP").Width = fgParts.Width * 0.085
                .Cols("IPLANEBOTTOM").Width = fgParts.Width * 0.09
                .Cols("IPLANEBACK").Visible = False

                .Cols("DEPTH").Width = fgParts.Width * 0.07
                .Cols("HEIGHT").Width = fgParts.Width * 0.07

                .Cols("OIL").Width = fgParts.Width * 0.04

                .Cols("StrokeSpeed").Width = fgParts.Width * 0.065
                .Cols("MiterFeed").Width = fgParts.Width * 0.065
                .Cols("SawHeight").Visible = False

                .Cols("ALOffset").Width = fgParts.Width * 0.06

                .Cols("MiterFeed").Visible = True

                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)

                .Cols("DEPTH").Move(7)
                .Cols("HEIGHT").Move(8)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)
            Else
                ' Layout for all other versions; MiterFeed and BevelFeed remain hidden here.
                .Cols("PART_NAME").Width = fgParts.Width * 0.21

                .Cols("LeadTrim").Width = fgParts.Width * 0.07
                .Cols("TrailTrim").Width = fgParts.Width * 0.07

                .Cols("IPLANEFRONT").Width = fgParts.Width * 0.09
                .Cols("IPLANETOP").Width = fgParts.Width * 0.09
                .Cols("IPLANEBOTTOM").Width = fgParts.Width * 0.09
                .Cols("IPLANEBACK").Visible = False

                .Cols("DEPTH").Width = fgParts.Width * 0.08
                .Cols("HEIGHT").Width = fgParts.Width * 0.08

                .Cols("OIL").Width = fgParts.Width * 0.04

                .Cols("StrokeSpeed").Width = fgParts.Width * 0.05
                .Cols("SawHeight").Width = fgParts.Width * 0.05
                .Cols("ALOffset").Width = fgParts.Width * 0.05

                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)

                .Cols("DEPTH").Move(7)
                .Cols("HEIGHT").Move(8)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)

            End If

            ' The tests use the upper-cased Mfg, so the match ignores case; the first match only
            ' shows ALOffset.
            If Mfg.ToUpper.Contains("BRIVATIA") = True Then

                .Cols("ALOffset").Visible = True

            ElseIf Mfg.ToUpper.Contains("EVLETIA") = True Then

                ' The second manufacturer gets its own layout on top of the version block. It
                ' hides the front and top I-planes, oil, feeds, depth and height, and shows and
                ' reorders the offset, multiplier, match and label columns.
                .Cols("PART_NAME").Width = fgParts.Width * 0.2

                .Cols("Offset").Width = fgParts.Width * 0.07

                .Cols("LeadTrim").Width = fgParts.Width * 0.06
                .Cols("TrailTrim").Width = fgParts.Width * 0.06

                .Cols("Multiplier").Width = fgParts.Width * 0.1
                .Cols("MatchPart").Width = fgParts.Width * 0.12
                .Cols("LabelQuantity").Width = fgParts.Width * 0.08
                .Cols("LabelOffset").Width = fgParts.Width * 0.1
                .Cols("MatchFinish").Width = fgParts.Width * 0.12

                .Cols("Offset").Move(2)
                .Cols("Multiplier").Move(5)
                .Cols("MatchPart").Move(6)
                .Cols("LabelQuantity").Move(8)
                .Cols("LabelOffset").Move(9)
                .Cols("MatchFinish").Move(7)

                .Cols("MatchFinish").Visible = True
                .Cols("LabelOffset").Visible = True
                .Cols("Multiplier").Visible = True
                .Cols("MatchPart").Visible = True

                .Cols("IPLANEFRONT").Visible = False
                .Cols("IPLANETOP").Visible = False
                .Cols("Offset").Visible = True
                .Cols("OIL").Visible = False

                .Cols("StrokeSpeed").Visible = False
                .Cols("SawHeight").Visible = False

                .Cols("LeadTrim").Visible = True
                .Cols("TrailTrim").Visible = True

                .Cols("DEPTH").Visible = False

                .Cols("HEIGHT").Visible = False
                .Cols("SawHeight").Visible = False

            End If

            ' Applied after the blocks above, so whenever a miter is present these captions
            ' override SAW FEED and any version caption.
            If bHasMiter = True Then
                .Cols("StrokeSpeed").Caption = "S-FEED"
                .Cols("MiterFeed").Caption = "M-FEED"
            End If

            If RhinoVersion = RV.v100_Sigma5 Then
                .Cols("SawHeight").Visible = False
            End If

            ' Builds the CustomLabel drop-down: labels A and B give NONE|A|B|, so NONE is always
            ' the first choice. Without a leading pipe, C1FlexGrid offers it as a fixed list,
            ' unlike the stock combos.
            List = GetDataView("SELECT * FROM Labels", DataDB, "", True)

            PartsStr = "NONE|"

            For i = 0 To List.Count - 1
                PartsStr = PartsStr & List(i)("LabelName").ToString & "|"
            Next

            .Cols("CustomLabel").ComboList = PartsStr

            .EndUpdate()

        End With

        Exit Sub

PartsGridErr:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Configures fgStock columns and fills the rack, finish and part name drop-downs from the
    ''' database once, when the form loads.
    ''' </summary>
    Private Sub SetUpStockCols()
        On Error GoTo StockGridErr

        Dim List As DataView
        Dim RackNames As String
        Dim FinishStr As String
        Dim PartsStr As String
        Dim i As Integer

        With fgStock

            .BeginUpdate()

            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = True

            .Cols.Fixed = 0

            .FocusRect = False
            .ExtendLastCol = True

            .Cols("RACKID").Visible = False
            .Cols("PKey").Visible = False
            .Cols("RackType").Visible = False
            .Cols("SourceID").Visible = False

            .Cols("RACKNAME").Caption = "RACK NAME"
            .Cols("BINNO").Caption = "BIN"
            .Cols("PARTNAME").Caption = "PART NAME"

            .Cols("RACKNAME").Width = fgStock.Width * 0.19
            .Cols("BINNO").Width = fgStock.Width * 0.09
            .Cols("PARTNAME").Width = fgStock.Width * 0.2
            .Cols("LENGTH").Width = fgStock.Width * 0.1
            .Cols("FINISH").Width = fgStock.Width * 0.28
            .Cols("QTY").Width = fgStock.Width * 0.05

            ' Each list is built with a leading pipe: racks R1 and R2 give |R1|R2. In C1FlexGrid
            ' this makes the cell an editable combo, so values not in the list can still be typed.
            List = GetDataView("SELECT DISTINCT RACKNAME FROM RackNames WHERE (RACKTYPE = 'STOCK')" _
                               & " ORDER BY RACKNAME", DataDB, "", True)

            RackNames = ""

            For i = 0 To List.Count - 1
                RackNames = RackNames & "|" & List(i)(0).ToString
            Next

            .Cols("RACKNAME").ComboList = RackNames

            List.Dispose()

            List = GetDataView("SELECT DISTINCT FINISH FROM STOCK", DataDB, "", True)

            FinishStr = ""

            For i = 0 To List.Count - 1
                FinishStr = FinishStr & "|" & List(i)(0).ToString
            Next

            .Cols("FINISH").ComboList = FinishStr

            List.Dispose()

            ' Part names come from Extrusion as it is at load, before UpdateParts inserts this
            ' form's new parts, so those names must be typed unless already present.
            List = GetDataView("SELECT DISTINCT PART_NAME FROM EXTRUSION", DataDB, "", True)

            PartsStr = ""

            For i = 0 To List.Count - 1
                PartsStr = PartsStr & "|" & List(i)(0).ToString
            Next

            .Cols("PARTNAME").ComboList = PartsStr
            List.Dispose()
            List = Nothing

            .EndUpdate()

        End With

        Exit Sub

StockGridErr:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Saves parts, then stock, and closes only when both succeed. The form is disabled during the
    ''' save and re-enabled on each exit path that returns control to the user.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click

        On Error GoTo UpdateBtnErr


        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' Skipping UpdateParts once PartsSaved is True prevents a second Extrusion insert when the
        ' user fixes stock and clicks again.
        If PartsSaved = False Then
            PartsSaved = UpdateParts()
        End If
        If PartsSaved = False Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        UpdateStock()
        If StockSaved = False Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' FormClosing, which Close triggers next, calls ClearPartsToAdd too, so it runs twice on
        ' success.
        CurctlFab1JobSelect.ClearPartsToAdd()

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        ' Close raises FormClosing, which writes the option and resets PartsSaved, before Dispose
        ' releases the form.
        Me.Close()

        Dispose()

        Exit Sub

UpdateBtnErr:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Only informs the user; the option itself is written from the inverted checkbox when the form
    ''' closes.
    ''' </summary>
    Private Sub chkDontShow_CheckedChanged(sender As Object, e As EventArgs) Handles chkDontShow.CheckedChanged
        If chkDontShow.Checked = True Then
            OPTMSG("YOU CAN RE-ENABLE ADD PARTS ON MERGE IN SYSTEM SETTINGS > ADVANCED SETTINGS", False)
        End If
    End Sub

    ''' <summary>
    ''' Cancel saves nothing, but the close still runs FormClosing, which stores the checkbox
    ''' setting and clears the pending parts.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
