' Manages the carousel and spindle tool-assignment screen. It loads the stored tool names for
' twenty carousel slots, four spindle positions and two grippers from CarouselLibrary and
' DrillAssignments into combo boxes. It detects when the boxes differ from the stored rows, and
' writes edits back, resolving each name to a DrillLib key. SetupScreen loads the boxes and then
' colours them. The save button writes the edits and, on a real machine, moves the robot. The exit
' button offers to save pending edits before it returns to the main menu. The shared DataChanged
' flag links change detection to saving, and bLoading marks the span in which the boxes are being
' filled programmatically.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports YaskawaControls
Imports YaskawaControlsInterpolated
Imports System.ServiceModel
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports MSIYaskawa

Partial Public Class ctlCarouselLibrary
    Inherits BaseUC

    ''' <summary>
    ''' Refreshes the stored names from DrillLib before reading them, so the boxes show each drill's
    ''' current library name rather than a name saved under an older spelling. bLoading is True only
    ''' while the boxes are being filled.
    ''' </summary>
    Private Sub LoadCarouselAndAssignments()
        On Error GoTo ErrorHandler
        Dim dvCarousel As DataView
        Dim dvTools As DataView
        Dim i As Integer

        bLoading = True

        ' Only rows whose ToolID matches a DrillLib PKey are touched; a row whose ToolID matches
        ' no library entry (for example 0) keeps whatever ToolName it already had. The same
        ' statement is repeated below for the spindle and gripper table.
        modDbsUtils.ExecuteSQL("UPDATE A SET A.ToolName = B.DrillName " _
                             & "FROM CarouselLibrary A " _
                             & "INNER JOIN DrillLib B ON A.ToolID = B.PKey " _
                             & "WHERE (A.ToolName <> B.DrillName)", modDbsUtils.DataDB)

        modDbsUtils.ExecuteSQL("UPDATE A SET A.ToolName = B.DrillName " _
                             & "FROM DrillAssignments A " _
                             & "INNER JOIN DrillLib B ON A.ToolID = B.PKey " _
                             & "WHERE (A.ToolName <> B.DrillName)", modDbsUtils.DataDB)

        ' Ordering by LocationNumber makes view index 0 feed cboTool1 and index 19 feed cboTool20.
        ' The table must hold at least twenty rows; with fewer, Item raises an error, the handler
        ' reports it, and the remaining boxes keep their previous text.
        dvCarousel = modDbsUtils.GetDataView("SELECT * FROM CarouselLibrary ORDER BY LocationNumber", modDbsUtils.DataDB, "", True)

        cboTool1.Text = NullCheckStr(dvCarousel.Item(0)("ToolName"))
        cboTool2.Text = NullCheckStr(dvCarousel.Item(1)("ToolName"))
        cboTool3.Text = NullCheckStr(dvCarousel.Item(2)("ToolName"))
        cboTool4.Text = NullCheckStr(dvCarousel.Item(3)("ToolName"))
        cboTool5.Text = NullCheckStr(dvCarousel.Item(4)("ToolName"))
        cboTool6.Text = NullCheckStr(dvCarousel.Item(5)("ToolName"))
        cboTool7.Text = NullCheckStr(dvCarousel.Item(6)("ToolName"))
        cboTool8.Text = NullCheckStr(dvCarousel.Item(7)("ToolName"))
        cboTool9.Text = NullCheckStr(dvCarousel.Item(8)("ToolName"))
        cboTool10.Text = NullCheckStr(dvCarousel.Item(9)("ToolName"))
        cboTool11.Text = NullCheckStr(dvCarousel.Item(10)("ToolName"))
        cboTool12.Text = NullCheckStr(dvCarousel.Item(11)("ToolName"))
        cboTool13.Text = NullCheckStr(dvCarousel.Item(12)("ToolName"))
        cboTool14.Text = NullCheckStr(dvCarousel.Item(13)("ToolName"))
        cboTool15.Text = NullCheckStr(dvCarousel.Item(14)("ToolName"))
        cboTool16.Text = NullCheckStr(dvCarousel.Item(15)("ToolName"))
        cboTool17.Text = NullCheckStr(dvCarousel.Item(16)("ToolName"))
        cboTool18.Text = NullCheckStr(dvCarousel.Item(17)("ToolName"))
        cboTool19.Text = NullCheckStr(dvCarousel.Item(18)("ToolName"))
        cboTool20.Text = NullCheckStr(dvCarousel.Item(19)("ToolName"))

        ' DrillAssignments is keyed by position name, so sorting on Drill lets Find locate each
        ' position directly. A position with no row shows EMPTY instead of leaving stale text in
        ' its box.
        dvTools = modDbsUtils.GetDataView("SELECT * FROM DrillAssignments", modDbsUtils.DataDB, "", True)
        dvTools.Sort = "Drill"

        i = dvTools.Find("TOP")
        If i > -1 Then cboTopSpindle.Text = NullCheckStr(dvTools.Item(i)("ToolName")) Else cboTopSpindle.Text = "EMPTY"
        i = dvTools.Find("BOTTOM")
        If i > -1 Then cboBottomSpindle.Text = NullCheckStr(dvTools.Item(i)("ToolName")) Else cboBottomSpindle.Text = "EMPTY"
        i = dvTools.Find("BACK")
        If i > -1 Then cboBackSpindle.Text = NullCheckStr(dvTools.Item(i)("ToolName")) Else cboBackSpindle.Text = "EMPTY"
        i = dvTools.Find("FRONT")
        If i > -1 Then cboFrontSpindle.Text = NullCheckStr(dvTools.Item(i)("ToolName")) Else cboFrontSpindle.Text = "EMPTY"
        ' Gripper rows also carry a Crossed flag; when the row is missing, the checkbox is cleared
        ' along with the name.
        i = dvTools.Find("GRIPPERC1")
        If i > -1 Then
            cboGripperC1Red.Text = NullCheckStr(dvTools.Item(i)("ToolName"))
            chkGripperRed1Crossed.Checked = NullCheckBool(dvTools.Item(i)("Crossed"))
        Else
            cboGripperC1Red.Text = "EMPTY"
            chkGripperRed1Crossed.Checked = False
        End If
        i = dvTools.Find("GRIPPERC2")
        If i > -1 Then
            cboGripperC2Blue.Text = NullCheckStr(dvTools.Item(i)("ToolName"))
            chkGripperBlue2Crossed.Checked = NullCheckBool(dvTools.Item(i)("Crossed"))
        Else
            cboGripperC2Blue.Text = "EMPTY"
            chkGripperBlue2Crossed.Checked = False
        End If

        dvTools.Dispose()
        dvTools = Nothing

        dvCarousel.Dispose()
        dvCarousel = Nothing

        ' The Crossed tick is meaningless without a tool, so it is forced off when a gripper box
        ' is blank or holds EMPTY in any case or padding. For example, a stored name of "empty "
        ' with Crossed set still loads unchecked.
        If cboGripperC1Red.Text.Trim = "" Or cboGripperC1Red.Text.ToUpper.Trim = "EMPTY" Then chkGripperRed1Crossed.Checked = False
        If cboGripperC2Blue.Text.Trim = "" Or cboGripperC2Blue.Text.ToUpper.Trim = "EMPTY" Then chkGripperBlue2Crossed.Checked = False

        bLoading = False
        Exit Sub

' Any failure while reading is shown to the operator, and the method returns without finishing the
' fill.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Empties the dropdown lists of the two gripper boxes and the twenty carousel boxes; the four
    ''' spindle boxes keep their lists.
    ''' </summary>
    Private Sub ClearComboBoxes()
        cboGripperC1Red.Items.Clear()
        cboGripperC2Blue.Items.Clear()
        cboTool1.Items.Clear()
        cboTool2.Items.Clear()
        cboTool3.Items.Clear()
        cboTool4.Items.Clear()
        cboTool5.Items.Clear()
        cboTool6.Items.Clear()
        cboTool7.Items.Clear()
        cboTool8.Items.Clear()
        cboTool9.Items.Clear()
        cboTool10.Items.Clear()
        cboTool11.Items.Clear()
        cboTool12.Items.Clear()
        cboTool13.Items.Clear()
        cboTool14.Items.Clear()
        cboTool15.Items.Clear()
        cboTool16.Items.Clear()
        cboTool17.Items.Clear()
        cboTool18.Items.Clear()
        cboTool19.Items.Clear()
        cboTool20.Items.Clear()
    End Sub

    ''' <summary>
    ''' Entry point for showing the screen. The selected tool is reset first, and colouring runs
    ''' only after the boxes have been reloaded, so it works on freshly loaded values.
    ''' </summary>
    Public Sub SetupScreen()
        modFenveTra.SelectedTool = ""
        LoadCarouselAndAssignments()
        SetToolColors()
    End Sub

    ''' <summary>
    ''' Saves the edits, then refreshes the colours; the robot steps run only after the database has
    ''' been updated.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        On Error GoTo ErrorHandler

        SaveChanges()

        SetToolColors()

        ' Robot motion is skipped entirely in Demo mode or when no robot is available. A position
        ' reading below 1 prompts the operator to recover from the pendant. After the
        ' pick-and-place write, the position is read again: exactly 43 gets a single move to 43,
        ' and any other value goes through RobotRecovery.
        If Not Demo AndAlso bRobotAvailable Then
            Robot_position = Yas1.Read_robot_position(True)
            If Robot_position < 1 Then
                CALTENIX.OPTMSG("RECOVER FROM PENDANT TO HOME", False)
            End If
            Yas1.YasControlSigma7.xWriteRobotPickAndPlaceTool(False)
            Robot_position = Yas1.Read_robot_position(True)
            If Robot_position = 43 Then
                Yas1.Move_Robot_ONE_Move(43, False)
            Else
                Yas1.RobotRecovery()
            End If
        End If
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' CheckForChanges may prompt and save before the screen is left. The control's reference is
    ''' dropped only after the main menu has been shown.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        CheckForChanges()
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        CurctlCarouselLibrary = Nothing
    End Sub

    ''' <summary>
    ''' Compares every box with its stored row. The first difference sets DataChanged and jumps
    ''' straight to CleanUp, so the later comparisons are skipped. A position whose row is missing
    ''' is not compared at all. If a change is flagged, the operator is asked whether to save, and a
    ''' yes runs SaveChanges.
    ''' </summary>
    Public Sub CheckForChanges()
        On Error GoTo ErrorHandler
        Dim dvTools As DataView
        Dim dvCarousel As DataView
        Dim i As Integer
        Dim ToolNum As Integer
        Dim Msg As String
        Msg = ""

        ' Only the columns used in the comparisons are fetched; sorting on Drill allows keyed
        ' lookups by position name.
        dvTools = modDbsUtils.GetDataView("SELECT Pkey, Drill, ToolName, Crossed FROM DrillAssignments", modDbsUtils.DataDB, "", True)
        dvTools.Sort = "Drill"
        i = dvTools.Find("TOP")
        If i > -1 Then
            If cboTopSpindle.Text <> NullCheckStr(dvTools.Item(i)("ToolName")) Then
                DataChanged = True
                GoTo CleanUp
            End If
        End If
        i = dvTools.Find("FRONT")
        If i > -1 Then
            If cboFrontSpindle.Text <> NullCheckStr(dvTools.Item(i)("ToolName")) Then
                DataChanged = True
                GoTo CleanUp
            End If
        End If
        i = dvTools.Find("BOTTOM")
        If i > -1 Then
            If cboBottomSpindle.Text <> NullCheckStr(dvTools.Item(i)("ToolName")) Then
                DataChanged = True
                GoTo CleanUp
            End If
        End If
        i = dvTools.Find("BACK")
        If i > -1 Then
            If cboBackSpindle.Text <> NullCheckStr(dvTools.Item(i)("ToolName")) Then
                DataChanged = True
                GoTo CleanUp
            End If
        End If
        i = dvTools.Find("GRIPPERC1")
        If i > -1 Then
            If cboGripperC1Red.Text <> NullCheckStr(dvTools.Item(i)("ToolName")) Then
                DataChanged = True
                GoTo CleanUp
            End If
            ' A gripper counts as changed if either its tool name or its Crossed tick differs from
            ' the stored row.
            If NullCheckBool(dvTools.Item(i)("Crossed")) <> chkGripperRed1Crossed.Checked Then
                DataChanged = True
                GoTo CleanUp
            End If
        End If
        i = dvTools.Find("GRIPPERC2")
        If i > -1 Then
            If cboGripperC2Blue.Text <> NullCheckStr(dvTools.Item(i)("ToolName")).ToString Then
                DataChanged = True
                GoTo CleanUp
            End If
            If NullCheckBool(dvTools.Item(i)("Crossed")) <> chkGripperBlue2Crossed.Checked Then
                DataChanged = True
                GoTo CleanUp
            End If
        End If


        ' Sorting on LocationNumber lets Find take the slot number parsed from a box name.
        dvCarousel = modDbsUtils.GetDataView("SELECT * FROM CarouselLibrary ORDER BY LocationNumber", modDbsUtils.DataDB, "", True)
        dvCarousel.Sort = "LocationNumber"

        For Each ctl As Control In TableLayoutPanel6.Controls
            If TypeOf (ctl) Is ComboBox Then
                Dim cbo As ComboBox = ctl
                ' The slot number comes from the control's name: "cboTool12" becomes "12" after
                ' Replace, and Val turns that into 12, which Find then looks up as LocationNumber
                ' 12. Only combo boxes inside TableLayoutPanel6 are visited, so boxes placed
                ' elsewhere are not compared.
                If cbo.Name.ToUpper.Contains("cboTool".ToUpper) Then
                    ToolNum = Val(cbo.Name.Replace("cboTool", ""))

                    i = dvCarousel.Find(ToolNum)
                    If i > -1 Then
                        If cbo.Text <> NullCheckStr(dvCarousel.Item(i)("ToolName")) Then
                            DataChanged = True
                            dvCarousel.Dispose()
                            dvCarousel = Nothing
                            GoTo CleanUp
                        End If
                    End If
                End If
            End If
        Next

        dvCarousel.Dispose()
        dvCarousel = Nothing

' Reached both after the first detected difference and after every comparison has matched.
CleanUp:
        dvTools.Dispose()
        dvTools = Nothing

        ' DataChanged is a shared flag, so a value already set before this call also triggers the
        ' prompt. Either answer returns here without reaching the reset below.
        If DataChanged Then
            Dim ans As String = "DO YOU WANT TO SAVE YOUR CHANGES?"
            If (CALTENIX.OptYesNo(ans, False, 0.0F)) Then
                SaveChanges()
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        ' Reached only when no change was flagged, so the flag is cleared.
        DataChanged = False
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Every box name is matched against DrillLib by DrillName. A match stores the library PKey as
    ''' ToolID. A name with no match is replaced by EMPTY with ToolID 0, so free text typed into a
    ''' box never reaches the database as a tool. Carousel rows are written first, then spindle and
    ''' gripper rows.
    ''' </summary>
    Private Sub SaveChanges()
        On Error GoTo ErrorHandler
        'save carousel positions
        'save spindles
        Dim clsData As DataCls
        Dim dvDrillList As DataView
        Dim drv As DataRowView
        Dim i As Integer
        Dim n As Integer
        Dim intID As Integer

        'get drills table
        dvDrillList = modDbsUtils.GetDataView("SELECT PKey, DrillName FROM DrillLib", modDbsUtils.DataDB, "", True)
        dvDrillList.Sort = "DrillName"

        'setup dataview for CarouselLibrary

        clsData = New DataCls("SELECT * FROM CarouselLibrary", modDbsUtils.DataDB, True, True, True)
        clsData.DT.DefaultView.Sort = "LocationNumber"

        For Each ctl As Control In TableLayoutPanel6.Controls
            If TypeOf (ctl) Is ComboBox Then
                Dim cbo As ComboBox = ctl
                intID = 0
                If cbo.Name.ToUpper.Contains("cboTool".ToUpper) Then
                    ' Names whose remainder does not parse to a number give 0 and are skipped by
                    ' the check below. A slot number with no matching row is also skipped, so no
                    ' rows are ever added here.
                    intID = Val(cbo.Name.Replace("cboTool", ""))
                    If intID > 0 Then
                        i = clsData.DT.DefaultView.Find(intID)
                        If i > -1 Then
                            drv = clsData.DT.DefaultView.Item(i)
                            drv("ToolName") = cbo.Text

                            ' For example, if cboTool3 holds a name not present in DrillLib, slot
                            ' 3 is saved as EMPTY with ToolID 0, even though ToolName was set to
                            ' the typed text a line earlier.
                            n = dvDrillList.Find(cbo.Text)
                            If n > -1 Then
                                drv("ToolID") = modDbsUtils.NullCheckLong(dvDrillList.Item(n)("PKey"))
                            Else
                                drv("ToolName") = "EMPTY"
                                drv("ToolID") = 0
                            End If
                            ' Assigning through a DataRowView opens an edit on the row; EndEdit
                            ' commits it so the change is part of the table when UpdateTable runs.
                            drv.EndEdit()
                        End If
                    End If
                End If
            End If
        Next

        ' The carousel table is written and released before the spindle and gripper table is
        ' opened.
        clsData.UpdateTable()
        clsData.Dispose()
        clsData = Nothing


        'save spindle positions
        clsData = New DataCls("SELECT * FROM DrillAssignments", modDbsUtils.DataDB, True, True, True)
        clsData.DT.DefaultView.Sort = "Drill"

        ' Each position is updated only when its row exists; a missing row is skipped rather than
        ' created. Assignments here go straight through the view items without an EndEdit.
        i = clsData.DT.DefaultView.Find("TOP")
        If i > -1 Then
            clsData.DT.DefaultView.Item(i)("ToolName") = cboTopSpindle.Text
            n = dvDrillList.Find(cboTopSpindle.Text)
            If n > -1 Then
                clsData.DT.DefaultView.Item(i)("ToolID") = modDbsUtils.NullCheckLong(dvDrillList.Item(n)("PKey"))
            Else
                clsData.DT.DefaultView.Item(i)("ToolName") = "EMPTY"
                clsData.DT.DefaultView.Item(i)("ToolID") = 0
            End If
        End If
        i = clsData.DT.DefaultView.Find("BOTTOM")
        If i > -1 Then
            clsData.DT.DefaultView.Item(i)("ToolName") = cboBottomSpindle.Text
            n = dvDrillList.Find(cboBottomSpindle.Text)
            If n > -1 Then
                clsData.DT.DefaultView.Item(i)("ToolID") = modDbsUtils.NullCheckLong(dvDrillList.Item(n)("PKey"))
            Else
                clsData.DT.DefaultView.Item(i)("ToolName") = "EMPTY"
                clsData.DT.DefaultView.Item(i)("ToolID") = 0
            End If
        End If
        i = clsData.DT.DefaultView.Find("BACK")
        If i > -1 Then
            clsData.DT.DefaultView.Item(i)("ToolName") = cboBackSpindle.Text
            n = dvDrillList.Find(cboBackSpindle.Text)
            If n > -1 Then
                clsData.DT.DefaultView.Item(i)("ToolID") = modDbsUtils.NullCheckLong(dvDrillList.Item(n)("PKey"))
            Else
                clsData.DT.DefaultView.Item(i)("ToolName") = "EMPTY"
                clsData.DT.DefaultView.Item(i)("ToolID") = 0
            End If
        End If
        i = clsData.DT.DefaultView.Find("FRONT")
        If i > -1 Then
            clsData.DT.DefaultView.Item(i)("ToolName") = cboFrontSpindle.Text
            n = dvDrillList.Find(cboFrontSpindle.Text)
            If n > -1 Then
                clsData.DT.DefaultView.Item(i)("ToolID") = modDbsUtils.NullCheckLong(dvDrillList.Item(n)("PKey"))
            Else
                clsData.DT.DefaultView.Item(i)("ToolName") = "EMPTY"
                clsData.DT.DefaultView.Item(i)("ToolID") = 0
            End If
        End If
        i = clsData.DT.DefaultView.Find("GRIPPERC1")
        If i > -1 Then
            clsData.DT.DefaultView.Item(i)("ToolName") = cboGripperC1Red.Text
            n = dvDrillList.Find(cboGripperC1Red.Text)
            If n > -1 Then
                clsData.DT.DefaultView.Item(i)("ToolID") = modDbsUtils.NullCheckLong(dvDrillList.Item(n)("PKey"))
            Else
                clsData.DT.DefaultView.Item(i)("ToolName") = "EMPTY"
                clsData.DT.DefaultView.Item(i)("ToolID") = 0
            End If
            ' The Crossed tick is stored as shown, even when the name fell back to EMPTY; the load
            ' step clears the tick on display in that case.
            clsData.DT.DefaultView.Item(i)("Crossed") = chkGripperRed1Crossed.Checked
        End If
        i = clsData.DT.DefaultView.Find("GRIPPERC2")
        If i > -1 Then
            clsData.DT.DefaultView.Item(i)("ToolName") = cboGripperC2Blue.Text
            n = dvDrillList.Find(cboGripperC2Blue.Text)
            If n > -1 Then
                clsData.DT.DefaultView.Item(i)("ToolID") = modDbsUtils.NullCheckLong(dvDrillList.Item(n)("PKey"))
            Else
                clsData.DT.DefaultView.Item(i)("ToolName") = "EMPTY"
                clsData.DT.DefaultView.Item(i)("ToolID") = 0
            End If
            clsData.DT.DefaultView.Item(i)("Crossed") = chkGripperBlue2Crossed.Checked
        End If

        clsData.UpdateTable()
        clsData.Dispose()
        clsData = Nothing
        dvDrillList.Dispose()
        dvDrillList = Nothing

        ' After both tables are written, the carousel is reloaded and the colours refreshed, and
        ' DataChanged is cleared so exiting does not prompt again. An error before this point
        ' skips the reset.
        LOAD_CAROUSEL()
        SetToolColors()
        DataChanged = False
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Maps a number to one label and paints it red with white text. 1 to 20 are the carousel
    ''' slots, 21 is top, 22 front, 23 bottom, 24 back, 25 gripper C1 and 26 gripper C2. Note that
    ''' front and bottom follow a different order here than in the load step. Any other number
    ''' leaves every label unchanged.
    ''' </summary>
    Private Sub ChangeLabelColorRed(ByVal ToolNumber As Integer)

        Select Case ToolNumber
            Case 1
                lblTool1.BackColor = Color.Red
                lblTool1.ForeColor = Color.White
            Case 2
                lblTool2.BackColor = Color.Red
                lblTool2.ForeColor = Color.White
            Case 3
                lblTool3.BackColor = Color.Red
                lblTool3.ForeColor = Color.White
            Case 4
                lblTool4.BackColor = Color.Red
                lblTool4.ForeColor = Color.White
            Case 5
                lblTool5.BackColor = Color.Red
                lblTool5.ForeColor = Color.White
            Case 6
                lblTool6.BackColor = Color.Red
                lblTool6.ForeColor = Color.White
            Case 7
                lblTool7.BackColor = Color.Red
                lblTool7.ForeColor = Color.White
            Case 8
                lblTool8.BackColor = Color.Red
                lblTool8.ForeColor = Color.White
            Case 9
                lblTool9.BackColor = Color.Red
                lblTool9.ForeColor = Color.White
            Case 10
                lblTool10.BackColor = Color.Red
                lblTool10.ForeColor = Color.White
            Case 11
                lblTool11.BackColor = Color.Red
                lblTool11.ForeColor = Color.White
            Case 12
                lblTool12.BackColor = Color.Red
                lblTool12.ForeColor = Color.White
            Case 13
                lblTool13.BackColor = Color.Red
                lblTool13.ForeColor = Color.White
            Case 14
                lblTool14.BackColor = Color.Red
                lblTool14.ForeColor = Color.White
            Case 15
                lblTool15.BackColor = Color.Red
                lblTool15.ForeColor = Color.White
            Case 16
                lblTool16.BackColor = Color.Red
                lblTool16.ForeColor = Color.White
            Case 17
                lblTool17.BackColor = Color.Red
                lblTool17.ForeColor = Color.White
            Case 18
                lblTool18.BackColor = Color.Red
                lblTool18.ForeColor = Color.White
            Case 19
                lblTool19.BackColor = Color.Red
                lblTool19.ForeColor = Color.White
            Case 20
                lblTool20.BackColor = Color.Red
                lblTool20.ForeColor = Color.White
            Case 21
                lblTopSpindle.BackColor = Color.Red
                lblTopSpindle.ForeColor = Color.White
            Case 22
                lblFrontSpindle.BackColor = Color.Red
                lblFrontSpindle.ForeColor = Color.White
            Case 23
                lblBottomSpindle.BackColor = Color.Red
                lblBottomSpindle.ForeColor = Color.White
            Case 24
                lblBackSpindle.BackColor = Color.Red
                lblBackSpindle.ForeColor = Color.White
            Case 25
                lblGripperC1.BackColor = Color.Red
                lblGripperC1.ForeColor = Color.White
            Case 26
                lblGripperC2.BackColor = Color.Red
                lblGripperC2.ForeColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Green counterpart using the same numbering; for example 24 paints lblBackSpindle green, and
    ''' a value outside 1 to 26 does nothing.
    ''' </summary>
    Private Sub ChangeLabelColorGreen(ByVal ToolNumber As Integer)

        Select Case ToolNumber
            Case 1
                lblTool1.BackColor = Color.Green
                lblTool1.ForeColor = Color.White
            Case 2
                lblTool2.BackColor = Color.Green
                lblTool2.ForeColor = Color.White
            Case 3
                lblTool3.BackColor = Color.Green
                lblTool3.ForeColor = Color.White
            Case 4
                lblTool4.BackColor = Color.Green
                lblTool4.ForeColor = Color.White
            Case 5
                lblTool5.BackColor = Color.Green
                lblTool5.ForeColor = Color.White
            Case 6
                lblTool6.BackColor = Color.Green
                lblTool6.ForeColor = Color.White
            Case 7
                lblTool7.BackColor = Color.Green
                lblTool7.ForeColor = Color.White
            Case 8
                lblTool8.BackColor = Color.Green
                lblTool8.ForeColor = Color.White
            Case 9
                lblTool9.BackColor = Color.Green
                lblTool9.ForeColor = Color.White
            Case 10
                lblTool10.BackColor = Color.Green
                lblTool10.ForeColor = Color.White
            Case 11
                lblTool11.BackColor = Color.Green
                lblTool11.ForeColor = Color.White
            Case 12
                lblTool12.BackColor = Color.Green
                lblTool12.ForeColor = Color.White
            Case 13
                lblTool13.BackColor = Color.Green
                lblTool13.ForeColor = Color.White
            Case 14
                lblTool14.BackColor = Color.Green
                lblTool14.ForeColor = Color.White
            Case 15
                lblTool15.BackColor = Color.Green
                lblTool15.ForeColor = Color.White
            Case 16
                lblTool16.BackColor = Color.Green
                lblTool16.ForeColor = Color.White
            Case 17
                lblTool17.BackColor = Color.Green
                lblTool17.ForeColor = Color.White
            Case 18
                lblTool18.BackColor = Color.Green
                lblTool18.ForeColor = Color.White
            Case 19
                lblTool19.BackColor = Color.Green
                lblTool19.ForeColor = Color.White
            Case 20
                lblTool20.BackColor = Color.Green
                lblTool20.ForeColor = Color.White
            Case 21
                lblTopSpindle.BackColor = Color.Green
                lblTopSpindle.ForeColor = Color.White
            Case 22
                lblFrontSpindle.BackColor = Color.Green
                lblFrontSpindle.ForeColor = Color.White
            Case 23
                lblBottomSpindle.BackColor = Color.Green
                lblBottomSpindle.ForeColor = Color.White
            Case 24
                lblBackSpindle.BackColor = Color.Green
                lblBackSpindle.ForeColor = Color.White
            Case 25
                lblGripperC1.BackColor = Color.Green
                lblGripperC1.ForeColor = Color.White
            Case 26
                lblGripperC2.BackColor = Color.Green
                lblGripperC2.ForeColor = Color.White
        End Select
    End Sub

End Class
