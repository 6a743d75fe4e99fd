' Handles tool selection on the load-tools screen for four spindle positions, each with its own
' combo boxes, text boxes, picture and OK button. Choosing a tool name calls GetFabData for that
' position's slot in the shared tool array (TOP 1, BOTTOM 2, FRONT 3, BACK 4). The handler then
' shows the collet, diameter and length that the slot holds and picks a bit image. ChangeTooling
' copies edited text box values back into the same slots. The UpdateTool routines write those
' values to the DrillLib table and then clear that section's highlighting through WhitenTextboxes.
' The OK buttons toggle between red and green and, for DrillType 2, turn green only after the
' controller confirms the chuck lock.
Imports ClassDrillTypeData
Imports TelneDex.FabTool
Imports YaskawaControls


Partial Public Class ctlFab4LoadToolsNew
    Inherits BaseUC

    ''' <summary>
    ''' Fills the top section from the chosen tool name and chuck, records whether the tool changed,
    ''' and picks the bit picture.
    ''' </summary>
    Private Sub cboToolNameTOP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToolNameTOP.SelectedIndexChanged
        Dim sImageName As String

        On Error GoTo VBRigErrorHandler

        ' VB applies Not before And and And before Or, so this exits when the tool box is blank,
        ' or when the chuck box is blank outside of screen loading; during loading a blank chuck
        ' still goes on to GetFabData.
        If Not bLoadingScreenData And cboHSKChuckTOP.Text.Trim = "" Or cboToolNameTOP.Text.Trim = "" Then Exit Sub

        'Set flag if different tool type
        If Not bLoadingScreenData Then
            ' Only a change from one non-empty tool name to a different one sets bChanged; the
            ' first pick after a blank, and any pick made while bLoadingScreenData is set, leave
            ' it alone.
            If PrevTopTool <> "" And PrevTopTool <> cboToolNameTOP.Text Then bChanged = True
        End If
        ' The name is recorded even during loading, so the loaded tool becomes the baseline that
        ' the next user change is compared against.
        PrevTopTool = cboToolNameTOP.Text

        ' bLoadingToolTOP stays True while the tool data is fetched and the picture chosen, and is
        ' cleared once the picture is shown.
        bLoadingToolTOP = True

        'Get proper toolbit based on Chuck and Tool type.
        Call GetFabData(cboToolNameTOP.Text, 1, cboHSKChuckTOP.Text)
        ' GetFabData fills tool(1) from the tool name and chuck; slot 1 is the top position, the
        ' same index used by DRILL_TOOLS(1) in ChangeTooling and CHECK_FOR_DRILL_LOCK(1) in
        ' btnOkTop_Click.
        txtColletTOP.Text = tool(1).ColletType
        txtDIATOP.Text = tool(1).DrillDia
        txtLengthTOP.Text = tool(1).DrillLen

        SelectedToolTOP = cboToolNameTOP.Text
        'Display Tool Image - this also set to verify correct Chuck Exists
        If bTopHasFabs Then
            sImageName = tool(1).ImageName
            ' A CSR tool whose stored image is Drill_Bit_CSR is shown with the CSD picture
            ' instead, and that swap is written back into tool(1).
            If SelectedToolTOP.StartsWith("CSR") And sImageName = "Drill_Bit_CSR" Then
                sImageName = "Drill_Bit_CSD"
                tool(1).ImageName = sImageName
            End If

            ' With no image name from the tool data, one is chosen from the name's prefix in this
            ' order. For example, SD8 fails the D and CSD tests and gets Drill_Bit_SD, while CSR5
            ' falls through to the CSR branch and gets Drill_Bit_CSD. A name matching no prefix
            ' leaves the image name empty.
            If sImageName = "" Then
                If SelectedToolTOP.StartsWith("D") Then
                    sImageName = "Drill_Bit_D"
                ElseIf SelectedToolTOP.StartsWith("CSD") Then
                    sImageName = "Drill_Bit_CSD"
                ElseIf SelectedToolTOP.StartsWith("SD") Then
                    sImageName = "Drill_Bit_SD"
                ElseIf SelectedToolTOP.StartsWith("EM") Then
                    sImageName = "Drill_Bit_EM"
                ElseIf SelectedToolTOP.StartsWith("CSR") Then
                    sImageName = "Drill_Bit_CSD"
                Else
                    sImageName = ""
                End If
            End If

            tool(1).ImageName = sImageName

            ' The name is looked up as a resource key at run time, so it must match an image in
            ' the project resources.
            picTop.Image = My.Resources.ResourceManager.GetObject(sImageName)
        Else
            ' Without fab data for the top position, the NONE resource picture is shown.
            picTop.Image = My.Resources.NONE
        End If

        bLoadingToolTOP = False

        Exit Sub
' Any error in the handler is reported through SafelyDisplayError, and the rest of the selection
' steps are abandoned.
VBRigErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Same flow as the top handler, using slot 3 and the front controls.
    ''' </summary>
    Private Sub cboToolNameFRONT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToolNameFRONT.SelectedIndexChanged
        Dim sImageName As String

        On Error GoTo VBRigErrorHandler

        ' Unlike the top check, the texts are compared without trimming, so an entry of only
        ' spaces passes; the operator precedence works the same way.
        If Not bLoadingScreenData And cboHSKChuckFRONT.Text = "" Or cboToolNameFRONT.Text = "" Then Exit Sub

        'Set flag if different tool type
        If Not bLoadingScreenData Then
            If PrevFrontTool <> "" And PrevFrontTool <> cboToolNameFRONT.Text Then bChanged = True
        End If
        PrevFrontTool = cboToolNameFRONT.Text

        ' bLoadingToolFRONT is raised and cleared around the fill-in, in the same way as the top
        ' flag.
        bLoadingToolFRONT = True

        'Get proper toolbit based on Chuck and Tool type.
        Call GetFabData(cboToolNameFRONT.Text, 3, cboHSKChuckFRONT.Text)
        txtColletFRONT.Text = tool(3).ColletType
        txtDIAFRONT.Text = tool(3).DrillDia
        txtLengthFRONT.Text = tool(3).DrillLen

        SelectedToolFRONT = cboToolNameFRONT.Text
        'Display Tool Image - this also set to verify correct Chuck Exists
        If bFrontHasFabs Then
            sImageName = tool(3).ImageName
            If SelectedToolFRONT.StartsWith("CSR") And sImageName = "Drill_Bit_CSR" Then
                sImageName = "Drill_Bit_CSD"
                tool(3).ImageName = sImageName
            End If
            If sImageName = "" Then
                If SelectedToolFRONT.StartsWith("D") Then
                    sImageName = "Drill_Bit_D"
                ElseIf SelectedToolFRONT.StartsWith("CSD") Then
                    sImageName = "Drill_Bit_CSD"
                ElseIf SelectedToolFRONT.StartsWith("SD") Then
                    sImageName = "Drill_Bit_SD"
                ElseIf SelectedToolFRONT.StartsWith("EM") Then
                    sImageName = "Drill_Bit_EM"
                ElseIf SelectedToolFRONT.StartsWith("CSR") Then
                    sImageName = "Drill_Bit_CSD"
                Else
                    sImageName = ""
                End If
            End If
            tool(3).ImageName = sImageName
            picFRONT.Image = My.Resources.ResourceManager.GetObject(sImageName)
        Else
            picFRONT.Image = My.Resources.NONE
        End If

        bLoadingToolFRONT = False

        Exit Sub

VBRigErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Same flow as the top handler, using slot 2 and the bottom controls.
    ''' </summary>
    Private Sub cboToolNameBOTTOM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToolNameBOTTOM.SelectedIndexChanged
        Dim sImageName As String

        On Error GoTo VBRigErrorHandler

        ' This check has no bLoadingScreenData test, so a blank chuck or tool name always ends the
        ' handler, even while screen data is loading.
        If cboHSKChuckBOTTOM.Text = "" Or cboToolNameBOTTOM.Text = "" Then Exit Sub

        'Set flag if different tool type
        If Not bLoadingScreenData Then
            If PrevBottomTool <> "" And PrevBottomTool <> cboToolNameBOTTOM.Text Then bChanged = True
        End If
        PrevBottomTool = cboToolNameBOTTOM.Text

        bLoadingToolBOTTOM = True

        'Get proper toolbit based on Chuck and Tool type.
        Call GetFabData(cboToolNameBOTTOM.Text, 2, cboHSKChuckBOTTOM.Text)
        txtColletBOTTOM.Text = tool(2).ColletType
        txtDIABOTTOM.Text = tool(2).DrillDia
        txtLengthBOTTOM.Text = tool(2).DrillLen

        SelectedToolBOTTOM = cboToolNameBOTTOM.Text
        'Display Tool Image - this also set to verify correct Chuck Exists
        If bBottomHasFabs Then
            sImageName = tool(2).ImageName
            If SelectedToolBOTTOM.StartsWith("CSR") And sImageName = "Drill_Bit_CSR" Then
                sImageName = "Drill_Bit_CSD"
                tool(2).ImageName = sImageName
            End If
            If sImageName = "" Then
                If SelectedToolBOTTOM.StartsWith("D") Then
                    sImageName = "Drill_Bit_D"
                ElseIf SelectedToolBOTTOM.StartsWith("CSD") Then
                    sImageName = "Drill_Bit_CSD"
                ElseIf SelectedToolBOTTOM.StartsWith("SD") Then
                    sImageName = "Drill_Bit_SD"
                ElseIf SelectedToolBOTTOM.StartsWith("EM") Then
                    sImageName = "Drill_Bit_EM"
                ElseIf SelectedToolBOTTOM.StartsWith("CSR") Then
                    sImageName = "Drill_Bit_CSD"
                Else
                    sImageName = ""
                End If
                ' The image name is written back to tool(2) only when it was chosen from the
                ' prefix; otherwise the slot already holds the same value.
                tool(2).ImageName = sImageName
            End If
            picBOTTOM.Image = My.Resources.ResourceManager.GetObject(sImageName)
        Else
            picBOTTOM.Image = My.Resources.NONE
        End If

        bLoadingToolBOTTOM = False

        Exit Sub

VBRigErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Same flow as the bottom handler, using slot 4 and the back controls.
    ''' </summary>
    Private Sub cboToolNameBack_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToolNameBack.SelectedIndexChanged
        Dim sImageName As String

        On Error GoTo VBRigErrorHandler

        ' As in the bottom handler, a blank chuck or tool name ends the handler whether or not
        ' screen data is loading.
        If cboHSKChuckBack.Text = "" Or cboToolNameBack.Text = "" Then Exit Sub

        'Set flag if different tool type
        If Not bLoadingScreenData Then
            If PrevBackTool <> "" And PrevBackTool <> cboToolNameBack.Text Then bChanged = True
        End If
        PrevBackTool = cboToolNameBack.Text

        bLoadingToolBack = True

        'Get proper toolbit based on Chuck and Tool type.
        Call GetFabData(cboToolNameBack.Text, 4, cboHSKChuckBack.Text)
        txtColletBack.Text = tool(4).ColletType
        txtDiaBack.Text = tool(4).DrillDia
        txtLengthBack.Text = tool(4).DrillLen

        SelectedToolBack = cboToolNameBack.Text
        'Display Tool Image - this also set to verify correct Chuck Exists
        If bBackHasFabs Then
            sImageName = tool(4).ImageName
            If SelectedToolBack.StartsWith("CSR") And sImageName = "Drill_Bit_CSR" Then
                sImageName = "Drill_Bit_CSD"
                tool(4).ImageName = sImageName
            End If
            If sImageName = "" Then
                If SelectedToolBack.StartsWith("D") Then
                    sImageName = "Drill_Bit_D"
                ElseIf SelectedToolBack.StartsWith("CSD") Then
                    sImageName = "Drill_Bit_CSD"
                ElseIf SelectedToolBack.StartsWith("SD") Then
                    sImageName = "Drill_Bit_SD"
                ElseIf SelectedToolBack.StartsWith("EM") Then
                    sImageName = "Drill_Bit_EM"
                ElseIf SelectedToolBack.StartsWith("CSR") Then
                    sImageName = "Drill_Bit_CSD"
                Else
                    sImageName = ""
                End If
                tool(4).ImageName = sImageName
            End If
            picBack.Image = My.Resources.ResourceManager.GetObject(sImageName)
        Else
            picBack.Image = My.Resources.NONE
        End If

        bLoadingToolBack = False

        Exit Sub

VBRigErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Copies the edited collet, diameter and length text back into the tool slots, the reverse of
    ''' the selection handlers. Slots whose DRILL_TOOLS entry is NONE are left untouched, so text
    ''' typed into a section with no tool is ignored.
    ''' </summary>
    Private Sub ChangeTooling()
        If DRILL_TOOLS(1) <> "NONE" Then
            tool(1).DrillLen = txtLengthTOP.Text
            tool(1).DrillDia = txtDIATOP.Text
            tool(1).ColletType = txtColletTOP.Text
        End If

        If DRILL_TOOLS(2) <> "NONE" Then
            tool(2).DrillLen = txtLengthBOTTOM.Text
            tool(2).DrillDia = txtDIABOTTOM.Text
            tool(2).ColletType = txtColletBOTTOM.Text
        End If

        If DRILL_TOOLS(3) <> "NONE" Then
            tool(3).DrillLen = txtLengthFRONT.Text
            tool(3).DrillDia = txtDIAFRONT.Text
            tool(3).ColletType = txtColletFRONT.Text
        End If

        If DRILL_TOOLS(4) <> "NONE" Then
            tool(4).DrillLen = txtLengthBack.Text
            tool(4).DrillDia = txtDiaBack.Text
            tool(4).ColletType = txtColletBack.Text
        End If
    End Sub

    ''' <summary>
    ''' Saves the top section's collet, diameter and length to the DrillLib row named ToolName, then
    ''' clears that section's highlighting. Nothing is saved when the top panel is disabled or its
    ''' on/off switch is off.
    ''' </summary>
    Private Sub UpdateToolTOP(ByVal ToolName As String)
        Dim dc As DataCls
        Dim dr As DataRow

        On Error GoTo VBRigErrorHandler

        If Not tlpTop.Enabled Then Exit Sub
        If Not tsTopOnOff.Checked Then Exit Sub

        '** Save in the database

        dc = New DataCls("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(ToolName, "'", "''") & "'", DataDB, True, True, True)

        ' The query doubles single quotes, so a name containing an apostrophe is still matched as
        ' one literal. When no row has that name nothing is edited, but UpdateTable is still
        ' called; otherwise only the first matching row is changed.
        If dc.DT.Rows.Count > 0 Then
            dr = dc.DT.Rows(0)

            dr.Item("Collet") = txtColletTOP.Text
            dr.Item("DrillDia") = txtDIATOP.Text
            dr.Item("DrillLen") = txtLengthTOP.Text
        End If

        dc.UpdateTable()
        dc.Dispose()
        dc = Nothing

        ' Backgrounds return to white only after a save without error, because the error path
        ' jumps past this call.
        Call WhitenTextboxes("TOP")

        Exit Sub

VBRigErrorHandler:
        SafelyDisplayError(Err.Description, "")
        ' dc is still set here only when the error came before the normal dispose-and-clear steps.
        If dc IsNot Nothing Then dc.Dispose()
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Same save as UpdateToolTOP, for the front panel, its switch and its text boxes.
    ''' </summary>
    Private Sub UpdateToolFRONT(ByVal ToolName As String)
        Dim dc As DataCls
        Dim dr As DataRow

        On Error GoTo VBRigErrorHandler

        If Not tlpFront.Enabled Then Exit Sub
        If Not tsFrontOnOff.Checked Then Exit Sub

        '** Save in the database

        dc = New DataCls("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(ToolName, "'", "''") & "'", DataDB, True, True, True)

        If dc.DT.Rows.Count > 0 Then
            dr = dc.DT.Rows(0)

            dr.Item("Collet") = txtColletFRONT.Text
            dr.Item("DrillDia") = txtDIAFRONT.Text
            dr.Item("DrillLen") = txtLengthFRONT.Text
        End If

        dc.UpdateTable()
        dc.Dispose()
        dc = Nothing

        Call WhitenTextboxes("FRONT")

        Exit Sub

VBRigErrorHandler:
        SafelyDisplayError(Err.Description, "")
        If dc IsNot Nothing Then dc.Dispose()
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Same save as UpdateToolTOP, for the bottom panel, its switch and its text boxes.
    ''' </summary>
    Private Sub UpdateToolBOTTOM(ByVal ToolName As String)
        Dim dc As DataCls
        Dim dr As DataRow

        On Error GoTo VBRigErrorHandler

        If Not tlpBottom.Enabled Then Exit Sub
        If Not tsBottomOnOff.Checked Then Exit Sub

        '** Save in the database

        dc = New DataCls("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(ToolName, "'", "''") & "'", DataDB, True, True, True)

        If dc.DT.Rows.Count > 0 Then
            dr = dc.DT.Rows(0)

            dr.Item("Collet") = txtColletBOTTOM.Text
            dr.Item("DrillDia") = txtDIABOTTOM.Text
            dr.Item("DrillLen") = txtLengthBOTTOM.Text
        End If

        dc.UpdateTable()
        dc.Dispose()
        dc = Nothing

        Call WhitenTextboxes("BOTTOM")

        Exit Sub

VBRigErrorHandler:
        SafelyDisplayError(Err.Description, "")
        If dc IsNot Nothing Then dc.Dispose()
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Same save as UpdateToolTOP, for the back panel, its switch and its text boxes.
    ''' </summary>
    Private Sub UpdateToolBack(ByVal ToolName As String)
        Dim dc As DataCls
        Dim dr As DataRow

        On Error GoTo VBRigErrorHandler

        If Not tlpBack.Enabled Then Exit Sub
        If Not tsBackOnOff.Checked Then Exit Sub

        '** Save in the database

        dc = New DataCls("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(ToolName, "'", "''") & "'", DataDB, True, True, True)

        If dc.DT.Rows.Count > 0 Then
            dr = dc.DT.Rows(0)

            dr.Item("Collet") = txtColletBack.Text
            dr.Item("DrillDia") = txtDiaBack.Text
            dr.Item("DrillLen") = txtLengthBack.Text
        End If

        dc.UpdateTable()
        dc.Dispose()
        dc = Nothing

        WhitenTextboxes("BACK")

        Exit Sub

VBRigErrorHandler:
        SafelyDisplayError(Err.Description, "")
        If dc IsNot Nothing Then dc.Dispose()
        Exit Sub
        Resume

    End Sub
    ''' <summary>
    ''' Sets the text box backgrounds in the chosen section back to white, or in all four sections
    ''' with the default ALL. Only direct children of each panel are visited, and the exact-type
    ''' test skips controls derived from TextBox. Any name other than ALL, TOP, FRONT, BOTTOM or
    ''' BACK changes nothing.
    ''' </summary>
    Private Sub WhitenTextboxes(Optional ByVal SectionToUpdate As String = "ALL")
        Dim ctl As Control
        Dim txt As TextBox

        If SectionToUpdate = "ALL" Or SectionToUpdate = "TOP" Then
            For Each ctl In tlpTop.Controls
                If ctl.GetType Is GetType(TextBox) Then
                    txt = CType(ctl, TextBox)
                    txt.BackColor = Color.White
                End If
            Next
        End If

        If SectionToUpdate = "ALL" Or SectionToUpdate = "FRONT" Then
            For Each ctl In tlpFront.Controls
                If ctl.GetType Is GetType(TextBox) Then
                    txt = CType(ctl, TextBox)
                    txt.BackColor = Color.White
                End If
            Next
        End If

        If SectionToUpdate = "ALL" Or SectionToUpdate = "BOTTOM" Then
            For Each ctl In tlpBottom.Controls
                If ctl.GetType Is GetType(TextBox) Then
                    txt = CType(ctl, TextBox)
                    txt.BackColor = Color.White
                End If
            Next
        End If

        If SectionToUpdate = "ALL" Or SectionToUpdate = "BACK" Then
            For Each ctl In tlpBack.Controls
                If ctl.GetType Is GetType(TextBox) Then
                    txt = CType(ctl, TextBox)
                    txt.BackColor = Color.White
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Toggles the top OK button between red and green. Going from red to green with DrillType 2
    ''' first asks the controller whether the chuck in position 1 is locked; if it is not, a message
    ''' is shown and the button stays red. Any color other than red goes straight to red without a
    ''' check.
    ''' </summary>
    Private Sub btnOkTop_Click(sender As Object, e As EventArgs) Handles btnOkTop.Click
        Dim bSuccess As Boolean
        Dim strMsg As String

        If Not btnOkTop.Enabled Then Exit Sub

        If btnOkTop.BackColor = Color.Red Then
            If DrillType = 2 Then
                bSuccess = Yas1.CHECK_FOR_DRILL_LOCK(1)
                If Not bSuccess Then
                    strMsg = "TOP SPINDLE CHUCK NOT LOCKED IN"
                    OPTMSG(strMsg, False)
                    Exit Sub
                End If
            End If
            btnOkTop.BackColor = Color.Green
        Else
            btnOkTop.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as the top button, checking the lock for position 3.
    ''' </summary>
    Private Sub btnOkFront_Click(sender As Object, e As EventArgs) Handles btnOkFront.Click
        Dim bSuccess As Boolean
        Dim strMsg As String

        If Not btnOkFront.Enabled Then Exit Sub

        If btnOkFront.BackColor = Color.Red Then
            If DrillType = 2 Then
                bSuccess = Yas1.CHECK_FOR_DRILL_LOCK(3)
                If Not bSuccess Then
                    strMsg = "FRONT SPINDLE CHUCK NOT LOCKED IN"
                    OPTMSG(strMsg, False)
                    Exit Sub
                End If
            End If
            btnOkFront.BackColor = Color.Green
        Else
            btnOkFront.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as the top button, checking the lock for position 2.
    ''' </summary>
    Private Sub btnOkBottom_Click(sender As Object, e As EventArgs) Handles btnOkBottom.Click
        Dim bSuccess As Boolean
        Dim strMsg As String

        If Not btnOkBottom.Enabled Then Exit Sub

        If btnOkBottom.BackColor = Color.Red Then
            If DrillType = 2 Then
                bSuccess = Yas1.CHECK_FOR_DRILL_LOCK(2)
                If Not bSuccess Then
                    strMsg = "BOTTOM SPINDLE CHUCK NOT LOCKED IN"
                    OPTMSG(strMsg, False)
                    Exit Sub
                End If
            End If
            btnOkBottom.BackColor = Color.Green
        Else
            btnOkBottom.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as the top button, checking the lock for position 4.
    ''' </summary>
    Private Sub btnOkBack_Click(sender As Object, e As EventArgs) Handles btnOKBack.Click
        Dim bSuccess As Boolean
        Dim strMsg As String

        If Not btnOKBack.Enabled Then Exit Sub

        If btnOKBack.BackColor = Color.Red Then
            If DrillType = 2 Then
                bSuccess = Yas1.CHECK_FOR_DRILL_LOCK(4)
                If Not bSuccess Then
                    strMsg = "BACK SPINDLE CHUCK NOT LOCKED IN"
                    OPTMSG(strMsg, False)
                    Exit Sub
                End If
            End If
            btnOKBack.BackColor = Color.Green
        Else
            btnOKBack.BackColor = Color.Red
        End If
    End Sub


    ''' <summary>
    ''' Edits the saw feed through the shared keypad form. The keypad is preloaded with the current
    ''' text and passcode mode is turned off. After the modal dialog closes, the text box takes
    ''' whatever sValue then holds.
    ''' </summary>
    Private Sub btnSawFeed_Click(sender As Object, e As EventArgs) Handles btnSawFeed.Click
        frmKeypad.sValue = txtSawFeed.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        txtSawFeed.Text = frmKeypad.sValue
    End Sub

End Class
