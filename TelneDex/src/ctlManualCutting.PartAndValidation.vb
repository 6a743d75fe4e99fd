' Checks the operator's manual cut settings and fills them from the EXTRUSION parts library or
' from a scanned CUTLIST barcode. The Leave handlers on cut length and trailing trim check each
' value as it is typed. On rejection they put back the last accepted value from the dPrev fields
' and set bCancelStart. ValidAllFields runs the field checks in a fixed order and returns False at
' the first failure, after showing a message and focusing that field. SelectScannedPart fills
' length and angles from the cutlist row, then sets SelectedPart and calls UpdatePartParam, using
' the cutlist's depth, height and name when the library has no match. Each routine reports runtime
' errors through SafelyDisplayError and then exits.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports System.IO

Partial Public Class ctlManualCutting
    Inherits BaseUC

    Private Sub txtCutLength_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCutLength.Leave
        On Error GoTo PROC_ERR

        ' Skipped while bLoading is set, so values written during loading are not checked.
        If bLoading Then Exit Sub
        ' Cleared on every checked leave and set again only when the value is rejected below.
        bCancelStart = False

        If Not RhinoVersion = RV.vRhinoStop_1 And Not RhinoVersion = RV.vRhinoStop_2 Then
            ' Val reads the leading number and gives 0 for empty text, and equal lengths also
            ' fail: with stock 120, a cut of 120 is rejected and 119.5 is kept.
            If Val(Me.txtCutLength.Text) >= Val(Me.txtStkLen.Text) Then
                bCancelStart = True

                Dim message = "CUT LENGTH CANNOT EXCEED STOCK LENGTH!"
                CALTENIX.OptOK(message, False, 0)

                ' Rolls back to the last accepted cut length.
                Me.txtCutLength.Text = dPrevCutLen

                Me.txtCutLength.Focus()

                Exit Sub
            End If
        End If

        ' Remembered as the fallback for the next rejection; on the RhinoStop versions every value
        ' reaches this line.
        dPrevCutLen = Val(Me.txtCutLength.Text)

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT

    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectPartBool = True
        ShowScreen(ShowScreenTypes.PartsLibrary, True, False, True)
    End Sub

    Public Function UpdatePartParam() As Boolean
        On Error GoTo PROC_ERR

        ' With no part selected nothing is changed and True is returned.
        If SelectedPart <> "" Then
            txtPart.Text = SelectedPart
            ' Doubling single quotes keeps a part name with an apostrophe inside the SQL string
            ' literal.
            Dim dv As DataView = GetDataView("SELECT * FROM EXTRUSION WHERE PART_NAME = '" & SelectedPart.Replace("'", "''") & "'", DataDB, "", True)

            If dv.Table.Rows.Count > 0 Then
                ' The NullCheck helpers turn a database null into the given default of 0.
                Me.txtHeight.Text = NullCheckNum(dv.Item(0)("HEIGHT"), 0)
                Me.txtDepth.Text = NullCheckNum(dv.Item(0)("DEPTH"), 0)

                Me.txtSquareFeed.Text = NullCheckSingle(dv.Item(0)("StrokeSpeed"), 0).ToString()
                Me.txtBevelFeed.Text = NullCheckSingle(dv.Item(0)("BevelFeed"), 0).ToString()
                txtMiterFeed.Text = NullCheckSingle(dv.Item(0)("MiterFeed"), 0).ToString()
                toggleOil.Checked = NullCheckBool(dv.Item(0)("OIL"))
                Me.txtLTrim.Text = NullCheckSingle(dv.Item(0)("LeadTrim"), 0)
                txtTTrim.Text = NullCheckSingle(dv.Item(0)("TrailTrim"), 0)
                ' The offset is stored on the control only and is not shown in a text box.
                Me.CutOffset = NullCheckNum(dv.Item(0)("Offset"), 0)
                Me.txtCutSteps.Text = NullCheckNum(dv.Item(0)("CutSteps"), 0)
                ' Unloader settings are copied only when both the offloader system and
                ' bUseUnloader are on.
                If OffloaderSystem And bUseUnloader Then
                    FabRun.UseUnloader = NullCheckBool(dv.Item(0)("UseUnloader"))
                    Me.toggleUseUnloader.Checked = NullCheckBool(dv.Item(0)("UseUnloader"))
                End If

                ' For v214 and v645 the row is also copied into shared variables; a stored miter
                ' feed below 1 becomes 2, so 0.5 becomes 2 while 1 stays 1.
                If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
                    database_part_height = NullCheckSingle(dv.Item(0)("height"), 0)
                    database_part_depth = NullCheckSingle(dv.Item(0)("depth"), 0)
                    DualMiterTrackOffset = NullCheckSingle(dv.Item(0)("DualMiterTrackOffset"), 0)
                    Oil = NullCheckBool(dv.Item(0)("oil"))
                    bPulseOil = Oil
                    database_part_oil = Oil
                    MiterFeed = NullCheckSingle(dv.Item(0)("Miterfeed"), 0)
                    GlobalKerf_add = NullCheckSingle(NullCheckSingle(dv.Item(0)("KerfAdd"), 0), 0)
                    If MiterFeed < 1 Then
                        MiterFeed = 2
                    End If
                End If
            Else
                ' No library row: the offset is zeroed and False tells SelectScannedPart to fill
                ' depth, height and name from the cutlist instead; the die picture is left as it
                ' was.
                CutOffset = 0
                Return (False)
            End If
            dv.Dispose()
            dv = Nothing

            'grab picture
            If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & SelectedPart & ".jpg") Then
                Dim dieImage As Image
                Using fs As Stream = File.OpenRead(GetAppPath(True) & "\DIES\" & SelectedPart & ".jpg")
                    dieImage = ImageFromStreamCopy(fs)
                    fs.Close()
                End Using
                Me.picDie1.Image = dieImage
            Else
                Me.picDie1.Image = Nothing
            End If

        End If
        ' Reached only on success; an error jumps to PROC_EXIT without setting a return value, so
        ' the function then returns False.
        Return (True)
PROC_EXIT:
        Exit Function

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT

    End Function

    Private Sub ctlBackButton1_MouseClickCustom(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlBackButton1.MouseClickCustom
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        ctlBackButton1.CancelMouseClick = True
    End Sub
    Private Sub ctlMainMenuButton1_MouseClickCustom(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlMainMenuButton1.MouseClickCustom
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        ctlMainMenuButton1.CancelMouseClick = True
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)

    End Sub

    Private Sub btnLTrim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLTrim.Click
        On Error GoTo PROC_ERR

        ' The keypad opens with the current trim and hands back the edited value in sValue.
        frmKeypad.sValue = Me.txtLTrim.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        Me.txtLTrim.Text = frmKeypad.sValue
        txtLTrim.Focus()
        ' Calls the Leave handler directly so keypad entry goes through the same handling as
        ' typing.
        txtLTrim_leave(Nothing, Nothing)
PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT

    End Sub

    Private Sub btnTTrim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTTrim.Click
        On Error GoTo PROC_ERR

        ' Same keypad round trip as the leading trim, but the Leave handler called below also
        ' range-checks this value.
        frmKeypad.sValue = Me.txtTTrim.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        Me.txtTTrim.Text = frmKeypad.sValue
        txtTTrim.Focus()
        txtTTrim_leave(Nothing, Nothing)
PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub txtLTrim_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLTrim.Leave

        On Error GoTo PROC_ERR

        If bLoading Then Exit Sub

        ' Stored without a range check; the leading trim must be above 0, but only ValidAllFields
        ' checks that.
        dPrevLTrim = txtLTrim.Text


PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub txtTTrim_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTTrim.Leave

        On Error GoTo PROC_ERR
        Dim message As String

        If bLoading Then Exit Sub

        ' On v545 and v545_2 any value is accepted, and dPrevTTrim is not updated.
        If Not RhinoVersion = RV.v545 And Not RhinoVersion = RV.v545_2 Then

            Select Case True
                ' Select Case True runs the first Case whose expression is True; empty or
                ' non-numeric text gives Val 0 and is rejected.
                Case Val(txtTTrim.Text) <= 0
                    bCancelStart = True


                    message = "TRIM MUST BE GREATER THAN 0"
                    CALTENIX.OptOK(message, False, 0)
                    ' Rolls back to the last accepted trailing trim.
                    Me.txtTTrim.Text = dPrevTTrim
                    txtTTrim.Focus()
                    Exit Sub
            End Select

            dPrevTTrim = txtTTrim.Text
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Checks run in this order and the first failure decides the message and focused field; an
    ''' error also returns False, since no return value is set on that path.
    ''' </summary>
    Private Function ValidAllFields() As Boolean
        On Error GoTo PROC_ERR

        Dim message As String

        If Not RhinoVersion = RV.vRhinoStop_1 And Not RhinoVersion = RV.vRhinoStop_2 Then
            If Val(txtCutLength.Text) >= Val(txtStkLen.Text) Then
                message = "CUT LENGTH CANNOT EXCEED STOCK LENGTH!"
                CALTENIX.OptOK(message, False, 0)
                txtCutLength.Focus()
                Return (False)
            End If
        End If

        ' Any repeat count above 0 passes, so "0.5" is accepted while "0" and blank are not.
        If Val(txtRepeat.Text) <= 0 Then
            message = "INVALID INPUT" & vbNewLine & vbNewLine & "MUST BE AT LEAST 1"
            CALTENIX.OptOK(message, False, 0)
            txtRepeat.Focus()
            Return (False)
        End If

        ' Minimum stock is 20 on v1400 and 26 elsewhere, so a stock of 24 passes only on v1400.
        If RhinoVersion = RV.v1400 Then
            If Val(Me.txtStkLen.Text) < 20 Then
                message = "STOCK LENGTH IS TOO SMALL!" & vbNewLine & vbNewLine & "STOCK LENGTH MUST BE AT LEAST 20"
                CALTENIX.OptOK(message, False, 0)
                txtStkLen.Focus()
                Return (False)
            End If
        Else
            If Val(Me.txtStkLen.Text) < 26 Then
                message = "STOCK LENGTH IS TOO SMALL!" & vbNewLine & vbNewLine & "STOCK LENGTH MUST BE AT LEAST 26"
                CALTENIX.OptOK(message, False, 0)
                txtStkLen.Focus()
                Return (False)
            End If
        End If

        If Not RhinoVersion = RV.vRhinoStop_1 And Not RhinoVersion = RV.vRhinoStop_2 Then
            If Val(Me.txtStkLen.Text) <= Val(Me.txtCutLength.Text) Then
                message = "STOCK LENGTH IS TOO SMALL!" & vbNewLine & vbNewLine & "MUST BE GREATER THAN CUT LENGTH"
                CALTENIX.OptOK(message, False, 0)
                txtStkLen.Focus()
                Return (False)
            End If
        End If

        'check the stroke feed
        If Not mStroke = -1 Then
            Select Case True
                Case Val(Me.txtSquareFeed.Text) <= 0
                    message = "SAW FEED IS TOO SLOW!" & vbNewLine & vbNewLine & "MUST BE GREATER THAN 0"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtSquareFeed.Focus()
                    Return (False)

                Case Val(Me.txtSquareFeed.Text) > Vel(mStroke)
                    message = "SAW FEED TOO HIGH!" & vbNewLine & vbNewLine & "MUST BE LESS THAN " & Vel(mStroke)
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtSquareFeed.Focus()
                    Return (False)
            End Select
        End If

        'check for high or low parts/trims
        If bHasMiter Then
            Select Case True
                Case Val(Me.txtDepth.Text) <= 0
                    message = "PART DEPTH TOO SMALL!" & vbNewLine & vbNewLine & "MUST BE AT LEAST 0"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtDepth.Focus()
                    Return (False)

                Case Val(Me.txtDepth.Text) > 10
                    message = "PART DEPTH TOO LARGE!" & vbNewLine & vbNewLine & "MUST BE LESS THAN 10"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtDepth.Focus()
                    Return (False)
            End Select

            Select Case True
                Case Val(Me.txtHeight.Text) <= "0"
                    message = "PART HEIGHT TOO SMALL!" & vbNewLine & vbNewLine & "MUST BE AT LEAST 0"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtHeight.Focus()
                    Return (False)

                Case Val(Me.txtHeight.Text) > "5"
                    message = "PART HEIGHT TOO LARGE!" & vbNewLine & vbNewLine & "CANNOT BE LARGER THAN 5"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtHeight.Focus()
                    Return (False)
            End Select

            Select Case True
                Case Val(Me.txtTAngle.Text) < 45
                    message = "TRAILING ANGLE IS TOO SMALL!" & vbNewLine & vbNewLine & "CANNOT BE LESS THAN 45"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtTAngle.Focus()
                    Return (False)

                Case Val(Me.txtTAngle.Text) > 135
                    message = "TRAILING ANGLE IS TOO LARGE!" & vbNewLine & vbNewLine & "CANNOT BE GREATER THAN 135"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtTAngle.Focus()
                    Return (False)
            End Select

            Select Case True
                Case Val(Me.txtLAngle.Text) < 45
                    message = "LEADING ANGLE IS TOO Small!"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtLAngle.Focus()
                    Return (False)

                Case Val(Me.txtLAngle.Text) > 135
                    message = "LEADING ANGLE IS TOO LARGE!"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtLAngle.Focus()
                    Return (False)
            End Select

        End If

        ' Both trims must be above 0 here even on v545, where the trailing-trim Leave check is
        ' skipped.
        If Not RhinoVersion = RV.vRhinoStop_1 And Not RhinoVersion = RV.vRhinoStop_2 Then

            Select Case True
                Case Val(txtTTrim.Text) <= 0
                    message = "TRIM MUST BE GREATER THAN 0"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtTTrim.Focus()
                    Return (False)
            End Select

            Select Case True
                Case Val(txtLTrim.Text) <= 0
                    message = "TRIM MUST BE GREATER THAN 0"
                    CALTENIX.OptOK(message, False, 0)
                    Me.txtLTrim.Focus()
                    Return (False)
            End Select
        End If

        Return (True)

PROC_EXIT:
        Exit Function

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT

    End Function

    Public Sub SelectScannedPart(ByVal sBarcode As String)
        On Error GoTo PROC_ERR

        Dim dv As DataView
        Dim frm As frmCutlist
        Dim sOrder As String
        Dim message As String

        ' Only the listed versions act on a scan; on other versions the call does nothing.
        If RhinoVersion = RV.v545 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7 Or RhinoVersion = RV.v545_2 Then
            sBarcode = sBarcode.Trim
            ' Blank and null barcodes are excluded, so an empty scan matches no row.
            sOrder = "SELECT * FROM CUTLIST WHERE (Barcode = '" & sBarcode.Replace("'", "''") & "') AND (Barcode <> '') AND NOT(Barcode IS NULL)"
            dv = GetDataView(sOrder, DataDB, "", True)

            ' With several matching rows the operator picks one in frmCutlist; the view is then
            ' filtered to that row's Pkey, and if no row matches, the filter is cleared and the
            ' first match is used.
            If dv.Count > 1 Then
                frm = New frmCutlist
                frm.dvCutlist = dv
                frm.ShowDialog()
                dv.RowFilter = "Pkey = " & CutlistID
                If dv.Count = 0 Then
                    dv.RowFilter = ""
                End If
            End If

            Me.txtBarcode.Text = sBarcode

            If dv.Count > 0 Then
                Me.txtStkLen.Text = NullCheckSingle(dv.Item(0)("LENGTH"), 0)
                Dim bladeCut As Single
                bladeCut = NullCheckSingle(dv.Item(0)("BlockAdd"), 0)
                Me.txtLAngle.Text = NullCheckSingle(dv.Item(0)("LeadAngle"), 0)
                Me.txtTAngle.Text = NullCheckSingle(dv.Item(0)("TrailAngle"), 0)

                ' An angle outside the miter axis range from MinDim and MaxDim is replaced by 90.
                If Val(Me.txtLAngle.Text) < MinDim(mMiter) Or Val(Me.txtLAngle.Text) > MaxDim(mMiter) Then Me.txtLAngle.Text = 90
                If Val(Me.txtTAngle.Text) < MinDim(mMiter) Or Val(Me.txtTAngle.Text) > MaxDim(mMiter) Then Me.txtTAngle.Text = 90
                ' BlockAdd is taken once if either angle is 90 and twice otherwise: length 100
                ' with BlockAdd 0.5 gives a cut of 99.5 at 90/45 and 99 at 45/60.
                Select Case NullCheckSingle(txtLAngle.Text, 0) = 90 OrElse NullCheckSingle(txtTAngle.Text, 0) = 90
                    Case True

                    Case False
                        bladeCut = bladeCut * 2
                End Select

                Me.txtCutLength.Text = NullCheckSingle(dv.Item(0)("Length"), 0) - bladeCut
                Me.txtStkLen.Text = NullCheckSingle(dv.Item(0)("LENGTH"), 0)
                SelectedPart = NullCheckStr(dv.Item(0)("NAME"))

                ' UpdatePartParam may overwrite height, depth and trims from the library; if it
                ' returns False, the cutlist's own depth, height and name are used.
                If UpdatePartParam() = False Then
                    Me.txtDepth.Text = NullCheckSingle(dv.Item(0)("PartDepth"), 0)
                    Me.txtHeight.Text = NullCheckSingle(dv.Item(0)("PartHeight"), 0)
                    Me.txtPart.Text = NullCheckStr(dv.Item(0)("NAME"))
                End If

                ' Set after UpdatePartParam, so these zeros replace any trims loaded from the
                ' library.
                Me.txtLTrim.Text = "0"
                Me.txtTTrim.Text = "0"
                Me.txtRepeat.Text = NullCheckSingle(dv.Item(0)("QTY"), 0)
                ' A scanned part always turns on recut, both the flag and its toggle.
                Me.bReCutBlock = True
                Me.tsRecut.Checked = True

                If Me.txtLAngle.Text = "90" Then
                    Me.txtLTrim.Text = "0"
                End If

                Me.txtRepeat.Text = "1"
                Me.txtRepeat.Enabled = True
                ' Refreshes the angle pictures for the angles set above.
                Me.SetAngleImages()
            Else
                ' The barcode box keeps the scanned text even when no row is found.
                message = "BARCODE NOT FOUND IN CUTLIST"
                CALTENIX.OPTMSG(message, False)
            End If

            If Not dv Is Nothing Then
                dv.Dispose()
                dv = Nothing
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT

    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clearing runs the load handler again to reset the fields.
        ctlManualCutting_Load(Nothing, Nothing)
    End Sub

End Class
