' Sets up the motion controllers when the form loads, turns their outputs off on close, opens
' helper windows from function keys and turns keyboard-wedge scans into part selections. On the
' fab cut list in fab-only mode, and on the manual screen, each key press is added to
' ScannedBarcode and restarts ScanTimer. The tick fires only after the typing pauses, then checks
' the buffer and passes it to the manual cutting control. The same tick also raises a timed
' quality control prompt.
Imports System.ServiceModel
Imports System
Imports TelneDex.PID_TPS
Imports TelneDex.modFenveTra
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Public Class frmMain
    ''' <summary>
    ''' Filled by frmMain_KeyPress and read and emptied by ScanTimer_Tick, so one scan never runs
    ''' into the next.
    ''' </summary>
    Dim ScannedBarcode As String
    ''' <summary>
    ''' Counts the open diagnostic windows so that each new one gets a distinct Name suffix.
    ''' </summary>
    Dim iDiagnosticCount As Integer
    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Const WM_SETREDRAW As Integer = &HB

    Public Sub New()
        InitializeComponent()
        ' frmMain_Load has no Handles clause, so this line is its only link to Load; without it
        ' the controllers are never set up.
        AddHandler Load, AddressOf frmMain_Load
    End Sub

    ''' <summary>
    ''' The database and settings are loaded by MyApplication_Startup before this form is made. Here
    ''' the input blocks are set up, the controllers are connected (Demo when none answers) and the
    ''' main menu is shown.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs)
        My.Application.SetupInputBlocks()
        ' Yas1 must exist before FormClosing and the F2 key use it.
        Yas1 = New YASKAWA
        Yas1.InitializeYaskawa()
        ' Each axis group that runs on a thread of its own (homing, fab test, dual moves) has its own
        ' controller object, as the pull list display has YasPLD.
        YasSawDLL = New YASKAWA : YasSawDLL.InitializeYaskawa()
        YasTopDLL = New YASKAWA : YasTopDLL.InitializeYaskawa()
        YasFrontDLL = New YASKAWA : YasFrontDLL.InitializeYaskawa()
        YasBottomDLL = New YASKAWA : YasBottomDLL.InitializeYaskawa()
        YasBackDLL = New YASKAWA : YasBackDLL.InitializeYaskawa()
        YasBevelDLL = New YASKAWA : YasBevelDLL.InitializeYaskawa()
        YasPusherDLL = New YASKAWA : YasPusherDLL.InitializeYaskawa()
        YasGripperDLL = New YASKAWA : YasGripperDLL.InitializeYaskawa()
        YasRoller1DLL = New YASKAWA : YasRoller1DLL.InitializeYaskawa()
        YasRoller2DLL = New YASKAWA : YasRoller2DLL.InitializeYaskawa()
        YasRoller3DLL = New YASKAWA : YasRoller3DLL.InitializeYaskawa()
        YasRoller4DLL = New YASKAWA : YasRoller4DLL.InitializeYaskawa()
        ' The main menu is shown only after every controller object is ready.
        ShowScreen(ShowScreenTypes.MainMenu)
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Outputs are switched off before the pull list display is closed.
        Yas1.TurnOffAllOutput()
        ClosefrmPullListDisplay1()
    End Sub

    Private Sub frmMain_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If (FabOnly AndAlso CurScreen = ShowScreenTypes.Fab2CutList) OrElse CurScreen = ShowScreenTypes.Manual Then
            ' Stop then Start resets the interval, so a scanner's fast keystrokes collect in one
            ' buffer and the tick waits for the pause after the last one.
            ScanTimer.Stop()
            ScanTimer.Start()
            ' The carriage return that ends a scan is marked handled and is never added to the
            ' buffer.
            If e.KeyChar = ControlChars.Cr Then
                e.KeyChar = ""
                e.Handled = True
            Else
                ScannedBarcode = ScannedBarcode & e.KeyChar
            End If
        End If
    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            frmAboutBox.Show()
            frmAboutBox.BringToFront()
        End If

        If e.KeyCode = Keys.F2 Then
            Yas1.PauseLog()
            frmMotionLog.Show()
            frmMotionLog.BringToFront()
        End If

        If e.KeyCode = Keys.F3 Then
            frmTesting.Show()
            frmTesting.BringToFront()
        End If

        If e.KeyCode = Keys.F4 Then
            frmUniqueFabsChangeLog.Show()
            frmUniqueFabsChangeLog.BringToFront()
        End If

        If e.KeyCode = Keys.F5 Then
            frmToolIndexLog.Show()
            frmToolIndexLog.BringToFront()
        End If

        If e.KeyCode = Keys.F6 Then
            Dim frmDiagnostic1 As frmDiagnostic
            Dim Forms As FormCollection
            Dim i As Integer
            iDiagnosticCount = 0
            Forms = Application.OpenForms
            For i = 0 To Forms.Count - 1
                ' Contains also matches names with a number suffix, so with two diagnostic windows
                ' open the count is 2 and the new window is named with a 2 on the end.
                If Forms(i).Name.Contains(frmDiagnostic.Name) Then
                    iDiagnosticCount = iDiagnosticCount + 1
                End If
            Next
            frmDiagnostic1 = New frmDiagnostic()
            frmDiagnostic1.Name = frmDiagnostic.Name & iDiagnosticCount
            frmDiagnostic1.Show()
        End If
        If e.KeyCode = Keys.F12 Then
            bAskedEULA = False
            Mfg = ""
            Update_defaults()
        End If

    End Sub

    Private Sub C1TabCenter_TabPageClosing(ByVal sender As Object, ByVal e As C1.Win.C1Command.TabPageCancelEventArgs) Handles C1TabCenter.TabPageClosing
        ' Disposing a control removes it from Controls, so the loop runs backwards to keep the
        ' remaining indexes valid.
        For i As Integer = e.TabPage.Controls.Count - 1 To 0 Step -1
            Dim c As Control = e.TabPage.Controls(i)
            c.Visible = False
            c.Dispose()
            c = Nothing
        Next
    End Sub

    Private Sub ScanTimer_Tick(sender As Object, e As EventArgs) Handles ScanTimer.Tick
        ' Runs on every tick, whether or not a scan is waiting. For example, with QCAmount 30 and
        ' 31.5 minutes elapsed, the prompt is shown and the stopwatch restarts.
        If Mfg.ToUpper.Contains("EVLETIA") AndAlso QCType.ToUpper = "TIME" Then
            Dim ts As TimeSpan = swQuality.Elapsed
            ' TimeSpan.TotalMinutes is the whole elapsed time in minutes, not only the 0-59 part.
            If ts.TotalMinutes > QCAmount Then
                CALTENIX.OptOK("QUALITY CONTROL CHECK", False)
                swQuality.Restart()
            End If
        End If
        ' Rejects short, non-numeric or negative buffers: "12" and "A123" are dropped, while "123"
        ' is kept.
        If ScannedBarcode.Length < 3 Then
            ScannedBarcode = ""
            Return
        End If
        If Not IsNumeric(ScannedBarcode) Then
            ScannedBarcode = ""
            Return
        End If
        If Val(ScannedBarcode) < 0 Then
            ScannedBarcode = ""
            Return
        End If
        IgnoreCarriageReturn = True
        ' The buffer is copied and then cleared before dispatch, so keys that arrive while the
        ' part is being selected start a fresh scan.
        Dim bc As String = ScannedBarcode
        ScannedBarcode = ""
        ' Only the manual screen uses the scan; on the fab cut list a valid scan is dropped here.
        If Not CurctlManualCutting Is Nothing And CurScreen = ShowScreenTypes.Manual Then
            CurctlManualCutting.SelectScannedPart(bc)
        End If
        ScannedBarcode = ""
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The login dialog is modal and is skipped on the one named computer.
        If bForceLogin AndAlso My.Computer.Name.ToUpper <> "DEV-PC.EXAMPLE" Then
            frmLogin.ShowDialog()
        End If
    End Sub
End Class
