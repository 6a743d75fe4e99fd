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

    Public bLoadingScreen As Boolean
    Public bStartingProgram As Boolean
    Public bCadShopDrawings As Boolean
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
    <Flags()> Public Enum ShowScreenTypes
        ''' <summary>
        ''' Every screen has an explicit number, so adding a member does not shift the others. A
        ''' reused number would make two names the same screen.
        ''' </summary>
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


    End Enum
    ''' <summary>
    ''' Keyed by screen type, so it holds at most one control per screen.
    ''' </summary>
    Public ScreenList As New Dictionary(Of ShowScreenTypes, BaseUC)
    Public ScreenStack As New Stack(Of ShowScreenTypes)
    Public CurScreen As ShowScreenTypes = ShowScreenTypes.MainMenu
    Public CurctlSystemSettings As ctlSystemSettings
    Public CurctlDatabaseMenu As ctlDatabaseMenu
    Public CurCtlFABTest As ctlFABTest
    Public CurctlFab1JobSelect As ctlFab1JobSelect
    Public CurctlFab2Cutlist As ctlFab2Cutlist
    Public CurctlFab3SelectPart As ctlFab3SelectPart
    Public CurctlFab3SelectPart245 As ctlFab3SelectBatch245
    Public CurctlFab4LoadTools As ctlFab4LoadTools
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
    Public CurctlColorMenuSettings As ctlColorMenuSettings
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
    Public curctlHome214 As ctlHome214


    Function ConvertTwipsToPixelsX(ByVal lngTwips As Long) As Long

        Dim g As Drawing.Graphics = frmMain.CreateGraphics

            ' 1440 twips make an inch, so pixels = twips / 1440 * DPI. For example, 1440 twips at
            ' 96 DPI give 96 pixels, and 720 twips at 120 DPI give 60. The Double result is
            ' rounded when stored in the Long. The DPI is taken from frmMain.
            ConvertTwipsToPixelsX = lngTwips / 1440 * g.DpiX

    End Function


    Function ConvertTwipsToPixelsY(ByVal lngTwips As Long) As Long

        Dim g As Drawing.Graphics = frmMain.CreateGraphics

            ConvertTwipsToPixelsY = lngTwips / 1440 * g.DpiY


    End Function


    Function ConvertPixelsToTwipsX(ByVal lPixels As Long) As Long

        Dim g As Drawing.Graphics = frmMain.CreateGraphics

        ' This is the inverse of the twips conversion: 96 pixels at 96 DPI give 1440 twips. Both
        ' directions round, so a round trip can drift, for example 10 twips to 1 pixel and back to
        ' 15 twips.
        ConvertPixelsToTwipsX = lPixels * (1440 / g.DpiX)


    End Function


    Function ConvertPixelsToTwipsY(ByVal lPixels As Long) As Long

        Dim g As Drawing.Graphics = frmMain.CreateGraphics

        ConvertPixelsToTwipsY = lPixels * (1440 / g.DpiY)

    End Function

    Function VB6Right(ByVal Str As String, ByVal iLength As Integer) As String

        ' Right returns the whole string when iLength exceeds its length and "" for Nothing. A
        ' negative length throws.
        VB6Right = Right(Str, iLength)

    End Function


    Function VB6Left(ByVal Str As String, ByVal iLength As Integer) As String

        ' Same rules as VB6Right, counted from the start of the string.
        VB6Left = Left(Str, iLength)

    End Function
    Public bWorking As New Boolean
    Public bSelectingTab As Boolean = False
    Public bIgnoreZoomExtents As Boolean = False
    Public Sub SetupToggleSwitches(ByVal TS As ToggleSwitch, Optional LargeSwitch As Boolean = False)
        Const nColScheme As Integer = 0
        Const bFlatLayout As Boolean = True
        ' A new renderer and new fonts are made on every call, so no two switches share them.
        Dim mToggleSwitchIOS5Renderer1 As New JCS.ToggleSwitchIOS5Renderer
        ' Both gradient stops of each half get the same colour, so each side draws as a flat fill,
        ' green on the left and red on the right.
        mToggleSwitchIOS5Renderer1.LeftSideUpperColor1 = Color.Green
        mToggleSwitchIOS5Renderer1.LeftSideUpperColor2 = Color.Green
        mToggleSwitchIOS5Renderer1.LeftSideLowerColor1 = Color.Green
        mToggleSwitchIOS5Renderer1.LeftSideLowerColor2 = Color.Green
        mToggleSwitchIOS5Renderer1.RightSideUpperColor1 = Color.Red
        mToggleSwitchIOS5Renderer1.RightSideUpperColor2 = Color.Red
        mToggleSwitchIOS5Renderer1.RightSideLowerColor1 = Color.Red
        mToggleSwitchIOS5Renderer1.RightSideLowerColor2 = Color.Red

        If LargeSwitch = False Then

            ' The small switch is 62x28 pixels with 9 pt bold text. The large one below is 76x36
            ' with 11 pt.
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

    Public Function FindControlRecursive(ByVal list As List(Of Control), ByVal parent As Control, ByVal ctrlType As System.Type) As List(Of Control)
        If parent Is Nothing Then Return list

        ' Types are compared with Is, so only that exact type matches and controls of a derived
        ' type are not collected. The parent is tested before its children, giving depth-first,
        ' pre-order results.
        If parent.GetType Is ctrlType Then
            list.Add(parent)

        End If

        For Each child As Control In parent.Controls
            FindControlRecursive(list, child, ctrlType)
        Next

        ' The list passed in is the one filled and returned, so entries it already held are kept
        ' and a reused list gains duplicates.
        Return list
    End Function
    Public Function GetMotorName(ByVal MotorName As String) As String
        Dim X As String
        ' Both sides are upper-cased, so "TopZ" and "TOPZ" map alike. A Nothing name throws here.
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

        ' Unknown names come back unchanged, in their original case.
        Return MotorName

    End Function
    Sub ClosefrmPullListDisplay1()
        Dim form As FormCollection
        form = Application.OpenForms

        For i As Integer = 0 To form.Count - 1
            If form(i).Name = frmPullListDisplay.Name Then
                ' Invoke runs CloseForm on the thread that owns the form and blocks until it
                ' returns, so this can be called from a worker thread. Each open form whose Name
                ' matches causes one call on frmPullListDisplay1.
                frmPullListDisplay1.Invoke(Sub() frmPullListDisplay1.CloseForm())
            End If
        Next

    End Sub
End Module
