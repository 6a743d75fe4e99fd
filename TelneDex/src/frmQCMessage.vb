Imports System.Threading

''' <summary>
''' Allows the user to enter a measured value of a part, or scan the barcode from the tool.
''' </summary>
Partial Public Class frmQCMessage


    ''' <summary>
    ''' Set this before showing the form, because Load writes it into the label and the colour check
    ''' compares against it.
    ''' </summary>
    Public dExpectedLength As Double
    Public sQCCTime As String
    Dim ScannedBarcode As String
    Dim dMeasuredValueFromTool As Double
    Dim bToolEnter As Boolean

    Public Sub New()
        InitializeComponent()
        ' KeyPreview is set in the designer, so this handler sees keystrokes before the focused
        ' text box does.
        AddHandler KeyPress, AddressOf frmQCMessage_KeyPress
    End Sub

    ''' <summary>
    ''' Handles the click event of the btnOK control. Logs the results and closes the form.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        'Log the result
        Dim Data As New DataCls("SELECT * FROM QCLog WHERE ID = -1", DataDB, True, True, True)
        Try

        Dim drRow As DataRow = Data.DT.NewRow

        drRow("UserID") = NullCheckStr(CurrentUserID)
        drRow("JobName") = NullCheckStr(FabRun.OrderName)
        drRow("PartName") = NullCheckStr(FabRun.PartName)
        ' When the measured entry is hidden, the box stays empty, and that empty text is what gets
        ' logged.
        drRow("MeasuredLength") = NullCheckNum(txtMeasured.Text, 4)
        drRow("ExpectedLength") = NullCheckNum(dExpectedLength, 4)
        drRow("Batch") = NullCheckStr(FabRun.Batch)
        drRow("CutlistID") = NullCheckStr(FabRun.CurCutlistID)
        ' The time is the caller-set string, not the moment OK is pressed.
        drRow("Time") = sQCCTime
        Data.AddRow(drRow)
        Finally
            Data.Dispose()
            Data = Nothing
        End Try

        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles the Tick event of the ScanTimer control. Stops the timer and clears the scanned barcode.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub ScanTimer_Tick(sender As Object, e As EventArgs) Handles ScanTimer.Tick

        ScanTimer.Enabled = False

        If Not ScannedBarcode Is Nothing AndAlso ScannedBarcode.Length >= 3 Then
            ScannedBarcode = ""
        Else
            ' Restarts if not scaned from Parts List
            ScannedBarcode = ""
        End If
    End Sub

    ''' <summary>
    ''' Occurs before the form is displayed. Hides the text box and label for the measured value if necessary, and sets the Expected Length label.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub frmQCMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not bQCEnterMeasured Then
            Me.txtMeasured.Visible = False
            Me.lblMeasured.Visible = False
        End If

        txtMeasured.Focus()

        lblExpected.Text = "Expected Length: " & dExpectedLength

        CenterOnPrimaryScreen(Me)
    End Sub

    ''' <summary>
    ''' Changes the color of the text box to show the user if the dimensions are good or bad.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub txtMeasured_TextChanged(sender As Object, e As EventArgs) Handles txtMeasured.TextChanged
        ' Text that is not numeric leaves the colour from the last numeric entry in place.
        If IsNumeric(txtMeasured.Text) Then
            ' The allowed band is inclusive: with an expected length of 100 and a tolerance of
            ' 0.5, 100.5 turns green and 100.6 turns salmon.
            If Math.Abs(Val(txtMeasured.Text) - dExpectedLength) > dQCTolerance Then
                txtMeasured.BackColor = Color.LightSalmon
            Else
                txtMeasured.BackColor = Color.PaleGreen
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keystrokes from a measuring tool or scanner come quickly one after another: they are gathered
    ''' while ScanTimer runs, and Enter puts a gathered number into the measured box.
    ''' </summary>
    Private Sub frmQCMessage_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            If ScannedBarcode IsNot Nothing AndAlso IsNumeric(ScannedBarcode) Then
                dMeasuredValueFromTool = Val(ScannedBarcode)
                bToolEnter = True
                txtMeasured.Text = dMeasuredValueFromTool.ToString
                e.Handled = True
            End If
            ScannedBarcode = ""
            ScanTimer.Enabled = False
        Else
            ScannedBarcode &= e.KeyChar
            ScanTimer.Enabled = False
            ScanTimer.Enabled = True
        End If
    End Sub

End Class
