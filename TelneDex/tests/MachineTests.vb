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

    ''' <summary>Each test ends on the main menu of the seed machine, where the program returns after a job.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestHost.Answers.Clear()
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        ' A screen kept for reuse goes on running (the 9700 jog screen's timer clears every halt), so
        ' none is carried into the next case.
        For Each scr In ScreenList.Values.ToList()
            TestHost.MainForm().C1TabCenter.TabPages.Remove(scr.CurTabPage) : scr.Dispose()
        Next
        ScreenList.Clear()
        Application.DoEvents()
        UseSeedModel()
    End Sub

    ''' <summary>Opens the screen of the machine setup menu's button Name, as the operator does.</summary>
    Private Shared Function FromSetupMenu(Of T As Control)(Name As String) As T
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)
        TestHost.ClickAndAnswer(Shown(Of ctlMachineSetupMenu)().Controls.Find(Name, True).OfType(Of Button).First())
        Return Shown(Of T)()
    End Function

    ''' <summary>Waits until Done is true (or Seconds pass), letting the forms work meanwhile.</summary>
    Private Shared Sub WaitFor(Done As Func(Of Boolean), Optional Seconds As Double = 30)
        Dim t As Date = Now
        While Not Done() AndAlso (Now - t).TotalSeconds < Seconds
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Private Shared Sub PressKey(k As Keys)
        Dim onKeyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        onKeyDown.Invoke(TestHost.MainForm(), New Object() {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    Private Shared Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>The control an operator's press at the middle of c reaches on the screen shown.</summary>
    Private Shared Function Pressed(c As Control) As Control
        Dim p As Drawing.Point = c.PointToScreen(New Drawing.Point(c.Width \ 2, c.Height \ 2))
        Dim at As Control = TestHost.MainForm()
        Do
            Dim inner As Control = at.GetChildAtPoint(at.PointToClient(p), GetChildAtPointSkip.Invisible)
            If inner Is Nothing Then Return at
            at = inner
        Loop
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

    ''' <summary>
    ''' JOG AXIS: on the seed plate saw (v145) the pusher and miter MOVE buttons take their axes to
    ''' the keyed positions and HOME PUSHER homes the pusher, while the drill heads are locked and
    ''' HOME DRILLS is not offered; on a drilling model (v1100) the drill MOVE buttons move the
    ''' drills and HOME DRILLS homes them, each left just off its home.
    ''' </summary>
    <Fact>
    Public Sub JogMovesThePusherMiterAndDrillsToTheKeyedPositionsAndHomesThem()
        ShowScreen(ShowScreenTypes.JogAxis, True, False, True)
        Dim jog As ctlJogAxis = Shown(Of ctlJogAxis)()
        TestHost.AnswerKeypad("50")
        TestHost.ClickAndAnswer(jog.btnPusherMove)
        Assert.Equal(50.0, Yas1.YasReadPosition(mPusher), 2)
        TestHost.AnswerKeypad("60")
        TestHost.ClickAndAnswer(jog.btnAngleMove)
        Assert.Equal(60.0, Yas1.YasReadPosition(mMiter), 2)
        TestHost.Click(jog.btnHomePusher)
        Assert.True(Yas1.YasReadPosition(mPusher) < MinDim(mPusher) + 1 + Backup, "pusher at " & Yas1.YasReadPosition(mPusher))
        Assert.False(jog.TableLayoutPanel2.Enabled)
        Assert.False(jog.btnHomeDrills.Visible)

        UseModel(RV.v1100)
        jog = FromSetupMenu(Of ctlJogAxis)("btnJogAxis")
        For Each m In {Tuple.Create(jog.btnTopXmove, mTX), Tuple.Create(jog.btnFntZmove, mFZ), Tuple.Create(jog.btnBtmYmove, mBY)}
            TestHost.AnswerKeypad("2.25")
            TestHost.ClickAndAnswer(m.Item1)
            Assert.Equal(2.25, Yas1.YasReadPosition(m.Item2), 2)
        Next
        TestHost.Click(jog.btnHomeDrills)
        For Each m In {mTX, mFZ, mBY}
            Assert.Equal(MinDim(m) + 0.125, Yas1.YasReadPosition(m), 2)
        Next
    End Sub

    ''' <summary>
    ''' JOG AXIS: an axis pressed right after another is let go, before the screen's next tick,
    ''' first stops the axis let go: the pusher stands still once the miter's jog is over.
    ''' </summary>
    <Fact>
    Public Sub JogPressedRightAfterAnotherAxisIsLetGoStopsThatAxis()
        Dim jog As ctlJogAxis = FromSetupMenu(Of ctlJogAxis)("btnJogAxis")
        Dim mouse = Sub(c As Control, e As String) GetType(Control).GetMethod(e, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Yas1.SMMove(50, mPusher)
        mouse(jog.btnPusherPos, "OnMouseDown")
        WaitFor(Function() Yas1.YasReadPosition(mPusher) > 50.1, 5)
        mouse(jog.btnPusherPos, "OnMouseUp")
        mouse(jog.btnAnglePos, "OnMouseDown")
        WaitFor(Function() False, 0.5)
        mouse(jog.btnAnglePos, "OnMouseUp")
        WaitFor(Function() False, 0.5)
        Dim p As Double = Yas1.YasReadPosition(mPusher)
        WaitFor(Function() False, 0.5)
        Assert.Equal(p, Yas1.YasReadPosition(mPusher), 3)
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

    ''' <summary>On the 145 Sigma 7 the dialog's hidden tension roller row holds the tension roller value; Update keeps the V roll value.</summary>
    <Fact>
    Public Sub ClampPositionsUpdateKeepsTheVRollWhereItsRowIsNotShown()
        UseModel(RV.v145_Sigma7)
        Dim vRoll As Single = SawToVRollIn, tension As Single = SawToTensionRollerIn
        Try
            SawToVRollIn = 3 : SawToTensionRollerIn = 8
            TestHost.AnswerDialog(Of frmClampPositions)(Sub(f) f.btnUpdate.PerformClick())
            Global.TelneDex.My.MyProject.Forms.frmClampPositions.ShowDialog()
            Assert.Equal(3.0, CDbl(SawToVRollIn), 3)
            Assert.Equal(8.0, CDbl(SawToTensionRollerIn), 3)
        Finally
            SawToVRollIn = vRoll : SawToTensionRollerIn = tension
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub HomeAxisHomesThePusherAndReturnsToTheMainMenu()
        Yas1.SMMove(50, mPusher)
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnHomeAxis)
        Dim home As ctlHomeMultiThreading = Shown(Of ctlHomeMultiThreading)()
        ' One axis after another on the program's controller (the threaded homing is the 9700's
        ' in HomeScreenOfEachModelHomesTheChosenAxes).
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

    ''' <summary>
    ''' CUT TEST (machine setup): MOVE TO ANGLE NOW turns the miter to the keyed angle, and START
    ''' cuts at the angle the miter stands at: the saw strokes through the part and back to its
    ''' pre-miter position above the part.
    ''' </summary>
    <Fact>
    Public Sub CutTestMovesTheMiterToTheKeyedAngleAndCutsThere()
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)
        Dim menu As ctlMachineSetupMenu = Shown(Of ctlMachineSetupMenu)()
        ' The stroke is watched while the cut runs (the program lets timers run while it waits on moves).
        Dim deepest As Single = 0
        Dim watch As New Timer With {.Interval = 10}
        AddHandler watch.Tick, Sub() deepest = Math.Max(deepest, Yas1.YasReadPosition(mStroke))
        TestHost.AnswerDialog(Of frmCutTest)(Sub(f)
                                                 f.txtAngle.Text = "60"
                                                 f.btnMoveToAngle.PerformClick()
                                                 f.txtHeight.Text = "2"
                                                 f.txtDepth.Text = "3"
                                                 f.txtFeed.Text = "5"
                                                 watch.Start()
                                                 f.btnStart.PerformClick()
                                                 watch.Stop()
                                             End Sub)
        TestHost.ClickAndAnswer(menu.btnCutTest)
        Assert.Equal(60.0, Yas1.YasReadPosition(mMiter), 2)
        ' The saw went through the 2" part and waits clear of it, at the pre-miter position.
        Assert.True(deepest > PreMiterPosition + 2, "deepest stroke " & deepest & ", pre-miter position " & PreMiterPosition)
        Assert.Equal(CDbl(PreMiterPosition), Yas1.YasReadPosition(mStroke), 2)
        Assert.Equal(CSng(ToolIndex(mStroke) - SawDia / 2 - Math.Max(2, PusherArmHt) - PreSawOffset), PreMiterPosition)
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
    ''' <summary>
    ''' The fab test screen: a tool chosen fills its data from the drill library, PUSHER POSITION
    ''' moves the pusher to the keyed position, a position keyed beyond the pusher's range is
    ''' replaced by 50 when the field is left, and FAB PART with no fabs parks the drills.
    ''' </summary>
    <Fact>
    Public Sub FabTestChoosesToolsMovesThePusherAndParksTheDrills()
        modDbsUtils.ExecuteSQL("INSERT INTO DrillLib (DRILLNAME, DRILLTYPE, DRILLDIA, DRILLLEN, DRILLFEED, DRILLRPM, STEPFEED, STEPRPM, COLLET) VALUES ('TEST DRILL', 'DRILL', 0.25, 3, 10, 8000, 0, 0, 'ER16')", modDbsUtils.DataDB)
        PID_TPS.OpenGlobalDrillLibrary()
        Try
            Dim ft As ctlFabTestNew = FromSetupMenu(Of ctlFabTestNew)("btnFABTest")
            Application.DoEvents()
            Assert.Same(ft.btnSelectPart, Pressed(ft.btnSelectPart))
            ft.cboToolTop.SelectedItem = "TEST DRILL"
            Assert.Equal("0.25", ft.txtDIATOP.Text)
            Assert.Equal("8000", ft.txtRPMTop.Text)

            ft.chkPosFromDrills.Checked = False
            TestHost.AnswerKeypad("40")
            TestHost.ClickAndAnswer(ft.btnPusherPos)
            Assert.Equal(40.0, Yas1.YasReadPosition(mPusher), 2)

            ' The screen's timer writes the pusher's position into the same box; it waits while the reset is read.
            ft.Timer1.Stop()
            ft.txtPusherPos.Text = CStr(MaxDim(mPusher) + 10)
            GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ft.txtPusherPos, New Object() {EventArgs.Empty})
            Application.DoEvents()
            Assert.Contains("POSITION TOO LARGE!", TestHost.Messages)
            Assert.Equal("50", ft.txtPusherPos.Text)
            ft.Timer1.Start()

            Yas1.SMMove(3, mTZ)
            TestHost.Click(ft.btnFunctionsFabPart)
            WaitFor(Function() ft.Enabled, 20)
            Assert.Equal(MinDim(mTZ) + 0.125, Yas1.YasReadPosition(mTZ), 2)
        Finally
            modDbsUtils.ExecuteSQL("DELETE FROM DrillLib WHERE DRILLNAME = 'TEST DRILL'", modDbsUtils.DataDB)
            PID_TPS.OpenGlobalDrillLibrary()
        End Try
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
        Assert.False(menu.btnCalibrateSaw.Visible)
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

    ''' <summary>
    ''' JOG AXIS opens each model's own jog screen, and its pusher MOVE takes the pusher to the
    ''' keyed position: the 1400's, the 9600/9700's, the 214's and the two-track 245's (track 1).
    ''' </summary>
    <Fact>
    Public Sub JogScreenOfEachModelMovesThePusherToTheKeyedPosition()
        Dim screens As New List(Of Tuple(Of RV, String, Func(Of Control, Button)))() From {
            Tuple.Create(Of RV, String, Func(Of Control, Button))(RV.v1400, "", Function(c) DirectCast(c, ctlJogAxis1400).btnPusherMove),
            Tuple.Create(Of RV, String, Func(Of Control, Button))(RV.v9700, "", Function(c) DirectCast(c, ctlJogAxis9700).btnPusherMove),
            Tuple.Create(Of RV, String, Func(Of Control, Button))(RV.v214, "stroke2 20, saw_motor2 35", Function(c) DirectCast(c, ctlJogAxis214).btnPusherMove),
            Tuple.Create(Of RV, String, Func(Of Control, Button))(RV.v245, "pusher2 19", Function(c) DirectCast(c, ctlJogDual).btnTrack1Move)}
        Dim types() As Type = {GetType(ctlJogAxis1400), GetType(ctlJogAxis9700), GetType(ctlJogAxis214), GetType(ctlJogDual)}
        Dim before As Integer = TestHost.Messages.Count
        For i As Integer = 0 To screens.Count - 1
            UseModel(screens(i).Item1, Motors:=screens(i).Item2)
            ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)
            TestHost.Click(Shown(Of ctlMachineSetupMenu)().btnJogAxis)
            Dim jog As Control = TestHost.Current()
            Assert.IsType(types(i), jog)
            If TypeOf jog Is ctlJogDual Then
                ' The two-track jog opens locked the first time after the start; opened again, it is free.
                Assert.False(DirectCast(jog, ctlJogDual).tlpTrack1.Enabled)
                jog = FromSetupMenu(Of ctlJogDual)("btnJogAxis")
                Assert.True(DirectCast(jog, ctlJogDual).tlpTrack1.Enabled)
            End If
            Dim target As Integer = 30 + i
            TestHost.AnswerKeypad(CStr(target))
            TestHost.ClickAndAnswer(screens(i).Item3(jog))
            Assert.True(Math.Abs(target - Yas1.YasReadPosition(mPusher)) < 0.01, RhinoVersion.ToString & ": pusher at " & Yas1.YasReadPosition(mPusher) & ", messages: " & String.Join(" | ", TestHost.Messages))
            ' The screen's position timer has run meanwhile, with no fault.
            Assert.Equal(String.Empty, String.Join(" | ", TestHost.Messages.Skip(before)))
        Next
    End Sub

    ''' <summary>
    ''' The two-track (245) jog screen: a track's MOVE TO ended by an error (the keypad, open
    ''' already, cannot open as its dialog) shows the error and leaves that MOVE TO usable.
    ''' </summary>
    <Fact>
    Public Sub JogDualMoveEndedByAnErrorLeavesItsButtonUsable()
        Dim first As Boolean = bFirstTimeJogAxis
        Dim keypad As frmKeypad = Global.TelneDex.My.MyProject.Forms.frmKeypad
        UseModel(RV.v245, Motors:="pusher2 19")
        Try
            ' Opened once already after the start, so the jogs are not locked.
            bFirstTimeJogAxis = False
            Dim jog As ctlJogDual = FromSetupMenu(Of ctlJogDual)("btnJogAxis")
            keypad.Show()
            For Each b In {jog.btnTrack1Move, jog.btnTrack2Move}
                Dim before As Integer = TestHost.Messages.Count
                TestHost.Click(b)
                Assert.True(TestHost.Messages.Count > before, b.Name & " showed no error")
                Assert.True(b.Enabled, b.Name & " left disabled")
            Next
        Finally
            If keypad.Visible Then keypad.Close()
            bFirstTimeJogAxis = first
        End Try
    End Sub

    ''' <summary>
    ''' The two-track (245) jog screen's both-tracks MOVE TO, its keypad cancelled, moves neither
    ''' track (not to the value the keypad last returned, track 1's); a keyed value moves both
    ''' tracks there.
    ''' </summary>
    <Fact>
    Public Sub JogDualBothMoveCancelledMovesNeitherTrack()
        Dim first As Boolean = bFirstTimeJogAxis
        UseModel(RV.v245, Motors:="pusher2 19")
        Try
            ' Opened once already after the start, so the jogs are not locked.
            bFirstTimeJogAxis = False
            Dim jog As ctlJogDual = FromSetupMenu(Of ctlJogDual)("btnJogAxis")
            Yas1.SMMove(10, mPusher2)
            TestHost.AnswerKeypad("40")
            TestHost.ClickAndAnswer(jog.btnTrack1Move)
            Assert.Equal(40.0, Yas1.YasReadPosition(mPusher), 2)
            TestHost.AnswerDialog(Of frmKeypad)(Sub(k) k.ctlKeypad21.btnCancel.PerformClick())
            TestHost.ClickAndAnswer(jog.btnBothMove)
            Assert.Equal(10.0, Yas1.YasReadPosition(mPusher2), 2)
            Assert.Equal(40.0, Yas1.YasReadPosition(mPusher), 2)
            TestHost.AnswerKeypad("25")
            TestHost.ClickAndAnswer(jog.btnBothMove)
            Assert.Equal(25.0, Yas1.YasReadPosition(mPusher), 2)
            Assert.Equal(25.0, Yas1.YasReadPosition(mPusher2), 2)
        Finally
            bFirstTimeJogAxis = first
        End Try
    End Sub

    ''' <summary>
    ''' The door machine's jog screen: the pusher and top X MOVE buttons move their axes to the keyed
    ''' positions, the velocity buttons keep the keyed speeds, HOME DRILLS homes the drills.
    ''' </summary>
    <Fact>
    Public Sub DoorJogScreenMovesSetsVelocitiesAndHomesTheDrills()
        UseModel(RV.vDoorMachine, Motors:="roller1 21, roller2 22, roller3 23, roller4 24")
        Dim jog As ctlJogAxisDoor = FromSetupMenu(Of ctlJogAxisDoor)("btnJogAxis")
        TestHost.AnswerKeypad("44")
        TestHost.ClickAndAnswer(jog.btnPusherMove)
        Assert.Equal(44.0, Yas1.YasReadPosition(mPusher), 2)
        TestHost.AnswerKeypad("2.5")
        TestHost.ClickAndAnswer(jog.btnTopXmove)
        Assert.Equal(2.5, Yas1.YasReadPosition(mTX), 2)
        ' As on the 9700's screen, the drill jog velocity is not offered (its button is hidden).
        Assert.False(jog.btnDrillVelocity.Visible)
        For Each v In {Tuple.Create(jog.btnPusherVelocity, jog.txtPusherVelocity, "12"),
                       Tuple.Create(jog.btnRollerVelocity, jog.txtRollerVelocity, "7")}
            TestHost.AnswerKeypad(v.Item3)
            TestHost.ClickAndAnswer(v.Item1)
            Assert.Equal(v.Item3, v.Item2.Text)
        Next
        TestHost.Click(jog.btnHomeDrills)
        Assert.Equal(MinDim(mTX) + 0.125, Yas1.YasReadPosition(mTX), 2)
    End Sub

    ''' <summary>
    ''' HOME DRILLS on the 9700's jog screen homes every drill axis of the machine, Z before X and
    ''' Y, each left just off its home; the screen's position timer rests while they home (each
    ''' stop check would otherwise restart it, and under Mono each restart wakes the message loop
    ''' through a socket that fills until the screen hangs) and runs again afterwards.
    ''' </summary>
    <Fact>
    Public Sub JogScreenOf9700HomesTheDrillsWithItsPositionTimerAtRest()
        UseModel(RV.v9700)
        Dim jog As ctlJogAxis9700 = FromSetupMenu(Of ctlJogAxis9700)("btnJogAxis")
        For Each m In {mTX, mTZ, mBX, mBZ}
            Yas1.SMMove(0.5, m)
        Next
        HomedMotors.bHomedTopX = False : HomedMotors.bHomedTopY = False : HomedMotors.bHomedTopZ = False
        HomedMotors.bHomedBottomX = False : HomedMotors.bHomedBottomY = False : HomedMotors.bHomedBottomZ = False
        HomedMotors.bHomedFrontX = False : HomedMotors.bHomedFrontY = False
        Dim timerRan As String = ""
        Dim watch As New Timer With {.Interval = 20}
        AddHandler watch.Tick, Sub()
                                   If timerRan = "" AndAlso jog.tmrJog.Enabled Then timerRan = "screen enabled " & jog.Enabled
                               End Sub
        Assert.True(jog.tmrJog.Enabled)
        watch.Start()
        ' The watch stops as the homing ends (no events run between), before the timer runs again.
        jog.btnHomeDrills.PerformClick()
        watch.Stop()
        Assert.True(timerRan = "", "the position timer ran while the drills homed: " & timerRan)
        Assert.True(jog.tmrJog.Enabled)
        Assert.True(jog.Enabled)
        Assert.True(HomedMotors.bHomedTopZ AndAlso HomedMotors.bHomedTopX AndAlso HomedMotors.bHomedTopY, "top")
        Assert.True(HomedMotors.bHomedBottomZ AndAlso HomedMotors.bHomedBottomX AndAlso HomedMotors.bHomedBottomY, "bottom")
        Assert.True(HomedMotors.bHomedFrontX AndAlso HomedMotors.bHomedFrontY, "front")
        Assert.Equal(MinDim(mTX) + 0.125, Yas1.YasReadPosition(mTX), 2)
        Assert.Equal(MinDim(mTZ) + 0.125, Yas1.YasReadPosition(mTZ), 2)
        Assert.Equal(MinDim(mBZ) + 0.525, Yas1.YasReadPosition(mBZ), 2)
    End Sub

    ''' <summary>On the 9700 (Sigma 7) a roller's MOVE on the jog screen's Rollers tab takes the roller to the keyed position.</summary>
    <Fact>
    Public Sub JogScreenOf9700MovesARollerToTheKeyedPosition()
        UseModel(RV.v9700, Motors:="roller1 21, roller2 22, roller3 23, roller4 24")
        Dim jog As ctlJogAxis9700 = FromSetupMenu(Of ctlJogAxis9700)("btnJogAxis")
        jog.TabControl1.SelectedTab = jog.tabRollers
        TestHost.AnswerKeypad("25")
        TestHost.ClickAndAnswer(jog.btnRoller2Move)
        Assert.Equal(25.0, Yas1.YasReadPosition(mRoller2), 2)
    End Sub

    ''' <summary>
    ''' HOME AXIS opens each model's homing screen: the 1400's HOME homes the chosen pusher (one axis
    ''' after another); the 9700's HOME homes the chosen pusher group on its own thread (with the
    ''' pusher's own controller object), marks it complete and returns to the main menu.
    ''' </summary>
    <Fact>
    Public Sub HomeScreenOfEachModelHomesTheChosenAxes()
        Dim before As Integer = TestHost.Messages.Count
        UseModel(RV.v1400)
        Yas1.SMMove(50, mPusher)
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnHomeAxis)
        Dim h1400 As ctlHomeAxis1400 = Shown(Of ctlHomeAxis1400)()
        For Each ts In {h1400.tsTopOnOff, h1400.tsFrontOnOff, h1400.tsBottomOnOff, h1400.tsBackOnOFf, h1400.tsSawOnOff}
            ts.Checked = False
        Next
        TestHost.Click(h1400.btnHome)
        Assert.True(Yas1.YasReadPosition(mPusher) < MinDim(mPusher) + 1 + Backup, "1400: pusher at " & Yas1.YasReadPosition(mPusher))

        UseModel(RV.v9700)
        Yas1.SMMove(50, mPusher)
        HomedMotors.bHomedPusher = False
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnHomeAxis)
        Dim h9700 As ctlHomeMultiThreading9700 = Shown(Of ctlHomeMultiThreading9700)()
        ' Only the pusher group is chosen, to keep the test short.
        For Each ts In {h9700.tsTopOn, h9700.tsBottomOn, h9700.tsBackOn, h9700.tsSawOn, h9700.tsBevelOn, h9700.tsRollerOn}
            ts.Checked = False
        Next
        h9700.tsPusherOn.Checked = True
        TestHost.Click(h9700.btnHome)
        WaitFor(Function() CurScreen = ShowScreenTypes.MainMenu, 20)
        Assert.Equal(ShowScreenTypes.MainMenu, CurScreen)
        Assert.Equal("Complete", aHomeStatus(mPusher))
        Assert.True(HomedMotors.bHomedPusher, "the pusher thread did not home the pusher")
        ' Homing ends with the pusher moved off its home to the backup position.
        Assert.Equal(CDbl(Backup), Yas1.YasReadPosition(mPusher), 2)

        Assert.Equal(String.Empty, String.Join(" | ", TestHost.Messages.Skip(before)))
    End Sub

    ''' <summary>
    ''' IO TESTING opens the screen that has a button for each of this machine's points (24 inputs;
    ''' 32 inputs; 32 inputs and 32 outputs), each output button named after its output and
    ''' switching it on the controller; the highest output is switched on and off.
    ''' </summary>
    <Fact>
    Public Sub IOTestingScreenForEachNumberOfPointsSwitchesItsHighestOutput()
        Dim before As Integer = TestHost.Messages.Count
        For Each c In {Tuple.Create(24, 24, GetType(ctlIOTesting1400)), Tuple.Create(32, 24, GetType(ctlIOTesting32)), Tuple.Create(32, 32, GetType(ctlIOTesting32_32))}
            UseModel(RV.v1400, c.Item1, c.Item2)
            Dim io As Control = FromSetupMenu(Of Control)("btnIOTesting")
            Assert.IsType(c.Item3, io)
            Dim btn As Button = io.Controls.Find("btnOUTPUT" & c.Item2, True).OfType(Of Button).First()
            Assert.Equal("OUTPUT " & c.Item2, btn.Text)
            Dim bit As Long = CLng(2 ^ (c.Item2 - 1))
            TestHost.Click(btn)
            Assert.True(Output_Array(c.Item2 - 1), c.Item3.Name)
            Assert.NotEqual(0L, CLng(Yas1.DigitalOutputBCD) And bit)
            TestHost.Click(btn)
            Assert.False(Output_Array(c.Item2 - 1))
            Assert.Equal(0L, CLng(Yas1.DigitalOutputBCD) And bit)
        Next
        Assert.Equal(String.Empty, String.Join(" | ", TestHost.Messages.Skip(before)))
    End Sub

    ''' <summary>
    ''' AXIS PARAMETERS of a 1400 opens on the pusher, and of a two-pusher machine (245) on
    ''' pusher 1 with PUSHER 2 beside it: a maximum keyed in and UPDATE go into that pusher's
    ''' setting and its MotorSettings row.
    ''' </summary>
    <Fact>
    Public Sub AxisParametersOf1400AndTwoPusherMachinesStoreThePushersMaximum()
        Dim before As Integer = TestHost.Messages.Count
        UseModel(RV.v1400)
        Dim ap As ctlAxisParameter1400 = FromSetupMenu(Of ctlAxisParameter1400)("btnAxisParameter")
        Assert.False(ap.btnPusher.Enabled)
        Assert.Equal(CStr(MaxDim(mPusher)), ap.txtMaximum.Text)
        TestHost.AnswerKeypad("99.5")
        TestHost.ClickAndAnswer(ap.btnMaximum)
        TestHost.Click(ap.btnUpdate)
        Assert.Equal(99.5, MaxDim(mPusher), 3)
        Assert.Equal(99.5, MotorValue(mPusher, "max_dim"), 3)

        UseModel(RV.v245, Motors:="pusher2 19")
        Dim dual As ctlAxisParametersDual = FromSetupMenu(Of ctlAxisParametersDual)("btnAxisParameter")
        TestHost.Click(dual.btnPusher2)
        TestHost.AnswerKeypad("88.5")
        TestHost.ClickAndAnswer(dual.btnMaximum)
        TestHost.Click(dual.btnUpdate)
        Assert.Equal(88.5, MaxDim(mPusher2), 3)
        Assert.Equal(88.5, MotorValue(mPusher2, "max_dim"), 3)
        Assert.Equal(MotorValue(mPusher, "max_dim"), MaxDim(mPusher), 3)
        Assert.Equal(String.Empty, String.Join(" | ", TestHost.Messages.Skip(before)))
    End Sub

    ''' <summary>
    ''' The test panel (F3): the velocity and acceleration buttons take the keyed values, HOME
    ''' PUSHER homes it, TEST PUSHER runs the keyed number of strokes at those settings and parks
    ''' the pusher at the backup position; TEST RUN on shows the test options and sets them when
    ''' the panel closes.
    ''' </summary>
    <Fact>
    Public Sub TestPanelSetsSpeedsHomesAndStrokesThePusherAndKeepsTestRun()
        PressKey(Keys.F3)
        Dim tp As frmTesting = OpenForm(Of frmTesting)()
        Assert.NotNull(tp)
        Try
            For Each v In {Tuple.Create(tp.btnPusherVel, tp.txtPusherVel, "21"), Tuple.Create(tp.btnPusherAcc, tp.txtPusherAcc, "31"),
                           Tuple.Create(tp.btnXYVel, tp.txtXYVel, "4"), Tuple.Create(tp.btnXYAcc, tp.txtXYAcc, "41"),
                           Tuple.Create(tp.btnZVel, tp.txtZVel, "5"), Tuple.Create(tp.btnZAcc, tp.txtZAcc, "51"),
                           Tuple.Create(tp.btnStrokeVel, tp.txtStrokeVel, "6"), Tuple.Create(tp.btnStrokeAcc, tp.txtStrokeAcc, "61"),
                           Tuple.Create(tp.btnAngleVel, tp.txtAngleVel, "7"), Tuple.Create(tp.btnAngleAcc, tp.txtAngleAcc, "71")}
                TestHost.AnswerKeypad(v.Item3)
                TestHost.ClickAndAnswer(v.Item1)
                Assert.Equal(v.Item3, v.Item2.Text)
            Next
            Yas1.SMMove(50, mPusher)
            TestHost.Click(tp.btnHomePusher)
            Assert.True(Yas1.YasReadPosition(mPusher) < MinDim(mPusher) + 1 + Backup, "pusher at " & Yas1.YasReadPosition(mPusher))
            tp.txtPusherQty.Text = "1"
            TestHost.Click(tp.btnTestPusher)
            Assert.Equal("1", tp.lblPusherCount.Text)
            Assert.Equal(21.0, Vel(mPusher), 3)
            Assert.Equal(31.0, accel(mPusher), 3)
            Assert.Equal(4.0, Vel(mTX), 3)
            Assert.Equal(CDbl(Backup), Yas1.YasReadPosition(mPusher), 2)

            tp.tsTestRun.Checked = True
            Assert.True(tp.gbTestSettings.Visible)
            tp.tsSkipSawStroke.Checked = True
        Finally
            tp.Close()
            Application.DoEvents()
        End Try
        Try
            Assert.True(TestSettings.bTestRun)
            Assert.True(TestSettings.bSkipSawStroke)
            ' Closing reloads the settings: the speeds keyed for the test are the stored ones again.
            Assert.Equal(MotorValue(mPusher, "move_velocity"), Vel(mPusher), 3)
        Finally
            PressKey(Keys.F3)
            tp = OpenForm(Of frmTesting)()
            Assert.True(tp.tsTestRun.Checked)
            tp.tsTestRun.Checked = False
            tp.Close()
            Application.DoEvents()
        End Try
        Assert.False(TestSettings.bTestRun)
        Assert.False(TestSettings.bSkipSawStroke)
    End Sub

    ''' <summary>
    ''' Runs a test of the test panel for three cycles (its quantity box, count label and button by
    ''' name) and raises a halt as the first cycle is counted: the test ends with the panel usable
    ''' again, enabled, the cursor back and the button with its own text, the count at the cycle done.
    ''' </summary>
    Private Shared Sub AssertAHaltInTheSecondCycleFreesThePanel(sQty As String, sCount As String, sButton As String, sText As String)
        PressKey(Keys.F3)
        Dim tp As frmTesting = OpenForm(Of frmTesting)()
        Dim count As Control = tp.Controls.Find(sCount, True)(0)
        Dim button As Button = tp.Controls.Find(sButton, True)(0)
        Dim halt As EventHandler = Sub() If count.Text = "1" Then SystemHalt = True
        Try
            tp.Controls.Find(sQty, True)(0).Text = "3"
            AddHandler count.TextChanged, halt
            TestHost.Click(button)
            Assert.Equal("1", count.Text)
            Assert.True(tp.Enabled, "panel still disabled")
            Assert.Equal(Cursors.Default, TestHost.MainForm().Cursor)
            Assert.Equal(sText, button.Text)
        Finally
            RemoveHandler count.TextChanged, halt
            SystemHalt = False
            tp.Enabled = True
            TestHost.MainForm().Cursor = Cursors.Default
            tp.Close()
            Application.DoEvents()
        End Try
    End Sub

    <Fact>
    Public Sub TestPanelStrokeTestEndedByAHaltFreesThePanel()
        AssertAHaltInTheSecondCycleFreesThePanel("txtStrokeQty", "lblStrokeCount", "btnTestStroke", "TEST STROKE")
    End Sub

    ''' <summary>
    ''' STOP on the test panel while the torque auto test drives the pusher ends the auto test
    ''' with the cycle under way: it commands no more torque moves after the stop.
    ''' </summary>
    <Fact>
    Public Sub TestPanelStopEndsTheTorqueAutoTest()
        PressKey(Keys.F3)
        Dim tp As frmTesting = OpenForm(Of frmTesting)()
        Dim stopped As Date = Date.MaxValue
        Dim goesOn As Boolean
        Dim press As New Timer With {.Interval = 10}
        AddHandler press.Tick, Sub()
                                   If stopped = Date.MaxValue Then
                                       If Yas1.YasReadPosition(mPusher) > 20 Then stopped = Now : tp.btnStop.PerformClick()
                                   ElseIf (Now - stopped).TotalSeconds > 10 Then
                                       ' Still cycling long after the stop: end it with its own cancel flag so the run goes on.
                                       goesOn = True : press.Stop()
                                       GetType(frmTesting).GetField("bCancelTorque", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(tp, True)
                                   End If
                               End Sub
        Try
            tp.cbMotors.SelectedIndex = 0
            Assert.Equal("pusher", tp.cbMotors.Text)
            tp.txtTMPosition.Text = "30"
            tp.txtTMTorqueVal.Text = "100"
            press.Start()
            TestHost.Click(tp.btnTMAutoTest)
            Assert.NotEqual(Date.MaxValue, stopped)
            Assert.False(goesOn, "the torque auto test went on after STOP")
        Finally
            press.Stop()
            SystemHalt = False
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' A halt pending when the test panel's TEST ALL DRILLS has moved the pusher back ends the test
    ''' with the panel usable again: enabled, the cursor back and the button grey.
    ''' </summary>
    <Fact>
    Public Sub TestPanelDrillTestEndedByAHaltFreesThePanel()
        PressKey(Keys.F3)
        Dim tp As frmTesting = OpenForm(Of frmTesting)()
        Try
            ' A run of no cycles homes the drills and parks them.
            tp.txtDrillsQty.Text = "0"
            TestHost.Click(tp.btnTestAllDrills)
            Assert.True(tp.Enabled)
            SystemHalt = True
            TestHost.Click(tp.btnTestAllDrills)
            Assert.False(SystemHalt)
            Assert.True(tp.Enabled, "panel still disabled")
            Assert.Equal(Cursors.Default, TestHost.MainForm().Cursor)
            Assert.Equal("TEST ALL DRILLS", tp.btnTestAllDrills.Text)
        Finally
            SystemHalt = False
            tp.Enabled = True
            TestHost.MainForm().Cursor = Cursors.Default
            tp.Close()
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>The same for TEST BOTTOM, on a drilling model (v1100).</summary>
    <Fact>
    Public Sub TestPanelBottomTestEndedByAHaltFreesThePanel()
        UseModel(RV.v1100)
        AssertAHaltInTheSecondCycleFreesThePanel("txtBottomQty", "lblBottomCount", "btnTestBottom", "TEST BOTTOM")
    End Sub

    ''' <summary>
    ''' A halt raised while TEST PUSHER clears the drills ends the test before any stroke and out
    ''' of its testing look: the button grey with its own text, the cursor back.
    ''' </summary>
    <Fact>
    Public Sub TestPanelPusherTestEndedByAHaltFreesThePanel()
        PressKey(Keys.F3)
        Dim tp As frmTesting = OpenForm(Of frmTesting)()
        Dim halt As New Timer With {.Interval = 10}
        AddHandler halt.Tick, Sub()
                                  If tp.btnTestPusher.Text = "TESTING..." Then SystemHalt = True : halt.Stop()
                              End Sub
        Try
            tp.txtPusherQty.Text = "3"
            ' Bottom Z away from where the test clears it to, so the clearing moves run.
            Yas1.SMMove(1, mBZ)
            halt.Start()
            TestHost.Click(tp.btnTestPusher)
            Assert.Equal("PUSHER COUNT", tp.lblPusherCount.Text)
            Assert.Equal(Cursors.Default, TestHost.MainForm().Cursor)
            Assert.Equal("TEST PUSHER", tp.btnTestPusher.Text)
            Assert.Equal(Drawing.Color.DimGray, tp.btnTestPusher.BackColor)
        Finally
            halt.Stop()
            SystemHalt = False
            TestHost.MainForm().Cursor = Cursors.Default
            tp.Close()
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' TEST BACK on a door-cabinet machine whose back head has no Y axis ends by bringing the
    ''' tunnels back from where it parked them (top X at 10, back to 0.125), with no error shown.
    ''' </summary>
    <Fact>
    Public Sub TestPanelBackTestOnADoorCabinetWithoutBackYReturnsTheTunnels()
        UseModel(RV.v1350, Motors:="backx 18, backz 20, drill_back 25")
        ' The tunnels (top and bottom X) reach past 10, where the test parks them.
        TestHost.Sql("UPDATE MotorSettings SET max_dim = 20 WHERE MachineNumber = @p0 AND motor_number IN (7, 9)", CInt(RV.v1350))
        PID_TPS.Load_Defaults()
        bHasDoorMachineCabinet = True
        PressKey(Keys.F3)
        Dim tp As frmTesting = OpenForm(Of frmTesting)()
        Dim before As Integer = TestHost.Messages.Count
        Try
            tp.txtBackQty.Text = "0"
            TestHost.Click(tp.btnTestBack)
            Assert.Equal(String.Empty, String.Join(" | ", TestHost.Messages.Skip(before)))
            Assert.Equal(0.125, Yas1.SMPosition(mTX, False), 3)
            Assert.True(tp.Enabled)
        Finally
            bHasDoorMachineCabinet = False
            tp.Close()
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' On a two-saw machine (214) CUT TEST opens the dual cut test, and START with SAW 1 chosen
    ''' strokes saw 1 through to its maximum and back; releasing the clamps then moves the saw
    ''' strokes up to 0.125.
    ''' </summary>
    <Fact>
    Public Sub DualCutTestOnATwoSawMachineCutsWithTheChosenSaw()
        Dim before As Integer = TestHost.Messages.Count
        UseModel(RV.v214, Motors:="stroke2 20, saw_motor2 35")
        Dim deepest As Single = 0
        Dim watch As New Timer With {.Interval = 10}
        AddHandler watch.Tick, Sub() deepest = Math.Max(deepest, Yas1.YasReadPosition(mStroke))
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)
        Dim menu As ctlMachineSetupMenu = Shown(Of ctlMachineSetupMenu)()
        TestHost.AnswerDialog(Of frmDualCutTest)(Sub(f)
                                                     f.txtHeight.Text = "2"
                                                     f.txtDepth.Text = "3"
                                                     f.txtFeed.Text = "5"
                                                     f.cboCutType.Text = "SAW 1"
                                                     f.chkKeepClampsOn.Checked = False
                                                     watch.Start()
                                                     f.btnStart.PerformClick()
                                                     watch.Stop()
                                                 End Sub)
        TestHost.ClickAndAnswer(menu.btnCutTest)
        Assert.Equal(MaxDim(mStroke) - 0.06, deepest, 2)
        Assert.Equal(0.125, Yas1.YasReadPosition(mStroke), 2)
        Assert.Equal(String.Empty, String.Join(" | ", TestHost.Messages.Skip(before)))
    End Sub

    ''' <summary>
    ''' START of the dual cut test while a halt is pending returns at once and leaves the dialog
    ''' usable, so the operator can start again or close it.
    ''' </summary>
    <Fact>
    Public Sub DualCutTestStartWithAHaltPendingLeavesTheDialogUsable()
        UseModel(RV.v214, Motors:="stroke2 20, saw_motor2 35")
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)
        Dim menu As ctlMachineSetupMenu = Shown(Of ctlMachineSetupMenu)()
        Dim usable As Boolean
        TestHost.AnswerDialog(Of frmDualCutTest)(Sub(f)
                                                     SystemHalt = True
                                                     f.btnStart.PerformClick()
                                                     SystemHalt = False
                                                     usable = f.Enabled
                                                     ' A disabled dialog does not close; the test closes it either way.
                                                     f.Enabled = True
                                                 End Sub)
        TestHost.ClickAndAnswer(menu.btnCutTest)
        Assert.True(usable)
    End Sub

    ''' <summary>
    ''' The seed plate saw's (v145) jog screen shows what its model case turns on: the saw picture,
    ''' the angle jog, its velocity, the stroke jog and HOME MITER are each on screen, with no other
    ''' control over them, as an operator sees them; HOME MITER, answered NO (stroke and angle),
    ''' homes the stroke and the miter.
    ''' </summary>
    <Fact>
    Public Sub JogScreenOf145ShowsTheSawAndStrokeJogsAndHomesTheSaw()
        Dim jog As ctlJogAxis = FromSetupMenu(Of ctlJogAxis)("btnJogAxis")
        For Each c As Control In New Control() {jog.picSaw, jog.btnAngleNeg, jog.btnAnglePos, jog.btnAngleMove, jog.btnVelocity,
                                                jog.btnStrokeNeg, jog.btnStrokePos, jog.btnStrokeMove, jog.btnHomeSaw}
            Assert.Same(c, Pressed(c))
        Next
        Yas1.SMMove(5, mStroke)
        Yas1.SMMove(30, mMiter)
        TestHost.AnswerNo = 1
        TestHost.Click(jog.btnHomeSaw)
        Assert.True(jog.btnHomeSaw.Enabled)
        ' Both homed and parked: the stroke at its park position, the miter square (90).
        Assert.Equal(0.125, Yas1.YasReadPosition(mStroke), 2)
        Assert.Equal(90.0, Yas1.YasReadPosition(mMiter), 2)
    End Sub

    ''' <summary>
    ''' On the 145 Sigma 7 model the I-O testing screen offers the miter saw's RPM test (not the bevel saw's) where
    ''' the operator can press it; pressing it starts the saw's jog at the keyed RPM (the button turns green).
    ''' </summary>
    <Fact>
    Public Sub IOTestingOfASigma7OffersTheMiterSawRpmTestWhereTheOperatorCanPressIt()
        UseModel(RV.v145_Sigma7)
        Dim io As ctlIOTesting = FromSetupMenu(Of ctlIOTesting)("btnIOTesting")
        Application.DoEvents()
        Assert.Same(io.btnMiterRPM, Pressed(io.btnMiterRPM))
        Assert.False(io.btnBevelRPM.Visible)
        io.txtMiterRPM.Text = "3000"
        TestHost.Click(io.btnMiterRPM)
        Assert.Equal(Drawing.Color.Green, io.btnMiterRPM.BackColor)
    End Sub

    ''' <summary>
    ''' HOME AXIS on the door machine opens its own homing screen, and HOME homes on threads the
    ''' drill heads (plunge axes, then X with the pusher, then Y), backs the pusher off to the
    ''' backup position and returns to the main menu; the rollers home on their own threads meanwhile.
    ''' </summary>
    <Fact>
    Public Sub DoorHomeScreenHomesTheDrillsAndThePusherAndReturnsToTheMainMenu()
        Dim before As Integer = TestHost.Messages.Count
        UseModel(RV.vDoorMachine, Motors:="roller1 21, roller2 22, roller3 23, roller4 24")
        Yas1.SMMove(50, mPusher)
        Yas1.SMMove(2.5, mTX)
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnHomeAxis)
        Dim home As ctlHomeMultithreadingDoor = Shown(Of ctlHomeMultithreadingDoor)()
        Assert.True(home.tsMultithreading.Checked)
        TestHost.Click(home.btnHome)
        WaitFor(Function() CurScreen = ShowScreenTypes.MainMenu, 20)
        Assert.Equal(ShowScreenTypes.MainMenu, CurScreen)
        For Each m In {mTZ, mBZ, mTX, mBX, mTY, mBY, mPusher, mRoller1, mRoller4}
            Assert.Equal("Complete", aHomeStatus(m))
        Next
        Assert.Equal(MinDim(mTX) + 0.125, Yas1.YasReadPosition(mTX), 2)
        Assert.Equal(CDbl(Backup), Yas1.YasReadPosition(mPusher), 2)
        Assert.Equal(String.Empty, String.Join(" | ", TestHost.Messages.Skip(before)))
    End Sub

    ''' <summary>
    ''' HOME AXIS on a door machine without roller axes opens its homing screen, whose status timer
    ''' shows the axes the machine has without an error.
    ''' </summary>
    <Fact>
    Public Sub DoorHomeScreenOfAMachineWithoutRollersShowsItsAxesWithoutAnError()
        Dim before As Integer = TestHost.Messages.Count
        UseModel(RV.vDoorMachine)
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnHomeAxis)
        Dim home As ctlHomeMultithreadingDoor = Shown(Of ctlHomeMultithreadingDoor)()
        Assert.False(home.tsRollerOn.Enabled)
        WaitFor(Function() TestHost.Messages.Count > before, 2)
        Assert.Equal(String.Empty, String.Join(" | ", TestHost.Messages.Skip(before)))
    End Sub

    ''' <summary>
    ''' FAB TEST on a machine with a back head (1350 with back X, Y, Z and drill): a back row whose Y
    ''' start is beyond the back Y axis is refused, parked and skipped, and the run of the back fabs
    ''' ends with the back head no longer running, rather than going over the row again and again.
    ''' </summary>
    <Fact>
    Public Sub FabTestBackRowOutOfReachIsSkippedAndTheBackRunEnds()
        UseModel(RV.v1350, Motors:="backx 18, backy 19, backz 20, drill_back 25")
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)
        TestHost.Click(Shown(Of ctlMachineSetupMenu)().Controls.Find("btnFABTest", True).OfType(Of Button).First())
        Shown(Of ctlFabTestNew)()
        Dim dt As New DataTable
        For Each c In {"FabID", "Width", "Height", "C-Diameter", "XPosition", "YShift", "ZPosition", "DrillDepth", "ExtraRetract"}
            dt.Columns.Add(c, GetType(Single))
        Next
        dt.Columns.Add("Type")
        dt.Columns.Add("FabCode")
        dt.Columns.Add("IsComplete", GetType(Boolean))
        dt.Rows.Add(1, 0, 0, 0, 1, MaxDim(mBackY) + 10, 1, 0.5, 0, "DRILL", "DR", False)
        ' The part of the job last chosen, which the run reads.
        Dim sPart As String = FabRun.PartName
        FabRun.PartName = "PARTA"
        Dim stopper As New Threading.Timer(Sub(o) Stop_Button(0) = True, Nothing, 20000, Threading.Timeout.Infinite)
        Try
            Yas1.RunBackFabs(dt.DefaultView)
            Assert.False(Stop_Button(0), "the back run was still going after 20 s: " & Said())
            Assert.False(bBackRunning)
            Assert.Contains(TestHost.Messages, Function(m) m.Contains("Move is too Large"))
        Finally
            stopper.Dispose()
            Stop_Button(0) = False
            FabRun.PartName = sPart
        End Try
    End Sub

    ''' <summary>
    ''' On a 600 a dual move that pairs a Y axis (which it never moves) with another axis moves the
    ''' other axis only, and reports that move's success.
    ''' </summary>
    <Fact>
    Public Sub DualMoveOfA600WithAYAxisMovesTheOtherAxisAndReportsSuccess()
        UseModel(RV.v600_1)
        Assert.True(Yas1.Y_DualMove(mTY, 1, mTX, 2), Said())
        Assert.Equal(2.0, Yas1.YasReadPosition(mTX), 2)
    End Sub

    ''' <summary>
    ''' A radius-box rout of the top head with a halt raised while the rout is set up stops its path
    ''' short of the end, rather than waiting for the whole path with no look at the halt.
    ''' </summary>
    <Fact>
    Public Sub RadiusBoxRoutStopsItsPathOnAHalt()
        SystemHalt = True
        Try
            Yas1.Rout_radius_box(0, 0, 4, 0, 0, mTX, 0.5)
            Assert.Equal(0, Yas1.YasReadStatus(mTX) And 1024)
        Finally
            SystemHalt = False
        End Try
    End Sub

    ''' <summary>
    ''' A radius-box rout of the top head whose drive is off, so its path cannot be run, returns
    ''' rather than waiting for a path end that never comes (here until a halt 10 s on).
    ''' </summary>
    <Fact>
    Public Sub RadiusBoxRoutWhosePathCannotRunReturns()
        Yas1.YasServoON(mTX, False)
        Dim halter As New Threading.Timer(Sub(o) SystemHalt = True, Nothing, 10000, Threading.Timeout.Infinite)
        Try
            Yas1.Rout_radius_box(0, 0, 4, 0, 0, mTX, 0.5)
            Assert.False(SystemHalt, "the rout was still waiting after 10 s")
        Finally
            halter.Dispose()
            SystemHalt = False
            Yas1.YasServoON(mTX, True)
        End Try
    End Sub

    ''' <summary>
    ''' Finding the motors of a Sigma 5 machine where one listed motor does not answer (the roller,
    ''' which its controllers do not drive) asks to retry, and the retry finds them all once the
    ''' roller is taken out of the list.
    ''' </summary>
    <Fact>
    Public Sub FindingMotorsWithOneMotorNotAnsweringAsksToRetry()
        UseModel(RV.v545, Motors:="roller1 21")
        Dim before As Integer = TestHost.Messages.Count
        ' Once asked (the retry is answered as usual), the roller leaves the list.
        TestHost.Answers.Add(Function(f)
                                 If Not TestHost.Messages.Skip(before).Any(Function(m) m.StartsWith("NOT ALL MOTORS")) Then Return False
                                 TestHost.Sql("DELETE FROM MotorSettings WHERE MachineNumber = @p0 AND motor_number = 21", CInt(RhinoVersion))
                                 Return True
                             End Function)
        Yas1.FindYasMotorsSigma5()
        Assert.Contains(TestHost.Messages.Skip(before), Function(m) m.StartsWith("NOT ALL MOTORS WERE FOUND! "))
    End Sub
End Class
