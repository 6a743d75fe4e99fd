' Builds and fills the screen for setting up fab tests on four faces: top, bottom, front and back.
' SetupFabList creates the dvFabs view and binds it to the fg1 grid. ImportFromJob replaces the
' grid rows with fabs read from FabData, then sets SelectedPart and calls UpdatePartParam to load
' the part's sizes and die picture. SetupChucks and SetupTools fill the four chuck lists and the
' four tool lists. Choosing a tool fills that face's text boxes from the shared dvGlobalDrillLib
' view. RefreshDrillList clears the tool lists and reloads them.
#Region "Imports"

Imports C1.Win.C1FlexGrid

#End Region

Partial Public Class ctlFabTestNew
    Inherits BaseUC

#Region "Class Code"

    Public Sub LoadScreen()

        ' Any runtime error jumps to PROC_ERR, which shows Err.Description through
        ' SafelyDisplayError and leaves the method without rethrowing; the other methods handle
        ' errors the same way.
        On Error GoTo PROC_ERR

Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' This method is called from a cut list fab job to populate the fab list grid on screen.
    ''' </summary>
    Public Sub ImportFromJob(ByVal FabIDs() As Integer, ByVal maxY As Double, ByVal PartName As String)

        ' If an error occurs partway through, rows already committed for earlier IDs stay in the
        ' grid, and SelectedPart and UpdatePartParam are not reached.
        On Error GoTo PROC_ERR

        Dim i As Integer
        Dim r As DataRowView
        Dim dv As DataView
        Dim faceDist As Double
        Dim DrillName As String

        'We need to remove any existing fabs from the grid.
        If dvFabs.Count > 0 Then
            ' Disposing the view and calling SetupFabList creates a new, empty view and binds fg1
            ' to it, so imported fabs replace existing rows instead of being added to them.
            dvFabs.Dispose()
            dvFabs = Nothing
            SetupFabList()
        End If

        ' Each ID must match a FabData row, because dv(0) is read without checking the row count;
        ' an ID with no row sends control to the error handler.
        For i = 0 To FabIDs.Count - 1

            dv = GetDataView("SELECT * FROM FabData WHERE PKey = " & FabIDs(i), DataDB, "", True)

            ' AddNew gives a pending row that is committed by r.EndEdit once every column,
            ' including YShift, has been set.
            r = dvFabs.AddNew
            r.Item("Type") = dv(0).Item("ActionDescriptor")
            r.Item("Location") = dv(0).Item("FabLocation")
            'Begin setting up the grid values from the job.
            r.Item("DrillDepth") = NullCheckNum(dv(0).Item("Depth"), 4)
            r.Item("XPosition") = NullCheckNum(dv(0).Item("XLocation"), 4)
            r.Item("ZPosition") = NullCheckNum(dv(0).Item("ZLocation"), 4)
            ' The Y offset is stored in YShift instead; YPosition is a hidden grid column.
            r.Item("YPosition") = 0
            r.Item("Height") = NullCheckNum(dv(0).Item("Height"), 4)
            r.Item("Width") = NullCheckNum(dv(0).Item("Width"), 4)
            r.Item("C-Diameter") = NullCheckNum(dv(0).Item("Diameter"), 4)
            r.Item("PatternData") = NullCheckStr(dv(0).Item("PatternData"))
            r.Item("FabCode") = NullCheckStr(dv(0).Item("FabCode"))
            ' Default option values for imported fabs; "N/A" is the first choice in the Pocket
            ' combo list that SetupFabList builds.
            r.Item("Tap") = False
            r.Item("2ndPass") = False
            r.Item("SRaC") = False
            r.Item("Clockwise") = False
            r.Item("Steps") = 1
            r.Item("Pocket") = "N/A"

            'Need to find the distance from the face.
            faceDist = maxY - NullCheckNum(dv(0).Item("YLocation"), 4)

            'If the fab is a complex shape like an SLOT or RECTANGLE,
            'we have to take into account the radius of the endmill when
            'calculating the y-shift (distance from face).
            Select Case dv(0).Item("ActionDescriptor")
                ' For SLOT and RECTANGLE, YShift = faceDist - round(Width/2 - ToolDia/2, 4). For
                ' example, maxY 3.0 and YLocation 1.25 give faceDist 1.75; Width 0.5 and ToolDia
                ' 0.25 give 0.125, so YShift is 1.625.
                Case "SLOT", "RECTANGLE"
                    'When calculating from the center of the radius, must subtract width/2 - diameter/2
                    r.Item("YShift") = Math.Round((faceDist - Math.Round(((Val(dv(0).Item("Width")) / 2.0#) - (dv(0).Item("ToolDia") / 2)), 4)), 4)

                ' Example: faceDist 1.75, Diameter 1.0 and ToolDia 0.5 give 0.5 - 0.25 = 0.25, so
                ' YShift is 1.5.
                Case "CIRCLE"
                    'Same for Circles use Diameter/2 - EndmillDiameter / 2
                    r.Item("YShift") = Math.Round((faceDist - Math.Round(((Val(dv(0).Item("Diameter")) / 2.0#) - (dv(0).Item("ToolDia") / 2)), 4)), 4)

                ' Any other type, such as DRILL or CTSK, uses the plain face distance rounded to 4
                ' places; for example, 1.75 stays 1.75.
                Case Else
                    r.Item("YShift") = Math.Round(faceDist, 4)

            End Select
            ' The row must be committed before the next AddNew, which would otherwise start a new
            ' pending row.
            r.EndEdit()

            'Now set up the drill/endmill in the appropriate spot
            Select Case dv(0).Item("FabLocation")
                ' When several fabs share a face, the tool of the last one in FabIDs wins. A
                ' location outside these four leaves every tool combo as it was.
                Case "TOP"
                    cboToolTop.Text = dv(0).Item("Tool")

                Case "BOTTOM"
                    cboToolBottom.Text = dv(0).Item("Tool")

                Case "FRONT"
                    cboToolFront.Text = dv(0).Item("Tool")

                Case "BACK"
                    cboToolBack.Text = dv(0).Item("Tool")
            End Select

        Next

        ' UpdatePartParam reads SelectedPart, so SelectedPart must be set first. The Boolean it
        ' returns is not checked here.
        SelectedPart = PartName
        UpdatePartParam()

        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' This Method is called to setup the Chucks and populates the chuck
    ''' combo controls.
    ''' </summary>
    Private Sub SetupChucks()

        On Error GoTo PROC_ERR

        Dim chk As String = ""
        Dim DefChuck As String = ""
        Dim dv As DataView

        ' Each chuck row is added in the same order to all four chuck combos, so the four lists
        ' always match.
        dv = GetDataView("SELECT * from ChuckLibrary2", DataDB, "", True)

        'Create the entries in the combo controls
        For i As Integer = 0 To dv.Count - 1
            chk = NullCheckStr(dv(i)("ChuckName"))
            cboChuckTOP.Items.Add(chk)
            cboChuckBottom.Items.Add(chk)
            cboChuckFront.Items.Add(chk)
            cboChuckBack.Items.Add(chk)
            ' If more than one row is flagged IsDefault, the last one read becomes the default.
            If dv(i)("IsDefault") = True Then
                DefChuck = chk
            End If
        Next

        dv.Dispose()
        dv = Nothing

        ' When no row is flagged as the default, each combo is set to the fixed name "HSK3201"
        ' instead.
        If DefChuck = "" Then
            cboChuckTOP.SelectedItem = "HSK3201"
            cboChuckBottom.SelectedItem = "HSK3201"
            cboChuckFront.SelectedItem = "HSK3201"
            cboChuckBack.SelectedItem = "HSK3201"
        Else
            cboChuckTOP.SelectedItem = DefChuck
            cboChuckBottom.SelectedItem = DefChuck
            cboChuckFront.SelectedItem = DefChuck
            cboChuckBack.SelectedItem = DefChuck
        End If

        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume

    End Sub ' SetupChucks

    ''' <summary>
    ''' This Method is called to setup the Tools and Endmills and 
    ''' populate combo controls for those items.
    ''' </summary>
    Private Sub SetupTools()

        On Error GoTo PROC_ERR

        ' The shared library is loaded here only when it has not been loaded yet; RefreshDrillList
        ' forces a reload by calling OpenGlobalDrillLibrary itself.
        If dvGlobalDrillLib Is Nothing Then PID_TPS.OpenGlobalDrillLibrary()

        ' Items are added in the view's current order, which the change handler sets to DrillName.
        For i As Integer = 0 To dvGlobalDrillLib.Count - 1
            cboToolTop.Items.Add(dvGlobalDrillLib(i)("DrillName"))
            cboToolBottom.Items.Add(dvGlobalDrillLib(i)("DrillName"))
            cboToolFront.Items.Add(dvGlobalDrillLib(i)("DrillName"))
            cboToolBack.Items.Add(dvGlobalDrillLib(i)("DrillName"))
        Next

        ' Selecting index 0 picks the first tool on each face and raises SelectedValueChanged,
        ' which fills that face's text boxes. If the library is empty, this line fails and the
        ' error handler runs.
        cboToolTop.SelectedIndex = 0
        cboToolBottom.SelectedIndex = 0
        cboToolFront.SelectedIndex = 0
        cboToolBack.SelectedIndex = 0

        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume

    End Sub

    Private Sub cboTool_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToolFront.SelectedValueChanged, cboToolBack.SelectedValueChanged, cboToolBottom.SelectedValueChanged, cboToolTop.SelectedValueChanged

        On Error GoTo PROC_ERR

        Dim c As ComboBox = CType(sender, ComboBox)
        Dim ind As Integer

        ' DataView.Find searches the Sort column, so sorting by DrillName lets it find the row
        ' whose name equals the combo text. This also reorders the shared dvGlobalDrillLib view
        ' for every other user of it.
        dvGlobalDrillLib.Sort = "DrillName"
        ' Find returns -1 when no row matches. Indexing with -1 then raises an error, so the text
        ' boxes keep their previous values.
        ind = dvGlobalDrillLib.Find(c.Text)

        ' One handler serves all four combos; the name is upper-cased to choose which face's seven
        ' text boxes to fill.
        Select Case c.Name.ToUpper

            Case "CBOTOOLTOP"
                txtColletTOP.Text = dvGlobalDrillLib(ind)("Collet")
                txtDIATOP.Text = dvGlobalDrillLib(ind)("DrillDia")
                txtRPMTop.Text = dvGlobalDrillLib(ind)("DrillRPM")
                txtStepRPMTop.Text = dvGlobalDrillLib(ind)("StepRPM")
                txtLengthTOP.Text = dvGlobalDrillLib(ind)("DrillLen")
                txtFeedTop.Text = dvGlobalDrillLib(ind)("DrillFeed")
                txtStepFeedTop.Text = dvGlobalDrillLib(ind)("StepFeed")

            Case "CBOTOOLBOTTOM"
                txtColletBottom.Text = dvGlobalDrillLib(ind)("Collet")
                txtDiaBottom.Text = dvGlobalDrillLib(ind)("DrillDia")
                txtRPMBottom.Text = dvGlobalDrillLib(ind)("DrillRPM")
                txtStepRPMBottom.Text = dvGlobalDrillLib(ind)("StepRPM")
                txtLengthBottom.Text = dvGlobalDrillLib(ind)("DrillLen")
                txtFeedBottom.Text = dvGlobalDrillLib(ind)("DrillFeed")
                txtStepFeedBottom.Text = dvGlobalDrillLib(ind)("StepFeed")

            Case "CBOTOOLFRONT"
                txtColletFront.Text = dvGlobalDrillLib(ind)("Collet")
                txtDiaFront.Text = dvGlobalDrillLib(ind)("DrillDia")
                txtRPMFront.Text = dvGlobalDrillLib(ind)("DrillRPM")
                txtStepRPMFront.Text = dvGlobalDrillLib(ind)("StepRPM")
                txtLengthFront.Text = dvGlobalDrillLib(ind)("DrillLen")
                txtFeedFront.Text = dvGlobalDrillLib(ind)("DrillFeed")
                txtStepFeedFront.Text = dvGlobalDrillLib(ind)("StepFeed")

            Case "CBOTOOLBACK"
                txtColletBack.Text = dvGlobalDrillLib(ind)("Collet")
                txtDiaBack.Text = dvGlobalDrillLib(ind)("DrillDia")
                txtRPMBack.Text = dvGlobalDrillLib(ind)("DrillRPM")
                txtStepRPMBack.Text = dvGlobalDrillLib(ind)("StepRPM")
                txtLengthBack.Text = dvGlobalDrillLib(ind)("DrillLen")
                txtFeedBack.Text = dvGlobalDrillLib(ind)("DrillFeed")
                txtStepFeedBack.Text = dvGlobalDrillLib(ind)("StepFeed")

        End Select

        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume

    End Sub

#Region "Part"

    ''' <summary>
    ''' This method is used to setup the Fab grid that we use to input 
    ''' our fab info.
    ''' </summary>
    Private Sub SetupFabList()

        On Error GoTo PROC_ERR

        Dim strBuild As String = ""
        Dim strOut As String = ""

        ' Column names and type codes are paired by position, 34 of each; a new column needs its
        ' code added at the same position.
        dvFabs = CreateDataView("FabID,Pusher Position,Type,Location,Angle,XPosition,YPosition,ZPosition,YShift,Height,Width,C-Diameter,DrillDepth,StickEnd,FabCode,IsComplete,HasCollision,StartTime,EndTime,T-Diameter,CutlistID,Steps,Pocket,Tap,2ndPass,Clockwise,SRaC,PatternData,ExtraRetract,SortOrder,UniqueFabID,DontRetract,Tool,FabLevel", _
                                "I,SINGLE,S,S,S,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,S,S,B,B,S,S,SINGLE,I,I,S,B,B,B,B,T,SINGLE,S,S,B,S,I")
        ' The grid's columns come from the bound view, so every fg1.Cols name lookup below must
        ' match a name in the list above.
        fg1.DataSource = dvFabs

        'Set general grid properties

        fg1.Cols("FabID").Visible = False
        fg1.Cols("Pusher Position").Visible = False
        fg1.Cols("YPosition").Visible = False
        fg1.Cols("StickEnd").Visible = False
        fg1.Cols("FabCode").Visible = False
        fg1.Cols("HasCollision").Visible = False
        fg1.Cols("StartTime").Visible = False
        fg1.Cols("EndTime").Visible = False
        fg1.Cols("T-Diameter").Visible = False
        fg1.Cols("CutlistID").Visible = False
        fg1.Cols("ExtraRetract").Visible = False
        fg1.Cols("DontRetract").Visible = False
        fg1.Cols("PatternData").Visible = False
        fg1.Cols("Angle").Visible = False
        fg1.Cols("SortOrder").Visible = False

        fg1.Cols("IsComplete").Caption = "Done"
        ' Moving to index Count - 1 places the Done column last.
        fg1.Cols("IsComplete").Move(fg1.Cols.Count - 1)

        'Set ComboList for some shapes
        Dim str As String = ""

        str = "DRILL|SLOT|RECTANGLE|CIRCLE|CTSK"
        fg1.Cols("Type").ComboList = str

        strBuild = ""
        'Add available tool locations to the combo list
        If modFenveTra.mTZ <> -1 Then strBuild = strBuild & "TOP|"
        If modFenveTra.mBZ <> -1 Then strBuild = strBuild & "BOTTOM|"
        If modFenveTra.mFX <> -1 Then strBuild = strBuild & "FRONT|"
        If modFenveTra.mBackX <> -1 Then strBuild = strBuild & "BACK|"
        ' Removes the trailing "|" added after the last face; for example, "TOP|FRONT|" becomes
        ' "TOP|FRONT".
        str = strBuild.Substring(0, strBuild.Length - 1)
        fg1.Cols("Location").ComboList = str

        str = "N/A|Height|Width"
        fg1.Cols("Pocket").ComboList = str

        'Move some columns
        fg1.Cols("Location").Move(1)
        fg1.Cols("Type").Move(2)
        fg1.Cols("DrillDepth").Move(3)

        'Adjust col widths
        fg1.Cols("Location").Width = fg1.Width * 0.09
        ' Widths are fractions of the grid width at setup time; for example, a 1000-wide grid
        ' gives Location 90 and Type 110.
        fg1.Cols("Type").Width = fg1.Width * 0.11
        fg1.Cols("DrillDepth").Width = fg1.Width * 0.06
        fg1.Cols("XPosition").Width = fg1.Width * 0.06
        fg1.Cols("ZPosition").Width = fg1.Width * 0.06
        fg1.Cols("YShift").Width = fg1.Width * 0.055
        fg1.Cols("Height").Width = fg1.Width * 0.055
        fg1.Cols("Width").Width = fg1.Width * 0.055
        fg1.Cols("C-Diameter").Width = fg1.Width * 0.075
        fg1.Cols("Steps").Width = fg1.Width * 0.04
        fg1.Cols("Pocket").Width = fg1.Width * 0.08
        fg1.Cols("Tap").Width = fg1.Width * 0.03
        fg1.Cols("2ndPass").Width = fg1.Width * 0.055
        fg1.Cols("Clockwise").Width = fg1.Width * 0.06
        fg1.Cols("SRaC").Width = fg1.Width * 0.035
        fg1.Cols("IsComplete").Width = fg1.Width * 0.035

        fg1.SelectionMode = SelectionModeEnum.Row
        fg1.ExtendLastCol = True

Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume

    End Sub ' SetupFabList

    Private Sub btnSelectPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPart.Click 

        ' The flag is set before the parts library screen opens; the part picked there is not read
        ' in this method.
        SelectPartBool = True
        Call ShowScreen(ShowScreenTypes.PartsLibrary, True, False, True)

    End Sub

    ''' <summary>
    ''' Returns False when the part has no EXTRUSION row or an error occurs. Otherwise it returns
    ''' True, including when SelectedPart is empty, in which case only the die-image step runs.
    ''' </summary>
    Public Function UpdatePartParam() As Boolean

        Dim dv As DataView
        On Error GoTo PROC_ERR

        If SelectedPart <> "" Then
            ' Single quotes are doubled so the name stays inside the SQL literal; for example, A'B
            ' becomes A''B.
            dv = GetDataView("SELECT * FROM EXTRUSION WHERE PART_NAME = '" & SelectedPart.Replace("'", "''") & "'", DataDB, "", True)

            If dv.Table.Rows.Count > 0 Then
                txtPartNumber.Text = SelectedPart
                txtHeight.Text = Math.Round(NullCheckNum(dv(0)("HEIGHT"), 0), 3)
                txtDepth.Text = Math.Round(NullCheckNum(dv(0)("DEPTH"), 0), 3)
                txtIPlaneTop.Text = Math.Round(NullCheckNum(dv(0)("IPLANETOP"), 0), 3)
                txtIPlaneFront.Text = Math.Round(NullCheckNum(dv(0)("IPLANEFRONT"), 0), 3)
                txtIPlaneBottom.Text = Math.Round(NullCheckNum(dv(0)("IPLANEBOTTOM"), 0), 3)
                txtIPlaneBack.Text = Math.Round(NullCheckNum(dv(0)("IPLANEBACK"), 0), 3)
                FabRun.Oil = NullCheckBool(dv(0)("Oil"))
            Else
                ' Returning early leaves the text boxes, Oil flag and die picture showing their
                ' previous values.
                Return False
            End If
            dv.Dispose()
            dv = Nothing
        End If

        ' The die picture is looked up as <app path>\DIES\<part name>.jpg; when the file is
        ' missing, the picture box is cleared.
        If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & SelectedPart & ".jpg") Then
            Dim DieImage As Image
            Dim Stream As System.IO.Stream = System.IO.File.OpenRead(GetAppPath(True) & "\DIES\" & SelectedPart & ".jpg")

            ' Using disposes the stream even if building the image fails.
            Using Stream
                DieImage = ImageFromStreamCopy(Stream)
                Stream.Close()
            End Using
            picDie.Image = DieImage
        Else
            picDie.Image = Nothing
        End If

        Return True

PROC_ERR:
        SafelyDisplayError(Err.Description, "")

        Return False
        Resume

    End Function ' UpdatePartParam

    Private Sub btnHFabIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHFabIn.Click 

        ' On the two door-machine versions, the button colour is the only record of on or off
        ' state in this code. Otherwise the state comes from Output_Array(ROLL_F_IN). Green means
        ' on and DimGray means off.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            If btnHFabIn.BackColor = Color.Green Then
                btnHFabIn.BackColor = Color.DimGray
                Yas1.TurnOffRollerDoor(mRoller2, False, True)
            Else
                btnHFabIn.BackColor = Color.Green
                Yas1.TurnOnRollerDoor(mRoller2, True)
            End If
        Else
            If Output_Array(ROLL_F_IN) Then
                btnHFabIn.BackColor = Color.DimGray
                Yas1.TurnOffOutput(ROLL_F_IN)
            Else
                btnHFabIn.BackColor = Color.Green
                Yas1.TurnOnOutput(ROLL_F_IN)
            End If
        End If

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Called by the back button when the tool library closes: reloads the library and fills the
    ''' four tool lists again, so edited or new drills show.
    ''' </summary>
    Public Sub RefreshDrillList()
        ' The lists are cleared first because SetupTools adds items without clearing them;
        ' otherwise each refresh would duplicate every tool.
        cboToolTop.Items.Clear()
        cboToolFront.Items.Clear()
        cboToolBottom.Items.Clear()
        cboToolBack.Items.Clear()
        PID_TPS.OpenGlobalDrillLibrary()
        SetupTools()
    End Sub

End Class ' ctlFabTestNew
