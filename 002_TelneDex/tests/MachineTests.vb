Imports System.Reflection
Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>
''' The machine setup and calibration screens and frmMain's function-key windows, on the started
''' program with the simulated controllers: each opened the way the program opens it, its buttons
''' clicked, the axes, outputs and database read back.
''' </summary>
Public Class MachineTests
    Implements IDisposable
    Public Sub New()
        TestHost.Start()
    End Sub

    ''' <summary>Each test ends on the main menu, where the program returns after a job.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestHost.Answers.Clear()
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Application.DoEvents()
    End Sub

    Private Shared Function MotorValue(Motor As Integer, Column As String) As Double
        Dim dv As DataView = modDbsUtils.GetDataView("SELECT " & Column & " FROM MotorSettings WHERE MachineNumber = " &
                                                     CInt(RhinoVersion) & " AND motor_number = " & Motor, modDbsUtils.DataDB, "", False)
        Return CDbl(dv(0)(0))
    End Function

    Private Shared Sub PressKey(k As Keys)
        Dim onKeyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        onKeyDown.Invoke(TestHost.MainForm(), New Object() {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    Private Shared Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>The screen frmMain shows now, as the screen class the test expects.</summary>
    Private Shared Function Shown(Of T As Control)() As T
        Dim c As Control = TestHost.Current()
        Assert.True(TypeOf c Is T, "shown: " & c.GetType().Name & ", CurScreen " & CurScreen.ToString() & ", messages: " & String.Join(" | ", TestHost.Messages))
        Return DirectCast(c, T)
    End Function

    <Fact>
    Public Sub FunctionKeysOpenAboutMotionLogTestPanelToolIndexLogAndDiagnostic()
        Dim keys As New List(Of Tuple(Of Keys, Func(Of Form))) From {
            Tuple.Create(Of Keys, Func(Of Form))(Windows.Forms.Keys.F1, Function() OpenForm(Of frmAboutBox)()),
            Tuple.Create(Of Keys, Func(Of Form))(Windows.Forms.Keys.F2, Function() OpenForm(Of frmMotionLog)()),
            Tuple.Create(Of Keys, Func(Of Form))(Windows.Forms.Keys.F3, Function() OpenForm(Of frmTesting)()),
            Tuple.Create(Of Keys, Func(Of Form))(Windows.Forms.Keys.F5, Function() OpenForm(Of frmToolIndexLog)()),
            Tuple.Create(Of Keys, Func(Of Form))(Windows.Forms.Keys.F6, Function() OpenForm(Of frmDiagnostic)())}
        For Each k In keys
            Dim before As Integer = TestHost.Messages.Count
            PressKey(k.Item1)
            Dim f As Form = k.Item2.Invoke()
            Assert.True(f IsNot Nothing, k.Item1.ToString() & " opened no window")
            Assert.Equal(before, TestHost.Messages.Count)
            f.Close()
            Application.DoEvents()
        Next
    End Sub

    <Fact>
    Public Sub MachineSetupMenuOpensTheModelsScreens()
        Dim expected As New List(Of Tuple(Of String, ShowScreenTypes, Type)) From {
            Tuple.Create("btnJogAxis", ShowScreenTypes.JogAxis, GetType(ctlJogAxis)),
            Tuple.Create("btnIOTesting", ShowScreenTypes.IOTesting, GetType(ctlIOTesting)),
            Tuple.Create("btnAxisParameter", ShowScreenTypes.AxisParameters, GetType(ctlAxisParameter1)),
            Tuple.Create("btnFABTest", ShowScreenTypes.FabTestNew, GetType(ctlFabTestNew)),
            Tuple.Create("btnDiagnostic", ShowScreenTypes.FABTest, GetType(ctlFabTestNew)),
            Tuple.Create("btnCalibrate", ShowScreenTypes.CalibrationMenu, GetType(ctlCalibrationMenu))}
        For Each x In expected
            ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)
            Dim menu As ctlMachineSetupMenu = Shown(Of ctlMachineSetupMenu)()
            TestHost.Click(menu.Controls.Find(x.Item1, True).OfType(Of Button).First())
            Assert.Equal(x.Item2, CurScreen)
            Assert.IsType(x.Item3, TestHost.Current())
        Next
    End Sub

    <Fact>
    Public Sub JogMovesThePusherToTheKeyedPositionAndHomesIt()
        ShowScreen(ShowScreenTypes.JogAxis, True, False, True)
        Dim jog As ctlJogAxis = Shown(Of ctlJogAxis)()
        TestHost.AnswerKeypad("50")
        TestHost.ClickAndAnswer(jog.btnPusherMove)
        Assert.Equal(50.0, Yas1.YasReadPosition(mPusher), 2)
        TestHost.Click(jog.btnHomePusher)
        Assert.True(Yas1.YasReadPosition(mPusher) < MinDim(mPusher) + 1 + Backup, "pusher at " & Yas1.YasReadPosition(mPusher))
    End Sub

    <Fact>
    Public Sub IOTestingOutputButtonSwitchesItsOutputOnAndOff()
        ShowScreen(ShowScreenTypes.IOTesting, True, False, True)
        Dim io As ctlIOTesting = Shown(Of ctlIOTesting)()
        ' Button 1 drives output 0; on this Sigma 5 machine the whole output block goes to the
        ' controller from DigitalOutputBCD.
        Dim was As Boolean = (Yas1.DigitalOutputBCD And 1) <> 0
        TestHost.Click(io.btnOUTPUT1)
        Assert.Equal(Not was, (Yas1.DigitalOutputBCD And 1) <> 0)
        Assert.Equal(Not was, Output_Array(0))
        TestHost.Click(io.btnOUTPUT1)
        Assert.Equal(was, (Yas1.DigitalOutputBCD And 1) <> 0)
    End Sub

    <Fact>
    Public Sub AxisParametersStoresThePushersMaximumInMotorSettings()
        ' The settings are put back afterwards: the other tests run on the same machine.
        Dim was As Single = MaxDim(mPusher)
        Try
            ShowScreen(ShowScreenTypes.AxisParameters, True, False, True)
            Dim ap As ctlAxisParameter1 = Shown(Of ctlAxisParameter1)()
            TestHost.Click(ap.btnPusher)
            TestHost.AnswerKeypad("111.5")
            TestHost.ClickAndAnswer(ap.btnMaximum)
            TestHost.Click(ap.btnUpdate)
            Assert.Equal(111.5, MaxDim(mPusher), 3)
            Assert.Equal(111.5, MotorValue(mPusher, "max_dim"), 3)
        Finally
            MaxDim(mPusher) = was
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub AxisParametersRefusesAMiterMinimumBelow40()
        ShowScreen(ShowScreenTypes.AxisParameters, True, False, True)
        Dim ap As ctlAxisParameter1 = Shown(Of ctlAxisParameter1)()
        TestHost.Click(ap.btnMiter)
        TestHost.Click(ap.btnR)
        Dim stored As Double = MotorValue(mMiter, "min_dim")
        TestHost.AnswerKeypad("39.9")
        TestHost.ClickAndAnswer(ap.btnMinimum)
        TestHost.Click(ap.btnUpdate)
        Assert.Contains("Minimum cannot be less than 40", TestHost.Messages)
        Assert.Equal("40", ap.txtMinimum.Text)
        Assert.Equal(stored, MotorValue(mMiter, "min_dim"), 3)
    End Sub

    <Fact>
    Public Sub CalibrateDrillsAsksForTheMissingCalibrationTorquesFirstAndSavesThem()
        Dim was() As Double = {CalibrationTorque(mTZ), CalibrationTorque(mFX), CalibrationTorque(mBZ)}
        Try
            modDbsUtils.ExecuteSQL("UPDATE MotorSettings SET CalibrationTorque = 0 WHERE MachineNumber = " & CInt(RhinoVersion), modDbsUtils.DataDB)
            ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
            Dim menu As ctlCalibrationMenu = Shown(Of ctlCalibrationMenu)()
            TestHost.AnswerDialog(Of frmCalibrationTorque)(Sub(f)
                                                      f.txtTopTorque.Text = "12"
                                                      f.txtFrontTorque.Text = "14"
                                                      f.txtBottomTorque.Text = "16"
                                                      f.txtBackTorque.Text = "18"
                                                      f.btnUpdateTorques.PerformClick()
                                                  End Sub)
            TestHost.ClickAndAnswer(menu.btnCalibrateDrills)
            Assert.Equal(ShowScreenTypes.CalibrateDrills, CurScreen)
            Assert.Equal(12.0, MotorValue(mTZ, "CalibrationTorque"), 3)
            Assert.Equal(14.0, MotorValue(mFX, "CalibrationTorque"), 3)
            Assert.Equal(16.0, MotorValue(mBZ, "CalibrationTorque"), 3)
            Assert.Equal(12.0, CalibrationTorque(mTZ), 3)
        Finally
            CalibrationTorque(mTZ) = was(0) : CalibrationTorque(mFX) = was(1) : CalibrationTorque(mBZ) = was(2)
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub CalibrationMenuKeepsTheMiterSawCalibrationBehindThePasscode()
        ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
        Dim menu As ctlCalibrationMenu = Shown(Of ctlCalibrationMenu)()
        TestHost.AnswerKeypad(CStr(MainPasscode + 1))
        TestHost.ClickAndAnswer(menu.btnCalibrateMiterSaw)
        Assert.Equal(ShowScreenTypes.CalibrationMenu, CurScreen)
        Assert.Same(menu, TestHost.Current())
    End Sub

    <Fact>
    Public Sub PusherCalibrationScalesTheCalibrationByTheMeasuredTravel()
        Dim was As Integer = YasCalibration(mPusher)
        Try
            ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
            Dim menu As ctlCalibrationMenu = Shown(Of ctlCalibrationMenu)()
            TestHost.Click(menu.btnCalibratePusher)
            Assert.Equal(ShowScreenTypes.CalibratePusher, CurScreen)
            Dim cal As ctlCalibratePusher = Shown(Of ctlCalibratePusher)()
            TestHost.Click(cal.btnMoveTo1)
            Assert.Equal(CDbl(Val(cal.txtMoveTo1.Text)), Yas1.YasReadPosition(mPusher), 2)
            TestHost.Click(cal.btnMoveTo)
            Assert.Equal(CDbl(Val(cal.txtMoveTo2.Text)), Yas1.YasReadPosition(mPusher), 2)
            Dim expected As Double = Val(cal.txtMoveTo2.Text) - Val(cal.txtMoveTo1.Text)
            Dim before As Double = YasCalibration(mPusher)
            ' The pusher travelled half as far as it was told: the calibration doubles.
            cal.txtMeasuredMove.Text = CStr(expected / 2)
            TestHost.Click(cal.btnAdjustCalibration)
            Assert.Equal(CInt(before * 2), CInt(YasCalibration(mPusher)))
            Assert.Equal(CDbl(CInt(before * 2)), MotorValue(mPusher, "calibration"), 3)
        Finally
            YasCalibration(mPusher) = was
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub ClampPositionsFromSystemSettingsSavesTheDistances()
        Dim was As Single = SawToHFabIn
        Try
            ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
            Dim btn As Button = Shown(Of ctlSystemSettings)().btnClampPositions
            TestHost.AnswerDialog(Of frmClampPositions)(Sub(f)
                                                   f.txtHFabIn.Text = "7.25"
                                                   f.btnUpdate.PerformClick()
                                               End Sub)
            TestHost.ClickAndAnswer(btn)
            Assert.Equal(7.25, CDbl(SawToHFabIn), 3)
            Dim dv As DataView = modDbsUtils.GetDataView("SELECT SawToHFabIn FROM SystemSettings WHERE MachineNumber = " & CInt(RhinoVersion), modDbsUtils.DataDB, "", False)
            Assert.Equal(7.25, CDbl(dv(0)(0)), 3)
        Finally
            SawToHFabIn = was
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub HomeAxisHomesThePusherAndReturnsToTheMainMenu()
        Yas1.SMMove(50, mPusher)
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnHomeAxis)
        Dim home As ctlHomeMultiThreading = Shown(Of ctlHomeMultiThreading)()
        ' One axis after another on the program's controller (the threaded homing needs the
        ' per-axis controllers, which the start does not make).
        home.tsMultithreading.Checked = False
        ' Only the pusher is homed (the toggles of the other groups off), to keep the test short.
        For Each ts In {home.tsTopOn, home.tsFrontOn, home.tsBottomOn, home.tsBackOn, home.tsSawOn, home.tsBevelOn}
            ts.Checked = False
        Next
        home.tsPusherOn.Checked = True
        TestHost.Click(home.btnHome)
        Dim t As Date = Now
        While CurScreen <> ShowScreenTypes.MainMenu AndAlso (Now - t).TotalSeconds < 60
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.Equal(ShowScreenTypes.MainMenu, CurScreen)
        ' Homing ends with the pusher parked just off its home, not where it was left.
        Assert.True(Yas1.YasReadPosition(mPusher) < MinDim(mPusher) + 1 + Backup, "pusher at " & Yas1.YasReadPosition(mPusher))
    End Sub

    <Fact>
    Public Sub CutTestMovesTheMiterToTheKeyedAngle()
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)
        Dim menu As ctlMachineSetupMenu = Shown(Of ctlMachineSetupMenu)()
        TestHost.AnswerDialog(Of frmCutTest)(Sub(f)
                                        f.txtAngle.Text = "60"
                                        f.btnMoveToAngle.PerformClick()
                                    End Sub)
        TestHost.ClickAndAnswer(menu.btnCutTest)
        Assert.Equal(60.0, Yas1.YasReadPosition(mMiter), 2)
    End Sub
    <Fact>
    Public Sub DrillCalibrationMovesTheToolIndexByTheMeasuredErrorAndRefusesATooLargeOne()
        Dim was As Single = ToolIndex(mTX)
        Try
            ShowScreen(ShowScreenTypes.CalibrateDrills, True, False, True)
            Dim cal As ctlCalibrateDrills = Shown(Of ctlCalibrateDrills)()
            cal.tsTopON.Checked = True
            cal.tsFrontON.Checked = False
            cal.tsBottomON.Checked = False
            cal.tsBackON.Checked = False
            Dim before As Single = ToolIndex(mTX)

            ' More than 1/8" off is refused and changes nothing.
            cal.txtTopX.Text = "2"
            cal.txtTopY.Text = "1"
            cal.txtTopMeasuredX.Text = "1.8"
            TestHost.Click(cal.btnUpdateSettings)
            Assert.Contains(TestHost.Messages, Function(m) m.StartsWith("TOP X: THE DIFFERENCE"))
            Assert.Equal(before, ToolIndex(mTX))

            cal.txtTopMeasuredX.Text = "1.95"
            cal.txtTopDimpleDepth.Text = "0.02"
            TestHost.Click(cal.btnUpdateSettings)
            Assert.Contains("TOOL INDEXES CALIBRATED", TestHost.Messages)
            Assert.Equal(before + 0.05, ToolIndex(mTX), 3)
            Assert.Equal(before + 0.05, MotorValue(mTX, "tool_index"), 3)
        Finally
            ToolIndex(mTX) = was
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub MiterSawCalibrationAddsTheMeasuredShortfallToTheKerf()
        Dim was As Single = Saw_Kerf
        Try
            ShowScreen(ShowScreenTypes.CalibrateMiterSaw, True, False, True)
            Dim cal As ctlCalibrateMiterSaw = Shown(Of ctlCalibrateMiterSaw)()
            Dim before As Double = Saw_Kerf
            cal.cb1.SelectedIndex = 0
            ' START's test cut needs stock at the eyes; the entry it unlocks when the cut is done is
            ' unlocked here instead.
            cal.tlpEnterValues.Enabled = True
            cal.txtCutLength.Text = "5"
            cal.txtMeasuredValue.Text = "4.98"
            TestHost.Click(cal.btnUpdate)
            Assert.Equal(Math.Round(before + 0.02, 4), CDbl(Saw_Kerf), 4)
            Dim dv As DataView = modDbsUtils.GetDataView("SELECT Saw_Kerf FROM SystemSettings WHERE MachineNumber = " & CInt(RhinoVersion), modDbsUtils.DataDB, "", False)
            Assert.Equal(Math.Round(before + 0.02, 4), CDbl(dv(0)(0)), 4)
            ' 0.02 off is not yet within 0.01: the kerf step stays chosen for another cut.
            Assert.Equal(0, cal.cb1.SelectedIndex)
        Finally
            Saw_Kerf = was
            PID_TPS.Update_defaults()
        End Try
    End Sub
    <Fact>
    Public Sub FabTestMovesThePusherToTheKeyedPositionAndReplacesAnOutOfRangeOne()
        ShowScreen(ShowScreenTypes.FabTestNew, True, False, True)
        Dim ft As ctlFabTestNew = Shown(Of ctlFabTestNew)()
        ft.chkPosFromDrills.Checked = False
        TestHost.AnswerKeypad("40")
        TestHost.ClickAndAnswer(ft.btnPusherPos)
        Assert.Equal(40.0, Yas1.YasReadPosition(mPusher), 2)

        ' Beyond the pusher's maximum the position falls back to 50.
        TestHost.AnswerKeypad(CStr(MaxDim(mPusher) + 10))
        TestHost.ClickAndAnswer(ft.btnPusherPos)
        Assert.Contains("POSITION TOO LARGE!", TestHost.Messages)
        Assert.Equal(50.0, Yas1.YasReadPosition(mPusher), 2)
    End Sub

    <Fact>
    Public Sub CalibrationMenuOffersOnlyTheCalibrationsOfTheMachinesAxes()
        ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
        Dim menu As ctlCalibrationMenu = Shown(Of ctlCalibrationMenu)()
        ' This machine has drills and a miter axis, no bevel, robot, rollers or unloader, and is
        ' no Sigma 7 (whose saw calibration has its own button).
        Assert.True(menu.btnCalibrateDrills.Enabled)
        Assert.True(menu.btnCalibrateMiterSaw.Visible)
        Assert.Equal(mBevel <> -1, menu.btnCalibrateBevel.Visible)
        Assert.Equal(bRobot, menu.btnCalibrateRobot.Visible)
        Assert.False(menu.btnCalibrateRollers.Visible)
        Assert.Equal(OffloaderSystem AndAlso bUseUnloader, menu.btnCalibrateUnloader.Visible)
        Assert.Equal(bIsSigma7, menu.btnCalibrateSaw.Visible)
    End Sub
    <Fact>
    Public Sub DiagnosticMovesTheChosenMotorAndShowsItsPosition()
        PressKey(Keys.F6)
        Dim diag As frmDiagnostic = OpenForm(Of frmDiagnostic)()
        Assert.NotNull(diag)
        Try
            diag.cbMotors.SelectedItem = "pusher"
            Assert.Equal("Motor #" & mPusher, diag.lblMotor.Text)
            TestHost.AnswerKeypad("30")
            TestHost.ClickAndAnswer(diag.btnMoveTo)
            Assert.Equal(30.0, Yas1.YasReadPosition(mPusher), 2)
            ' The timer shows where the chosen motor is.
            Dim t As Date = Now
            While Val(diag.txtCurrentPos.Text) <> 30 AndAlso (Now - t).TotalSeconds < 3
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.Equal(30.0, Val(diag.txtCurrentPos.Text), 2)
        Finally
            diag.Close()
            Application.DoEvents()
        End Try
    End Sub
End Class
