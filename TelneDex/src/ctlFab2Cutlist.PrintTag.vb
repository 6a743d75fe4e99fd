' Prints one tag for the cut-list grid's current row. It first checks the Extrusion table for a
' custom label on the part name. If there is none, it picks a layout routine from the manufacturer
' text in Mfg and, for TorroLio or Elvovio, from RhinoVersion. Values come from the grid row, the
' row's CUTLIST record (read once and reused by every branch) and, for some models, the first row
' of the Options table. Shared state that is read but never changed here: fgCutList's cursor, Mfg,
' RhinoVersion, FabRun.OrderName and DataDB.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports C1.Win.C1Input

Partial Public Class ctlFab2Cutlist
    Inherits BaseUC

    ''' <summary>
    ''' Chooses one label layout for the selected cut-list row. An Extrusion custom label wins over
    ''' everything else. After that the manufacturer decides the layout, and for TorroLio and
    ''' Elvovio the machine model (RhinoVersion) decides it. Any failure is caught below and shown
    ''' with its line number.
    ''' </summary>
    Private Sub btnPrintTag_Click(sender As Object, e As EventArgs) Handles btnPrintTag.Click
        ' Everything sits inside one Try, so an exception from a lookup or from any label routine
        ' ends in the Catch below instead of leaving the click handler.
        Try
            Dim BarcodeSeq As String
            Dim BCLabel As String
            ' The three BC values start empty, so when no CUTLIST record is found they go to the
            ' label routines as blanks.
            Dim BCSupplier As String = ""
            Dim BCCartNum As String = ""
            Dim BCCartRow As String = ""


            ' The row is captured once, but many calls below read fgCutList.Row again; both point
            ' to the same row unless the grid cursor moves while the handler runs.
            Dim row As Integer
            row = fgCutList.Row
            Dim dv As DataView
            ' Single quotes in the part name are doubled to keep the SQL literal intact; for
            ' example, A'B is sent as A''B.
            dv = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & fgCutList(fgCutList.Row, "NAME").ToString.Replace("'", "''") & "'", DataDB, "", True)
            If dv.Count > 0 Then
                ' A CustomLabel that is blank or the literal NONE counts as no custom label, and
                ' only the first matching Extrusion row is checked.
                If NullCheckStr(dv(0)("CustomLabel")) <> "" And NullCheckStr(dv(0)("CustomLabel")) <> "NONE" Then
                    PrintCustomLabel(NullCheckLong(fgCutList(row, "PKey")))
                    ' Leaving here skips all of the manufacturer branches, so a custom label is
                    ' the only label printed for this click.
                    Exit Sub
                Else
                End If
            End If
            ' Brivatia and Evletia are handled before the CUTLIST lookup, so this path never
            ' reads the CUTLIST record.
            If (Mfg.ToUpper.Contains("BRIVATIA") = True) Or (Mfg.ToUpper.Contains("EVLETIA") = True) Then
                ' Only the row key is passed, so the routine must do its own lookups.
                PrintStandardEvletiaLabel(NullCheckLong(fgCutList(row, "PKey")))
            Else
                Dim dvcl As DataView
                'chk DB if clicked Pkey is already existing as a part record
                dvcl = GetDataView("SELECT * FROM CUTLIST WHERE PKEY = " & NullCheckLong(fgCutList(row, "PKey")).ToString, DataDB, "", True)
                ' PRemark stays empty when the key has no CUTLIST record.
                Dim PRemark As String = ""

                ' Only the first record for the key is used, for the remark, barcode sequence,
                ' supplier and cart fields.
                If dvcl.Count > 0 Then
                    PRemark = NullCheckStr(dvcl(0)("REMARKS"))
                    BarcodeSeq = NullCheckStr(dvcl(0)("barcode"))
                    BCSupplier = NullCheckStr(dvcl(0)("MaterialFlow")) 'I'm assuming MaterialFlow shows up on custom bar code
                    BCCartNum = NullCheckStr(dvcl(0)("CartNumber"))
                    BCCartRow = NullCheckStr(dvcl(0)("CartRow"))

                    ' A remark that contains no caret is rebuilt in the caret format. With
                    ' OrderName A1, FRAMESET 2, FRAMENAME L, PartFunction HEAD and STICKID 7, the
                    ' result is "A1^2^L^0^0^HEAD^7^^". A remark that contains any caret is passed
                    ' through unchanged.
                    If Not PRemark.Contains("^") Then
                        PRemark = NullCheckStr(dvcl(0)("OrderName")) & "^"
                        PRemark = PRemark & NullCheckStr(dvcl(0)("FRAMESET")) & "^"
                        PRemark = PRemark & NullCheckStr(dvcl(0)("FRAMENAME")) & "^"
                        PRemark = PRemark & "0" & "^"
                        PRemark = PRemark & "0" & "^" 'using the barcode field for sequence
                        PRemark = PRemark & NullCheckStr(dvcl(0)("PartFunction")) & "^"
                        PRemark = PRemark & NullCheckStr(dvcl(0)("STICKID")) & "^"
                        PRemark = PRemark & "^"
                    End If

                Else
                    PRemark = ""
                    BarcodeSeq = ""
                End If
                ' Joins the grid's StickID and the record's barcode with an underscore. StickID 12
                ' with barcode 0034 gives "12_0034", and with no record it gives "12_". Only the
                ' miter and Zebra routines use it.
                BCLabel = NullCheckStr(fgCutList(row, "StickID")) & "_" & BarcodeSeq
                ' Manufacturer tests are substring matches on the upper-cased Mfg. The order of
                ' the branches therefore matters: a name that matches more than one is handled by
                ' the first branch it matches.
                If Mfg.ToUpper.Contains("CORNERSTONE") Then
                    ' The Cornerstone layout takes its values from the grid, but Length is passed
                    ' as its raw text rather than through Val.
                    PrintCornerstonePartLabel100(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, fgCutList(row, "Length").ToString, NullCheckStr(fgCutList(row, "BIN_INFO")), PRemark, NullCheckStr(fgCutList(row, "FINISH")), NullCheckStr(fgCutList(row, "ProductLine")), NullCheckLong(fgCutList(row, "QTY")), NullCheckStr(fgCutList(row, "ToolingCode")), NullCheckStr(fgCutList(row, "MaterialFlow")).ToString, NullCheckStr(fgCutList(row, "ProjectName")).ToString, NullCheckStr(fgCutList(row, "OrderLineWindow")).ToString, NullCheckStr(fgCutList(row, "PartFunction")))
                ElseIf Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                    ' For TorroLio and Elvovio the machine model chooses the layout. On v100, a
                    ' manufacturer containing "TORROLIO JAC" gets the Jac layout.
                    If RhinoVersion = RV.v100 Then
                        If Mfg.ToUpper.Contains("TORROLIO JAC") Then
                            ' Several arguments here come straight from dvcl(0), so this layout
                            ' depends on a CUTLIST record existing for the row key.
                            PrintTorroLioPartLabelJac100(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, NullCheckStr(fgCutList(row, "BIN_INFO")), PRemark, NullCheckStr(fgCutList(row, "FINISH")), NullCheckStr(fgCutList(row, "ProductLine")), NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("ToolingCode").ToString, dvcl(0)("QASetting1").ToString, dvcl(0)("ReinforcementCode").ToString, dvcl(0)("PartDescription").ToString, dvcl(0)("PartRouting").ToString, NullCheckStr(dvcl(0)("PartFunction")), dvcl(0)("QASetting2").ToString)
                        Else
                            ' This v100 layout receives no order name, and its last argument is
                            ' always an empty string.
                            PrintTorroLioRhino100(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), Val(fgCutList(row, "Length")).ToString, NullCheckStr(fgCutList(row, "BIN_INFO")), PRemark, NullCheckStr(fgCutList(row, "PartFunction")), NullCheckStr(fgCutList(row, "BATCH")), NullCheckStr(fgCutList(row, "FRAMESET")), NullCheckStr(fgCutList(row, "FRAMENAME")), "")
                        End If
                    ElseIf RhinoVersion = RV.v645 Then
                        Dim sReinfDescription As String = ""
                        ' Builds "ReinforcementCode,PartDescription"; for example, R5 and STEEL
                        ' give "R5,STEEL".
                        sReinfDescription = dvcl(0)("ReinforcementCode").ToString & "," & dvcl(0)("PartDescription").ToString
                        ' The test is case-sensitive, so only the lowercase "nospread" in
                        ' ProductLine triggers it. It turns "R5,STEEL" into "R5,STEEL     NO
                        ' SPREAD".
                        If dvcl(0)("ProductLine").ToString.Contains("nospread") Then
                            sReinfDescription = sReinfDescription & "     NO SPREAD"
                        End If
                        PrintTorroLioPartLabel645(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, NullCheckStr(fgCutList(row, "BIN_INFO")), PRemark, NullCheckStr(fgCutList(row, "FINISH")), NullCheckStr(fgCutList(row, "ProductLine")), NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("PartFunction").ToString, -1, dvcl(0)("ToolingCode").ToString, dvcl(0)("QASetting1").ToString, sReinfDescription, dvcl(0)("QASetting2").ToString)
                    ElseIf RhinoVersion = RV.v145_Sigma7 Then
                        ' On v145_Sigma7 the standard label always prints.
                        PrintTorroLioRhino145(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), Val(fgCutList(row, "Length")).ToString, NullCheckStr(fgCutList(row, "BIN_INFO")), NullCheckStr(fgCutList(row, "ToolingCode")), NullCheckStr(fgCutList(row, "ProductLine")), NullCheckStr(fgCutList(row, "ReinforcementCode")), NullCheckStr(fgCutList(row, "PartDescription")), NullCheckStr(fgCutList(row, "PartRouting")), NullCheckStr(fgCutList(row, "OrderLineWindow")))
                        ' A second label is printed as well when MaterialFlow equals SCREEN ONLY,
                        ' compared without regard to case.
                        If (fgCutList(fgCutList.Row, "MaterialFlow").ToString.ToUpper = "SCREEN ONLY") Then
                            PrintTorroLioRhino145SO(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), Val(fgCutList(row, "Length")).ToString, NullCheckStr(fgCutList(row, "BIN_INFO")), NullCheckStr(fgCutList(row, "ToolingCode")), NullCheckStr(fgCutList(row, "ProductLine")), NullCheckStr(fgCutList(row, "ReinforcementCode")), NullCheckStr(fgCutList(row, "PartDescription")), NullCheckStr(fgCutList(row, "PartRouting")), NullCheckStr(fgCutList(row, "OrderLineWindow")))
                        End If
                    ElseIf RhinoVersion = RV.v245 Then
                        Dim dvopt As DataView
                        ' Only the first Options row is read. Its per-part-function setting is
                        ' tested for PART and WELDER separately, so one click may print both
                        ' labels, either one, or none.
                        dvopt = GetDataView("SELECT * FROM Options", DataDB, "", True)
                        ' Any part function other than the four listed falls through and prints
                        ' nothing on this model.
                        Select Case fgCutList(row, "PartFunction").ToString
                            Case "LEFT JAMB"
                                ' The 245 routines get the raw grid key object rather than a
                                ' NullCheckLong value.
                                If dvopt(0)("LJambLabel").ToString.Contains("PART") Then PrintTorroLioRhino245(fgCutList(fgCutList.Row, "Pkey"))
                                If dvopt(0)("LJambLabel").ToString.Contains("WELDER") Then PrintTorroLioRhino245Welder(fgCutList(fgCutList.Row, "Pkey"))
                            Case "HEAD"
                                If dvopt(0)("HeadLabel").ToString.Contains("PART") Then PrintTorroLioRhino245(fgCutList(fgCutList.Row, "Pkey"))
                                If dvopt(0)("HeadLabel").ToString.Contains("WELDER") Then PrintTorroLioRhino245Welder(fgCutList(fgCutList.Row, "Pkey"))
                            Case "RIGHT JAMB"
                                If dvopt(0)("RJambLabel").ToString.Contains("PART") Then PrintTorroLioRhino245(fgCutList(fgCutList.Row, "Pkey"))
                                If dvopt(0)("RJambLabel").ToString.Contains("WELDER") Then PrintTorroLioRhino245Welder(fgCutList(fgCutList.Row, "Pkey"))
                            Case "SILL"
                                If dvopt(0)("SillLabel").ToString.Contains("PART") Then PrintTorroLioRhino245(fgCutList(fgCutList.Row, "Pkey"))
                                If dvopt(0)("SillLabel").ToString.Contains("WELDER") Then PrintTorroLioRhino245Welder(fgCutList(fgCutList.Row, "Pkey"))
                        End Select
                        dvopt.Dispose()
                        dvopt = Nothing
                    ElseIf Mfg.ToUpper.Contains("ELVOVIO") And RhinoVersion = RV.v1400 Then
                        ' Unlike the other layouts, this one receives the record's Barcode column
                        ' directly.
                        PrintTorroLioPartLabelElvovio1400(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, NullCheckStr(fgCutList(row, "BIN_INFO")), PRemark, NullCheckStr(fgCutList(row, "FINISH")), dvcl(0)("ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("ToolingCode").ToString, dvcl(0)("QASetting1").ToString, dvcl(0)("ReinforcementCode").ToString, dvcl(0)("PartDescription").ToString, dvcl(0)("PartRouting").ToString, dvcl(0)("Barcode").ToString)
                    ElseIf RhinoVersion = RV.vRhinoStop_2 Then
                        ' RhinoStop_2 takes its values from the grid row; only BCCartRow comes
                        ' from the CUTLIST record.
                        PrintTorroLioPartLabel(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, (Val(fgCutList(row, "Length"))).ToString, fgCutList(row, "BIN_INFO").ToString, PRemark, NullCheckStr(fgCutList(row, "FINISH")), fgCutList(row, "ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), fgCutList(row, "PartFunction").ToString, -1, fgCutList(row, "ToolingCode").ToString, fgCutList(row, "OrderLineWindow").ToString, BCCartRow)
                    Else
                        ' Any other TorroLio or Elvovio model uses the same Options switch as
                        ' v245. The difference is that BIN_INFO, ProductLine, PartFunction,
                        ' ToolingCode and OrderLineWindow come from the CUTLIST record, and the
                        ' routines take values rather than a key.
                        Dim dvopt As DataView
                        dvopt = GetDataView("SELECT * FROM Options", DataDB, "", True)
                        ' As in the v245 branch, a part function outside LEFT JAMB, HEAD, RIGHT
                        ' JAMB and SILL prints no label.
                        Select Case fgCutList(row, "PartFunction").ToString
                            Case "LEFT JAMB"
                                If dvopt(0)("LJambLabel").ToString.Contains("PART") Then
                                    PrintTorroLioPartLabel(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, dvcl(0)("BIN_INFO").ToString, PRemark, NullCheckStr(fgCutList(row, "FINISH")), dvcl(0)("ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("PartFunction").ToString, -1, dvcl(0)("ToolingCode").ToString, dvcl(0)("OrderLineWindow").ToString, BCCartRow)
                                End If
                                If dvopt(0)("LJambLabel").ToString.Contains("WELDER") Then
                                    PrintTorroLioWelderLabel(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, dvcl(0)("BIN_INFO").ToString, PRemark, NullCheckStr(fgCutList(row, "FINISH")), dvcl(0)("ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("PartFunction").ToString, -1, dvcl(0)("ToolingCode").ToString, dvcl(0)("OrderLineWindow").ToString, BCCartRow)
                                End If
                            Case "HEAD"
                                If dvopt(0)("HeadLabel").ToString.Contains("PART") Then
                                    PrintTorroLioPartLabel(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, dvcl(0)("BIN_INFO").ToString, PRemark, NullCheckStr(fgCutList(row, "FINISH")), dvcl(0)("ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("PartFunction").ToString, -1, dvcl(0)("ToolingCode").ToString, dvcl(0)("OrderLineWindow").ToString, BCCartRow)
                                End If
                                If dvopt(0)("HeadLabel").ToString.Contains("WELDER") Then
                                    PrintTorroLioWelderLabel(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, dvcl(0)("BIN_INFO").ToString, PRemark, NullCheckStr(fgCutList(row, "FINISH")), dvcl(0)("ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("PartFunction").ToString, -1, dvcl(0)("ToolingCode").ToString, dvcl(0)("OrderLineWindow").ToString, BCCartRow)
                                End If
                            Case "RIGHT JAMB"
                                If dvopt(0)("RJambLabel").ToString.Contains("PART") Then
                                    PrintTorroLioPartLabel(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, dvcl(0)("BIN_INFO").ToString, PRemark, NullCheckStr(fgCutList(row, "FINISH")), dvcl(0)("ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("PartFunction").ToString, -1, dvcl(0)("ToolingCode").ToString, dvcl(0)("OrderLineWindow").ToString, BCCartRow)
                                End If
                                If dvopt(0)("RJambLabel").ToString.Contains("WELDER") Then
                                    PrintTorroLioWelderLabel(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, dvcl(0)("BIN_INFO").ToString, PRemark, NullCheckStr(fgCutList(row, "FINISH")), dvcl(0)("ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("PartFunction").ToString, -1, dvcl(0)("ToolingCode").ToString, dvcl(0)("OrderLineWindow").ToString, BCCartRow)
                                End If
                            Case "SILL"
                                If dvopt(0)("SillLabel").ToString.Contains("PART") Then
                                    PrintTorroLioPartLabel(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, dvcl(0)("BIN_INFO").ToString, PRemark, NullCheckStr(fgCutList(row, "FINISH")), dvcl(0)("ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("PartFunction").ToString, -1, dvcl(0)("ToolingCode").ToString, dvcl(0)("OrderLineWindow").ToString, BCCartRow)
                                End If
                                If dvopt(0)("SillLabel").ToString.Contains("WELDER") Then
                                    PrintTorroLioWelderLabel(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, dvcl(0)("BIN_INFO").ToString, PRemark, NullCheckStr(fgCutList(row, "FINISH")), dvcl(0)("ProductLine").ToString, NullCheckLong(fgCutList(row, "QTY")), dvcl(0)("PartFunction").ToString, -1, dvcl(0)("ToolingCode").ToString, dvcl(0)("OrderLineWindow").ToString, BCCartRow)
                                End If
                        End Select
                        ' The Options view is released once the switch is done, whichever labels
                        ' were printed.
                        dvopt.Dispose()
                        dvopt = Nothing
                    End If
                Else
                    ' For any other manufacturer, a hidden miter checkbox is forced off, so a
                    ' check left from an earlier state cannot select the miter label.
                    If Not chkMiterTag.Visible Then chkMiterTag.Checked = False
                    If chkMiterTag.Checked Then
                        ' The miter label uses the grid's CutLength column, not Length.
                        PrintMiterLabel(FabRun.OrderName, NullCheckStr(fgCutList(fgCutList.Row, "NAME")), Val(fgCutList(row, "CutLength")).ToString, BCLabel, PRemark)
                    Else
                        ' The Zebra tag gets the underscore barcode, the supplier and the cart
                        ' number and row read from CUTLIST, plus fixed values "", 0 and -1.
                        PrintZebraTag(NullCheckStr(fgCutList(fgCutList.Row, "NAME")), FabRun.OrderName, Val(fgCutList(row, "Length")).ToString, BCLabel, PRemark, NullCheckStr(fgCutList(row, "FINISH")), "", NullCheckLong(fgCutList(row, "QTY")), 0, -1, BCSupplier, BCCartNum, BCCartRow)
                    End If
                End If
                ' The CUTLIST view is released after whichever non-Brivatia layout ran; the
                ' Brivatia/Evletia path never creates it.
                dvcl.Dispose()
                dvcl = Nothing
            End If
        Catch ex As Exception
            ' Frame 0 of the exception's trace is the frame where it was thrown, which may be
            ' inside a called label routine rather than this handler.
            Dim st2 As New StackTrace(ex, True)
            Dim sf As StackFrame = st2.GetFrame(0)
            ' GetFileLineNumber gives 0 when no debug symbols are available, so the message can
            ' read "Line: 0".
            Dim nLine As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & nLine & " - " & ex.Message, "")
        End Try
    End Sub
#Region "Smart Part Info"


#End Region

End Class
