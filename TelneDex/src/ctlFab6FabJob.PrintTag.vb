' Two click handlers on the fabrication-job control: one prints a label for the selected
' pattern-detail row, the other steps back to the previous pattern. The print handler reads the
' row's CutListID and looks up the matching CUTLIST record. It builds a caret-separated remarks
' string when the stored one has no caret, then picks a label routine from the Mfg string and
' RhinoVersion, with a Zebra tag for any other manufacturer. The previous-pattern handler may run
' door tool and rotation checks when no run is active, saves the stock size as the pattern length,
' then decrements the pattern number and reloads the grid. Both handlers send runtime errors to
' SafelyDisplayError.
Imports TelneDex.FabCommon
Imports TelneDex.FabCommon.Commands
Imports TelneDex.FabCommon.ThreadActions
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports System.ServiceProcess
Imports System.Windows.Forms.DataVisualization.Charting
Imports C1.Win.C1FlexGrid
Imports TelneDex.FabCommon.Methods
Imports System.Drawing.Printing
Imports TelneDex.FabCommon.Triggers
Imports C1.Win.C1Command

Partial Public Class ctlFab6FabJob
    Inherits BaseUC


#Region " Print Tag "

    ''' <summary>
    ''' Prints the label for the grid's current row. Mfg is matched with ToUpper.Contains, so a
    ''' substring anywhere in the name selects a branch, and the first matching branch wins.
    ''' </summary>
    Private Sub btnPrintTag_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintTag.Click
        On Error GoTo Err_

        Dim Barcode As String
        Dim sRemarks As String
        Dim Row As Int32
        Dim pKey As Integer
        Dim Template As Integer
        Dim FinalLabel As String
        Dim BarCode645 As String
        Dim newBarcode As String
        Dim i As Integer

        ' Row is read once and reused for every column read. The manufacturer branches read it
        ' from CurctlFab6FabJob.fgPatternDetails, while the fallback branch reads it from this
        ' control's own grid.
        Row = Me.fgPatternDetails.Row

        'Mar 21, 2020 Added Brivatia/Evletia here.
        If (Mfg.ToUpper.Contains("BRIVATIA") Or Mfg.ToUpper.Contains("EVLETIA")) Then
            ' Brivatia and Evletia labels need only the CutListID, so the CUTLIST lookup below is
            ' skipped for them.
            PrintStandardEvletiaLabel(NullCheckLong(fgPatternDetails(Row, "CutListID")))
            Exit Sub
        End If

        ' The key is a number, so it is concatenated straight into the CUTLIST query, which
        ' matches at most the rows with that PKEY. Only the first row found is used below.
        pKey = NullCheckLong(fgPatternDetails(Row, "CutListID"))
        Dim dv As DataView = GetDataView("SELECT * FROM CUTLIST WHERE PKEY = " & pKey.ToString, DataDB, "", True)

        sRemarks = ""
        If dv.Count > 0 Then
            sRemarks = NullCheckStr(dv(0)("REMARKS"))
            Barcode = NullCheckStr(dv(0)("barcode"))
            ' Remarks that already contain a caret count as formatted and are kept. Otherwise they
            ' are rebuilt from the record's fields. Example: OrderName A1, FRAMESET F, FRAMENAME
            ' N, PartFunction HEAD and STICKID 7 give "A1^F^N^0^0^HEAD^7^^", with zero quantity
            ' and length and an empty batch.
            If Not sRemarks.Contains("^") Then


                sRemarks = NullCheckStr(dv(0)("OrderName")) & "^"
                sRemarks &= NullCheckStr(dv(0)("FRAMESET")) & "^"
                sRemarks &= NullCheckStr(dv(0)("FRAMENAME")) & "^"
                sRemarks &= "0" & "^" 'quantity
                sRemarks &= "0" & "^" 'length
                sRemarks &= NullCheckStr(dv(0)("PartFunction")) & "^"
                sRemarks &= NullCheckStr(dv(0)("STICKID")) & "^" 'Piece Tag

                sRemarks &= "^" 'batch
            End If
        Else

            ' With no CUTLIST record, remarks and barcode stay empty. The fallback tag below then
            ' prints with -1 in place of the key.
            sRemarks = ""
            Barcode = ""
        End If

        If (Mfg.ToUpper.Contains("RENLEDOR")) Then
            PrintRenledorPartLabel100(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(Row, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("ToolingCode").ToString, dv(0)("MaterialFlow").ToString, dv(0)("ProjectName").ToString, dv(0)("OrderLineWindow").ToString, NullCheckStr(dv(0)("PartFunction")))

        ElseIf Mfg.ToUpper.Contains("ZENVAVIO") Then
            ' For Zenvavio, only v100 has a layout. Other versions print nothing.
            If RhinoVersion = RV.v100 Then
                ' Length goes in as the raw cell text through ToString, not through Val as in the
                ' other branches.
                PrintZENVAVIORhino100(FabRun.PartName, CurctlFab6FabJob.fgPatternDetails(Row, "Length").ToString, CurctlFab6FabJob.txtFinish.Text, FabRun.OrderName, NullCheckStr(dv(0)("PartFunction")), dv(0)("ProjectName").ToString)
            End If

        ElseIf Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
            ' Inside this manufacturer group the label layout depends on RhinoVersion: v100, v645,
            ' v145_Sigma7, or any other version.
            If RhinoVersion = RV.v100 Then
                'TorroLio JAC
                If Mfg.ToUpper.Contains("TORROLIO JAC") Then
                    PrintTorroLioPartLabelJac100(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, dv(0)("ReinforcementCode").ToString, dv(0)("PartDescription").ToString, dv(0)("PartRouting").ToString, NullCheckStr(dv(0)("PartFunction")), dv(0)("QASetting2").ToString)
                Else
                    PrintTorroLioRhino100(NullCheckStr(FabRun.PartName), Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, NullCheckStr(dv(0)("BIN_INFO")), sRemarks, NullCheckStr(dv(0)("PartFunction")), NullCheckStr(dv(0)("BATCH")), NullCheckStr(dv(0)("FRAMESET")), NullCheckStr(dv(0)("FRAMENAME")), "")
                End If

            ElseIf RhinoVersion = RV.v645 Then
                BarCode645 = ""
                newBarcode = ""
                ' Builds the text "ReinforcementCode,PartDescription". "     NO SPREAD" is
                ' appended when ProductLine contains lowercase "nospread", because String.Contains
                ' is case-sensitive.
                BarCode645 = dv(0)("ReinforcementCode").ToString & "," & dv(0)("PartDescription").ToString
                If dv(0)("ProductLine").ToString.Contains("nospread") Then
                    BarCode645 &= "     NO SPREAD"
                End If

                PrintTorroLioPartLabel645(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, BarCode645, dv(0)("QASetting2").ToString)

                ' Parts whose name contains "1064" get a second, barcode-only label after the main
                ' 645 label.
                If FabRun.PartName.Contains("1064") Then
                    ' A trailing "-" is appended before EXTRACT_ is called with 4 and "-". The
                    ' extra label prints only when the extracted text is not empty.
                    newBarcode = dv(0)("ReinforcementCode").ToString & "-"
                    newBarcode = EXTRACT_(newBarcode, 4, "-")
                    If newBarcode <> "" Then
                        PrintTorroLioPartLabel645BCode(newBarcode)
                    End If
                End If

                '145 Sigma 7
            ElseIf RhinoVersion = RV.v145_Sigma7 Then
                'Older code had limits on the size of PartName. Sigma 7 doesn't.

                If FabRun.LabelQuantity = 0 Then FabRun.LabelQuantity = 1
                ' LabelQuantity is first raised from 0 to 1. It is then replaced by Multiplier
                ' when both Multiplier and the row QTY exceed 1. Example: Multiplier 3 and QTY 2
                ' give 3 labels, while QTY 1 keeps the current quantity. Both values are written
                ' back to FabRun, so they carry over to later clicks.
                If FabRun.Multiplier > 1 And Val(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")) > 1 Then FabRun.LabelQuantity = FabRun.Multiplier

                ' One identical label is printed per count from 1 to LabelQuantity.
                For i = 1 To FabRun.LabelQuantity
                    PrintTorroLioRhino145(FabRun.PartName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, NullCheckStr(dv(0)("BIN_INFO")), NullCheckStr(dv(0)("ToolingCode")), NullCheckStr(dv(0)("ProductLine")), NullCheckStr(dv(0)("ReinforcementCode")), NullCheckStr(dv(0)("PartDescription")), NullCheckStr(dv(0)("PartRouting")), NullCheckStr(dv(0)("OrderLineWindow")))
                Next


                ' The screen-only label is added after the regular ones. The comparison
                ' upper-cases MaterialFlow first, so any letter case of "screen only" matches.
                If (dv(0)("MaterialFlow").ToString.ToUpper = "SCREEN ONLY") Then

                    PrintTorroLioRhino145SO(FabRun.PartName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, NullCheckStr(dv(0)("BIN_INFO")), NullCheckStr(dv(0)("ToolingCode")), NullCheckStr(dv(0)("ProductLine")), NullCheckStr(dv(0)("ReinforcementCode")), NullCheckStr(dv(0)("PartDescription")), NullCheckStr(dv(0)("PartRouting")), NullCheckStr(dv(0)("OrderLineWindow")))


                End If
            Else
                ' Elvovio on v1400 has its own layout and ends the click here.
                If Mfg.ToUpper.Contains("ELVOVIO") And RhinoVersion = RV.v1400 Then
                    ' Exit Sub leaves before the Options lookup, so none of the part or welder
                    ' labels below print for this combination.
                    PrintTorroLioPartLabelElvovio1400(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, dv(0)("ReinforcementCode").ToString, dv(0)("PartDescription").ToString, dv(0)("PartRouting").ToString, dv(0)("Barcode").ToString)
                    Exit Sub
                End If
                ' The first Options row holds one setting per part function. Each setting can
                ' contain PART, WELDER, both or neither, so a piece prints zero, one or two
                ' labels.
                Dim dvOptions As DataView = GetDataView("SELECT * FROM Options", DataDB, "", True)
                ' The match on PartFunction is exact and case-sensitive. Functions other than the
                ' four listed print nothing in this branch.
                Select Case dv(0)("PartFunction").ToString

                    Case "LEFT JAMB"
                        If dvOptions(0)("LJambLabel").ToString.Contains("PART") Then
                            PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, "")
                        End If
                        If dvOptions(0)("LJambLabel").ToString.Contains("WELDER") Then
                            ' The welder label passes OrderLineWindow in the argument slot where
                            ' the part label passes QASetting1.
                            PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, "")
                        End If


                    Case "HEAD"
                        If dvOptions(0)("HeadLabel").ToString.Contains("PART") Then
                            PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, "")
                        End If

                        If dvOptions(0)("HeadLabel").ToString.Contains("WELDER") Then
                            PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, "")
                        End If


                    Case "RIGHT JAMB"
                        If dvOptions(0)("RJambLabel").ToString.Contains("PART") Then
                            PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, "")
                        End If


                        If dvOptions(0)("RJambLabel").ToString.Contains("WELDER") Then
                            PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, "")
                        End If

                    Case "SILL"

                        If dvOptions(0)("SillLabel").ToString.Contains("PART") Then
                            PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, "")
                        End If

                        If dvOptions(0)("SillLabel").ToString.Contains("WELDER") Then
                            PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails(Row, "Length")).ToString, dv(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(Row, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, "")
                        End If

                End Select
                ' The Options view is released here. The CUTLIST view in this branch is left for
                ' garbage collection.
                dvOptions.Dispose()
                dvOptions = Nothing

            End If
        Else

            ' The tag text is StickID, an underscore, then the CUTLIST barcode. Example: StickID
            ' 12 and barcode B7 give "12_B7", and with no record the result is "12_".
            FinalLabel = NullCheckStr(fgPatternDetails(Row, "StickID")) & "_" & Barcode
            Template = 0
            ' Template 0 selects the default Zebra layout. The key argument is pKey when a record
            ' was found, otherwise -1.
            PrintZebraTag(FabRun.PartName, FabRun.OrderName, Val(fgPatternDetails(Row, "Length")).ToString, FinalLabel, sRemarks, txtFinish.Text, txtCurrentPattern.Text, NullCheckLong(fgPatternDetails(Row, "QTY")), Template, If(dv.Count > 0, pKey, -1), "", "", "")

            dv.Dispose()
            dv = Nothing

        End If


        Exit Sub

Err_:
        ' Any runtime error in the handler lands here. Its description is shown and the click ends
        ' without printing further labels.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub
#End Region

#Region "Save Pattern Checks"

    ''' <summary>
    ''' Moves the display to the previous pattern after saving the current pattern's length.
    ''' </summary>
    Private Sub btnPrevPattern_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevPattern.Click
        On Error GoTo Err_


        ' The control is locked with a wait cursor while the work runs. Both are restored on the
        ' normal path and in the error handler.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor


        If bRunning = False Then
            ' And binds tighter than OrElse. The test therefore reads ((door machine version) And
            ' IsDoorPart) OrElse door mode, so Door mode alone triggers the checks on any version.
            If (RhinoVersion = RV.vDoorMachine _
          OrElse RhinoVersion = RV.vDoorMachineFS) And FabRun.IsDoorPart OrElse FabRun.DoorMachineMode = DoorMode.Door Then

                ' The tool-change check is skipped when a robot is used. The door-rotation check
                ' runs either way.
                If Not FabRun.UseRobot Then
                    CheckForToolChange(True)
                End If

                CheckForDoorRotation(True)
            End If
        End If


        'set pattern length
        ExecuteSQL("UPDATE Patterns SET PatternLength = " & Val(txtStockSize.Text) & " WHERE PatternNumber = " & Val(txtCurrentPattern.Text), DataDB)


        ' The length update just above runs even when already at pattern 1. Pattern 1 is the
        ' floor: for example, "3" becomes "2", while "1" stays as it is and nothing is reloaded.
        If CInt(Val(txtCurrentPattern.Text.Trim)) > 1 Then
            txtCurrentPattern.Text = CInt(Val(txtCurrentPattern.Text.Trim)) - 1


            ' Reloads the grid for the new pattern number, then puts the cursor on row 1, column
            ' 1.
            LoadPatternDetails()

            fgPatternDetails.Row = 1
            fgPatternDetails.Select(1, 1)

        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

Err_:
        ' Restoring Enabled and the cursor here keeps an error from leaving the control locked.
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub
#End Region

End Class
