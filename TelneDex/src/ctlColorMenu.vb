''' <summary>
''' Builds a screen of color buttons and a starting-batch picker for the current fabrication order,
''' then hands the chosen color and batch to the cut-list screen. LoadScreen reads the order's
''' cut-list rows that are not fully cut, looks up each row's color in the ColorMenu table, and adds
''' one button per distinct color. It also fills the batch combo and picks a default batch. The
''' cut-list table is kept in a field so the batch combo handler can flag earlier batches as Skipped
''' on the same rows. A color click stores the batch and color in FabRun before switching screens.
''' </summary>
Public Class ctlColorMenu
    Inherits BaseUC

    Dim dcCutlist As DataCls

    Sub LoadScreen()
        On Error GoTo Err_
        Dim i As Integer
        Dim vHasNoColor As Boolean
        Dim sControlName As String
        Dim tmpbtn As Button
        Dim colAvailableColors As New Dictionary(Of String, String) '--hasht table, key=color(upper) value=caption
        tlpColors.Controls.Clear()

        ' Only rows where QTY_CUT differs from QTY are loaded, so parts already fully cut give
        ' neither colors nor batches.
        dcCutlist = New DataCls("SELECT * FROM CUTLIST WHERE (OrderID = " & FabRun.OrderID.ToString & ") AND QTY_CUT <> QTY", DataDB, True, True, True)

        Dim dvColorMenu As DataView = modDbsUtils.GetDataView("SELECT * FROM ColorMenu", DataDB, "", True)
        For i = 0 To dcCutlist.DT.Rows.Count - 1
            ' Matches on both part name and finish, doubling single quotes so names like O'Brien
            ' stay valid inside the filter string.
            dvColorMenu.RowFilter = "[PartName] = '" & dcCutlist.DT.Rows(i).Item("NAME").ToString.Replace("'", "''") & "' AND [Finish] = '" & dcCutlist.DT.Rows(i).Item("Finish").ToString.Replace("'", "''") & "'"
            ' A row with no ColorMenu match adds no button and only sets the flag behind the
            ' warning shown at the end.
            If dvColorMenu.Count = 0 Then
                vHasNoColor = True
            Else
                ' Keys are upper-cased, so "Red" and "RED" give one button, and the caption comes
                ' from the first row that brought that color.
                If Not colAvailableColors.ContainsKey(dvColorMenu(0).Item("Color").ToString.ToUpper) Then
                    colAvailableColors.Add(dvColorMenu(0).Item("Color").ToString.ToUpper, NullCheckStr(dvColorMenu(0).Item("Caption")))
                End If
            End If
        Next

        Dim margin As Padding
        margin.All = 10
        margin.Left = 10
        margin.Right = 10
        For i = 0 To colAvailableColors.Count - 1
            sControlName = "btn" & colAvailableColors.Keys(i)
            tmpbtn = New Button
            tmpbtn.Name = sControlName
            tmpbtn.Dock = DockStyle.Fill
            tmpbtn.Padding = margin
            tmpbtn.Margin = margin
            tmpbtn.Text = colAvailableColors(colAvailableColors.Keys(i))
            tmpbtn.Font = lblScheduleStatus.Font

            ' Only these eight keys get a back color and a click handler. Any other color still
            ' gets a button with its caption, but the button does nothing when clicked.
            Select Case colAvailableColors.Keys(i)
                Case "BLACK"
                    tmpbtn.BackColor = Color.Black
                    tmpbtn.ForeColor = Color.White
                    AddHandler tmpbtn.Click, AddressOf btnBlack_Click
                Case "BLUE"
                    tmpbtn.BackColor = Color.Blue
                    tmpbtn.ForeColor = Color.Black
                    AddHandler tmpbtn.Click, AddressOf btnBlue_Click
                Case "GREEN"
                    tmpbtn.BackColor = Color.Green
                    tmpbtn.ForeColor = Color.Black
                    AddHandler tmpbtn.Click, AddressOf btnGreen_Click
                Case "ORANGE"
                    tmpbtn.BackColor = Color.Orange
                    tmpbtn.ForeColor = Color.Black
                    AddHandler tmpbtn.Click, AddressOf btnOrange_Click
                Case "PURPLE"
                    tmpbtn.BackColor = Color.Purple
                    tmpbtn.ForeColor = Color.Black
                    AddHandler tmpbtn.Click, AddressOf btnPurple_Click
                Case "RED"
                    tmpbtn.BackColor = Color.Red
                    tmpbtn.ForeColor = Color.Black
                    AddHandler tmpbtn.Click, AddressOf btnRed_Click
                Case "WHITE"
                    tmpbtn.BackColor = Color.White
                    tmpbtn.ForeColor = Color.Black
                    AddHandler tmpbtn.Click, AddressOf btnWhite_Click
                Case "YELLOW"
                    tmpbtn.BackColor = Color.Yellow
                    tmpbtn.ForeColor = Color.Black
                    AddHandler tmpbtn.Click, AddressOf btnYellow_Click

            End Select

            ' Lays buttons out four per row: index 0-3 fill columns 0-3 of row 0, and index 5 goes
            ' to column 1 of row 1.
            If i < 4 Then
                tlpColors.Controls.Add(tmpbtn, i, 0)
            Else
                tlpColors.Controls.Add(tmpbtn, i - 4, 1)
            End If
        Next

        ' This sort sets the batch order of the combo and is also the key that FindRows in
        ' cboStartingBatch_SelectedValueChanged searches on.
        dcCutlist.DT.DefaultView.Sort = "BATCH"

        Dim vStartBatch As Boolean = False
        For i = 0 To dcCutlist.DT.DefaultView.Count - 1
            If Not cboStartingBatch.Items.Contains(dcCutlist.DT.DefaultView(i).Item("BATCH").ToString) Then
                cboStartingBatch.Items.Add(dcCutlist.DT.DefaultView(i).Item("BATCH").ToString)
                ' Only the first row seen for each batch is checked, and the first batch whose
                ' first row is not Skipped becomes the default.
                If dcCutlist.DT.DefaultView(i).Item("Skipped") = False And Not vStartBatch Then
                    vStartBatch = True
                    cboStartingBatch.Text = CType(dcCutlist.DT.DefaultView(i).Item("BATCH"), String)
                End If

            End If
        Next

        ' If every batch starts with a skipped row, the lowest batch is used. With no cut-list
        ' rows, DefaultView(0) raises an error that lands in the handler below.
        If cboStartingBatch.Text = "" Then
            cboStartingBatch.Text = CType(dcCutlist.DT.DefaultView(0).Item("BATCH"), String)
        End If

        If vHasNoColor Then
            OptOK("WARNING: ONE OR MORE PARTS IN THIS SCHEDULE DO NOT HAVE A COLOR", False, 0)
        End If

        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnBlack_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo Err_

        ColorClicked("BLACK")

        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnBlue_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo Err_

        ColorClicked("BLUE")

        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnGreen_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo Err_

        ColorClicked("GREEN")

        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnOrange_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo Err_

        ColorClicked("ORANGE")

        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnPurple_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo Err_

        ColorClicked("PURPLE")

        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnRed_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo Err_

        ColorClicked("RED")

        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnWhite_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo Err_

        ColorClicked("WHITE")

        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnYellow_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo Err_

        ColorClicked("YELLOW")

        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    ''' <summary>
    ''' Every color button ends here, so the batch used is whatever the combo shows at click time,
    ''' typed or selected.
    ''' </summary>
    Private Sub ColorClicked(ByVal Color As String)
        On Error GoTo Err_

        FabRun.Batch = cboStartingBatch.Text
        FabRun.Color = Color


        ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)


        Exit Sub
Err_:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub ctlColorMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The instance is published before LoadScreen runs, so anything using CurctlColorMenu
        ' during loading sees this control.
        CurctlColorMenu = Me
        LoadScreen()
    End Sub

    Private Sub cboStartingBatch_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboStartingBatch.SelectedValueChanged
        ' Choosing the first batch changes nothing. Choosing the batch at index 2 marks every
        ' cut-list row of the batches at index 0 and 1 as Skipped, and no flag is ever cleared
        ' here.
        If cboStartingBatch.SelectedIndex > 0 Then
            Dim RowIdx As Integer
            For i As Integer = 0 To cboStartingBatch.SelectedIndex - 1
                ' FindRows returns every row whose BATCH matches the item.
                For Each drv As DataRowView In dcCutlist.DT.DefaultView.FindRows(cboStartingBatch.Items(i))
                    drv.Item("Skipped") = True
                Next
            Next

        End If
    End Sub

    Private Sub btnRecut_Click(sender As System.Object, e As System.EventArgs) Handles btnRecut.Click

        ' Clears any filter left on an existing recut screen, so the recut view opens on the
        ' current order only.
        If CurctlRecut IsNot Nothing Then
            CurctlRecut.sWhere = ""
        End If

        ctlRecut.OrderLineWindow = FabRun.OrderID

        ShowScreen(ShowScreenTypes.Recut, True, False, True)

    End Sub
End Class
