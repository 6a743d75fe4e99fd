''' <summary>
''' Quality control checks during a fab job: on or off, every QCAmount parts or minutes, whether
''' the measured length is entered, and its tolerance; saved through Update_defaults.
''' </summary>
Public Class frmQCSettings

    Private Sub frmQCSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Refreshes the settings globals so the form shows the saved values.
        Load_Defaults(False)

        cboQCType.Items.Clear()
        cboQCType.Items.Add("PARTS")
        cboQCType.Items.Add("TIME")
        tsQCEnabled.Checked = bQCEnabled
        ' Upper-cased so a stored value matches one of the items PARTS or TIME.
        cboQCType.Text = NullCheckStr(QCType).ToUpper
        txtQCAmount.Text = QCAmount.ToString
        tsQCEnterMeasured.Checked = bQCEnterMeasured
        txtQCTolerance.Text = dQCTolerance.ToString

    End Sub

    Private Sub btnQCAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQCAmount.Click
        ' The keypad starts from the current text, and its sValue is read back once the dialog
        ' closes.
        frmKeypad.sValue = txtQCAmount.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtQCAmount.Text = frmKeypad.sValue
    End Sub

    Private Sub btnQCTolerance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQCTolerance.Click
        frmKeypad.sValue = txtQCTolerance.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtQCTolerance.Text = frmKeypad.sValue
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        bQCEnabled = tsQCEnabled.Checked
        QCType = cboQCType.Text
        ' Val reads only a leading number, so "12abc" gives 12 and text without a number gives 0.
        QCAmount = Val(txtQCAmount.Text)
        bQCEnterMeasured = tsQCEnterMeasured.Checked
        dQCTolerance = Val(txtQCTolerance.Text)
        ' Saves the globals set just above.
        Update_defaults()
        Me.Close()

    End Sub

End Class
