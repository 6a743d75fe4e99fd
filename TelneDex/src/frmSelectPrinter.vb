''' <summary>
''' Lets the operator pick a label printer and label options, and saves the choices. Load fills the
''' list from installed printers and reads DecimalOnLabel from the Options table. It calls
''' PID_TPS.Load_Defaults, copies the shared flags into the toggle switches, and hides or disables
''' switches for door machines or when bHasDrills is false. Update copies the switches back into the
''' same flags, saves them through PID_TPS.Update_defaults, then writes DecimalOnLabel. Cancel
''' closes without saving anything.
''' </summary>
Public Class frmSelectPrinter


    Private Sub frmSelectPrinter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbPrinters.Items.Clear()
        For Each sPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            lbPrinters.Items.Add(sPrinter)
        Next
        Dim dv As DataView = modDbsUtils.GetDataView("SELECT * FROM Options", modDbsUtils.DataDB, "", True)
        ' Only the first Options row is read, and rbDecimal is set only when the value is true, so
        ' otherwise the form's default radio choice stands.
        If modDbsUtils.NullCheckBool(dv(0)("DecimalOnLabel")) Then
            rbDecimal.Checked = True
        End If


        ' The switches are assigned after this call, so they show whatever it loaded.
        PID_TPS.Load_Defaults(False)

        tsDoubleLabels.Checked = DoubleLabels
        tsFabOnlyLabels.Checked = bPrintFabOnlyLabels
        tsPrintBarcode.Checked = bPrintBarcode
        tsPrintMiterLabel.Checked = bPrintMiterLabel
        tsPrintLabels.Checked = Print_Tags

        SetupToggleSwitches(tsPrintBarcode, False)
        SetupToggleSwitches(tsPrintLabels, False)
        SetupToggleSwitches(tsPrintMiterLabel, False)
        SetupToggleSwitches(tsDoubleLabels, False)
        SetupToggleSwitches(tsFabOnlyLabels, False)

        If RhinoVersion = RV.vDoorMachine Then
            tsPrintMiterLabel.Visible = False
            tsFabOnlyLabels.Visible = False
            Label13.Visible = False
            Label25.Visible = False
        End If

        If bHasDrills = False Then
            tsFabOnlyLabels.Enabled = False
        End If


        ' Preselects the current printer when it is installed, so Update keeps it unless the operator
        ' picks another; the current printer also appears as text.
        lbPrinters.SelectedIndex = lbPrinters.Items.IndexOf(PrinterName)

        txtCurrentPrinter.Text = PrinterName

        CenterOnPrimaryScreen(Me)
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' With no selection (index -1), PrinterName keeps its earlier value.
        If lbPrinters.SelectedIndex >= 0 Then
            PrinterName = lbPrinters.Text
        End If
        Print_Tags = tsPrintLabels.Checked
        DoubleLabels = tsDoubleLabels.Checked
        bPrintFabOnlyLabels = tsFabOnlyLabels.Checked
        bPrintBarcode = tsPrintBarcode.Checked
        bPrintMiterLabel = tsPrintMiterLabel.Checked

        ' On door machines the fab-only switch is hidden, so its flag follows the print-labels
        ' switch instead.
        If RhinoVersion = RV.vDoorMachine Then
            bPrintFabOnlyLabels = Print_Tags
        End If

        PID_TPS.Update_defaults()

        ' If neither radio button is checked, DecimalOnLabel is left unchanged.
        If rbDecimal.Checked Then
            ExecuteSQL("UPDATE Options SET DecimalOnLabel = 1", DataDB)
        ElseIf rbFraction.Checked Then
            ExecuteSQL("UPDATE Options SET DecimalOnLabel = 0", DataDB)
        End If

        Close()


    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub
End Class
