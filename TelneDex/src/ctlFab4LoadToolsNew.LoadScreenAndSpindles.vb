' Runs the tool-loading screen for the current FabRun part. LoadScreen fills each spindle's drill
' and chuck lists and marks which of the four spindles (TOP, BOTTOM, FRONT, BACK) this part's fabs
' still to cut need. It then calls RefreshToolInfo, which reads each spindle's tool through
' GetFabData into tool(1..4) and shows its collet, diameter and length. The combo arrays,
' DRILL_TOOLS, GetFabData and tool() all number the spindles 1 to 4 in that same order.
' bLoadingScreenData stays True while the screen is filled, so the switch handlers leave the
' panels as LoadScreen set them. Other handlers limit fab-grid editing by cut type, check tool
' settings, and move spindles between load and park.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Drawing2D

Partial Public Class ctlFab4LoadToolsNew
    Inherits BaseUC

    ''' <summary>
    ''' Sets which fab-grid columns can be edited, from the selected row's ActionDescriptor, each
    ''' time the grid selection moves.
    ''' </summary>
    Private Sub fgUniqueFabs_RowColChange(sender As Object, e As EventArgs) Handles fgUniqueFabs.RowColChange
        ' Any error, such as a column name missing from the grid, is shown to the user and the
        ' handler ends without raising it.
        On Error GoTo ErrorHandler
        'set cut type permissions
        If modFenveTra.CurrentClearanceLevel = "1" Then
            fgUniqueFabs.AllowEditing = False
            Exit Sub
        End If

        ' Row 0 is the grid's header row, so Row > 0 also skips the case where no data row is
        ' selected. A grid with only a header row, or one column, is left unchanged.
        If fgUniqueFabs.Rows.Count > 1 AndAlso fgUniqueFabs.Row > 0 AndAlso fgUniqueFabs.Cols.Count > 1 Then
            ' The flags apply to whole columns, so they follow whichever row is current. A
            ' descriptor not listed below leaves the columns as the previous row set them.
            Select Case fgUniqueFabs(fgUniqueFabs.Row, "ActionDescriptor")
                Case "DRILL", "STEP", "PATTERN"
                    fgUniqueFabs.Cols("Depth").AllowEditing = True
                    fgUniqueFabs.Cols("Steps").AllowEditing = True
                    fgUniqueFabs.Cols("Width").AllowEditing = False
                    fgUniqueFabs.Cols("Height").AllowEditing = False
                    fgUniqueFabs.Cols("Diameter").AllowEditing = False
                    fgUniqueFabs.Cols("Pocket").AllowEditing = False
                    fgUniqueFabs.Cols("2ndPass").AllowEditing = False
                    fgUniqueFabs.Cols("Tap").AllowEditing = True
                    fgUniqueFabs.Cols("Clockwise").AllowEditing = False
                    fgUniqueFabs.Cols("SRaC").AllowEditing = False
                Case "CIRCLE"
                    fgUniqueFabs.Cols("Depth").AllowEditing = True
                    fgUniqueFabs.Cols("Steps").AllowEditing = True
                    fgUniqueFabs.Cols("Width").AllowEditing = False
                    fgUniqueFabs.Cols("Height").AllowEditing = False
                    fgUniqueFabs.Cols("Diameter").AllowEditing = True
                    fgUniqueFabs.Cols("Pocket").AllowEditing = False
                    fgUniqueFabs.Cols("2ndPass").AllowEditing = True
                    fgUniqueFabs.Cols("Tap").AllowEditing = True
                    fgUniqueFabs.Cols("Clockwise").AllowEditing = True
                    fgUniqueFabs.Cols("SRaC").AllowEditing = False
                Case "SLOT"
                    fgUniqueFabs.Cols("Depth").AllowEditing = True
                    fgUniqueFabs.Cols("Steps").AllowEditing = True
                    fgUniqueFabs.Cols("Width").AllowEditing = True
                    fgUniqueFabs.Cols("Height").AllowEditing = True
                    fgUniqueFabs.Cols("Diameter").AllowEditing = False
                    fgUniqueFabs.Cols("Pocket").AllowEditing = False
                    fgUniqueFabs.Cols("2ndPass").AllowEditing = False
                    fgUniqueFabs.Cols("Tap").AllowEditing = True
                    fgUniqueFabs.Cols("Clockwise").AllowEditing = False
                    fgUniqueFabs.Cols("SRaC").AllowEditing = False
                ' RECTANGLE is the only cut type that opens every column, including Pocket and
                ' SRaC.
                Case "RECTANGLE"
                    fgUniqueFabs.Cols("Depth").AllowEditing = True
                    fgUniqueFabs.Cols("Steps").AllowEditing = True
                    fgUniqueFabs.Cols("Width").AllowEditing = True
                    fgUniqueFabs.Cols("Height").AllowEditing = True
                    fgUniqueFabs.Cols("Diameter").AllowEditing = True
                    fgUniqueFabs.Cols("Pocket").AllowEditing = True
                    fgUniqueFabs.Cols("2ndPass").AllowEditing = True
                    fgUniqueFabs.Cols("Tap").AllowEditing = True
                    fgUniqueFabs.Cols("Clockwise").AllowEditing = True
                    fgUniqueFabs.Cols("SRaC").AllowEditing = True
                Case "CTSK"
                    fgUniqueFabs.Cols("Depth").AllowEditing = True
                    fgUniqueFabs.Cols("Steps").AllowEditing = True
                    fgUniqueFabs.Cols("Width").AllowEditing = False
                    fgUniqueFabs.Cols("Height").AllowEditing = False
                    fgUniqueFabs.Cols("Diameter").AllowEditing = False
                    fgUniqueFabs.Cols("Pocket").AllowEditing = False
                    fgUniqueFabs.Cols("2ndPass").AllowEditing = False
                    fgUniqueFabs.Cols("Tap").AllowEditing = True
                    fgUniqueFabs.Cols("Clockwise").AllowEditing = False
                    fgUniqueFabs.Cols("SRaC").AllowEditing = False
            End Select

        End If

        Exit Sub
ErrorHandler:
        Call modDbsUtils.SafelyDisplayError(Err.Description, "")

    End Sub

    ''' <summary>
    ''' The tool library screen is opened with ToolToEdit naming the TOP spindle's tool. ToolToEdit
    ''' is emptied as soon as ShowScreen returns, so it doesn't stay set for later visits to that
    ''' screen.
    ''' </summary>
    Private Sub btnEditTop_Click(sender As Object, e As EventArgs) Handles btnEditTop.Click
        ' Pass the current screen data
        Me.ToolToEdit = cboToolNameTOP.Text
        ShowScreen(ShowScreenTypes.ToolLibrary, True, False, True)
        Me.ToolToEdit = ""


    End Sub

    ''' <summary>
    ''' Same as the TOP edit button, but passes the FRONT spindle's tool name.
    ''' </summary>
    Private Sub btnEditFront_Click(sender As Object, e As EventArgs) Handles btnEditFront.Click
        ' Pass the current screen data
        Me.ToolToEdit = cboToolNameFRONT.Text
        ShowScreen(ShowScreenTypes.ToolLibrary, True, False, True)
        Me.ToolToEdit = ""

    End Sub

    ''' <summary>
    ''' Same as the TOP edit button, but passes the BOTTOM spindle's tool name.
    ''' </summary>
    Private Sub btnEditBottom_Click(sender As Object, e As EventArgs) Handles btnEditBottom.Click
        ' Pass the current screen data
        Me.ToolToEdit = cboToolNameBOTTOM.Text
        ShowScreen(ShowScreenTypes.ToolLibrary, True, False, True)
        Me.ToolToEdit = ""
    End Sub

    ''' <summary>
    ''' Same as the TOP edit button, but passes the BACK spindle's tool name.
    ''' </summary>
    Private Sub btnEditBack_Click(sender As Object, e As EventArgs) Handles btnEditBack.Click
        ' Pass the current screen data
        Me.ToolToEdit = cboToolNameBack.Text
        ShowScreen(ShowScreenTypes.ToolLibrary, True, False, True)
        Me.ToolToEdit = ""
    End Sub

    'Split pid name from HSK code
    Public Sub RefreshToolInfo()
        ' RefreshToolInfo reads the combo texts, so LoadScreen calls it only after it has filled
        ' the combos. Errors are shown and leave any text boxes not yet filled unchanged.
        On Error GoTo ErrorHandler

        'Make sure the drili can is reloaded
        If dvGlobalDrillLib IsNot Nothing Then
            dvGlobalDrillLib.Dispose()
            dvGlobalDrillLib = Nothing
        End If

        ' The second argument is the spindle slot that GetFabData fills in tool(). Each call
        ' passes the matching tool and chuck combos, so slot 1 is TOP, 2 BOTTOM, 3 FRONT and 4
        ' BACK.
        Call GetFabData(cboToolNameTOP.Text, 1, cboHSKChuckTOP.Text)
        Call GetFabData(cboToolNameBOTTOM.Text, 2, cboHSKChuckBOTTOM.Text)
        Call GetFabData(cboToolNameFRONT.Text, 3, cboHSKChuckFRONT.Text)
        Call GetFabData(cboToolNameBack.Text, 4, cboHSKChuckBack.Text)

        ' Finally, pass the data back to the screen
        Me.txtColletTOP.Text = tool(1).ColletType
        Me.txtDIATOP.Text = tool(1).DrillDia
        Me.txtLengthTOP.Text = tool(1).DrillLen

        Me.txtColletBOTTOM.Text = tool(2).ColletType
        Me.txtDIABOTTOM.Text = tool(2).DrillDia
        Me.txtLengthBOTTOM.Text = tool(2).DrillLen

        Me.txtColletFRONT.Text = tool(3).ColletType
        Me.txtDIAFRONT.Text = tool(3).DrillDia
        Me.txtLengthFRONT.Text = tool(3).DrillLen

        Me.txtColletBack.Text = tool(4).ColletType
        Me.txtDiaBack.Text = tool(4).DrillDia
        Me.txtLengthBack.Text = tool(4).DrillLen
        Exit Sub
ErrorHandler:
        Call modDbsUtils.SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Returns the first Cutlist row whose PKey equals CutlistID. If no row matches, dvCutlist(0)
    ''' raises an error; the handler then shows the error and the function returns Nothing.
    ''' </summary>
    Private Function GetCutlistRowFromID(CutlistID As Integer) As DataRowView
        Dim dvCutlist As DataView
        Dim sSQL As String
        On Error GoTo ErrorHandler
        ' CutlistID is an Integer, so CStr gives only digits and a minus sign to the SQL text.
        sSQL = "SELECT * FROM Cutlist WHERE PKey = " & CStr(CutlistID)
        dvCutlist = GetDataView(sSQL, DataDB, "", True)
        Return dvCutlist(0)
ErrorHandler:
        Call modDbsUtils.SafelyDisplayError(Err.Description, "")
    End Function

    ''' <summary>
    ''' The shared keypad dialog opens preloaded with the current bevel feed. bPassCode is set to
    ''' False, and whatever sValue holds after the dialog closes is written back to the text box.
    ''' </summary>
    Private Sub btnBevelFeed_Click(sender As Object, e As EventArgs) Handles btnBevelFeed.Click
        frmKeypad.sValue = txtBevelFeed.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtBevelFeed.Text = frmKeypad.sValue
    End Sub

    ''' <summary>
    ''' Returns True as soon as any ToolIndex entry for the listed values is negative. Each value
    ''' equal to -1 is skipped, and the checks run from mTZ through to mBackX.
    ''' </summary>
    Private Function CheckForNegativeToolIndex() As Boolean
        Dim NegativeIndex As Boolean

        If mTZ <> -1 Then
            If ToolIndex(mTZ) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        If mTY <> -1 Then
            If ToolIndex(mTY) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        If mTX <> -1 Then
            If ToolIndex(mTX) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        If mFZ <> -1 Then
            If ToolIndex(mFZ) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        If mFY <> -1 Then
            If ToolIndex(mFY) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        ' add fronz flag to turn off them checking the front bot tool index if a fab does not have a front drill
        If mFX <> -1 Then
            If Not bHasSharedFrontDrill Then
                If ToolIndex(mFX) < 0 Then
                    NegativeIndex = True
                    Return NegativeIndex
                End If
            End If
        End If

        If mBZ <> -1 Then
            If ToolIndex(mBZ) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        If mBY <> -1 Then
            If ToolIndex(mBY) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        If mBX <> -1 Then
            If ToolIndex(mBX) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        If mBackZ <> -1 Then
            If ToolIndex(mBackZ) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        If mBackY <> -1 Then
            If ToolIndex(mBackY) < 0 Then
                NegativeIndex = True
                Return NegativeIndex
            End If
        End If

        ' The last check needs no early return because the function returns NegativeIndex right
        ' after it.
        If mBackX <> -1 Then
            If ToolIndex(mBackX) < 0 Then
                NegativeIndex = True
            End If
        End If

        Return NegativeIndex
    End Function

    ''' <summary>
    ''' Checks the tool in slot fabaxis and returns False at the first bad setting, after showing
    ''' one message for that setting. All three drill checks are skipped for a tool whose name
    ''' upper-cased is DOWLPEN. For example, a DrillRPM of 80 fails the first check.
    ''' </summary>
    Private Function CheckToolData(fabaxis As Object) As Boolean
        Dim smessage As String
        If (tool(fabaxis).DrillName.ToUpper <> "DOWLPEN") AndAlso (tool(fabaxis).DrillRPM < 100) Then
            smessage = "YOU MUST SET A VALID DRILL RPM FOR TOOL " & tool(fabaxis).DrillName
            OPTMSG(smessage, False)
            Return False
        End If

        If (tool(fabaxis).DrillName.ToUpper <> "DOWLPEN") AndAlso (tool(fabaxis).DrillFeed < 0.005) Then
            smessage = "YOU MUST SET A VALID DRILL FEED FOR TOOL " & tool(fabaxis).DrillName
            OPTMSG(smessage, False)
            Return False
        End If

        If (tool(fabaxis).DrillName.ToUpper <> "DOWLPEN") AndAlso (tool(fabaxis).DrillLen < 0.005) Then
            smessage = "YOU MUST SET A VALID DRILL LENGTH FOR TOOL " & tool(fabaxis).DrillName
            OPTMSG(smessage, False)
            Return False
        End If

        'include endmills and countersink bits
        If tool(fabaxis).DrillName.StartsWith("EM") Then
            If tool(fabaxis).StepRPM < 100 Then
                smessage = "YOU MUST SET A VALID STEP RPM FOR TOOL " & tool(fabaxis).DrillName
                OPTMSG(smessage, False)
                Return False
            End If
            If tool(fabaxis).StepFeed < 0.005 Then
                smessage = "YOU MUST SET A VALID STEP FEED FOR TOOL " & tool(fabaxis).DrillName
                OPTMSG(smessage, False)
                Return False
            End If
        ElseIf tool(fabaxis).DrillName.StartsWith("CSD") OrElse tool(fabaxis).DrillName.StartsWith("CSR") Then
            If tool(fabaxis).StepRPM < 100 Then
                smessage = "YOU MUST SET A VALID STEP RPM FOR TOOL " & tool(fabaxis).DrillName
                OPTMSG(smessage, False)
                Return False
            End If
            If tool(fabaxis).StepFeed < 0.005 Then
                smessage = "YOU MUST SET A VALID STEP FEED FOR TOOL " & tool(fabaxis).DrillName
                OPTMSG(smessage, False)
                Return False
            End If

            If tool(fabaxis).StepLen < 0.005 Then
                smessage = "YOU MUST SET A VALID STEP LENGTH FOR TOOL " & tool(fabaxis).DrillName
                OPTMSG(smessage, False)
                Return False
            End If
            If tool(fabaxis).CSAngle < 0.005 Then
                smessage = "YOU MUST SET A VALID CS ANGLE FOR TOOL " & tool(fabaxis).DrillName
                OPTMSG(smessage, False)
                Return False
            End If
        End If
        Return True

    End Function

    ''' <summary>
    ''' The control is stored as the current instance and tlpBottomMenu as the bottom menu before
    ''' the screen is filled.
    ''' </summary>
    Private Sub ctlFab4LoadToolsNew_Load(sender As Object, e As EventArgs) Handles Me.Load
        CurctlFab4LoadToolsNew = Me
        BottomMenu = tlpBottomMenu
        LoadScreen()
    End Sub

    ''' <summary>
    ''' Fills the screen for the part in FabRun: the drill library and chucks in each spindle's
    ''' lists with the tool each spindle holds (DRILL_TOOLS), which spindles this part's fabs use
    ''' (their switches and panels), the part's unique fabs and the saw feeds.
    ''' </summary>
    Public Sub LoadScreen()
        ' Both flags are cleared on success and in the handler, so an error while loading can't
        ' leave the switch handlers turned off.
        On Error GoTo ErrorHandler
        bLoading = True
        bLoadingScreenData = True

        Dim dvDrills As DataView = GetDataView("SELECT DrillName FROM DrillLib ORDER BY DrillName", DataDB, "", True)
        Dim dvChucks As DataView = GetDataView("SELECT * FROM ChuckLibrary2", DataDB, "", True)
        ' When several chucks are flagged IsDefault, the last one read wins. When none is flagged,
        ' every chuck combo starts empty.
        Dim sDefaultChuck As String = ""
        For i As Integer = 0 To dvChucks.Count - 1
            If NullCheckBool(dvChucks(i)("IsDefault")) Then sDefaultChuck = NullCheckStr(dvChucks(i)("ChuckName"))
        Next
        ' Index 0 is left as Nothing so that iTool 1 to 4 lines up with the spindle numbers used
        ' by DRILL_TOOLS and GetFabData.
        Dim cboTools() As ComboBox = {Nothing, cboToolNameTOP, cboToolNameBOTTOM, cboToolNameFRONT, cboToolNameBack}
        Dim cboChucks() As ComboBox = {Nothing, cboHSKChuckTOP, cboHSKChuckBOTTOM, cboHSKChuckFRONT, cboHSKChuckBack}
        For iTool As Integer = 1 To 4
            cboTools(iTool).Items.Clear()
            For i As Integer = 0 To dvDrills.Count - 1
                cboTools(iTool).Items.Add(NullCheckStr(dvDrills(i)("DrillName")))
            Next
            cboChucks(iTool).Items.Clear()
            For i As Integer = 0 To dvChucks.Count - 1
                cboChucks(iTool).Items.Add(NullCheckStr(dvChucks(i)("ChuckName")))
            Next
            ' The combo texts are set after the item lists are rebuilt, because Items.Clear would
            ' otherwise reset them.
            cboChucks(iTool).Text = sDefaultChuck
            cboTools(iTool).Text = NullCheckStr(DRILL_TOOLS(iTool))
        Next

        ' A spindle is used when a fab of this part, finish and batch still to cut is on its side.
        Dim dvSides As DataView = ParamView("SELECT DISTINCT FabData.FabLocation FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey " &
                                            "WHERE FabData.OrderID = @p0 AND CUTLIST.NAME = @p1 AND CUTLIST.FINISH = @p2 AND CUTLIST.BATCH = @p3 AND CUTLIST.QTY > CUTLIST.QTY_CUT",
                                            DataDB, FabRun.OrderID, FabRun.PartName, FabRun.Finish, FabRun.Batch)
        ' All four flags are reset first, so a side with no matching rows stays off. Locations
        ' other than the four names are ignored after trimming and upper-casing.
        bTopHasFabs = False : bBottomHasFabs = False : bFrontHasFabs = False : bBackHasFabs = False
        For i As Integer = 0 To dvSides.Count - 1
            Select Case NullCheckStr(dvSides(i)("FabLocation")).Trim.ToUpper
                Case "TOP" : bTopHasFabs = True
                Case "BOTTOM" : bBottomHasFabs = True
                Case "FRONT" : bFrontHasFabs = True
                Case "BACK" : bBackHasFabs = True
            End Select
        Next
        ' The panels are enabled here directly, because the CheckedChanged handlers ignore changes
        ' while bLoadingScreenData is True.
        tsTopOnOff.Checked = bTopHasFabs : tlpTop.Enabled = bTopHasFabs
        tsBottomOnOff.Checked = bBottomHasFabs : tlpBottom.Enabled = bBottomHasFabs
        tsFrontOnOff.Checked = bFrontHasFabs : tlpFront.Enabled = bFrontHasFabs
        tsBackOnOff.Checked = bBackHasFabs : tlpBack.Enabled = bBackHasFabs
        ' A side's OK button is red when that side has fabs and gray when it has none.
        btnOkTop.BackColor = If(bTopHasFabs, Color.Red, Color.Gray)
        btnOkBottom.BackColor = If(bBottomHasFabs, Color.Red, Color.Gray)
        btnOkFront.BackColor = If(bFrontHasFabs, Color.Red, Color.Gray)
        btnOKBack.BackColor = If(bBackHasFabs, Color.Red, Color.Gray)

        txtSawFeed.Text = SquareFeed.ToString
        txtMiterFeed.Text = MiterFeed.ToString
        txtBevelFeed.Text = BevelFeed.ToString

        ' The unique fabs grid is filled before RefreshToolInfo, which reloads the drill library
        ' and the four tool() slots from the combo texts set above.
        ShowUniqueFabs(fgUniqueFabs)
        RefreshToolInfo()
        WhitenTextboxes()

        bLoading = False
        bLoadingScreenData = False
        Exit Sub
ErrorHandler:
        bLoading = False
        bLoadingScreenData = False
        SafelyDisplayError(Err.Description, "")
    End Sub

    ' The switches turn a spindle's tool panel on or off for this run.
    Private Sub tsTopOnOff_CheckedChanged(sender As Object, e As EventArgs) Handles tsTopOnOff.CheckedChanged
        ' The handler acts only on switch changes made outside LoadScreen, while
        ' bLoadingScreenData is False.
        If Not bLoadingScreenData Then tlpTop.Enabled = tsTopOnOff.Checked
    End Sub

    Private Sub tsBottomOnOff_CheckedChanged(sender As Object, e As EventArgs) Handles tsBottomOnOff.CheckedChanged
        If Not bLoadingScreenData Then tlpBottom.Enabled = tsBottomOnOff.Checked
    End Sub

    Private Sub tsFrontOnOff_CheckedChanged(sender As Object, e As EventArgs) Handles tsFrontOnOff.CheckedChanged
        If Not bLoadingScreenData Then tlpFront.Enabled = tsFrontOnOff.Checked
    End Sub

    Private Sub tsBackOnOff_CheckedChanged(sender As Object, e As EventArgs) Handles tsBackOnOff.CheckedChanged
        If Not bLoadingScreenData Then tlpBack.Enabled = tsBackOnOff.Checked
    End Sub

    ''' <summary>
    ''' LOAD moves a spindle to its tool-load position; the button then reads PARK, which moves the
    ''' spindle back out of the way.
    ''' </summary>
    Private Sub LoadOrParkTool(ByVal btn As Button, ByVal sSpindle As String, ByVal iParkMotor As Integer)
        ' The button's own text is the only record of whether the spindle is loaded or parked. If
        ' an error occurs, the button is re-enabled with its text unchanged.
        On Error GoTo ErrorHandler
        frmMain.Cursor = Cursors.WaitCursor
        ' The button stays disabled while the machine call runs, so a second click can't start
        ' another move.
        btn.Enabled = False
        ' SMStop is always called, because it is evaluated first. SystemHalt is cleared only when
        ' SMStop returns False while SystemHalt is set.
        If Not Yas1.SMStop(0, False) AndAlso SystemHalt Then SystemHalt = False
        If btn.Text = "LOAD" Then
            ' Stop_Button(0) is cleared before loading so that a stop pressed during this load can
            ' be detected when the spindle is later parked.
            Stop_Button(0) = False
            Yas1.LoadTools(sSpindle, -1, "", False, False)
            btn.BackColor = Color.Red
            btn.Text = "PARK"
        Else
            ' The park move is skipped when iParkMotor is -1. If Stop_Button(0) was set by the
            ' time the move returns, all runs are halted.
            If iParkMotor <> -1 Then Yas1.SMMove(0.125, iParkMotor, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Halt_ALL_Runs()
            btn.BackColor = Color.DimGray
            btn.Text = "LOAD"
        End If
        btn.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        btn.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each LOAD button passes its spindle name and the value used for its park move: mTX for TOP,
    ''' mBX for BOTTOM, mFZ for FRONT and mBackZ for BACK.
    ''' </summary>
    Private Sub btnLoadTop_Click(sender As Object, e As EventArgs) Handles btnLoadTop.Click
        LoadOrParkTool(btnLoadTop, "TOP", mTX)
    End Sub

    Private Sub btnLoadBottom_Click(sender As Object, e As EventArgs) Handles btnLoadBottom.Click
        LoadOrParkTool(btnLoadBottom, "BOTTOM", mBX)
    End Sub

    Private Sub btnLoadFront_Click(sender As Object, e As EventArgs) Handles btnLoadFront.Click
        LoadOrParkTool(btnLoadFront, "FRONT", mFZ)
    End Sub

    Private Sub btnLoadBack_Click(sender As Object, e As EventArgs) Handles btnLoadBack.Click
        LoadOrParkTool(btnLoadBack, "BACK", mBackZ)
    End Sub

    ''' <summary>
    ''' Same keypad round trip as the bevel feed, for the miter feed text box.
    ''' </summary>
    Private Sub btnMiterFeed_Click(sender As Object, e As EventArgs) Handles btnMiterFeed.Click
        frmKeypad.sValue = txtMiterFeed.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMiterFeed.Text = frmKeypad.sValue
    End Sub

    ''' <summary>
    ''' PullPart is set before the parts library screen opens, naming the part this run is for.
    ''' </summary>
    Private Sub btnPartsLibrary_Click(sender As Object, e As EventArgs) Handles btnPartsLibrary.Click
        ctlPartsLibrary.PullPart = FabRun.PartName
        ShowScreen(ShowScreenTypes.PartsLibrary, True, False, True)
    End Sub

    ''' <summary>
    ''' The main menu is shown with the second ShowScreen flag True, unlike the tool and parts
    ''' library calls here, which pass False.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

End Class
