Imports System.Threading
Imports C1.Win.C1FlexGrid
Partial Public Class ctlFabTestNew
    Inherits BaseUC
#Region "M3 - Rollers On/Off"
    Private Sub btnHFabIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHFabIn.Click
        If RhinoVersion = RV.vDoorMachine Then
            ' On the door machine the button colour is the only on/off state this handler reads.
            ' If anything else recolours the button, the next click sends the opposite command.
            If btnHFabIn.BackColor = Color.Green Then
                btnHFabIn.BackColor = Color.DimGray
                Yas1.TurnOffRollerDoor(mRoller2, False)
            Else
                btnHFabIn.BackColor = Color.Green
                Yas1.TurnOnRollerDoor(mRoller2, True)
            End If
        Else
            ' Elsewhere the output's current state is read before toggling, and the button colour
            ' is set to match the request before the command is sent.
            If Output_Array(ROLL_F_IN) Then
                btnHFabIn.BackColor = Color.DimGray
                Yas1.TurnOffOutput(ROLL_F_IN)
            Else
                btnHFabIn.BackColor = Color.Green
                Yas1.TurnOnOutput(ROLL_F_IN)
            End If
        End If

    End Sub

    Private Sub btnHFabOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHFabOut.Click
        If RhinoVersion = RV.vDoorMachine Then
            If btnHFabOut.BackColor = Color.Green Then
                btnHFabOut.BackColor = Color.DimGray
                Yas1.TurnOffRollerDoor(mRoller3, False)
            Else
                btnHFabOut.BackColor = Color.Green
                Yas1.TurnOnRollerDoor(mRoller3, True)
            End If
        Else
            If Output_Array(ROLL_F_OUT) Then
                btnHFabOut.BackColor = Color.DimGray
                Yas1.TurnOffOutput(ROLL_F_OUT)
            Else
                btnHFabOut.BackColor = Color.Green
                Yas1.TurnOnOutput(ROLL_F_OUT)
            End If
        End If


    End Sub

    Private Sub btnHSawIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHSawIn.Click
        If Output_Array(ROLL_S_IN) Then
            btnHSawIn.BackColor = Color.DimGray
            Yas1.TurnOffOutput(ROLL_S_IN)
        Else
            btnHSawIn.BackColor = Color.Green
            Yas1.TurnOnOutput(ROLL_S_IN)
        End If

    End Sub

    Private Sub btnHSawOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHSawOut.Click
        If Output_Array(ROLL_S_OUT) Then
            btnHSawOut.BackColor = Color.DimGray
            Yas1.TurnOffOutput(ROLL_S_OUT)
        Else
            btnHSawOut.BackColor = Color.Green
            Yas1.TurnOnOutput(ROLL_S_OUT)
        End If

    End Sub


    Private Sub btnVFabIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVFabIn.Click
        If Output_Array(CLAMP_F_IN) Then
            btnVFabIn.BackColor = Color.DimGray
            Yas1.TurnOffOutput(CLAMP_F_IN)
        Else
            btnVFabIn.BackColor = Color.Green
            Yas1.TurnOnOutput(CLAMP_F_IN)
        End If

    End Sub

    Private Sub btnVFabOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVFabOut.Click
        If Output_Array(CLAMP_F_OUT) Then
            btnVFabOut.BackColor = Color.DimGray
            Yas1.TurnOffOutput(CLAMP_F_OUT)
        Else
            btnVFabOut.BackColor = Color.Green
            Yas1.TurnOnOutput(CLAMP_F_OUT)
        End If

    End Sub


    Private Sub btnVSawIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVSawIn.Click
        If RhinoVersion = RV.vDoorMachine Then
            If Output_Array(CLAMP_F_IN_S) Then
                btnVSawIn.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_F_IN_S)
            Else
                btnVSawIn.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_F_IN_S)
            End If
        Else
            ' On machines other than the door machine, the button caption picks the output: the
            ' text "V-SAW-IN" drives CLAMP_SAW_IN, and any other caption drives CLAMP_SAW.
            ' Renaming the button changes which clamp it switches.
            If btnVSawIn.Text = "V-SAW-IN" Then
                If Output_Array(CLAMP_SAW_IN) Then
                    btnVSawIn.BackColor = Color.DimGray
                    Yas1.TurnOffOutput(CLAMP_SAW_IN)
                Else
                    btnVSawIn.BackColor = Color.Green
                    Yas1.TurnOnOutput(CLAMP_SAW_IN)
                End If
            Else
                If Output_Array(CLAMP_SAW) Then
                    btnVSawIn.BackColor = Color.DimGray
                    Yas1.TurnOffOutput(CLAMP_SAW)
                Else
                    btnVSawIn.BackColor = Color.Green
                    Yas1.TurnOnOutput(CLAMP_SAW)
                End If

            End If
        End If
    End Sub

    Private Sub btnVSawOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVSawOut.Click
        If RhinoVersion = RV.vDoorMachine Then
            If Output_Array(CLAMP_F_OUT_S) Then
                btnVSawOut.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_F_OUT_S)
            Else
                btnVSawOut.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_F_OUT_S)
            End If
        Else
            If Output_Array(CLAMP_SAW_OUT) Then
                btnVSawOut.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_SAW_OUT)
            Else
                btnVSawOut.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_SAW_OUT)
            End If
        End If
    End Sub

    Private Sub InitializeFabThreads()
        ' Head order matches the tool indices in SetToolsTemp: top, front, bottom, back. A .NET
        ' Thread object can be started only once, so these must be rebuilt before each new run.
        t1 = New Thread(AddressOf YasTopDLL.RunTopFabs)
        t2 = New Thread(AddressOf YasFrontDLL.RunFrontFabs)
        t3 = New Thread(AddressOf YasBottomDLL.RunBottomFabs)
        t4 = New Thread(AddressOf YasBackDLL.RunBackFabs)
    End Sub
#End Region

#Region "Fab Grid"
    ''' <summary>
    ''' Each new grid row gets these defaults, and the named columns must exist in the grid layout.
    ''' </summary>
    Private Sub fg1_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterAddRow
        fg1(e.Row, "Pocket") = "N/A"
        fg1(e.Row, "SortOrder") = "N/A"
        fg1(e.Row, "Steps") = 1
        fg1(e.Row, "YPosition") = 0
    End Sub


#End Region
#Region "Tools"
    Private Sub SetToolsTemp()
        ' Heads are indexed 1 = top, 2 = front, 3 = bottom, 4 = back. GetFabData runs first for
        ' every head. The six fields assigned below come after it, so they end up holding the
        ' textbox values whatever GetFabData set.
        GetFabData(cboToolTop.Text, 1, cboChuckTOP.Text)
        GetFabData(cboToolFront.Text, 2, cboChuckFront.Text)
        GetFabData(cboToolBottom.Text, 3, cboChuckBottom.Text)
        GetFabData(cboToolBack.Text, 4, cboChuckBack.Text)

        ' Val reads only the leading number and always uses "." as the decimal separator. A blank
        ' or non-numeric box gives 0, "12.5mm" gives 12.5, and "1,5" gives 1.
        tool(1).DrillDia = Val(txtDIATOP.Text)
        tool(1).DrillLen = Val(txtLengthTOP.Text)
        tool(1).DrillRPM = Val(txtRPMTop.Text)
        tool(1).StepRPM = Val(txtStepRPMTop.Text)
        tool(1).DrillFeed = Val(txtFeedTop.Text)
        tool(1).StepFeed = Val(txtStepFeedTop.Text)

        tool(2).DrillDia = Val(txtDiaFront.Text)
        tool(2).DrillLen = Val(txtLengthFront.Text)
        tool(2).DrillRPM = Val(txtRPMFront.Text)
        tool(2).StepRPM = Val(txtStepRPMFront.Text)
        tool(2).DrillFeed = Val(txtFeedFront.Text)
        tool(2).StepFeed = Val(txtStepFeedFront.Text)

        tool(3).DrillDia = Val(txtDiaBottom.Text)
        tool(3).DrillLen = Val(txtLengthBottom.Text)
        tool(3).DrillRPM = Val(txtRPMBottom.Text)
        tool(3).StepRPM = Val(txtStepRPMBottom.Text)
        tool(3).DrillFeed = Val(txtFeedBottom.Text)
        tool(3).StepFeed = Val(txtStepFeedBottom.Text)

        tool(4).DrillDia = Val(txtDiaBack.Text)
        tool(4).DrillLen = Val(txtLengthBack.Text)
        tool(4).DrillRPM = Val(txtRPMBack.Text)
        tool(4).StepRPM = Val(txtStepRPMBack.Text)
        tool(4).DrillFeed = Val(txtFeedBack.Text)
        tool(4).StepFeed = Val(txtStepFeedBack.Text)

    End Sub
#End Region
    Private Sub btnCutTest_Click(sender As System.Object, e As System.EventArgs) Handles btnCutTest.Click
        ' The dialog is modal, so this screen waits until the cut test is closed.
        frmCutTest.ShowDialog()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim sActiveControl As String
        ' The match is exact, so Ctrl+Shift+C and other extra modifiers are ignored. The shortcuts
        ' act on the grid only when it has focus.
        If keyData = (Keys.Control Or Keys.C) Then
            sActiveControl = ActiveControl.Name
            Select Case sActiveControl
                Case "fg1"
                    fg1.Copy()
            End Select
        End If
        If keyData = (Keys.Control Or Keys.X) Then
            sActiveControl = ActiveControl.Name
            Select Case sActiveControl
                Case "fg1"
                    fg1.Cut()
            End Select
        End If
        If keyData = (Keys.Control Or Keys.V) Then
            sActiveControl = ActiveControl.Name
            Select Case sActiveControl
                Case "fg1"
                    ' Collapsing the selection to column 0 of the current row makes the pasted
                    ' block start in the first column rather than the cursor's column.
                    fg1.Select(fg1.Row, 0)
                    fg1.Paste()
            End Select
        End If


        ' The key is always passed on to the base handler, even after a copy, cut or paste here.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.Main, True, False, True)
    End Sub
End Class
