' Saves, validates and navigates from the parts library grid. Update fills default values into
' each data row, then stops at the first row with a blank part name. For the part being added, it
' also stops on a depth or height of zero or less, except on the four stop and pusher versions. If
' every row passes, it commits the bound edit and writes the table through dcExtrusion, reloads
' run settings for FabRun's part and, when PartToAdd is set, either adds a stock row or rebuilds
' ScreenStack and opens a fab screen. bFixValues and DataChanged are shared with exit handling,
' and PKeyEdited and ColumnEdited are paired by index to mark edited cells.
Option Explicit On
Imports C1.Win.C1FlexGrid

Partial Public Class ctlPartsLibrary
	Inherits BaseUC

#Region "Update Button"
	Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
		'Check to make sure the Part Name is not blank
		Dim c As Integer
		Dim r As Integer
		Dim s1 As CellStyle

		' The control stays disabled with a wait cursor until every exit path, including
		' ERR_Handler and each validation stop, restores both.
		Me.Enabled = False
		Me.Cursor = Cursors.WaitCursor

		On Error GoTo ERR_Handler

		'Make sure nothing is being edited in the grid before updating the database
		fg1.FinishEditing()

		' Rows run from 1 to Count - 2, so the header row 0 and the final grid row are neither
		' defaulted nor validated.
		For r = 1 To fg1.Rows.Count - 2
			If fg1.Rows(r).Index = -1 Then Continue For
			If IsDBNull(fg1(r, "LeadTrim")) Then fg1(r, "LeadTrim") = 0.5
			If IsDBNull(fg1(r, "TrailTrim")) Then fg1(r, "TrailTrim") = 0.5

			If IsDBNull(fg1(r, "StrokeSpeed")) Then fg1(r, "StrokeSpeed") = 1
			If IsDBNull(fg1(r, "Oil")) Then fg1(r, "Oil") = True
			' A CutSteps value below 1, for example 0 or -3, is raised to 1.
			If NullCheckNum(fg1(r, "CutSteps"), 0) < 1 Then fg1(r, "CutSteps") = 1

			' Validation stops at the first failing row and selects the offending cell. Setting
			' bFixValues makes btnExit_Click stay on screen and makes CheckiFDataChanged keep
			' DataChanged set.
			If IsDBNull(fg1(r, "PART_NAME")) Then
				fg1.Select(r, fg1.Cols.IndexOf("PART_NAME"))
				CALTENIX.OPTMSG("PLEASE ENTER A PART NAME", False)
				bFixValues = True
				Me.Enabled = True
				Me.Cursor = Cursors.Default
				Exit Sub
			ElseIf fg1(r, "PART_NAME").ToString = PartToAdd And
					Not RhinoVersion = RV.vRhinoStop_1 And
						Not RhinoVersion = RV.vRhinoPusher_1 And
							Not RhinoVersion = RV.vRhinoStop_2 And
								Not RhinoVersion = RV.vRhinoPusher_2 Then

				' The depth and height checks apply only to the row whose name equals PartToAdd.
				If NullCheckNum(fg1(r, "DEPTH"), 0) <= 0 Then
					fg1.Select(r, fg1.Cols.IndexOf("DEPTH"))
					CALTENIX.OPTMSG("PLEASE ENTER A DEPTH GREATER THAN 0", False)
					bFixValues = True
					Me.Enabled = True
					Me.Cursor = Cursors.Default
					Exit Sub
				End If
				If NullCheckNum(fg1(r, "HEIGHT"), 0) <= 0 Then
					fg1.Select(r, fg1.Cols.IndexOf("HEIGHT"))
					CALTENIX.OPTMSG("PLEASE ENTER A HEIGHT GREATER THAN 0", False)
					bFixValues = True
					Me.Enabled = True
					Me.Cursor = Cursors.Default
					Exit Sub
				End If
			End If


		Next r
		' This line is reached only when every row passed, so leaving and clearing changes are
		' allowed again.
		bFixValues = False

		'Make sure all grid cells are set to white before updating the database
		s1 = fg1.Styles.Add("White")
		s1.BackColor = Color.White

		' Repainting every cell white clears the yellow marks set by MakeCellsYellow.
		For r = 1 To fg1.Rows.Count - 2
			For c = 1 To fg1.Cols.Count - 1
				fg1.SetCellStyle(r, c, s1)
			Next c
		Next r

		If DataChanged Then
			'Make sure nothing is being edited in the grid before updating the database
			fg1.FinishEditing()

			''Here, we just need to tell our DateView that we have finished editing.
			Dim Manager As CurrencyManager = BindingContext(fg1.DataSource, fg1.DataMember)
			' EndCurrentEdit pushes the pending row edit into the bound data source so UpdateTable
			' sees it.
			Manager.EndCurrentEdit()

			'UPDATE THE DATABASE WITH THE CHANGES!
			dcExtrusion.UpdateTable()
		End If
		My.Application.DoEvents()
		DataChanged = False

		' And binds tighter than Or, so the non-empty PartToAdd test goes with v145_Sigma7 only.
		' For v545, v145 and v145_Sigma7Brivatia the reload runs even with nothing to add.
		If RhinoVersion = RV.v545 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7Brivatia Or
													RhinoVersion = RV.v145_Sigma7 And Not PartToAdd = "" Then

			Dim dv As DataView
			Dim sSql As String
			'NEED TO GET THE LEADTRIM AND TRAILTRIM VALUES FROM DB.
			sSql = "SELECT * FROM EXTRUSION WHERE PART_NAME = ('" & Replace(FabRun.PartName, "'", "''") & "')"
			' Quotes in the part name are doubled to keep the SQL literal intact. The lookup uses
			' FabRun.PartName, not PartToAdd.
			dv = GetDataView(sSql, DataDB, "", True)
			If dv.Count > 0 Then
				FabRun.LeadTrim = NullCheckSingle(dv(0).Item("LeadTrim"), 0)
				FabRun.TrailTrim = NullCheckSingle(dv(0).Item("TrailTrim"), 0)
				' UseUnloader comes from the database only on offloader systems and is forced to
				' False otherwise.
				If OffloaderSystem Then
					FabRun.UseUnloader = NullCheckBool(dv(0).Item("UseUnloader"))
				Else
					FabRun.UseUnloader = False
				End If
				' IPlane slots 1 to 4 hold top, bottom, front and back in that order.
				IPlane(1) = NullCheckSingle(dv(0).Item("IPLANETOP"), 0)
				IPlane(2) = NullCheckSingle(dv(0).Item("IPLANEBOTTOM"), 0)
				IPlane(3) = NullCheckSingle(dv(0).Item("IPLANEFRONT"), 0)
				IPlane(4) = NullCheckSingle(dv(0).Item("IPLANEBACK"), 0)
				bPulseOil = NullCheckBool(dv(0).Item("OIL"))
				SquareFeed = NullCheckSingle(dv(0).Item("StrokeSpeed"), 0)
				database_part_height = NullCheckSingle(dv(0).Item("height"), 0)
				database_part_depth = NullCheckSingle(dv(0).Item("depth"), 0)
				' DualMiterTrackOffset is read only when the column exists; otherwise it keeps its
				' previous value.
				If dv.Table.Columns.Contains("DualMiterTrackOffset") Then
					DualMiterTrackOffset = NullCheckSingle(dv(0).Item("DualMiterTrackOffset"), 0)
				End If
			End If
			dv.Dispose()
			dv = Nothing
		End If


		If Not FabOnly And Not PartToAdd = "" Then
			'THIS SECTION WILL FIGURE OUT IF WE WANT TO GET SOME STOCK.
			'Add Part to stock file if not here.
			Dim dc As DataCls = New DataCls("SELECT * FROM STOCK WHERE (PARTNAME = '" & Replace(PartToAdd, "'", "''") & "') AND (FINISH = '" & Replace(PartToAddFinish, "'", "''") & "')", DataDB, False, True, False)
			Dim dvExt As DataView
			Dim sSql As String
			sSql = "SELECT * FROM EXTRUSION WHERE PART_NAME = ('" & Replace(FabRun.PartName, "'", "''") & "')"
			dvExt = GetDataView(sSql, DataDB, "", True)
			If dvExt.Count > 0 Then
				FabRun.LeadTrim = NullCheckSingle(dvExt(0).Item("LeadTrim"), 0)
				FabRun.TrailTrim = NullCheckSingle(dvExt(0).Item("TrailTrim"), 0)
				FabRun.UseEyeToMeasure = NullCheckBool(dvExt(0).Item("UseEyeToMeasure"))
			End If
			' If stock already exists, the pending add is cleared. The stack is rebuilt as
			' MainMenu, Fab1Job, Fab2CutList, Fab3SelectPart so Back retraces the fab steps.
			' Without drills, optimization runs and the pull list opens; with drills, tool loading
			' opens.
			If dc.DT.Rows.Count > 0 Then
				PartToAdd = ""
				PartToAddFinish = ""
				PartToAddBatch = ""
				ScreenStack.Clear()
				ScreenStack.Push(ShowScreenTypes.MainMenu)
				ScreenStack.Push(ShowScreenTypes.Fab1Job)
				ScreenStack.Push(ShowScreenTypes.Fab2CutList)
				ScreenStack.Push(ShowScreenTypes.Fab3SelectPart)
				If Not bHasDrills Then
					RunOptimization()
					ShowScreen(ShowScreenTypes.Fab5PullList, True, False, True)
				Else
					ShowScreen(ShowScreenTypes.Fab4LoadTools, True, False, True)
				End If
			Else
				Dim dr As DataRow
				Dim dv As DataView
				dr = dc.DT.NewRow()
				' The new stock row takes the first stock rack flagged as default, or an empty
				' name with ID 0 when there is none.
				dv = GetDataView("SELECT RACKNAME, RACKID FROM RackNames WHERE (RACKTYPE = 'STOCK') AND DEFAULTRACK = 1", DataDB, "", True)
				If dv.Count > 0 Then
					dr("RACKNAME") = NullCheckStr(dv(0)("RACKNAME"))
					dr("RACKID") = NullCheckLong(dv(0)("RACKID"))
				Else
					dr("RACKNAME") = ""
					dr("RACKID") = 0
				End If
				dv.Dispose()
				dv = Nothing

				dr("PARTNAME") = PartToAdd
				dr("FINISH") = PartToAddFinish
				dr("BINNO") = 1
				dr("LENGTH") = dDefaultStockLength
				' The row is created with bin 1, the default stock length and quantity 999, then
				' the stock inventory screen opens.
				dr("QTY") = 999
				dc.AddRow(dr)
				dc.UpdateTable()
				ShowScreen(ShowScreenTypes.StockInventory, True, False, True)
			End If
			dc.Dispose()
			dc = Nothing
		ElseIf FabOnly And Not PartToAdd = "" Then
			PartToAdd = ""
			PartToAddFinish = ""
			PartToAddBatch = ""

			' AndAlso binds tighter than OrElse, so DoorMode.Door alone is enough to create
			' patterns and go to Fab6FabJob.
			If (RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS) AndAlso FabRun.IsDoorPart OrElse FabRun.DoorMachineMode = DoorMode.Door Then
				CreateFabOnlyPatterns("")
				ScreenStack.Clear()
				ScreenStack.Push(ShowScreenTypes.MainMenu)
				ScreenStack.Push(ShowScreenTypes.Fab1Job)
				ScreenStack.Push(ShowScreenTypes.Fab2CutList)
				ScreenStack.Push(ShowScreenTypes.Fab3SelectPart)
				ShowScreen(ShowScreenTypes.Fab6FabJob, True, False, True)
			Else
				ScreenStack.Clear()
				ScreenStack.Push(ShowScreenTypes.MainMenu)
				ScreenStack.Push(ShowScreenTypes.Fab1Job)
				ScreenStack.Push(ShowScreenTypes.Fab2CutList)
				ScreenStack.Push(ShowScreenTypes.Fab3SelectPart)
				ShowScreen(ShowScreenTypes.Fab4LoadTools, True, False, True)
			End If
		End If
		' After a save, the edit tracking lists are emptied so later highlighting starts fresh.
		PKeyEdited.Clear()
		ColumnEdited.Clear()

		Me.Enabled = True
		Me.Cursor = Cursors.Default
		Exit Sub
ERR_Handler:
		' Any runtime error after On Error lands here, shows its message and re-enables the
		' control.
		SafelyDisplayError(Err.Description, "")
		Me.Enabled = True
		Me.Cursor = Cursors.Default
	End Sub
#End Region

#Region "Exit Button"
	Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
		CheckiFDataChanged()
		' The screen goes back only if a prompted save did not stop on a validation message.
		If Not bFixValues Then ShowScreen(ShowScreenTypes.Back, True, False, True)
	End Sub

	''' <summary>
	''' If data changed, asks the user to save. Yes runs the full update; No discards only the
	''' highlighting and clears bFixValues.
	''' </summary>
	Public Sub CheckiFDataChanged()
		Dim r As Integer
		Dim c As Integer
		Dim s1 As CellStyle

		On Error GoTo ERR_Handler

		If DataChanged Then
			If MsgBox("Do you wish to save your changes?", MsgBoxStyle.YesNo, "Save Changes") = MsgBoxResult.Yes Then
				' The save can stop on a validation message; bFixValues then keeps DataChanged
				' set below.
				btnUpdate_Click(Nothing, Nothing)
			Else
				bFixValues = False
				'Make sure all grid cells are set to white before updating the database
				s1 = fg1.Styles.Add("White")
				s1.BackColor = Color.White

				For r = 1 To fg1.Rows.Count - 2
					For c = 1 To fg1.Cols.Count - 1
						fg1.SetCellStyle(r, c, s1)
					Next c
				Next r
				My.Application.DoEvents()
			End If
		End If
		' DataChanged stays set when bFixValues shows the save was blocked, so the next exit
		' prompts again.
		If Not bFixValues Then DataChanged = False

		Exit Sub
ERR_Handler:
		SafelyDisplayError(Err.Description, "")
	End Sub

#End Region

#Region "Add Button"
	Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
		' bAdd flags that a new row is being entered. The cursor moves to the current last row
		' before Rows.Add appends another.
		bAdd = True

		fg1.Row = fg1.Rows.Count - 1
		fg1.Rows.Add()
	End Sub

#End Region

	Private Sub ctlPartsLibrary_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
		If PartToAdd <> "" Then
		End If

	End Sub

	''' <summary>
	''' Paints every cell white, including the last row, then marks each cell recorded in PKeyEdited
	''' and ColumnEdited in yellow.
	''' </summary>
	Private Sub MakeCellsYellow()
		Dim i As Integer
		Dim c As Integer
		Dim j As Integer
		Dim s1, s2 As CellStyle

		Dim PKeyCol As Integer
		On Error GoTo ERR_Handler

		'Find the Key Column
		PKeyCol = fg1.Cols.IndexOf("PKey")

		'Make sure all grid cells are white before selecting a transfer type
		s2 = fg1.Styles.Add("White")
		s2.BackColor = Color.White

		For i = 1 To fg1.Rows.Count - 1
			For c = 1 To fg1.Cols.Count - 1
				fg1.SetCellStyle(i, c, s2)
			Next c
		Next i
		'Make sure the workstation is yellow
		s1 = fg1.Styles.Add("Yellow")
		s1.BackColor = Color.Yellow

		For j = 0 To PKeyEdited.Count - 1
			' FindRow searches the PKey column from row 1 with an exact match; a key no longer in
			' the grid returns -1 and is skipped.
			i = fg1.FindRow(PKeyEdited(j), 1, PKeyCol, True)
			If i > -1 Then fg1.SetCellStyle(i, ColumnEdited(j), s1)
		Next
		Exit Sub

ERR_Handler:
		SafelyDisplayError(Err.Description, "")
		Exit Sub

	End Sub

	Private Sub fg1_MouseEnter(sender As Object, e As EventArgs) Handles fg1.MouseEnter
		fg1.Focus()
	End Sub

	Private Sub fg1_BeforeDeleteRow(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fg1.BeforeDeleteRow
		On Error GoTo ERR_Handler

		' Row 0 is the header, so no confirmation is asked there.
		If fg1.Row <= 0 Then Exit Sub

		If System.Windows.Forms.MessageBox.Show("Are you sure you want to delete this row?", "Delete Row", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
			' Answering No cancels the deletion in the grid.
			e.Cancel = True
			Exit Sub
		End If

		If NullCheckLong(fg1(fg1.Row, "PKey")) <= 0 Then
			Exit Sub
		End If

		Exit Sub
ERR_Handler:
		SafelyDisplayError(Err.Description, "")

	End Sub

	Private Sub fg1_AfterDeleteRow(ByVal sender As System.Object, ByVal e As RowColEventArgs) Handles fg1.AfterDeleteRow
		' Any deletion marks the data as changed so exit will prompt to save it.
		DataChanged = True
	End Sub

	Private Sub fg1_Resize(sender As Object, e As EventArgs) Handles fg1.Resize
		' Resume Next lets a missing column skip only its own width. The fractions add up to about
		' 1.6 times the grid width, so not all columns fit at once.
		On Error Resume Next
		With fg1
			.Cols("PART_NAME").Width = .Width * 0.22
			.Cols("LeadTrim").Width = .Width * 0.1
			.Cols("TrailTrim").Width = .Width * 0.1
			.Cols("IPLANEFRONT").Width = .Width * 0.1
			.Cols("IPLANETOP").Width = .Width * 0.1
			.Cols("DEPTH").Width = .Width * 0.1
			.Cols("HEIGHT").Width = .Width * 0.1
			.Cols("OIL").Width = .Width * 0.05
			.Cols("SawHeight").Width = .Width * 0.05
			.Cols("TrimFeed").Width = .Width * 0.1
			.Cols("StrokeSpeed").Width = .Width * 0.12
			.Cols("BevelFeed").Width = .Width * 0.11
			.Cols("MiterFeed").Width = .Width * 0.11
			.Cols("CutSteps").Width = .Width * 0.095
			.Cols("RollerTorque").Width = .Width * 0.14
		End With
	End Sub

	Private Sub fg1_CellButtonClick(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fg1.CellButtonClick
		Dim PKey As Integer
		' A row without a key gives PKey 0, which is still passed to the dialog.
		PKey = NullCheckNum(fg1(e.Row, "PKey"), 0)

		frmMatchParts.PartID = PKey
		frmMatchParts.ShowDialog()
		' The grid is rebound after the dialog, then the same part is reselected by its key.
		PartLibraryBind()
		fg1.Row = fg1.FindRow(PKey, 1, fg1.Cols.IndexOf("PKey"), True)
	End Sub


End Class
