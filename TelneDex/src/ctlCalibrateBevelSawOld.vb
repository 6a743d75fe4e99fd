''' <summary>
''' Its controls and layout are all built by InitializeComponent in the designer partial.
''' </summary>
Partial Public Class ctlCalibrateBevelSaw

    Private Sub ctlCalibrateBevelSaw_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        modScreens.CurctlCalibrateBevelSaw = Me
        LoadScreen()
    End Sub

    ''' <summary>
    ''' Resets the page to the default stock length and locks the kerf entry until a test cut
    ''' completes, as the miter calibration does.
    ''' </summary>
    Public Sub LoadScreen()
        txtStockSize.Text = dDefaultStockLength
        tlpKerfEnter.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the keypad on a value box and writes the entry back.
    ''' </summary>
    Private Sub EnterValue(txt As TextBox)
        On Error GoTo ErrHandler
        frmKeypad.sValue = txt.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txt.Text = frmKeypad.sValue
        txt.Focus()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnDepth_Click(sender As Object, e As EventArgs) Handles btnDepth.Click
        EnterValue(txtDepth)
    End Sub

    Private Sub btnHeight_Click(sender As Object, e As EventArgs) Handles btnHeight.Click
        EnterValue(txtHeight)
    End Sub

    Private Sub btnCutLength_Click(sender As Object, e As EventArgs) Handles btnCutLength.Click
        EnterValue(txtTargetCutAngle)
    End Sub

    Private Sub btnPartLengthKerf_Click(sender As Object, e As EventArgs) Handles btnPartLengthKerf.Click
        EnterValue(txtStockSize)
    End Sub

    Private Sub btnMeasuredKerf_Click(sender As Object, e As EventArgs) Handles btnMeasuredKerf.Click
        EnterValue(txtMeasuredKerf)
    End Sub

    ''' <summary>
    ''' Called by the parts library when a part is selected: takes its height and depth.
    ''' </summary>
    Public Function UpdatePartParam() As Boolean
        On Error GoTo ErrHandler
        Dim dvTable As DataView
        If SelectedPart <> "" Then
            dvTable = GetDataView("SELECT * FROM EXTRUSION WHERE PART_NAME = '" & Replace(SelectedPart, "'", "''") & "'", DataDB, "", True)
            If dvTable.Table.Rows.Count > 0 Then
                txtHeight.Text = Math.Round(NullCheckSingle(dvTable(0)("HEIGHT"), 0), 3)
                txtDepth.Text = Math.Round(NullCheckSingle(dvTable(0)("DEPTH"), 0), 3)
                FabRun.Oil = NullCheckBool(dvTable(0)("Oil"))
            Else
                Exit Function
            End If
            dvTable.Dispose()
        End If
        UpdatePartParam = True
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Function

    ''' <summary>
    ''' Makes the test cut with the bevel saw at the part's clamps, as the saw calibration's bevel
    ''' cut does. Returns False when a stop ended it.
    ''' </summary>
    Private Function CutTestPart(txtPartDepth As TextBox, txtPartHeight As TextBox) As Boolean
        On Error GoTo ErrHandler
        Me.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor
        If Stop_Button(0) Then Stop_Button(0) = False
        If SystemHalt Then SystemHalt = False

        FabRun.PartDepth = Val(txtPartDepth.Text)
        FabRun.PartHeight = Val(txtPartHeight.Text)
        FabRun.CurrentPartLength = 0
        PreMiterPosition = 0
        lblStatus.Text = "CUTTING"

        Yas1.TurnOnOutput(ROLL_S_IN)
        Yas1.TurnOnOutput(ROLL_S_OUT)
        Wait(0.3)
        Yas1.TurnOnOutput(CLAMP_SAW_IN)
        Yas1.TurnOnOutput(CLAMP_SAW_OUT)

        If ExecuteCutorTrim(90, 90, True, False, "BEVEL", 0, "", -99, False) = False Then
            If Yas1.SMStop(0, False) Or Stop_Button(0) Then
                Halt_ALL_Runs()
                lblStatus.Text = "ESTOP"
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Return False
            End If
        End If

        Yas1.AllClampsOff()
        If Not mBevel = -1 Then
            Yas1.YasTriggerJog(mBevelDrive, False)
            Yas1.SMMove(0.125, mBevelStroke, False, False, 0, False, False, 0)
        End If
        TextBox1.Text = Yas1.SMPosition(mPusher, False)
        lblStatus.Text = "CUT COMPLETE"
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Return True
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Return False
    End Function

    Private Sub btnStartKerf_Click(sender As Object, e As EventArgs) Handles btnStartKerf.Click
        If CutTestPart(txtDepth, txtHeight) Then tlpKerfEnter.Enabled = True
    End Sub

    ''' <summary>
    ''' A cut shorter than the cut length means the bevel saw takes that much more: BevelKerf
    ''' grows by the difference, as the miter calibration does for Saw_Kerf.
    ''' </summary>
    Private Sub btnEnterMeasuredKerf_Click(sender As Object, e As EventArgs) Handles btnEnterMeasuredKerf.Click
        Dim diffVal As Double = Val(txtTargetCutAngle.Text) - Val(txtMeasuredKerf.Text)
        Dim newkerf As Double = Math.Round((BevelKerf + diffVal), 4)
        OptOK("BEVEL KERF WILL BE CHANGED FROM " & Math.Round(BevelKerf, 4) & " TO " & newkerf, False, 0)
        BevelKerf = newkerf
        txtMeasuredLength.Text = txtMeasuredKerf.Text
        Update_defaults()
        tlpKerfEnter.Enabled = False
    End Sub

#Region "Bevel Y-offset (steps 2 and 3)"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        EnterValue(TextBox2)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        EnterValue(TextBox3)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        EnterValue(TextBox4)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        EnterValue(TextBox5)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        CutTestPart(TextBox2, TextBox3)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        EnterValue(TextBox6)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        UpdateYOffset(TextBox4, TextBox6)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        EnterValue(TextBox7)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        EnterValue(TextBox8)
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        EnterValue(TextBox9)
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        EnterValue(TextBox10)
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        CutTestPart(TextBox7, TextBox8)
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        EnterValue(TextBox11)
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        UpdateYOffset(TextBox9, TextBox11)
    End Sub

    ''' <summary>
    ''' The bevel stroke's Y offset (YOffset(mBevelStroke), also set in frmAdjustSawCalibration)
    ''' moves by the difference between the cut length and the measured length, as the miter
    ''' calibration does for its X offset.
    ''' </summary>
    Private Sub UpdateYOffset(txtCutLength As TextBox, txtMeasured As TextBox)
        If mBevelStroke = -1 Then Exit Sub
        Dim diffVal As Double = Val(txtCutLength.Text) - Val(txtMeasured.Text)
        Dim newOffset As Double = Math.Round((YOffset(mBevelStroke) + diffVal), 4)
        OptOK("BEVEL Y-OFFSET WILL BE CHANGED FROM " & Math.Round(YOffset(mBevelStroke), 4) & " TO " & newOffset, False, 0)
        YOffset(mBevelStroke) = newOffset
        Update_defaults()
    End Sub
#End Region

End Class
