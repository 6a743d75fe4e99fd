' Lets the user create and delete merge profiles whose names sit in cboMergeProfiles, while
' dvMergeProfiles holds the saved rows in the same order. New names go only into the combo box, so
' they have no database row yet. Removing a grid row queues its positive ID in IDsToDelete.
Imports C1.Win.C1FlexGrid

Public Class ctlMergeFormatNew

    Dim dvMergeProfiles As DataView
    Dim dvMergeProfileDetails As DataView
    Dim IDsToDelete As New List(Of Integer)

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf ctlMergeFormatNew_Load
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
        AddHandler btnTestMerge.Click, AddressOf btnTestMerge_Click
        AddHandler cboMergeProfiles.SelectedValueChanged, AddressOf cboMergeProfiles_SelectedValueChanged
    End Sub

    Private Sub btnNewProfile_Click(sender As Object, e As EventArgs) Handles btnNewProfile.Click
        Dim NewProfileName As String

        Do
            NewProfileName = InputBox("ENTER NEW MERGE PROFILE NAME")
            ' Cancel gives an empty string, so blank or spaces ends without adding a profile.
            If NewProfileName.Trim() = "" Then Exit Sub
            If Not cboMergeProfiles.Items.Contains(NewProfileName) Then Exit Do
            CALTENIX.OPTMSG("THIS PROFILE NAME ALREADY EXISTS, PLEASE CHOOSE A NEW ONE", False)
        Loop

        cboMergeProfiles.Items.Add(NewProfileName)
        cboMergeProfiles.SelectedValue = NewProfileName
        cboMergeProfiles.Text = NewProfileName

    End Sub

    Private Sub fg1_BeforeDeleteRow(sender As Object, e As RowColEventArgs) Handles fg1.BeforeDeleteRow

        If NullCheckNum(fg1(e.Row, "ID"), 0) > 0 Then IDsToDelete.Add(CInt(NullCheckNum(fg1(e.Row, "ID"), 0)))

    End Sub

    Private Sub btnDeleteProfile_Click(sender As Object, e As EventArgs) Handles btnDeleteProfile.Click
        If cboMergeProfiles.SelectedIndex < 0 Then Exit Sub
        ' An index at or past the view's count is an unsaved name, so only its combo entry is
        ' removed.
        If cboMergeProfiles.SelectedIndex < dvMergeProfiles.Count Then
            ExecuteSQL("DELETE FROM MergeProfiles WHERE ID = " & dvMergeProfiles(cboMergeProfiles.SelectedIndex)("ID"), DataDB)
            ' The view is reloaded so its rows keep matching the combo indices.
            ExecuteSQL("DELETE FROM MergeProfileDetails WHERE MergeProfileID = " & dvMergeProfiles(cboMergeProfiles.SelectedIndex)("ID"), DataDB)
            dvMergeProfiles = GetDataView("SELECT * FROM MergeProfiles", DataDB, "", True)
        End If
        cboMergeProfiles.Items.Remove(cboMergeProfiles.Text)
        If cboMergeProfiles.Items.Count > 0 Then cboMergeProfiles.SelectedIndex = 0
    End Sub

End Class
