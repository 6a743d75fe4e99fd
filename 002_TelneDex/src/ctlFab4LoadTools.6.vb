Partial Public Class ctlFab4LoadTools
    Private Enum FabLocation
        Top
        Front
        Bottom
    End Enum

    'NEW CODE - FOR SAW CUTS

    'SPECIFIC TOOL NAMES

    'HAS USER CHANGED ANYTHING ON SCREEN?

    ''' <summary>
    ''' These handlers are attached only here. Adding a Handles clause for any of them as well would
    ''' make it run twice per event.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf ctlLoadTools_Load
        AddHandler tsTopOnOff.CheckedChanged, AddressOf tsTopOnOff_CheckedChanged
        AddHandler tsFrontOnOff.CheckedChanged, AddressOf tsFrontOnOff_CheckedChanged
        AddHandler tsBottomOnOff.CheckedChanged, AddressOf tsBottomOnOff_CheckedChanged
        AddHandler btnNext.Click, AddressOf btnNext_Click
        AddHandler cboHSKChuckTOP.SelectedIndexChanged, AddressOf cboHSKChuckTOP_SelectedIndexChanged
        AddHandler cboToolNameTOP.SelectedIndexChanged, AddressOf cboToolNameTOP_SelectedIndexChanged
        AddHandler cboToolNameFRONT.SelectedIndexChanged, AddressOf cboToolNameFRONT_SelectedIndexChanged
        AddHandler cboHSKChuckFRONT.SelectedIndexChanged, AddressOf cboHSKChuckFRONT_SelectedIndexChanged
        AddHandler cboToolNameBOTTOM.SelectedIndexChanged, AddressOf cboToolNameBOTTOM_SelectedIndexChanged
        AddHandler cboHSKChuckBOTTOM.SelectedIndexChanged, AddressOf cboHSKChuckBOTTOM_SelectedIndexChanged
        AddHandler btnLoadTop.Click, AddressOf btnLoadTop_Click
        AddHandler btnLoadFront.Click, AddressOf btnLoadFront_Click
        AddHandler btnLoadBottom.Click, AddressOf btnLoadBottom_Click
    End Sub

#Region "PRIVATE METHODS"
    ''' <summary>
    ''' CHANGE DRILLS
    ''' </summary>
    Private Sub ChangeTooling()
        'TOP TOOLING
        If DRILL_TOOLS(1) <> "NONE" Then
            tool(1).DrillLen = CSng(txtLengthTOP.Text)
            tool(1).DrillDia = CSng(txtDIATOP.Text)
            tool(1).ColletType = txtColletTOP.Text
        End If
        'FRONT TOOLING
        If DRILL_TOOLS(2) <> "NONE" Then
            tool(2).DrillLen = CSng(txtLengthFRONT.Text)
            tool(2).DrillDia = CSng(txtDIAFRONT.Text)
            tool(2).ColletType = txtColletFRONT.Text
        End If
        'BOTTOM TOOLING
        If DRILL_TOOLS(3) <> "NONE" Then
            tool(3).DrillLen = CSng(txtLengthBOTTOM.Text)
            tool(3).DrillDia = CSng(txtDIABOTTOM.Text)
            tool(3).ColletType = txtColletBOTTOM.Text
        End If
    End Sub

    ''' <summary>
    ''' TOOL TEXTBOXES - BACK TO WHITE
    ''' </summary>
    Private Sub WhitenTextboxes(Optional ByVal SectionToUpdate As String = "ALL")
        'CAN CONTAIN VALUES ALL, TOP, FRONT, BOTTOM
        Dim ctl As Control
        ' Any value other than ALL, TOP, FRONT or BOTTOM leaves every box unchanged.
        If SectionToUpdate = "ALL" Or SectionToUpdate = "TOP" Then
            For Each ctl In tlpTop.Controls
                If ctl.GetType Is GetType(System.Windows.Forms.TextBox) Then
                    With CType(ctl, TextBox)
                        .BackColor = Color.White
                    End With
                End If
            Next
        End If
        If SectionToUpdate = "ALL" Or SectionToUpdate = "FRONT" Then
            For Each ctl In tlpFront.Controls
                If ctl.GetType Is GetType(System.Windows.Forms.TextBox) Then
                    With CType(ctl, TextBox)
                        .BackColor = Color.White
                    End With
                End If
            Next
        End If
        If SectionToUpdate = "ALL" Or SectionToUpdate = "BOTTOM" Then
            For Each ctl In tlpBottom.Controls
                If ctl.GetType Is GetType(System.Windows.Forms.TextBox) Then
                    With CType(ctl, TextBox)
                        .BackColor = Color.White
                    End With
                End If
            Next
        End If
    End Sub

    Private Sub TOPToolTextboxes_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtColletTOP.TextChanged, txtDIATOP.TextChanged, txtLengthTOP.TextChanged
        ' Yellow marks a box the operator edited by hand. The loading flags stop code-driven fills
        ' from turning boxes yellow.
        If bLoadingToolTOP = False And bLoading = False Then
            With CType(sender, TextBox)
                .BackColor = Color.Yellow
            End With
        End If
    End Sub
    Private Sub FRONTToolTextboxes_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtColletFRONT.TextChanged, txtDIAFRONT.TextChanged, txtLengthFRONT.TextChanged
        If bLoadingToolFRONT = False And bLoading = False Then
            With CType(sender, TextBox)
                .BackColor = Color.Yellow
            End With
        End If
    End Sub

    Private Sub BOTTOMToolTextboxes_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtColletBOTTOM.TextChanged, txtDIABOTTOM.TextChanged, txtLengthBOTTOM.TextChanged
        If bLoadingToolBOTTOM = False And bLoading = False Then
            With CType(sender, TextBox)
                .BackColor = Color.Yellow
            End With
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateAllParts.Click
        ' Cleared before the three updates below run.
        dvGlobalDrillLib = Nothing
        ' Text is used rather than SelectedItem, so a typed name that isn't in the list is passed
        ' through as well.
        UpdateToolTOP(cboToolNameTOP.Text)
        UpdateToolFRONT(cboToolNameFRONT.Text)
        UpdateToolBOTTOM(cboToolNameBOTTOM.Text)
    End Sub
#End Region
#Region "BUTTONS"

    Private Sub btnOkTop_Click(sender As System.Object, e As System.EventArgs) Handles btnOkTop.Click
        ' This covers direct calls to the handler while the button is disabled. Red means the
        ' position is unconfirmed and green means confirmed; each click flips between the two.
        If btnOkTop.Enabled = False Then Exit Sub
        If btnOkTop.BackColor = Color.Red Then btnOkTop.BackColor = Color.Green _
        Else btnOkTop.BackColor = Color.Red
    End Sub
    Private Sub btnOkFront_Click(sender As System.Object, e As System.EventArgs) Handles btnOkFront.Click
        If btnOkFront.Enabled = False Then Exit Sub
        If btnOkFront.BackColor = Color.Red Then btnOkFront.BackColor = Color.Green _
        Else btnOkFront.BackColor = Color.Red
    End Sub
    Private Sub btnOkBottom_Click(sender As System.Object, e As System.EventArgs) Handles btnOkBottom.Click
        If btnOkBottom.Enabled = False Then Exit Sub
        If btnOkBottom.BackColor = Color.Red Then
            btnOkBottom.BackColor = Color.Green
        Else
            btnOkBottom.BackColor = Color.Red
        End If
    End Sub

#End Region

    Private Sub btnSawFeed_Click(sender As System.Object, e As System.EventArgs) Handles btnSawFeed.Click
        ' The keypad is a shared dialog. The value goes in and comes back through sValue.
        frmKeypad.sValue = txtSawFeed.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtSawFeed.Text = frmKeypad.sValue
    End Sub
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

    Private Sub SetToggleAnimation(ByVal SetTo As Boolean)
        If tsTopOnOff.UseAnimation = SetTo Then Exit Sub
        tsFrontOnOff.UseAnimation = SetTo
        tsBottomOnOff.UseAnimation = SetTo
    End Sub

    Private Sub btnPartsLibrary_Click(sender As System.Object, e As System.EventArgs) Handles btnPartsLibrary.Click
        ' The current part name is passed so the library opens on this part.
        ctlPartsLibrary.PullPart = FabRun.PartName
        ShowScreen(ShowScreenTypes.Parts_Library, True, False, True)
    End Sub

    Private Sub fgTopFabs_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgTopFabs.AfterEdit
        bChanged = True
    End Sub

    Private Sub ShowUniqueFabs(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Location As String)
        Dim oView As DataView
        Dim row As DataRowView
        Dim NewFabGUID As Guid
        ' One row per distinct fab at this location, limited to cut-list lines that still have
        ' quantity left to cut. UniqueFabID is in the select list, so fabs that match on every
        ' other column but carry different IDs show as separate rows. Single quotes are doubled so
        ' names containing an apostrophe still form valid SQL.
        oView = GetDataView("SELECT DISTINCT Depth, ActionDescriptor, Width, Height, Diameter, Steps, [2ndPass], Pocket, Tap, Skip, Clockwise, SRaC, UniqueFabID FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (FabData.OrderID = " & FabRun.OrderID.ToString &
                            ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") &
                            "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") &
                            "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") &
                            "') AND CUTLIST.Qty - CUTLIST.QTY_CUT > 0 AND FabLocation = '" & Replace(Location, "'", "''") & "'", DataDB, "", True)

        For i As Integer = 0 To oView.Count - 1
            ' A fab with no ID gets a new GUID. The UPDATE matches on location, depth, descriptor,
            ' height and width, so every FabData row with those values receives the same ID.
            If NullCheckStr(oView(i)("UniqueFabID")) = "" Then
                NewFabGUID = Guid.NewGuid

                ExecuteSQL("UPDATE FabData SET UniqueFabID = '" & NewFabGUID.ToString & "' WHERE FabLocation = '" & Replace(Location, "'", "''") & "' AND Depth = " & oView(i)("Depth") & " AND ActionDescriptor = '" & Replace(oView(i)("ActionDescriptor").ToString, "'", "''") &
                           "' AND Height = " & NullCheckNum(oView(i)("Height"), 0) & " AND Width = " & NullCheckNum(oView(i)("Width"), 0), DataDB)
                ' The new ID is also written into the view row and committed, so the grid shows it
                ' without querying again.
                row = oView(i)
                row("UniqueFabID") = NewFabGUID
                row.EndEdit()
            End If
        Next
        fg.DataSource = oView
        fg.AllowAddNew = False
        fg.AllowDelete = False
        ' The pipe-separated list turns the Pocket column into a dropdown with these three
        ' choices.
        Dim PocketList As String = "N/A|Height|Width"

        With fg
            .Cols("Pocket").ComboList = PocketList

            ' With no fixed column, Move(0) places Skip as the first visible column.
            .Cols.Fixed = 0
            ' Widths are fractions of the grid width. For example, at 572 px wide, Depth gets
            ' CInt(45.76) = 46 px.
            .Cols("Depth").Width = CInt(.Width * 0.08)
            .Cols("ActionDescriptor").Width = CInt(.Width * 0.14)
            .Cols("Width").Width = CInt(.Width * 0.08)
            .Cols("Height").Width = CInt(.Width * 0.08)
            .Cols("Diameter").Width = CInt(.Width * 0.1)
            .Cols("Steps").Width = CInt(.Width * 0.07)
            .Cols("Pocket").Width = CInt(.Width * 0.1)
            .Cols("2ndPass").Width = CInt(.Width * 0.1)
            .Cols("Tap").Width = CInt(.Width * 0.06)
            .Cols("Skip").Width = CInt(.Width * 0.06)
            .Cols("Clockwise").Width = CInt(Me.Width * 0.08)
            .Cols("SRaC").Width = CInt(Me.Width * 0.06)
            .Cols("UniqueFabID").Visible = False
            ' Skip has to move before ActionDescriptor. Otherwise the Move(1) index would point at
            ' a different slot.
            .Cols("Skip").Move(0)
            .Cols("ActionDescriptor").Move(1)
            .Cols("ActionDescriptor").Caption = "Fab Type"
            .Cols("ActionDescriptor").AllowEditing = False

            .ExtendLastCol = True
        End With
    End Sub
End Class
