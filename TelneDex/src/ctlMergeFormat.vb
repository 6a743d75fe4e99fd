''' <summary>
''' Edits how merge files of each file extension are split into fields: each field (part, finish,
''' length and so on) is mapped to a 1-based column number or "N/A", alongside the delimiter,
''' skip-header and delete-after-merge switches. Load fills the column combos, then LoadScreen seeds
''' extension and delimiter, which triggers cboFileExtension_TextChanged to pull the saved MergeInfo
''' row into the combos. btnUpdate_Click writes the combos back into that extension's row, inserting
''' one if none exists. btnTestMerge_Click applies the current mapping to a chosen file's first data
''' line, pairing each combo in TableLayoutPanel5 with a text box in TableLayoutPanel6 by name.
''' </summary>
Public Class ctlMergeFormat

    ''' <summary>
    ''' Both switches start off, and the instance is stored in CurctlMergeFormat before LoadScreen
    ''' runs.
    ''' </summary>
    Private Sub ctlMergeFormat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BottomMenu = Me.tlpBottomMenu
        Call SetupToggleSwitches(Me.tsDeleteFilesAfterMerge, False)
        Call SetupToggleSwitches(Me.tsSkipHeaderRow, False)
        CurctlMergeFormat = Me
        LoadScreen()

    End Sub


    ''' <summary>
    ''' Column combos must be filled before the extension text is set, because setting it raises
    ''' TextChanged, which writes saved column numbers into those combos.
    ''' </summary>
    Public Sub LoadScreen()
        On Error GoTo ErrHandler

        Dim ctl As Control
        Dim cbo As ComboBox
        ' Bounds 0 to 30 give 31 entries: index 0 is "N/A" and 1 to 30 are the selectable 1-based
        ' column numbers.
        Dim lst(30) As String
        Dim i As Integer

        lst(0) = "N/A"
        For i = 1 To 30
            lst(i) = i.ToString
        Next

        ' Only controls whose runtime type is exactly ComboBox get the column list; a control of a
        ' derived combo type would be skipped.
        For Each ctl In Me.TableLayoutPanel5.Controls

            If ctl.GetType Is GetType(ComboBox) Then

                cbo = CType(ctl, ComboBox)
                cbo.Items.Clear()
                cbo.Items.AddRange(lst)

            End If

        Next

        Me.cboFileExtension.Items.Clear()
        Me.cboFileExtension.Items.Add(".DAT")
        Me.cboFileExtension.Items.Add(".CSV")

        Me.cboDelimiter.Items.Clear()
        Me.cboDelimiter.Items.Add(",")
        Me.cboDelimiter.Items.Add("/")
        Me.cboDelimiter.Items.Add("'")
        Me.cboDelimiter.Items.Add("""")
        ' The comma default is set before the extension, so a delimiter saved for that extension
        ' can replace it when TextChanged runs.
        Me.cboDelimiter.Text = ","

        Me.cboFileExtension.Text = ".DAT"

        Call Load_Defaults(False)

        ' The check box mirrors the shared bUseCustomMerge flag, which only btnUpdate_Click writes
        ' back.
        Me.chkUseCustom.Checked = bUseCustomMerge


        Exit Sub
' Any failure shows the error text and leaves the rest of the setup undone.
ErrHandler:
        Call SafelyDisplayError(Err.Description, "")
        ' Resume
    End Sub

    ''' <summary>
    ''' Saves the screen into the MergeInfo row whose FileExtension matches the selected extension.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdate.Click

        On Error GoTo ErrHandler

        Dim ds As DataCls
        Dim dr As DataRow

        ' Single quotes are doubled so an extension containing one stays inside the SQL string
        ' literal.
        ds = New DataCls("SELECT * FROM MergeInfo WHERE FileExtension = '" & Me.cboFileExtension.Text.Trim.Replace("'", "''") & "'", DataDB, True, True, True)

        ' With no matching row a new one is built; otherwise only the first matching row is
        ' changed, so any duplicates are left as they are.
        If ds.DT.Rows.Count = 0 Then


            dr = ds.DT.NewRow
            dr("SkipLine") = Me.tsSkipHeaderRow.Checked
            dr("DelOldFile") = Me.tsDeleteFilesAfterMerge.Checked
            dr("FileExtension") = NullCheckStr(Me.cboFileExtension.Text)
            dr("F_Delimiter") = NullCheckStr(Me.cboDelimiter.Text)
            ' "N/A" is stored as 0 and any other choice as its column number, e.g. "5" stores 5;
            ' TextChanged reads 0 back as "N/A", so 0 always means the field is unmapped.
            If Me.cboPart.Text = "N/A" Then
                dr("F_Name") = 0
            Else
                dr("F_Name") = Me.cboPart.Text
            End If
            If Me.cboFinish.Text = "N/A" Then
                dr("F_Finish") = 0
            Else
                dr("F_Finish") = Me.cboFinish.Text
            End If
            If Me.cboLength.Text = "N/A" Then
                dr("F_Length") = 0
            Else
                dr("F_Length") = Me.cboLength.Text
            End If
            If Me.cboQuantity.Text = "N/A" Then
                dr("F_Quantity") = 0
            Else
                dr("F_Quantity") = Me.cboQuantity.Text
            End If
            If Me.cboBin.Text = "N/A" Then
                dr("F_Bin") = 0
            Else
                dr("F_Bin") = Me.cboBin.Text
            End If
            If Me.cboRemarks.Text = "N/A" Then
                dr("F_Remarks") = 0
            Else
                dr("F_Remarks") = Me.cboRemarks.Text
            End If
            If Me.cboBatch.Text = "N/A" Then
                dr("F_Batch") = 0
            Else
                dr("F_Batch") = Me.cboBatch.Text
            End If
            If Me.cboBarcode.Text = "N/A" Then
                dr("F_Barcode") = 0
            Else
                dr("F_Barcode") = Me.cboBarcode.Text
            End If
            If Me.cboStickID.Text = "N/A" Then
                dr("F_StickID") = 0
            Else
                dr("F_StickID") = Me.cboStickID.Text
            End If
            If Me.cboOrder.Text = "N/A" Then
                dr("F_Order") = 0
            Else
                dr("F_Order") = Me.cboOrder.Text
            End If

            If Me.cboFrameSet.Text = "N/A" Then
                dr("F_FrameSet") = 0
            Else
                dr("F_FrameSet") = Me.cboFrameSet.Text
            End If
            If Me.cboFrameName.Text = "N/A" Then
                dr("F_FrameName") = 0
            Else
                dr("F_FrameName") = Me.cboFrameName.Text
            End If
            If Me.cboPanel.Text = "N/A" Then
                dr("F_Panel") = 0
            Else
                dr("F_Panel") = Me.cboPanel.Text
            End If
            If Me.cboRow.Text = "N/A" Then
                dr("F_Row") = 0
            Else
                dr("F_Row") = Me.cboRow.Text
            End If
            If Me.cboFunction.Text = "N/A" Then
                dr("F_Function") = 0
            Else
                dr("F_Function") = Me.cboFunction.Text
            End If

            ' F_Machine has no combo on this screen and is always stored as 0; PKey and FileType
            ' are given these values only when the row is new.
            dr("F_Machine") = 0
            dr("PKey") = -1
            dr("FileType") = 1
            ds.DT.Rows.Add(dr)

        Else

            ' The existing row gets the same field mapping as a new one, but its PKey and FileType
            ' are kept as stored.
            dr = ds.DT.Rows(0)

            dr("SkipLine") = Me.tsSkipHeaderRow.Checked
            dr("DelOldFile") = Me.tsDeleteFilesAfterMerge.Checked
            dr("FileExtension") = NullCheckStr(Me.cboFileExtension.Text)
            dr("F_Delimiter") = NullCheckStr(Me.cboDelimiter.Text)
            If Me.cboPart.Text = "N/A" Then
                dr("F_Name") = 0
            Else
                dr("F_Name") = Me.cboPart.Text
            End If
            If Me.cboFinish.Text = "N/A" Then
                dr("F_Finish") = 0
            Else
                dr("F_Finish") = Me.cboFinish.Text
            End If
            If Me.cboLength.Text = "N/A" Then
                dr("F_Length") = 0
            Else
                dr("F_Length") = Me.cboLength.Text
            End If
            If Me.cboQuantity.Text = "N/A" Then
                dr("F_Quantity") = 0
            Else
                dr("F_Quantity") = Me.cboQuantity.Text
            End If
            If Me.cboBin.Text = "N/A" Then
                dr("F_Bin") = 0
            Else
                dr("F_Bin") = Me.cboBin.Text
            End If
            If Me.cboRemarks.Text = "N/A" Then
                dr("F_Remarks") = 0
            Else
                dr("F_Remarks") = Me.cboRemarks.Text
            End If
            If Me.cboBatch.Text = "N/A" Then
                dr("F_Batch") = 0
            Else
                dr("F_Batch") = Me.cboBatch.Text
            End If
            If Me.cboBarcode.Text = "N/A" Then
                dr("F_Barcode") = 0
            Else
                dr("F_Barcode") = Me.cboBarcode.Text
            End If
            If Me.cboStickID.Text = "N/A" Then
                dr("F_StickID") = 0
            Else
                dr("F_StickID") = Me.cboStickID.Text
            End If
            If Me.cboOrder.Text = "N/A" Then
                dr("F_Order") = 0
            Else
                dr("F_Order") = Me.cboOrder.Text
            End If
            If Me.cboFrameSet.Text = "N/A" Then
                dr("F_FrameSet") = 0
            Else
                dr("F_FrameSet") = Me.cboFrameSet.Text
            End If
            If Me.cboFrameName.Text = "N/A" Then
                dr("F_FrameName") = 0
            Else
                dr("F_FrameName") = Me.cboFrameName.Text
            End If
            If Me.cboPanel.Text = "N/A" Then
                dr("F_Panel") = 0
            Else
                dr("F_Panel") = Me.cboPanel.Text
            End If
            If Me.cboRow.Text = "N/A" Then
                dr("F_Row") = 0
            Else
                dr("F_Row") = Me.cboRow.Text
            End If
            If Me.cboFunction.Text = "N/A" Then
                dr("F_Function") = 0
            Else
                dr("F_Function") = Me.cboFunction.Text
            End If

            dr("F_Machine") = 0

        End If

        ' The added or edited row is written back through the DataCls that loaded it.
        ds.UpdateTable()

        ' The custom-merge choice is committed only here, after the table update succeeds, and is
        ' followed by Update_defaults.
        bUseCustomMerge = Me.chkUseCustom.Checked

        Call Update_defaults()

        Exit Sub

ErrHandler:
        Call SafelyDisplayError(Err.Description, "")
        ' Resume

    End Sub

    ''' <summary>
    ''' Fires on every text change, including each keystroke, and runs a fresh query each time.
    ''' </summary>
    Private Sub cboFileExtension_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFileExtension.TextChanged
        On Error GoTo ErrHandler

        Dim dv As DataView

        dv = GetDataView("SELECT F_Delimiter, F_Name, F_Finish, F_Length, F_Quantity, F_Order, F_Machine, F_Bin, F_Remarks, F_Batch, F_Barcode, F_StickID, F_FrameName, F_FrameSet, F_Panel, F_Row, F_Function, SkipLine, " & _
                                       "DelOldFile FROM MergeInfo WHERE FileExtension = '" & Me.cboFileExtension.Text.Replace("'", "''") & "'", DataDB, "", True)


        ' When no row exists for the extension, every combo and switch keeps whatever it showed
        ' before.
        If dv.Count > 0 Then

            ' A null or zero column number shows "N/A"; otherwise the stored number is shown, e.g.
            ' F_Order 3 displays "3".
            If NullCheckNum(dv(0)("F_Order"), 0) = 0 Then
                Me.cboOrder.Text = "N/A"
            Else
                Me.cboOrder.Text = dv(0)("F_Order")
            End If
            If NullCheckNum(dv(0)("F_Name"), 0) = 0 Then
                Me.cboPart.Text = "N/A"
            Else
                Me.cboPart.Text = dv(0)("F_Name")
            End If
            If NullCheckNum(dv(0)("F_Finish"), 0) = 0 Then
                Me.cboFinish.Text = "N/A"
            Else
                Me.cboFinish.Text = dv(0)("F_Finish")
            End If

            If NullCheckNum(dv(0)("F_Quantity"), 0) = 0 Then
                Me.cboQuantity.Text = "N/A"
            Else
                Me.cboQuantity.Text = dv(0)("F_Quantity")
            End If
            If NullCheckNum(dv(0)("F_Length"), 0) = 0 Then
                Me.cboLength.Text = "N/A"
            Else
                Me.cboLength.Text = dv(0)("F_Length")
            End If
            If NullCheckNum(dv(0)("F_Bin"), 0) = 0 Then
                Me.cboBin.Text = "N/A"
            Else
                Me.cboBin.Text = dv(0)("F_Bin")
            End If
            If NullCheckNum(dv(0)("F_Remarks"), 0) = 0 Then
                Me.cboRemarks.Text = "N/A"
            Else
                Me.cboRemarks.Text = dv(0)("F_Remarks")
            End If
            If NullCheckNum(dv(0)("F_Batch"), 0) = 0 Then
                Me.cboBatch.Text = "N/A"
            Else
                Me.cboBatch.Text = dv(0)("F_Batch")
            End If
            If NullCheckNum(dv(0)("F_Barcode"), 0) = 0 Then
                Me.cboBarcode.Text = "N/A"
            Else
                Me.cboBarcode.Text = dv(0)("F_Barcode")
            End If
            If NullCheckNum(dv(0)("F_StickID"), 0) = 0 Then
                Me.cboStickID.Text = "N/A"
            Else
                Me.cboStickID.Text = dv(0)("F_StickID")
            End If
            If NullCheckNum(dv(0)("F_FrameSet"), 0) = 0 Then
                Me.cboFrameSet.Text = "N/A"
            Else
                Me.cboFrameSet.Text = dv(0)("F_FrameSet")
            End If
            If NullCheckNum(dv(0)("F_FrameName"), 0) = 0 Then
                Me.cboFrameName.Text = "N/A"
            Else
                Me.cboFrameName.Text = dv(0)("F_FrameName")
            End If
            If NullCheckNum(dv(0)("F_Panel"), 0) = 0 Then
                Me.cboPanel.Text = "N/A"
            Else
                Me.cboPanel.Text = dv(0)("F_Panel")
            End If
            If NullCheckNum(dv(0)("F_Row"), 0) = 0 Then
                Me.cboRow.Text = "N/A"
            Else
                Me.cboRow.Text = dv(0)("F_Row")
            End If
            If NullCheckNum(dv(0)("F_Function"), 0) = 0 Then
                Me.cboFunction.Text = "N/A"
            Else
                Me.cboFunction.Text = dv(0)("F_Function")
            End If

            ' A null or blank delimiter falls back to a comma; a stored one is trimmed before
            ' display.
            If NullCheckStr(dv(0)("F_Delimiter")).Trim = "" Then
                Me.cboDelimiter.Text = ","
            Else
                Me.cboDelimiter.Text = dv(0)("F_Delimiter").ToString.Trim
            End If
            ' Null switch values go through NullCheckBool before the switches are set.
            Me.tsDeleteFilesAfterMerge.Checked = NullCheckBool(dv(0)("DelOldFile"))
            Me.tsSkipHeaderRow.Checked = NullCheckBool(dv(0)("SkipLine"))
        End If


        Exit Sub

ErrHandler:
        Call SafelyDisplayError(Err.Description, "")
        ' Resume

    End Sub
    ''' <summary>
    ''' Reads a file picked by the user and fills each mapped field's text box with the matching
    ''' column from one line, so the mapping can be checked before a real merge.
    ''' </summary>
    Private Sub btnTestMerge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTestMerge.Click

        On Error GoTo ErrorHandler

        Dim c As Control
        Dim cbo As ComboBox
        Dim openDlg As OpenFileDialog
        Dim CmdArray As ArrayList
        Dim FullName As String = ""


        openDlg = New OpenFileDialog
        CmdArray = New ArrayList

        openDlg.InitialDirectory = MergeLocation
        If openDlg.ShowDialog = DialogResult.OK Then

            frmMain.Cursor = Cursors.WaitCursor
            My.Application.DoEvents()

            ' The whole file is read at once using the system default encoding.
            FullName = My.Computer.FileSystem.ReadAllText(openDlg.FileName, System.Text.Encoding.Default)

            Dim extStr As String = openDlg.FileName.Substring(openDlg.FileName.Length - 4, 4)

            Dim Line() As String
            Dim Fld() As String
            Dim txtBox As String


            ' Lines are split on CR+LF only; a file with bare LF endings yields a single entry
            ' holding the whole text.
            Line = Split(FullName, vbCrLf)

            ' With the header skipped, the second line is the sample; a file with only one line
            ' makes Line(1) fail and the error handler runs.
            If Me.tsSkipHeaderRow.Checked Then
                Fld = Split(Line(1), Me.cboDelimiter.Text)
            Else
                Fld = Split(Line(0), Me.cboDelimiter.Text)
            End If

            For Each c In Me.TableLayoutPanel5.Controls

                If c.GetType Is GetType(ComboBox) Then

                    cbo = CType(c, ComboBox)
                    ' Unmapped fields are skipped, so their text boxes keep any earlier value.
                    If Not cbo.Text = "N/A" Then
                        ' Names are paired by dropping the "cbo" prefix, e.g. cboLength gives
                        ' txtLength, which must exist in TableLayoutPanel6.
                        txtBox = cbo.Name.Substring(3)
                        txtBox = "txt" & txtBox
                        ' Combo numbers are 1-based while the split array is 0-based, so column
                        ' "3" reads Fld(2); a column past the end of the line raises an error
                        ' instead.
                        Me.TableLayoutPanel6.Controls(txtBox).Text = Fld(CInt(Val(cbo.Text) - 1))
                    End If

                End If

            Next


        End If

        ' The wait cursor is reset on the normal path and again in the error handler, so it is not
        ' left on after a failure.
        frmMain.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        frmMain.Cursor = Cursors.Default
        Call SafelyDisplayError(Err.Description, "")
        'Resume

    End Sub
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        ' The screen history is emptied before the main menu is shown.
        ScreenStack.Clear()
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
    End Sub
End Class
