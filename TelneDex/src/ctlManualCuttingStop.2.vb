' Provides the manual cutting screen, which runs a cut on Start using the routine that matches the
' detected RhinoVersion. The constructor attaches Leave and Click handlers for the trim,
' cut-length, repeat and stock-length inputs, and Load hides the inputs that stop versions don't
' use.
Option Explicit On
Option Strict On

Partial Public Class ctlManualCuttingStop

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' These handlers are attached in code rather than with Handles clauses, so they are
        ' subscribed once each time the control is constructed.
        AddHandler txtLTrim.Leave, AddressOf txtLTrim_Leave
        AddHandler btnLTrim.Click, AddressOf btnLTrim_Click
        AddHandler txtTTrim.Leave, AddressOf txtTTrim_Leave
        AddHandler btnTTrim.Click, AddressOf btnTTrim_Click
        AddHandler btnCutLen.Click, AddressOf btnCutLen_Click
        AddHandler txtCutLength.Leave, AddressOf txtCutLength_leave
        AddHandler btnRepeat.Click, AddressOf btnRepeat_Click
        AddHandler txtRepeat.Leave, AddressOf txtRepeat_leave
        AddHandler btnStkLen.Click, AddressOf btnStkLen_Click
        AddHandler txtStkLen.Leave, AddressOf txtStkLen_leave

    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        ' Disabling the control during the call blocks further clicks until cutting returns. The
        ' control is re-enabled afterwards even when no version branch matches.
        Me.Enabled = False

        frmMain.Cursor = Cursors.WaitCursor

        If RhinoVersion = RV.vRhinoPusher_1 Then

            StartCutting()

        ElseIf RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then

            ManualStop()

        End If

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

    End Sub

    Private Sub ctlManualCuttingStop_Load(sender As Object, e As EventArgs) Handles MyClass.Load

        ' Publishes this instance through a shared reference so that other code can reach the
        ' active screen.
        CurctlManualCuttingStop = Me


        ' Stop versions never show the stock-length or trim inputs, so their values stay at
        ' whatever the controls already hold.
        If RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then

            TableLayoutPanel5.Visible = False   'StockLength
            TableLayoutPanel1.Visible = False   'TTrim
            TableLayoutPanel2.Visible = False   'LTrim

        End If

    End Sub
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.HomeScreen, True, True, True)
    End Sub
End Class
