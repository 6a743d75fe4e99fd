Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>
''' The calibration screens and dialogs on the started program with the simulated controllers: each
''' opened from where the program opens it, its buttons clicked, the axes and database read back.
''' </summary>
Public Class CalibrationTests
    Implements IDisposable
    Public Sub New()
        TestHost.Start()
    End Sub

    ''' <summary>Each test ends on the main menu, where the program returns after a job.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestHost.Answers.Clear()
        TestHost.AnswerNo = 0
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Application.DoEvents()
    End Sub

    Private Shared Function Setting(Column As String) As Double
        Return CDbl(TestHost.Rows("SELECT " & Column & " FROM SystemSettings WHERE MachineNumber = @p0", CInt(RhinoVersion))(0)(0))
    End Function

    Private Shared Function Count(Table As String) As Integer
        Return TestHost.Rows("SELECT * FROM " & Table).Count
    End Function

    ''' <summary>The messages shown since the test counted Before of them.</summary>
    Private Shared Function MessagesSince(Before As Integer) As List(Of String)
        Return TestHost.Messages.Skip(Before).ToList()
    End Function

    Private Shared Function OpenFromMenu(Of T As Control)(Button As Func(Of ctlCalibrationMenu, Button)) As T
        ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
        TestHost.ClickAndAnswer(Button(Shown(Of ctlCalibrationMenu)()))
        Return Shown(Of T)()
    End Function

    <Fact>
    Public Sub PlungerCalibrationMeasuresAndSavesThePlungerOffset()
        Dim was As Single = PlungerOffset
        Try
            PlungerOffset = 0.5
            PID_TPS.Update_defaults()
            Dim cal As ctlCalibratePlunger = OpenFromMenu(Of ctlCalibratePlunger)(Function(m) m.btnCalibratePlunger)
            TestHost.Click(cal.btnCalibrate)
            ' The plunger reads the same at rest and plunged on this machine: no offset.
            Assert.Equal(0.0, CDbl(PlungerOffset), 4)
            Assert.Equal(0.0, Setting("PlungerOffset"), 4)
            Assert.Equal("PLUNGER OFFSET = 0", cal.Label1.Text)
        Finally
            PlungerOffset = was
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub DrillCalibrationButtonsEnterTheValuesSaveTheScreenAndApplyTheMeasurements()
        ShowScreen(ShowScreenTypes.CalibrateDrills, True, False, True)
        Dim cal As ctlCalibrateDrills = Shown(Of ctlCalibrateDrills)()
        Dim entries As New List(Of Tuple(Of Button, TextBox, String)) From {
            Tuple.Create(cal.btnTopIPlane, cal.txtTopIPlane, "1.1"),
            Tuple.Create(cal.btnFrontIPlane, cal.txtFrontIPlane, "1.2"),
            Tuple.Create(cal.btnBottomIPlane, cal.txtBottomIPlane, "1.3"),
            Tuple.Create(cal.btnBackIPlane, cal.txtBackIPlane, "1.4"),
            Tuple.Create(cal.btnTrim, cal.txtTrim, "0.25"),
            Tuple.Create(cal.btnCutLength, cal.txtCutLength, "6.5"),
            Tuple.Create(cal.btnSawSetting, cal.txtSawSetting, "2"),
            Tuple.Create(cal.btnQty, cal.txtQty, "3")}
        For Each x In entries
            TestHost.AnswerKeypad(x.Item3)
            TestHost.ClickAndAnswer(x.Item1)
            Assert.Equal(x.Item3, x.Item2.Text)
        Next
        TestHost.Click(cal.btnSave)
        Dim dv As DataView = modDbsUtils.GetDataView("SELECT * FROM CalibrateDrillsSettings", modDbsUtils.DataDB, "", False)
        Assert.Equal(1, dv.Count)
        Assert.Equal(1.4, CDbl(dv(0)("IPlaneBack")), 4)
        Assert.Equal(0.25, CDbl(dv(0)("Trim")), 4)
        Assert.Equal(6.5, CDbl(dv(0)("CutLength")), 4)
        Assert.Equal(2, CInt(dv(0)("SawSetting")))
        Assert.Equal(3, CInt(dv(0)("Quantity")))

        ' ENTER VALUES applies the measurements of the heads switched on (none here) and logs
        ' every tool index; the screen then reads back what SAVE stored.
        For Each ts In {cal.tsTopON, cal.tsFrontON, cal.tsBottomON, cal.tsBackON}
            ts.Checked = False
        Next
        Dim logged As Integer = Count("ToolIndexLog")
        Dim shownBefore As Integer = TestHost.Messages.Count
        TestHost.Click(cal.btnEnterValues)
        Assert.Contains("TOOL INDEXES CALIBRATED", MessagesSince(shownBefore))
        Assert.True(Count("ToolIndexLog") > logged)
        Assert.Equal("6.5", cal.txtCutLength.Text)
    End Sub

    ''' <summary>
    ''' The first press of the top head's LOAD sends the top drill to its tool-loading position and
    ''' offers PARK; the second parks it and offers LOAD again.
    ''' </summary>
    <Fact>
    Public Sub DrillCalibrationLoadTopMovesTheTopDrillToLoadingAndParkBringsItBack()
        ShowScreen(ShowScreenTypes.CalibrateDrills, True, False, True)
        Dim cal As ctlCalibrateDrills = Shown(Of ctlCalibrateDrills)()
        TestHost.Click(cal.btnLoadTop)
        Assert.Equal("PARK", cal.btnLoadTop.Text)
        Assert.Equal(MaxDim(mTX) - 0.125, Yas1.SMPosition(mTX, False), 3)
        TestHost.Click(cal.btnLoadTop)
        Assert.Equal("LOAD", cal.btnLoadTop.Text)
        Assert.Equal(0.125, Yas1.SMPosition(mTX, False), 3)
    End Sub

    ''' <summary>
    ''' On a 1400 with a back head and the door cabinet, the back head's LOAD sends back X to 0.125
    ''' above its own minimum (here 2) and offers PARK.
    ''' </summary>
    <Fact>
    Public Sub DrillCalibrationLoadBackOnADoorCabinetMovesBackXAboveItsOwnMinimum()
        Try
            TestHost.UseModel(RV.v1400, Motors:="backx 18, backy 19, backz 20")
            TestHost.Sql("UPDATE MotorSettings SET min_dim = 2 WHERE MachineNumber = @p0 AND motor_number = 18", CInt(RV.v1400))
            PID_TPS.Load_Defaults()
            bHasDoorMachineCabinet = True
            Yas1.SMMove(50, mBackX)
            ShowScreen(ShowScreenTypes.CalibrateDrills, True, False, True)
            Dim cal As ctlCalibrateDrills = Shown(Of ctlCalibrateDrills)()
            TestHost.Click(cal.btnLoadBack)
            Assert.Equal("PARK", cal.btnLoadBack.Text)
            Assert.Equal(2.125, Yas1.SMPosition(mBackX, False), 3)
        Finally
            bHasDoorMachineCabinet = False
            TestHost.UseSeedModel()
        End Try
    End Sub

    <Fact>
    Public Sub ManualDrillCalibrationAddsTheMeasuredErrorToTheToolIndex()
        Dim was As Single = ToolIndex(mFZ)
        Try
            ShowScreen(ShowScreenTypes.CalibrateDrills, True, False, True)
            Dim cal As ctlCalibrateDrills = Shown(Of ctlCalibrateDrills)()
            Dim logged As Integer = Count("ToolIndexLog")
            Dim shownBefore As Integer = TestHost.Messages.Count
            TestHost.AnswerDialog(Of frmManualDrillCalibration)(Sub(f)
                                                                   f.txtFrontZ.Text = "1"
                                                                   f.txtFrontMeasuredZ.Text = "0.9"
                                                                   f.btnEnterValues.PerformClick()
                                                               End Sub)
            TestHost.ClickAndAnswer(cal.btnManualAdjustment)
            Assert.Contains("TOOL INDEXES CALIBRATED", MessagesSince(shownBefore))
            Assert.Equal(was + 0.1, ToolIndex(mFZ), 3)
            Assert.Equal(was + 0.1, MotorValue(mFZ, "tool_index"), 3)
            Assert.True(Count("ToolIndexLog") > logged)
        Finally
            ToolIndex(mFZ) = was
            PID_TPS.Update_defaults()
        End Try
    End Sub

    ''' <summary>
    ''' A bevel saw is three motors of the machine's MotorSettings (bevel angle, stroke and drive);
    ''' the seed machine has none, so the test gives it them and takes them away again.
    ''' </summary>
    <Fact>
    Public Sub BevelSawCalibrationBehindThePasscodeAdjustsAndSavesTheKerfAndTheYOffset()
        Dim wasKerf As Single = BevelKerf
        Dim m As Integer = CInt(RhinoVersion)
        Try
            modDbsUtils.ExecuteSQL("INSERT INTO MotorSettings (motor_name, motor_number, MachineNumber, min_dim, max_dim, calibration, tool_index, motor_direction) VALUES " &
                                   "('bevelangle', 18, " & m & ", 0, 180, 1, 0, 1), ('bevelstroke', 19, " & m & ", 0, 10, 1, 0, 1), ('beveldrive', 20, " & m & ", 0, 0, 1, 0, 1)", modDbsUtils.DataDB)
            PID_TPS.Load_Defaults()
            Assert.Equal(18, mBevel)

            ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
            Dim menu As ctlCalibrationMenu = Shown(Of ctlCalibrationMenu)()
            Assert.True(menu.btnCalibrateBevel.Visible)
            TestHost.AnswerKeypad(CStr(MainPasscode))
            TestHost.ClickAndAnswer(menu.btnCalibrateBevel)
            Dim cal As ctlCalibrateBevelSaw = Shown(Of ctlCalibrateBevelSaw)()

            ' Kerf: a cut of 5 measured 4.98 means the bevel saw takes 0.02 more.
            TestHost.AnswerKeypad("5")
            TestHost.ClickAndAnswer(cal.btnCutLength)
            ' START's test cut needs stock at the eyes; the entry it unlocks when the cut is done is
            ' unlocked here instead.
            cal.tlpKerfEnter.Enabled = True
            TestHost.AnswerKeypad("4.98")
            TestHost.ClickAndAnswer(cal.btnMeasuredKerf)
            TestHost.Click(cal.btnEnterMeasuredKerf)
            Assert.Equal(Math.Round(wasKerf + 0.02, 4), CDbl(BevelKerf), 4)
            Assert.Equal(Math.Round(wasKerf + 0.02, 4), Setting("BevelKerf"), 4)
            Assert.False(cal.tlpKerfEnter.Enabled)

            ' Y offset: a cut of 10 measured 9.9 moves the bevel stroke's offset by 0.1.
            TestHost.AnswerKeypad("10")
            TestHost.ClickAndAnswer(cal.Button3)
            TestHost.AnswerKeypad("9.9")
            TestHost.ClickAndAnswer(cal.Button6)
            TestHost.Click(cal.Button7)
            Assert.Equal(0.1, YOffset(19), 4)
            Assert.Equal(0.1, MotorValue(19, "YOffset"), 4)
        Finally
            BevelKerf = wasKerf
            YOffset(19) = 0
            PID_TPS.Update_defaults()
            modDbsUtils.ExecuteSQL("DELETE FROM MotorSettings WHERE MachineNumber = " & m & " AND motor_number IN (18, 19, 20)", modDbsUtils.DataDB)
            mBevel = -1 : mBevelStroke = -1 : mBevelDrive = -1
            PID_TPS.Load_Defaults()
        End Try
    End Sub

    ''' <summary>
    ''' Roller calibration belongs to the 9600/9700 models: the test makes the machine a 9700 the
    ''' way the start reads it (SystemSettings' MachineNumber, then Load_Defaults: TestHost.UseModel)
    ''' with its four roller motors, and makes it the seed machine again afterwards.
    ''' </summary>
    <Fact>
    Public Sub RollerCalibrationOnA9700ParksTheRollersAndSavesTheirSettings()
        Try
            TestHost.UseModel(RV.v9700, Motors:="roller1 21, roller2 22, roller3 23, roller4 24")
            TestHost.Sql("UPDATE MotorSettings SET CalibrationTorque = 3 WHERE MachineNumber = @p0 AND motor_number IN (21, 22, 23, 24)", CInt(RV.v9700))

            ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
            Dim menu As ctlCalibrationMenu = Shown(Of ctlCalibrationMenu)()
            Assert.True(menu.btnCalibrateRollers.Visible)
            Dim loaded As String = Nothing
            ' The dialog parks the rollers while it loads (disabled); it is answered once it is ready.
            TestHost.Answers.Add(Function(f)
                                     If TypeOf f IsNot frmCalibrateRollers OrElse Not f.Enabled Then Return False
                                     Dim d As frmCalibrateRollers = f
                                     loaded = d.txtRoller1Torque.Text
                                     d.txtRoller1Torque.Text = "7"
                                     d.txtRoller1MaxDim.Text = "5.5"
                                     d.txtRoller1ToolIndex.Text = "1.25"
                                     d.btnUpdateTorques.PerformClick()
                                     Return True
                                 End Function)
            TestHost.ClickAndAnswer(menu.btnCalibrateRollers)
            Assert.Equal("3", loaded)
            Assert.Equal(7.0, MotorValue(21, "CalibrationTorque"), 3)
            Assert.Equal(5.5, MotorValue(21, "max_dim"), 3)
            Assert.Equal(1.25, MotorValue(21, "tool_index"), 3)
            Assert.Equal(7.0, CalibrationTorque(21), 3)
        Finally
            TestHost.UseSeedModel()
        End Try
    End Sub

    ''' <summary>
    ''' On a Sigma 7 machine with a miter axis (the seed's "angle" motor), CALIBRATE SAW opens the
    ''' saw calibration behind the passcode; its first step, SET ORIGIN, homes the miter.
    ''' </summary>
    <Fact>
    Public Sub SawCalibrationOnASigma7OpensBehindThePasscodeAndSetsTheMiterOrigin()
        Try
            TestHost.UseModel(RV.v1350)
            Assert.True(bIsSigma7)
            TestHost.AnswerKeypad(CStr(MainPasscode))
            Dim cal As ctlCalibrateSaw = OpenFromMenu(Of ctlCalibrateSaw)(Function(m) m.btnCalibrateSaw)
            Dim shownBefore As Integer = TestHost.Messages.Count
            TestHost.Click(cal.btnSetOrigin)
            Assert.Contains("ORIGIN SET", MessagesSince(shownBefore))
            Assert.True(Yas1.home_complete(mMiter))
        Finally
            TestHost.UseSeedModel()
        End Try
    End Sub

    ''' <summary>
    ''' ADJUST ORIGIN with the measured angle box left empty changes nothing: the miter keeps its
    ''' origin, so its reading stays where it was.
    ''' </summary>
    <Fact>
    Public Sub SawCalibrationAdjustOriginWithNoMeasuredAngleKeepsTheMiterOrigin()
        Try
            TestHost.UseModel(RV.v1350)
            TestHost.AnswerKeypad(CStr(MainPasscode))
            Dim cal As ctlCalibrateSaw = OpenFromMenu(Of ctlCalibrateSaw)(Function(m) m.btnCalibrateSaw)
            Dim before As Double = Yas1.YasReadPosition(mMiter, False)
            cal.txtTargetCutAngle.Text = "45"
            cal.txtMeasuredCutAngle.Text = ""
            TestHost.Click(cal.btnAdjustOrigin)
            Assert.Equal(before, Yas1.YasReadPosition(mMiter, False), 3)
        Finally
            TestHost.UseSeedModel()
        End Try
    End Sub

    <Fact>
    Public Sub TorqueAutoSetDrivesTheTopZToTheEndOfItsSlideAndSavesTheTorqueFound()
        Dim was As Double = CalibrationTorque(mTZ)
        Try
            ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
            Dim menu As ctlCalibrationMenu = Shown(Of ctlCalibrationMenu)()
            Dim found As String = Nothing
            Dim zAfter As Double
            Dim shownBefore As Integer = TestHost.Messages.Count
            TestHost.Answers.Add(Function(f)
                                     If TypeOf f IsNot frmCalibrationTorque OrElse Not f.Enabled Then Return False
                                     Dim d As frmCalibrationTorque = f
                                     ' One pass is enough: the operator answers NO to TRY AGAIN.
                                     TestHost.AnswerNo = 1
                                     d.btnSetTopTorque.PerformClick()
                                     found = d.txtTopTorque.Text
                                     zAfter = Yas1.YasReadPosition(mTZ)
                                     d.btnUpdateTorques.PerformClick()
                                     Return True
                                 End Function)
            TestHost.ClickAndAnswer(menu.btnCalibrationTorque)
            Assert.Contains(MessagesSince(shownBefore), Function(s) s.StartsWith("TRY AGAIN?"))
            Assert.True(Val(found) > 2, "torque found: " & found)
            ' The axis is sent back to the start of its slide.
            Assert.Equal(MinDim(mTZ) + 0.125, zAfter, 2)
            Assert.Equal(Val(found), MotorValue(mTZ, "CalibrationTorque"), 3)
            Assert.Equal(Val(found), CalibrationTorque(mTZ), 3)
        Finally
            CalibrationTorque(mTZ) = was
            PID_TPS.Update_defaults()
        End Try
    End Sub

    ''' <summary>
    ''' Robot calibration opens from the carousel library of a machine that uses its robot: the
    ''' test gives the seed machine a carousel motor, UseRobot and the robot's slide table (the
    ''' table UpdateDatabaseTables makes for a robot machine), and takes them away again.
    ''' </summary>
    <Fact>
    Public Sub RobotCalibrationJogsTheTopSlideSavesItsLoadPositionAndReturnsToIt()
        Dim m As Integer = CInt(RhinoVersion)
        Try
            modDbsUtils.ExecuteSQL("CREATE TABLE [dbo].[RobotSlidePositions]([Pkey] [int] primary Key IDENTITY(1,1) NOT NULL, [Motor_Number] [smallint] NOT NULL, [Motor_Name] [nvarchar](20) NULL, [Position] [real] NOT NULL, [LoadType] [nvarchar](20) NOT NULL, [MachineNumber] [int] NULL)", modDbsUtils.DataDB)
            TestHost.UseRobot()
            Yas1.SMMove(1, mTX)

            ShowScreen(ShowScreenTypes.Databases, True, False, True)
            TestHost.Click(Shown(Of ctlDatabaseMenu)().btnCarouselLibrary)
            TestHost.Click(Shown(Of ctlCarouselLibrary)().btnCalibrate)
            Assert.Equal(ShowScreenTypes.CalibrateRobot, CurScreen)
            Dim cal As ctlRobotCalibration = Shown(Of ctlRobotCalibration)()
            ' The first opening gives each drill axis a load position of 0.
            Assert.Equal("0", cal.txtTopX.Text)

            TestHost.Click(cal.TopX_Plus_32)
            Assert.Equal(1.03125, Yas1.YasReadPosition(mTX), 3)
            Assert.Equal("1.031", cal.txtTopX.Text)
            TestHost.Click(cal.btnSaveOffsets)
            Dim dv As DataView = modDbsUtils.GetDataView("SELECT Position FROM RobotSlidePositions WHERE LoadType = 'TOPBACK' AND MachineNumber = " & m & " AND Motor_Number = " & mTX, modDbsUtils.DataDB, "", False)
            Assert.Equal(1.031, CDbl(dv(0)(0)), 3)

            ' TOP sends the top slide to its stored load position.
            Yas1.SMMove(3, mTX)
            TestHost.Click(cal.btnTop)
            Assert.Equal(1.031, Yas1.YasReadPosition(mTX), 3)
        Finally
            modDbsUtils.ExecuteSQL("DROP TABLE RobotSlidePositions", modDbsUtils.DataDB)
            TestHost.UseNoRobot()
        End Try
    End Sub
    <Fact>
    Public Sub UnloaderMinimumPartBelowTheShortestAllowedIsRefused()
        Dim was As Single = SawtoGripperOutOffset
        Try
            SawtoGripperOutOffset = 100
            ShowScreen(ShowScreenTypes.CalibrateUnloader, True, False, True)
            Dim cal As ctlCalibrateUnloader = Shown(Of ctlCalibrateUnloader)()
            Dim before As Integer = TestHost.Messages.Count
            ' 5 is under the 7 (11.25 with a miter) the message names as the shortest minimum.
            cal.txtMinUnloaderPart.Text = "5"
            Application.DoEvents()
            Assert.Contains(MessagesSince(before), Function(m) m.Contains("does not Fall within a Valid Range"))
        Finally
            SawtoGripperOutOffset = was
        End Try
    End Sub
End Class
