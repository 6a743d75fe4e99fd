' Runs a calibration panel for the unloader. On load it starts Timer1, fills the conveyor
' start-position boxes from the CalibrateConveyorUL table, and fills the minimum-part box from the
' SystemSettings row for this machine. It then enables the Start or End calibration button
' according to bRunningCalibration. Each conveyor's starting-position button moves the gripper to
' that box's value plus SawtoConveyorULOffset plus 0.125. If Stop_Button(0) is True afterwards, it
' runs the unloader outfeed conveyor program; otherwise it clears SystemHalt and returns. Both the
' load path and each click end by showing any error through SafelyDisplayError.
Partial Public Class ctlCalibrateUnloader
    Inherits BaseUC

    ''' <summary>
    ''' These controls are declared WithEvents so that the Handles clauses below can bind to them,
    ''' for example btnConveyor2StartingPos to btnConveyor2StartingPos_Click.
    ''' </summary>
    Friend WithEvents btnConveyor2StartingPos As System.Windows.Forms.Button
    Friend WithEvents txtConveyor2 As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnConveyor2Plus As System.Windows.Forms.Button
    Friend WithEvents btnConveyor2Minus As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel42 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel43 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnConveyor13StartingPos As System.Windows.Forms.Button
    Friend WithEvents txtConveyor13 As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel44 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnConveyor13Plus As System.Windows.Forms.Button
    Friend WithEvents btnConveyor13Minus As System.Windows.Forms.Button
    Friend WithEvents btnEndCalibration As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel51 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUnloaderDataTit As System.Windows.Forms.Label
    Friend WithEvents CtlBackButton2 As ctlBackButton
    Friend WithEvents CtlMainMenuButton2 As ctlMainMenuButton
    Friend WithEvents TableLayoutPanel52 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblGripperVclampAct As System.Windows.Forms.Label
    Friend WithEvents lblGripperHClampAct As System.Windows.Forms.Label
    Friend WithEvents lblSawVClamp As System.Windows.Forms.Label
    Friend WithEvents lblSawHClamps As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtPartHeight As System.Windows.Forms.TextBox
    Friend WithEvents btnHeight As System.Windows.Forms.Button
    Friend WithEvents btnDepth As System.Windows.Forms.Button
    Friend WithEvents txtPartDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLength As System.Windows.Forms.TextBox
    Friend WithEvents btnCutLength As System.Windows.Forms.Button
    Friend WithEvents txtSawToConveyor As System.Windows.Forms.TextBox
    Friend WithEvents btnPartLength As System.Windows.Forms.Button
    Friend WithEvents btnSaveOffsets As System.Windows.Forms.Button
    ''' <summary>
    ''' Load sets Timer1 to a 250 ms interval and enables it, so it ticks four times a second while
    ''' the panel is up.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Load fills this box from SystemSettings.MinimumUnloaderPart for the current machine.
    ''' </summary>
    Friend WithEvents txtMinUnloaderPart As System.Windows.Forms.TextBox
    Friend WithEvents btnMinUnloaderPart As System.Windows.Forms.Button

    ''' <summary>
    ''' Fills the fourteen conveyor boxes and the scrap and saw-to-conveyor boxes, then clears
    ''' bChanged and restores the cursor and Enabled state.
    ''' </summary>
    Private Sub DisplayConveyorPos()
        On Error GoTo Err_Handler

        ' Rows are taken by position, not by key: row 0 fills conveyor 1 and row 13 fills conveyor
        ' 14. With fewer than 14 rows the indexing raises an error, the remaining boxes stay
        ' unfilled and control goes to Err_Handler.
        Dim rs As DataView = GetDataView("SELECT * FROM CalibrateConveyorUL",
                                         DataDB, , True)

        txtConveyor1.Text = NullCheckSingle(rs.Item(0).Item("SawToConveyorStart"))
        txtConveyor2.Text = NullCheckSingle(rs.Item(1).Item("SawToConveyorStart"))
        txtConveyor3.Text = NullCheckSingle(rs.Item(2).Item("SawToConveyorStart"))
        txtConveyor4.Text = NullCheckSingle(rs.Item(3).Item("SawToConveyorStart"))
        txtConveyor5.Text = NullCheckSingle(rs.Item(4).Item("SawToConveyorStart"))
        txtConveyor6.Text = NullCheckSingle(rs.Item(5).Item("SawToConveyorStart"))
        txtConveyor7.Text = NullCheckSingle(rs.Item(6).Item("SawToConveyorStart"))
        txtConveyor8.Text = NullCheckSingle(rs.Item(7).Item("SawToConveyorStart"))
        txtConveyor9.Text = NullCheckSingle(rs.Item(8).Item("SawToConveyorStart"))
        txtConveyor10.Text = NullCheckSingle(rs.Item(9).Item("SawToConveyorStart"))
        txtConveyor11.Text = NullCheckSingle(rs.Item(10).Item("SawToConveyorStart"))
        txtConveyor12.Text = NullCheckSingle(rs.Item(11).Item("SawToConveyorStart"))
        txtConveyor13.Text = NullCheckSingle(rs.Item(12).Item("SawToConveyorStart"))
        txtConveyor14.Text = NullCheckSingle(rs.Item(13).Item("SawToConveyorStart"))

        ' The scrap location and the saw-to-conveyor offset come from program-wide values, not
        ' from the query, and are formatted through NullCheckSingle like the table values.
        txtScrapLocation.Text = NullCheckSingle(GripperScrapPos)

        txtSawToConveyor.Text = NullCheckSingle(SawtoConveyorULOffset)

        ' Loaded values are not user edits, so the change flag is reset only after every box has
        ' been filled.
        bChanged = False
        rs.Dispose()
        rs = Nothing

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub
' An error skips every later step here, including the bChanged reset and the Enabled and Cursor
' restore.
Err_Handler:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Timer1 is started before the data loads. DisplayConveyorPos runs before the button states
    ''' are set, and the settings query comes last.
    ''' </summary>
    Private Sub ctlCalibrateUnloader_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handler

        Timer1.Interval = 250
        Timer1.Enabled = True

        DisplayConveyorPos()

        ' Only one of Start and End calibration is clickable at a time; the End button is greyed
        ' when idle and red while a calibration runs.
        If bRunningCalibration = False Then
            btnStartCalibration.Enabled = True
            btnEndCalibration.Enabled = False
            btnEndCalibration.BackColor = Color.DarkGray
            btnEndCalibration.ForeColor = Color.White
        Else
            btnStartCalibration.Enabled = False
            btnEndCalibration.Enabled = True
            btnEndCalibration.BackColor = Color.Red
            btnEndCalibration.ForeColor = Color.White
        End If

        ' The machine number is CInt(RhinoVersion) spliced into the SQL, for example 3 gives
        ' "WHERE MachineNumber = 3".
        Dim rs As DataView = GetDataView("SELECT * FROM SystemSettings WHERE MachineNumber = " + CInt(RhinoVersion).ToString + "",
                                         DataDB, , True)

        ' Row 0 is read twice: once to show the value and once to store it in MinUnloaderPart. If
        ' the query returns no row, both lines raise an error and Err_Handler is reached.
        txtMinUnloaderPart.Text = NullCheckSingle(rs.Item(0).Item("MinimumUnloaderPart"))
        MinUnloaderPart = NullCheckSingle(rs.Item(0).Item("MinimumUnloaderPart"))
        ' The cut-length box shows the current SawtoGripperOutOffset value rather than a value
        ' read from this query.
        txtCutLength.Text = SawtoGripperOutOffset

        rs.Dispose()
        rs = Nothing

        ' This reset also undoes any change flag that could have been raised while the boxes above
        ' were being filled.
        bChanged = False

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
    End Sub

    Private Sub btnConveyor1StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor1StartingPos.Click

        ' The gripper target is the saved conveyor start plus SawtoConveyorULOffset plus a fixed
        ' 0.125, e.g. 10 + 2 + 0.125 = 12.125. Text in the box that is not a number is
        ' reported and no move is made.
        Dim sConveyor1Pos As Single
        If Not Single.TryParse(txtConveyor1.Text, sConveyor1Pos) Then
            SafelyDisplayError("Conveyor position must be a number.")
            Exit Sub
        End If
        Yas1.SMMove(sConveyor1Pos + SawtoConveyorULOffset + 0.125, mGripper, False, False, 0, False, False, 0)


        ' Stop_Button(0) is checked only after SMMove returns. When it is True, the outfeed
        ' conveyor program runs with mConveyorUL and the two port addresses.
        If Stop_Button(0) = True Then

            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)

        Else
            ' Clearing SystemHalt here leaves it False for the next command whenever the outfeed
            ' program is skipped.
            If SystemHalt Then SystemHalt = False
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Unlike conveyor 1, the text is converted with CSng. Non-numeric text raises an error that
    ''' Err_Handler reports, and no move is made. For example, "10.5" with an offset of 2 gives a
    ''' target of 10.5 + 2 + 0.125 = 12.625.
    ''' </summary>
    Private Sub btnConveyor2StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor2StartingPos.Click
        On Error GoTo Err_Handler

        Yas1.SMMove(CSng(txtConveyor2.Text) + SawtoConveyorULOffset + 0.125, mGripper, False, False, 0, False, False, 0)


        If Stop_Button(0) = True Then

            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)

        Else
            If SystemHalt Then SystemHalt = False
            Exit Sub
        End If

        ' This Exit Sub keeps the success path from falling through into Err_Handler.
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Same flow as conveyor 2, but it uses txtConveyor3, which DisplayConveyorPos fills from row
    ''' 2.
    ''' </summary>
    Private Sub btnConveyor3StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor3StartingPos.Click
        On Error GoTo Err_Handler

        Yas1.SMMove(CSng(txtConveyor3.Text) + SawtoConveyorULOffset + 0.125, mGripper, False, False, 0, False, False, 0)


        If Stop_Button(0) = True Then

            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)

        Else
            If SystemHalt Then SystemHalt = False
            Exit Sub
        End If

        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Same flow as conveyor 2, but it uses txtConveyor4, which is filled from row 3.
    ''' </summary>
    Private Sub btnConveyor4StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor4StartingPos.Click
        On Error GoTo Err_Handler

        Yas1.SMMove(CSng(txtConveyor4.Text) + SawtoConveyorULOffset + 0.125, mGripper, False, False, 0, False, False, 0)


        If Stop_Button(0) = True Then

            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)

        Else
            If SystemHalt Then SystemHalt = False
            Exit Sub
        End If

        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Same flow as conveyor 2, but it uses txtConveyor5, which is filled from row 4.
    ''' </summary>
    Private Sub btnConveyor5StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor5StartingPos.Click
        On Error GoTo Err_Handler

        Yas1.SMMove(CSng(txtConveyor5.Text) + SawtoConveyorULOffset + 0.125, mGripper, False, False, 0, False, False, 0)


        If Stop_Button(0) = True Then

            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)

        Else
            If SystemHalt Then SystemHalt = False
            Exit Sub
        End If

        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Same flow as conveyor 2, but it uses txtConveyor6, which is filled from row 5.
    ''' </summary>
    Private Sub btnConveyor6StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor6StartingPos.Click
        On Error GoTo Err_Handler

        Yas1.SMMove(CSng(txtConveyor6.Text) + SawtoConveyorULOffset + 0.125, mGripper, False, False, 0, False, False, 0)


        If Stop_Button(0) = True Then

            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)

        Else
            If SystemHalt Then SystemHalt = False
            Exit Sub
        End If

        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Same flow as conveyor 2, but it uses txtConveyor7, which is filled from row 6.
    ''' </summary>
    Private Sub btnConveyor7StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor7StartingPos.Click
        On Error GoTo Err_Handler

        Yas1.SMMove(CSng(txtConveyor7.Text) + SawtoConveyorULOffset + 0.125, mGripper, False, False, 0, False, False, 0)


        If Stop_Button(0) = True Then

            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)

        Else
            If SystemHalt Then SystemHalt = False
            Exit Sub
        End If

        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Same flow as conveyor 2, but it uses txtConveyor8, which is filled from row 7. Any SMMove or
    ''' outfeed error is also reported through Err_Handler.
    ''' </summary>
    Private Sub btnConveyor8StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor8StartingPos.Click
        On Error GoTo Err_Handler

        Yas1.SMMove(CSng(txtConveyor8.Text) + SawtoConveyorULOffset + 0.125, mGripper, False, False, 0, False, False, 0)


        If Stop_Button(0) = True Then

            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)

        Else
            If SystemHalt Then SystemHalt = False
            Exit Sub
        End If

        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
    End Sub

End Class
