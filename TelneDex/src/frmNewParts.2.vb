''' <summary>
''' Binds two grids to dvNewParts and dvNewStock, which the caller must set before the form loads.
''' When the form closes, it writes the AddPartsOnMerge option and clears the pending parts on
''' CurctlFab1JobSelect.
''' </summary>
Public Class frmNewParts

    Public dvNewParts As DataView
    Public dvNewStock As DataView

    Public Sub New()
        InitializeComponent()
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
    End Sub

    Private Sub frmNewParts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        Dim blAdd As Boolean = chkDontShow.Checked
        ' The option stores the opposite of the box, so checking it saves False and turns
        ' AddPartsOnMerge off.
        blAdd = Not blAdd

        ExecuteSQL("UPDATE Options SET AddPartsOnMerge = '" & blAdd & "'", DataDB)

        CurctlFab1JobSelect.ClearPartsToAdd()

    End Sub

    Private Sub frmNewParts_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        fgParts.DataSource = dvNewParts
        fgStock.DataSource = dvNewStock

        SetUpPartCols()
        SetUpStockCols()

        CenterOnPrimaryScreen(Me)
    End Sub

    Private Sub chkDontShow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDontShow.CheckedChanged
        If chkDontShow.Checked Then
            OPTMSG("YOU CAN RE-ENABLE ADD PARTS ON MERGE IN SYSTEM SETTINGS > ADVANCED SETTINGS", False)
        End If
    End Sub


    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Close raises FormClosing, so cancelling still saves the option and clears the pending
        ' parts.
        Me.Close()
    End Sub


End Class
