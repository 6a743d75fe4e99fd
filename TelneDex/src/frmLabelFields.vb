''' <summary>
''' Edits the pipe-separated list of names stored for one label field in frmLabelSetup.dvFields.
''' FieldGUID must be set before loading. Load splits that row's FieldName into grid rows and offers
''' names from frmLabelSetup.dvColumns as choices. Update joins the rows with pipes and writes them
''' into the matching setup row, while Cancel closes without writing.
''' </summary>
Public Class frmLabelFields

    Public FieldGUID As String
    Dim FieldNames As String
    Dim aFieldNames() As String
    Dim dvCurrentFields As DataView
    Dim dvFields As DataView

    Private Sub frmLabelFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Dim dv2 As DataView
        Dim sExtrusionNames As String
        Dim i As Integer
        Dim j As Integer
        Dim pos As Drawing.Point

        pos.X = MousePosition.X - (Me.Width / 2)
        pos.Y = MousePosition.Y
        Me.Location = pos

        dvCurrentFields = modDbsUtils.CreateDataView("Field Name", "S")
        ' ToTable copies the rows, so edits here reach frmLabelSetup only when Update writes back.
        dvFields = New DataView(frmLabelSetup.dvFields.ToTable, "FieldGUID = '" & FieldGUID & "'", "", DataViewRowState.CurrentRows)
        dvFields.RowFilter = "FieldGUID = '" & FieldGUID & "'"

        If dvFields.Count > 0 Then
            FieldNames = modDbsUtils.NullCheckStr(dvFields(0)("FieldName"))
            ' For example "Width|Height" gives two rows, and an empty FieldName still yields one
            ' row with an empty name.
            aFieldNames = FieldNames.Split("|"c)
            For j = 0 To aFieldNames.Count - 1
                dvCurrentFields.AddNew()
                dvCurrentFields(j)("Field Name") = aFieldNames(j)
            Next
        End If

        With Me.fg1
            .DataSource = dvCurrentFields
            .AllowAddNew = True
            .AllowDelete = True
            .Cols(0).Visible = False
            .Cols("Field Name").Width = fg1.Width - 10
            .ExtendLastCol = True
        End With

        dv2 = modDbsUtils.GetDataView("SELECT * FROM Extrusion", modDbsUtils.DataDB, "", True)

        sExtrusionNames = ""

        ' Takes the first column of each dvColumns row and puts a pipe before each value, so A and
        ' B give "|A|B".
        For i = 0 To frmLabelSetup.dvColumns.Count - 1
            sExtrusionNames = sExtrusionNames & "|" & frmLabelSetup.dvColumns(i)(0).ToString
        Next

        Me.fg1.Cols("Field Name").ComboList = sExtrusionNames

        CenterOnPrimaryScreen(Me)
        Exit Sub
ErrorHandler:
        modDbsUtils.SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim dvIndex As Integer

        On Error GoTo ErrorHandler

        ' Rebuilds the list in grid row order. With no rows, FieldNames is empty.
        FieldNames = ""
        For i As Integer = 0 To Me.dvCurrentFields.Count - 1
            If i = 0 Then
                FieldNames = dvCurrentFields(i)("Field Name")
            Else
                FieldNames = FieldNames & "|" & dvCurrentFields(i)("Field Name")
            End If
        Next

        dvIndex = 0
        frmLabelSetup.dvFields.Sort = "FieldGUID"
        ' Find searches on the Sort column, so Sort is set first. It returns -1 when no row
        ' matches, and an empty dvFields makes dvFields(0) jump to ErrorHandler.
        dvIndex = frmLabelSetup.dvFields.Find(dvFields(0)("FieldGUID"))
        frmLabelSetup.dvFields.Item(dvIndex)("FieldName") = FieldNames

        'updateing the name of the field to the dataview in order to update what happens in the grid
        frmLabelSetup.dvFields.Sort = ""

        Me.Close()
        Exit Sub
ErrorHandler:
        modDbsUtils.SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Row is negative when no row is selected, so nothing is removed.
        If fg1.Row < 0 Then Exit Sub
        fg1.Rows.Remove(fg1.Row)
    End Sub
End Class
