' Runs screen navigation in frmMain and holds the globals that screens share, plus small display
' helpers. ShowScreen moves the call onto the form's thread and turns Back into the screen under
' the top of ScreenStack. It reuses a control cached in ScreenList or gets one from NewScreen,
' puts it in its own page of C1TabCenter, and updates ScreenStack, CurScreen, ActiveScreen and the
' jog Curctl globals. NewScreen picks the control variant from RhinoVersion, the motor globals and
' the input/output counts. A control replaced by a reload reaches CloseScreen through BeginInvoke,
' after the current event. The remaining functions convert twips and pixels, name motors, style
' toggle switches, find controls by exact type, and place or close forms.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports JCS
Imports System.Windows.Forms
Module modScreens
    Public Enum DisplayMode
        Normal
        InsertMode
        EditMode
    End Enum

    Public Enum ScrollDirection
        ScrollUp
        ScrollDown
    End Enum

    ''' <summary>
    ''' True while ShowScreen runs. Its Finally sets it back to False, also when it leaves early or
    ''' an error is caught.
    ''' </summary>
    Public bLoadingScreen As Boolean
    Public bStartingProgram As Boolean
    Public bCadShopDrawings As Boolean
    ''' <summary>
    ''' Set by ShowScreen to the CurScreenProp of the control just shown.
    ''' </summary>
    Public ActiveScreen As ScreenProps
    Public IsMasterScreen As Boolean
    Public AllowRePos As Boolean
    Public ScreenCurField As Integer
    Public bCancelAfterEdit As Boolean
    Public FlexGridCopy(,) As String
    Public bLoadingData As Boolean
    Public ReturnKeyStr As String
    Public DVCP As DataView
    Public DVEPP As DataView
    Public DVCPByName As DataView
    Public DVCOLORS As DataView
    Public DVCOLORSID As DataView
    Public DVCOLORSDESC As DataView
    Public DVVertLists As DataView
    Public DVExtruPricing As DataView
    Public DVGlassPricing As DataView
    Public DVPartPricing As DataView
    Public DVFABPricing As DataView
    Public DVCMPMatrix As DataView
    Public DVScreens As DataView
    Public DVScreens2 As DataView
    Public DVScreensOther As DataView
    Public LeftPanDefaultSize As Integer
    Public RightPanDefaultSize As Integer
    Public sCurrentUser As String
    Public DVKeyWords As DataView
    Public PartToAdd As String
    Public PartToAddBatch As String
    Public PartToAddFinish As String
    ''' <summary>
    ''' The values count up one by one from 0 rather than as separate bits, so each value is used
    ''' alone: as a ScreenList key, a ScreenStack entry and a ShowScreen argument. Its ToString
    ''' becomes the screen's ScreenName. Members with no case in NewScreen, such as Options or
    ''' TestConveyor, make ShowScreen change nothing.
    ''' </summary>
    <Flags()> Public Enum ShowScreenTypes
        DropInventory = 0
        MainMenu = 1
        Manual = 2
        Reports = 3
        JogAxis = 4
        Diagnostics = 5
        Databases = 6
        Options = 7
        MergeFileFormat = 8
        AxisParameters = 9
        ChuckLibrary = 10
        MachineSetupMenu = 11
        IOTesting = 12
        FABTest = 13
        CalibratePlunger = 14
        TestConveyor = 15
        ChangeSawBlade = 16
        PartsLibrary = 17
        StockInventory = 18
        HomeAxis = 19
        Fab1Job = 20
        Fab2CutList = 21
        Fab3SelectPart = 22
        Fab4LoadTools = 23
        Fab4PullList245 = 24
        Fab5PullList = 25
        Fab6FabJob = 26
        SystemSettings = 27
        ToolLibrary = 28
        Security = 29
        Back = 30
        Racks = 31
        AcceptableParts = 32
        CalibratePusher = 33
        CalibrateDrills = 34
        CalibrateSaw = 35
        CalibrationMenu = 36
        Recut = 37
        HomeMultithreading = 38
        ColorMenuSettings = 39
        ColorMenu = 40
        BevelCut = 41
        FabFrames = 42
        RacksNew = 43
        CalibrateBevelSaw = 44
        CalibrateMiterSaw = 45
        FabTestNew = 46
        RecutFrames = 47
        JogAxisDoor = 48
        MergeFileFormatNew = 49
        CalibratePusherDoor = 50
        SystemSettingsDoor = 51
        Fab5SelectDoor = 52
        HomeMultithreadingDoor = 53
        Fab5MakeCuts245 = 54
        JogAxis214 = 55
        CarouselLibrary = 56
        CalibrateRobot = 57
        CalibrateUnloader = 58


    End Enum
    ''' <summary>
    ''' Built screen controls by type, so a screen shown again without bReload keeps its state.
    ''' ShowScreen never stores MainMenu here, because the main menu is a fixed control on frmMain.
    ''' </summary>
    Public ScreenList As New Dictionary(Of ShowScreenTypes, BaseUC)
    ''' <summary>
    ''' Navigation history with the current screen on top, and MainMenu at the bottom after a reset.
    ''' ShowScreen pushes a type only when it differs from the top, so it never puts the same type
    ''' twice in a row.
    ''' </summary>
    Public ScreenStack As New Stack(Of ShowScreenTypes)
    ''' <summary>
    ''' The type last shown by ShowScreen; starts at MainMenu.
    ''' </summary>
    Public CurScreen As ShowScreenTypes = ShowScreenTypes.MainMenu
    Public CurctlSystemSettings As ctlSystemSettings
    Public CurctlDatabaseMenu As ctlDatabaseMenu
    Public CurCtlFABTest As ctlFabTestNew
    Public CurctlFab1JobSelect As ctlFab1JobSelect
    Public CurctlFab2Cutlist As ctlFab2Cutlist
    Public CurctlFab3SelectPart As ctlFab3SelectPart
    Public CurctlFab3SelectPart245 As ctlFab3SelectBatch245
    Public CurctlFab4LoadToolsNew As ctlFab4LoadToolsNew
    Public CurCtlFab5PullList As ctlFab5PullList
    Public CurCtlFab4PullList As ctlFab4PullList245
    Public CurctlFab6FabJob As ctlFab6FabJob
    Public CurctlAcceptableParts As ctlAcceptableParts
    Public CurctlDropInventory As ctlDropInventory
    Public CurctlStockinventory As ctlStockInventory
    Public CurctlPartsLibrary As ctlPartsLibrary
    Public CurctlToolLibrary As ctlToolLibrary
    Public CurctlChuckLibrary As ctlChuckLibrary
    Public CurctlRacks As ctlRacks
    Public CurctlManualCutting As ctlManualCutting
    Public CurctlManualCuttingStop As ctlManualCuttingStop
    Public CurctlIOTesting As ctlIOTesting
    Public CurctlReports As ctlReportsNew
    Public CurctlJogAxis As ctlJogAxis
    Public CurctlCalibrateDrills As ctlCalibrateDrills
    Public CurctlCalibrateBevelSaw As ctlCalibrateBevelSaw
    Public CurctlCalibrateMiterSaw As ctlCalibrateMiterSaw
    Public CurctlCalibratePusher As ctlCalibratePusher
    Public CurctlJogAxis1400 As ctlJogAxis1400
    Public CurctlIOTesting1400 As ctlIOTesting1400
    Public CurctlFab4LoadTools1400 As ctlFab4LoadTools1Spindle
    Public IgnoreCarriageReturn As Boolean
    Public CurctlMergeFormat As ctlMergeFormat
    Public CurctlRecut As ctlRecut
    Public CurctlMainMenu As ctlMainMenu
    Public CurctlHomeMultithreading As ctlHomeMultiThreading
    Public CurctlColorMenuSettings As ctlColorMenu
    Public CurctlColorMenu As ctlColorMenu
    Public CurctlCalibrateSaw As ctlCalibrateSaw
    Public CurctlFabFrames As ctlFabFrames
    Public CurctlRacksNew As ctlRacksNew
    Public CurctlFabTestNew As ctlFabTestNew
    Public CurctlRecutFrames As ctlRecutByFrame
    Public frmPullListDisplay1 As frmPullListDisplay
    Public CurctlAxisParameters As ctlAxisParameter1
    Public CurctlAxisParameters1400 As ctlAxisParameter1400
    Public CurctlAxisParametersDual As ctlAxisParametersDual
    Public CurctlJogAxisDoor As ctlJogAxisDoor
    Public CurctlSystemSettingsDoor As ctlSystemSettingsDoor
    Public CurctlMergeFormatNew As ctlMergeFormatNew
    Public CurctlFab5DoorSelect As ctlDoorSelect
    Public CurctlHomeMultithreadingDoor As ctlHomeMultithreadingDoor
    Public CurctlFab5MakeCuts245 As ctlFab5MakeCuts245
    Public curctlHome214 As ctlJogAxis214
    Public CurctlJogAxis9700 As ctlJogAxis9700
    Public CurctlJogAxis214 As ctlJogAxis214
    Public CurctlJogDual As ctlJogDual
    Public CurctlIOTesting32 As ctlIOTesting32
    Public CurctlIOTesting32_32 As ctlIOTesting32_32
    Public CurctlHomeAxis1400 As ctlHomeAxis1400
    Public CurctlHomeMultiThreading9700 As ctlHomeMultiThreading9700
    Public CurctlCarouselLibrary As ctlCarouselLibrary
    Public CurctlRobotCalibration As ctlRobotCalibration
    Public CurctlCalibrateUnloader As ctlCalibrateUnloader
    Public CurctlShowDemo As ctlShowDemo
    Public CurctlHighVoltageShutdown As ctlHighVoltageShutdown


    ''' <summary>
    ''' A twip is 1/1440 inch, so pixels = twips / 1440 × frmMain's DpiX. At 96 DPI, 720 twips give
    ''' 48 px and 15 twips give 1 px. The Double result is rounded to the nearest Long, so 7 twips
    ''' (0.47 px) give 0. A Graphics is made and disposed on every call.
    ''' </summary>
    Function ConvertTwipsToPixelsX(ByVal lngTwips As Long) As Long

        Dim g As Drawing.Graphics = frmMain.CreateGraphics

            ConvertTwipsToPixelsX = lngTwips / 1440 * g.DpiX
            g.Dispose()

    End Function


    ''' <summary>
    ''' Same as the X version but with DpiY, which can differ from DpiX.
    ''' </summary>
    Function ConvertTwipsToPixelsY(ByVal lngTwips As Long) As Long

        Dim g As Drawing.Graphics = frmMain.CreateGraphics

            ConvertTwipsToPixelsY = lngTwips / 1440 * g.DpiY
            g.Dispose()


    End Function


    ''' <summary>
    ''' The inverse of ConvertTwipsToPixelsX. At 96 DPI one pixel is 1440 / 96 = 15 twips, so 10 px
    ''' give 150 twips. Fractions are rounded to the nearest Long.
    ''' </summary>
    Function ConvertPixelsToTwipsX(ByVal lPixels As Long) As Long

        Dim g As Drawing.Graphics = frmMain.CreateGraphics

        ConvertPixelsToTwipsX = lPixels * (1440 / g.DpiX)
        g.Dispose()


    End Function


    Function ConvertPixelsToTwipsY(ByVal lPixels As Long) As Long

        Dim g As Drawing.Graphics = frmMain.CreateGraphics

        ConvertPixelsToTwipsY = lPixels * (1440 / g.DpiY)
        g.Dispose()

    End Function

    ''' <summary>
    ''' Passes through to the VB Right function, so a length longer than the string returns the
    ''' whole string: VB6Right("AB", 5) is "AB".
    ''' </summary>
    Function VB6Right(ByVal Str As String, ByVal iLength As Integer) As String

        VB6Right = Right(Str, iLength)

    End Function


    ''' <summary>
    ''' Passes through to Left in the same way: VB6Left("ABCD", 2) is "AB".
    ''' </summary>
    Function VB6Left(ByVal Str As String, ByVal iLength As Integer) As String

        VB6Left = Left(Str, iLength)

    End Function
    Public bWorking As New Boolean
    Public bSelectingTab As Boolean = False
    Public bIgnoreZoomExtents As Boolean = False
    ''' <summary>
    ''' Paints the switch green on the left side and red on the right, with white bold ON and OFF
    ''' text in frmMain's font family. The normal size is 62 by 28 with 9-point text; LargeSwitch
    ''' gives 76 by 36 with 11-point text. Each call makes its own renderer, so switches never share
    ''' one.
    ''' </summary>
    Public Sub SetupToggleSwitches(ByVal TS As ToggleSwitch, Optional LargeSwitch As Boolean = False)
        Const nColScheme As Integer = 0
        Const bFlatLayout As Boolean = True
        Dim mToggleSwitchIOS5Renderer1 As New JCS.ToggleSwitchIOS5Renderer
        mToggleSwitchIOS5Renderer1.LeftSideUpperColor1 = Color.Green
        mToggleSwitchIOS5Renderer1.LeftSideUpperColor2 = Color.Green
        mToggleSwitchIOS5Renderer1.LeftSideLowerColor1 = Color.Green
        mToggleSwitchIOS5Renderer1.LeftSideLowerColor2 = Color.Green
        mToggleSwitchIOS5Renderer1.RightSideUpperColor1 = Color.Red
        mToggleSwitchIOS5Renderer1.RightSideUpperColor2 = Color.Red
        mToggleSwitchIOS5Renderer1.RightSideLowerColor1 = Color.Red
        mToggleSwitchIOS5Renderer1.RightSideLowerColor2 = Color.Red

        If LargeSwitch = False Then

            TS.Size = New Size(62, 28)
            TS.OnText = "ON"
            TS.OnFont = New Font(frmMain.Font.FontFamily, 9, FontStyle.Bold)
            TS.OnForeColor = Color.White

            TS.OffText = "OFF"
            TS.OffFont = New Font(frmMain.Font.FontFamily, 9, FontStyle.Bold)
            TS.OffForeColor = Color.White

            TS.SetRenderer(mToggleSwitchIOS5Renderer1)
        Else
            TS.Size = New Size(76, 36)
            TS.OnText = "ON"
            TS.OnFont = New Font(frmMain.Font.FontFamily, 11, FontStyle.Bold)
            TS.OnForeColor = Color.White

            TS.OffText = "OFF"
            TS.OffFont = New Font(frmMain.Font.FontFamily, 11, FontStyle.Bold)
            TS.OffForeColor = Color.White

            TS.SetRenderer(mToggleSwitchIOS5Renderer1)
        End If

    End Sub

    ''' <summary>
    ''' Depth-first search that adds a parent before its children to the same list, then returns
    ''' that list, so one list collects the whole tree. Matching uses GetType Is, so only the exact
    ''' type counts, and a class derived from ctrlType is skipped. A Nothing parent returns the list
    ''' unchanged.
    ''' </summary>
    Public Function FindControlRecursive(ByVal list As List(Of Control), ByVal parent As Control, ByVal ctrlType As System.Type) As List(Of Control)
        If parent Is Nothing Then Return list

        If parent.GetType Is ctrlType Then
            list.Add(parent)

        End If

        For Each child As Control In parent.Controls
            FindControlRecursive(list, child, ctrlType)
        Next

        Return list
    End Function
    ''' <summary>
    ''' The upper-cased name is compared with each known name, so "TopZ", "topz" and "TOPZ" all give
    ''' "TOP Z". An unknown name comes back unchanged, in its original case. MotorName must not be
    ''' Nothing, since ToUpper is called on it.
    ''' </summary>
    Public Function GetMotorName(ByVal MotorName As String) As String
        Dim X As String
        X = MotorName.ToUpper
        If X = "pusher".ToUpper Then Return "PUSHER"
        If X = "topz".ToUpper Then Return "TOP Z"
        If X = "topx".ToUpper Then Return "TOP X"
        If X = "topy".ToUpper Then Return "TOP Y"
        If X = "frontx".ToUpper Then Return "FRONT X"
        If X = "frontz".ToUpper Then Return "FRONT Z"
        If X = "fronty".ToUpper Then Return "FRONT Y"
        If X = "bottomz".ToUpper Then Return "BOTTOM Z"
        If X = "bottomx".ToUpper Then Return "BOTTOM X"
        If X = "bottomy".ToUpper Then Return "BOTTOM Y"
        If X = "conveyor".ToUpper Then Return "CONVEYOR"
        If X = "drill_top".ToUpper Then Return "TOP DRILL"
        If X = "drill_front".ToUpper Then Return "FRONT DRILL"
        If X = "drill_bottom".ToUpper Then Return "BOTTOM DRILL"
        If X = "saw_motor".ToUpper Then Return "SAW MOTOR"
        If X = "stroke".ToUpper Then Return "STROKE"
        If X = "angle".ToUpper Then Return "ANGLE"
        If X = "backx".ToUpper Then Return "BACK X"
        If X = "backz".ToUpper Then Return "BACK Z"
        If X = "backy".ToUpper Then Return "BACK Y"

        Return MotorName

    End Function

    ''' <summary>
    ''' The display name of a motor number, in the words GetMotorName uses; "MOTOR n" for a number
    ''' no motor global holds.
    ''' </summary>
    Public Function GetMotorNameFromIndex(ByVal Motor As Integer) As String
        ' -1 is caught before the Select because a motor global can hold -1, as NewScreen's test
        ' of mPusher2 shows. Without this check a -1 would match the first such global's Case.
        ' Select Case takes the first Case that matches, so if two globals hold the same number,
        ' the earlier name wins.
        If Motor = -1 Then Return ""
        Select Case Motor
            Case mPusher : Return "PUSHER"
            Case mPusher2 : Return "PUSHER 2"
            Case mTZ : Return "TOP Z"
            Case mTX : Return "TOP X"
            Case mTY : Return "TOP Y"
            Case mFX : Return "FRONT X"
            Case mFZ : Return "FRONT Z"
            Case mFY : Return "FRONT Y"
            Case mBZ : Return "BOTTOM Z"
            Case mBX : Return "BOTTOM X"
            Case mBY : Return "BOTTOM Y"
            Case mBackX : Return "BACK X"
            Case mBackZ : Return "BACK Z"
            Case mBackY : Return "BACK Y"
            Case mConveyor : Return "CONVEYOR"
            Case DRILL_TOP : Return "TOP DRILL"
            Case DRILL_FNT : Return "FRONT DRILL"
            Case DRILL_BTM : Return "BOTTOM DRILL"
            Case DRILL_BACK : Return "BACK DRILL"
            Case SAW_MOTOR : Return "SAW MOTOR"
            Case SAW_MOTOR2 : Return "SAW MOTOR 2"
            Case mStroke : Return "STROKE"
            Case mStroke2 : Return "STROKE 2"
            Case mMiter : Return "ANGLE"
            Case mBevel : Return "BEVEL"
            Case mBevelStroke : Return "BEVEL STROKE"
            Case mBevelDrive : Return "BEVEL DRIVE"
            Case mRoller1 : Return "ROLLER 1"
            Case mRoller2 : Return "ROLLER 2"
            Case mRoller3 : Return "ROLLER 3"
            Case mRoller4 : Return "ROLLER 4"
            Case mGripper : Return "GRIPPER"
            Case mConveyorUL : Return "UNLOADER CONVEYOR"
            Case mCarousel : Return "CAROUSEL"
        End Select
        Return "MOTOR " & Motor
    End Function
    ''' <summary>
    ''' The form the screens are shown in, taken on the first call (from frmMain's Load, on its
    ''' thread); calls from other threads are handed to that thread.
    ''' </summary>
    Private ScreenForm As frmMain

    ''' <summary>
    ''' Shows a screen in its own tab page of frmMain's C1TabCenter. The screen's control is made
    ''' (the machine model's variant) and kept in ScreenList; bReload disposes a kept one and makes
    ''' it again, so the screen reads its data anew, while a kept one is shown as it was left.
    ''' bAddToStack puts the screen on ScreenStack unless it is already on top (Back pops before
    ''' it calls); bResetStack first empties the stack down to the main menu. Back pops the stack and
    ''' shows the screen under it as it was left. CurScreen, ActiveScreen and the screen's Curctl
    ''' global are set. A type with no screen control leaves everything as it was.
    ''' </summary>
    Public Sub ShowScreen(ByVal ScreenType As ShowScreenTypes,
                          Optional ByVal bAddToStack As Boolean = True,
                          Optional ByVal bResetStack As Boolean = False,
                          Optional ByVal bReload As Boolean = True)

        Dim ctl As BaseUC = Nothing
        Dim ctlOld As BaseUC = Nothing

        If ScreenForm Is Nothing Then ScreenForm = frmMain
        ' Invoke waits while the same call runs on the form's thread, so a caller on another
        ' thread returns only after the screen is shown.
        If ScreenForm.InvokeRequired Then
            ScreenForm.Invoke(Sub() ShowScreen(ScreenType, bAddToStack, bResetStack, bReload))
            Exit Sub
        End If

        Try
            bLoadingScreen = True

            ' Back returns to the screen under the current one as it was left.
            If ScreenType = ShowScreenTypes.Back Then
                bReload = False
                ' The last entry is never popped, so Back never empties the stack. Example:
                ' [MainMenu, Fab1Job, Fab2CutList] pops Fab2CutList and shows Fab1Job, which is
                ' already on top and is not pushed again.
                If ScreenStack.Count > 1 Then ScreenStack.Pop()
                If ScreenStack.Count > 0 Then ScreenType = ScreenStack.Peek Else ScreenType = ShowScreenTypes.MainMenu
            End If

            ' The main menu is a fixed control on frmMain and is never cached, built or reloaded.
            If ScreenType = ShowScreenTypes.MainMenu Then
                ctl = ScreenForm.ctlMainMenu1
                CurctlMainMenu = ScreenForm.ctlMainMenu1
            Else
                If ScreenList.ContainsKey(ScreenType) Then
                    ' A reload takes the old control out of the list, so the check below builds a
                    ' new one. ctlOld keeps the old control so it can be closed later or put back.
                    If bReload Then
                        ctlOld = ScreenList(ScreenType)
                        ScreenList.Remove(ScreenType)
                    Else
                        ctl = ScreenList(ScreenType)
                    End If
                End If
                If ctl Is Nothing Then
                    ctl = NewScreen(ScreenType)
                    ' Exit Sub still runs Finally, which puts back a reloaded control and clears
                    ' bLoadingScreen; the stack, CurScreen and the tabs are not touched.
                    If ctl Is Nothing Then Exit Sub
                    ' The new ScreenProps supplies the tab page (CurC1TabPage) that the control
                    ' fills. ScreenName is the enum name and ScreenType the control's class name.
                    ctl.CurScreenProp = New ScreenProps
                    ctl.CurScreenProp.ScreenName = ScreenType.ToString
                    ctl.CurScreenProp.ScreenType = ctl.GetType.Name
                    ctl.CurTabPage = ctl.CurScreenProp.CurC1TabPage
                    ctl.Dock = DockStyle.Fill
                    ctl.CurTabPage.Controls.Add(ctl)
                    ScreenForm.C1TabCenter.TabPages.Add(ctl.CurTabPage)
                    ScreenList.Add(ScreenType, ctl)
                End If
            End If

            ' A reset leaves only MainMenu, and the push below then adds the target. Resetting to
            ' Fab1Job gives [MainMenu, Fab1Job]; resetting to MainMenu gives [MainMenu].
            If bResetStack Then
                ScreenStack.Clear()
                If ScreenType <> ShowScreenTypes.MainMenu Then ScreenStack.Push(ShowScreenTypes.MainMenu)
            End If
            ' Comparing with the top avoids a second entry when the same screen is shown again, or
            ' after Back has already left its target on top.
            If bAddToStack AndAlso (ScreenStack.Count = 0 OrElse ScreenStack.Peek <> ScreenType) Then
                ScreenStack.Push(ScreenType)
            End If
            CurScreen = ScreenType
            ' The Curctl jog globals name the jog screen shown now (YASKAWA.SMStop pauses its timer).
            CurctlJogAxis = TryCast(ctl, ctlJogAxis) : CurctlJogAxis1400 = TryCast(ctl, ctlJogAxis1400)
            CurctlJogAxis9700 = TryCast(ctl, ctlJogAxis9700) : CurctlJogAxisDoor = TryCast(ctl, ctlJogAxisDoor)
            CurctlJogAxis214 = TryCast(ctl, ctlJogAxis214)
            ActiveScreen = ctl.CurScreenProp

            If ScreenType = ShowScreenTypes.MainMenu Then
                ' The main menu is shown on the fixed page C1DockingTabPage2, not on a page of its
                ' own.
                ScreenForm.C1TabCenter.SelectedTab = ScreenForm.C1DockingTabPage2
            Else
                ScreenForm.C1TabCenter.SelectedTab = ctl.CurTabPage
            End If
            ctl.Visible = True

            ' The old control goes once the caller's event is over: the call may come from it.
            If ctlOld IsNot Nothing Then ScreenForm.BeginInvoke(New Action(Of BaseUC)(AddressOf CloseScreen), ctlOld)

        Catch ex As Exception
            ' Errors are shown to the user, not thrown, so the caller carries on. By then
            ' CurScreen and the stack may already hold the new screen.
            SafelyDisplayError(ex.Message, "")
        Finally
            ' A screen that could not be made again keeps its old control.
            If ctlOld IsNot Nothing AndAlso Not ScreenList.ContainsKey(ScreenType) Then ScreenList.Add(ScreenType, ctlOld)
            bLoadingScreen = False
        End Try
    End Sub

    ''' <summary>
    ''' Disposes a screen control that was made again, with its tab page.
    ''' </summary>
    Private Sub CloseScreen(ByVal ctl As BaseUC)
        ' The page is taken out of C1TabCenter before the control and the page are disposed. A
        ' control with no page is only disposed.
        Dim pg As C1.Win.C1Command.C1DockingTabPage = ctl.CurTabPage

        If pg IsNot Nothing Then ScreenForm.C1TabCenter.TabPages.Remove(pg)
        ctl.Dispose()
        If pg IsNot Nothing Then pg.Dispose()
    End Sub

    ''' <summary>
    ''' Makes the control of a screen, the variant of this machine model where there are several,
    ''' and sets its Curctl global. Nothing for a type this program has no screen control for.
    ''' </summary>
    Private Function NewScreen(ByVal ScreenType As ShowScreenTypes) As BaseUC
        ' Model groups used below. The 9700 group also takes the 9600 models, and each group
        ' includes its FS or _30 variants.
        Dim IsDoor As Boolean = (RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS)
        Dim Is9700 As Boolean = (RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS)
        Dim Is1400 As Boolean = (RhinoVersion = RV.v1400 OrElse RhinoVersion = RV.v1400_30)

        Select Case ScreenType
            Case ShowScreenTypes.Manual
                ' The RhinoStop models get their own manual cutting control and leave
                ' CurctlManualCutting as it was.
                If RhinoVersion = RV.vRhinoStop_1 OrElse RhinoVersion = RV.vRhinoStop_2 OrElse RhinoVersion = RV.vRhinoStop_Punches Then
                    CurctlManualCuttingStop = New ctlManualCuttingStop : Return CurctlManualCuttingStop
                End If
                CurctlManualCutting = New ctlManualCutting : Return CurctlManualCutting
            Case ShowScreenTypes.Reports
                CurctlReports = New ctlReportsNew : Return CurctlReports
            ' Checks run in order and the first match wins: door type or door model, then 214 type
            ' or model, the 9700 group, the 1400 group, the 245 model, and otherwise the standard
            ' control. Example: JogAxis on a v245 gives ctlJogDual, and JogAxis214 on a door model
            ' still gives the door control.
            Case ShowScreenTypes.JogAxis, ShowScreenTypes.JogAxisDoor, ShowScreenTypes.JogAxis214
                If ScreenType = ShowScreenTypes.JogAxisDoor OrElse IsDoor Then
                    CurctlJogAxisDoor = New ctlJogAxisDoor : Return CurctlJogAxisDoor
                ElseIf ScreenType = ShowScreenTypes.JogAxis214 OrElse RhinoVersion = RV.v214 Then
                    CurctlJogAxis214 = New ctlJogAxis214 : Return CurctlJogAxis214
                ElseIf Is9700 Then
                    CurctlJogAxis9700 = New ctlJogAxis9700 : Return CurctlJogAxis9700
                ElseIf Is1400 Then
                    CurctlJogAxis1400 = New ctlJogAxis1400 : Return CurctlJogAxis1400
                ElseIf RhinoVersion = RV.v245 Then
                    CurctlJogDual = New ctlJogDual : Return CurctlJogDual
                End If
                CurctlJogAxis = New ctlJogAxis : Return CurctlJogAxis
            Case ShowScreenTypes.Databases
                CurctlDatabaseMenu = New ctlDatabaseMenu : Return CurctlDatabaseMenu
            Case ShowScreenTypes.MergeFileFormat
                CurctlMergeFormat = New ctlMergeFormat : Return CurctlMergeFormat
            Case ShowScreenTypes.MergeFileFormatNew
                CurctlMergeFormatNew = New ctlMergeFormatNew : Return CurctlMergeFormatNew
            Case ShowScreenTypes.AxisParameters
                ' A second pusher (mPusher2 not -1) selects the dual control whatever the model.
                ' Otherwise the 1400 group, 1100 and 1500 share one control.
                If mPusher2 <> -1 Then
                    CurctlAxisParametersDual = New ctlAxisParametersDual : Return CurctlAxisParametersDual
                ElseIf Is1400 OrElse RhinoVersion = RV.v1100 OrElse RhinoVersion = RV.v1500 Then
                    CurctlAxisParameters1400 = New ctlAxisParameter1400 : Return CurctlAxisParameters1400
                End If
                CurctlAxisParameters = New ctlAxisParameter1 : Return CurctlAxisParameters
            Case ShowScreenTypes.ChuckLibrary
                CurctlChuckLibrary = New ctlChuckLibrary : Return CurctlChuckLibrary
            Case ShowScreenTypes.MachineSetupMenu
                ' This control gets no Curctl global, so ShowScreen keeps it only in ScreenList.
                Return New ctlMachineSetupMenu
            Case ShowScreenTypes.IOTesting
                ' The screens differ in how many input and output buttons they have: 16, 24, 32
                ' inputs, and 32 inputs with 32 outputs.
                If Max_Inputs > 24 AndAlso Max_Outputs > 24 Then
                    CurctlIOTesting32_32 = New ctlIOTesting32_32 : Return CurctlIOTesting32_32
                ElseIf Max_Inputs > 24 Then
                    CurctlIOTesting32 = New ctlIOTesting32 : Return CurctlIOTesting32
                ElseIf Max_Inputs > 16 Then
                    CurctlIOTesting1400 = New ctlIOTesting1400 : Return CurctlIOTesting1400
                End If
                CurctlIOTesting = New ctlIOTesting : Return CurctlIOTesting
            ' Both types build the same control, and both globals point to it.
            Case ShowScreenTypes.FABTest, ShowScreenTypes.FabTestNew
                CurctlFabTestNew = New ctlFabTestNew
                CurCtlFABTest = CurctlFabTestNew
                Return CurctlFabTestNew
            Case ShowScreenTypes.PartsLibrary
                CurctlPartsLibrary = New ctlPartsLibrary : Return CurctlPartsLibrary
            Case ShowScreenTypes.StockInventory
                CurctlStockinventory = New ctlStockInventory : Return CurctlStockinventory
            ' HomeAxis shares the multithreading home controls, and the 1650 model uses the 9700
            ' one.
            Case ShowScreenTypes.HomeAxis, ShowScreenTypes.HomeMultithreading, ShowScreenTypes.HomeMultithreadingDoor
                If ScreenType = ShowScreenTypes.HomeMultithreadingDoor OrElse IsDoor Then
                    CurctlHomeMultithreadingDoor = New ctlHomeMultithreadingDoor : Return CurctlHomeMultithreadingDoor
                ElseIf Is9700 OrElse RhinoVersion = RV.v1650 Then
                    CurctlHomeMultiThreading9700 = New ctlHomeMultiThreading9700 : Return CurctlHomeMultiThreading9700
                ElseIf Is1400 Then
                    CurctlHomeAxis1400 = New ctlHomeAxis1400 : Return CurctlHomeAxis1400
                End If
                CurctlHomeMultithreading = New ctlHomeMultiThreading : Return CurctlHomeMultithreading
            Case ShowScreenTypes.Fab1Job
                CurctlFab1JobSelect = New ctlFab1JobSelect : Return CurctlFab1JobSelect
            Case ShowScreenTypes.Fab2CutList
                CurctlFab2Cutlist = New ctlFab2Cutlist : Return CurctlFab2Cutlist
            Case ShowScreenTypes.Fab3SelectPart
                If RhinoVersion = RV.v245 Then
                    CurctlFab3SelectPart245 = New ctlFab3SelectBatch245 : Return CurctlFab3SelectPart245
                End If
                CurctlFab3SelectPart = New ctlFab3SelectPart : Return CurctlFab3SelectPart
            Case ShowScreenTypes.Fab4PullList245
                CurCtlFab4PullList = New ctlFab4PullList245 : Return CurCtlFab4PullList
            Case ShowScreenTypes.Fab4LoadTools
                If Is1400 Then
                    CurctlFab4LoadTools1400 = New ctlFab4LoadTools1Spindle : Return CurctlFab4LoadTools1400
                End If
                CurctlFab4LoadToolsNew = New ctlFab4LoadToolsNew : Return CurctlFab4LoadToolsNew
            Case ShowScreenTypes.Fab5PullList
                CurCtlFab5PullList = New ctlFab5PullList : Return CurCtlFab5PullList
            Case ShowScreenTypes.Fab6FabJob
                CurctlFab6FabJob = New ctlFab6FabJob : Return CurctlFab6FabJob
            Case ShowScreenTypes.SystemSettings, ShowScreenTypes.SystemSettingsDoor
                If ScreenType = ShowScreenTypes.SystemSettingsDoor OrElse IsDoor Then
                    CurctlSystemSettingsDoor = New ctlSystemSettingsDoor : Return CurctlSystemSettingsDoor
                End If
                CurctlSystemSettings = New ctlSystemSettings : Return CurctlSystemSettings
            Case ShowScreenTypes.ToolLibrary
                CurctlToolLibrary = New ctlToolLibrary : Return CurctlToolLibrary
            Case ShowScreenTypes.Security
                Return New ctlSecurity
            Case ShowScreenTypes.Racks
                CurctlRacks = New ctlRacks : Return CurctlRacks
            Case ShowScreenTypes.CalibratePusher
                CurctlCalibratePusher = New ctlCalibratePusher : Return CurctlCalibratePusher
            Case ShowScreenTypes.CalibrateDrills
                CurctlCalibrateDrills = New ctlCalibrateDrills : Return CurctlCalibrateDrills
            Case ShowScreenTypes.CalibrateSaw
                CurctlCalibrateSaw = New ctlCalibrateSaw : Return CurctlCalibrateSaw
            Case ShowScreenTypes.CalibrationMenu
                Return New ctlCalibrationMenu
            Case ShowScreenTypes.Recut
                CurctlRecut = New ctlRecut : Return CurctlRecut
            Case ShowScreenTypes.ColorMenu
                CurctlColorMenu = New ctlColorMenu : Return CurctlColorMenu
            Case ShowScreenTypes.FabFrames
                CurctlFabFrames = New ctlFabFrames : Return CurctlFabFrames
            Case ShowScreenTypes.RacksNew
                CurctlRacksNew = New ctlRacksNew : Return CurctlRacksNew
            Case ShowScreenTypes.CalibrateBevelSaw
                CurctlCalibrateBevelSaw = New ctlCalibrateBevelSaw : Return CurctlCalibrateBevelSaw
            Case ShowScreenTypes.CalibrateMiterSaw
                CurctlCalibrateMiterSaw = New ctlCalibrateMiterSaw : Return CurctlCalibrateMiterSaw
            Case ShowScreenTypes.RecutFrames
                CurctlRecutFrames = New ctlRecutByFrame : Return CurctlRecutFrames
            Case ShowScreenTypes.Fab5SelectDoor
                CurctlFab5DoorSelect = New ctlDoorSelect : Return CurctlFab5DoorSelect
            Case ShowScreenTypes.Fab5MakeCuts245
                CurctlFab5MakeCuts245 = New ctlFab5MakeCuts245 : Return CurctlFab5MakeCuts245
            Case ShowScreenTypes.CarouselLibrary
                CurctlCarouselLibrary = New ctlCarouselLibrary : Return CurctlCarouselLibrary
            Case ShowScreenTypes.CalibrateRobot
                CurctlRobotCalibration = New ctlRobotCalibration : Return CurctlRobotCalibration
            Case ShowScreenTypes.CalibrateUnloader
                CurctlCalibrateUnloader = New ctlCalibrateUnloader : Return CurctlCalibrateUnloader
            Case ShowScreenTypes.DropInventory
                CurctlDropInventory = New ctlDropInventory : Return CurctlDropInventory
            Case ShowScreenTypes.AcceptableParts
                CurctlAcceptableParts = New ctlAcceptableParts : Return CurctlAcceptableParts
            Case ShowScreenTypes.CalibratePlunger
                Return New ctlCalibratePlunger
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Puts a form in the middle of the primary screen's working area (the pull list display uses
    ''' the second screen).
    ''' </summary>
    Public Sub CenterOnPrimaryScreen(ByVal frm As Form)
        ' WorkingArea leaves out the taskbar, and integer division centres the form. In a 1920 by
        ' 1040 area at 0,0, an 800 by 600 form goes to 560, 220. A form larger than the area gets
        ' a negative offset. The Manual start position keeps Show from moving the form.
        Dim rWork As Rectangle = Screen.PrimaryScreen.WorkingArea

        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(rWork.Left + (rWork.Width - frm.Width) \ 2, rWork.Top + (rWork.Height - frm.Height) \ 2)
    End Sub

    ''' <summary>
    ''' Any open form whose Name equals frmPullListDisplay's makes frmPullListDisplay1 close through
    ''' Invoke, so CloseForm runs on the thread that owns that form. Counting down keeps the
    ''' remaining indexes valid if closing removes a form from OpenForms.
    ''' </summary>
    Sub ClosefrmPullListDisplay1()
        Dim form As FormCollection
        form = Application.OpenForms

        For i As Integer = form.Count - 1 To 0 Step -1
            If form(i).Name = frmPullListDisplay.Name Then
                frmPullListDisplay1.Invoke(Sub() frmPullListDisplay1.CloseForm())
            End If
        Next

    End Sub
End Module
