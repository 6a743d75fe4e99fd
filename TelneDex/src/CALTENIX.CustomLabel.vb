' Builds one label for a cut-list row as a string of EPL printer commands and sends it to the
' printer named by PrinterName. PrintCustomLabel reads the CutList row first, then the Extrusion
' row whose PART_Name matches the cut's NAME; that row's CustomLabel column picks the layout. With
' no custom label, every text and barcode position is fixed in code. Otherwise the Labels,
' LabelFields and LabelBarcodes tables give each field's source columns, number format and
' position. In both cases the command string is finished in full before one SendStringToPrinter
' call, so the printer only ever gets a complete job.
Option Explicit On

Imports System.IO.Ports
Imports Microsoft.VisualBasic.FileIO

Partial Module CALTENIX
    ''' <summary>
    ''' CutListID is the CutList primary key. When no row matches, the whole body is skipped,
    ''' nothing is sent and no error is shown.
    ''' </summary>
    Public Sub PrintCustomLabel(ByVal CutListID As Integer)
        Dim sUnitBar As String, sCustomLabel As String
        Dim dvCutList As DataView
        Dim dvKey As DataView
        Dim sPrintOut As String, iLabel, i, ii As Integer
        Dim dv As DataView, dvx As DataView, dvy As DataView, dvz As DataView
        Dim barArr() As String
        Dim s2, s3 As String
        Dim iii, iiii As Integer
        Dim Qty As Integer
        Dim sPrinterName As String
        Dim sBin As String
        Dim sFinish As String
        Dim sProjectName As String
        Dim sLength As String
        Dim sRemarks As String
        Dim lLINE As String
        Dim iScreen As ShowScreenTypes
        Dim sDescription As String
        Dim sMFG As String
        Dim sBalance As String
        Dim iFirstChar As Integer
        Dim sQAField5 As String
        Dim sTime As Date
        Dim fracTemp As Single
        Dim isSingleInput As Boolean

        sCustomLabel = ""
        ' Any failure jumps to proc_err, shows the message and sends nothing. That includes a
        ' missing Labels or LabelBarcodes row, or a print error.
        On Error GoTo proc_err

        Dim fontSize As Double
        ' The key is an Integer, so it goes into the SQL text without quotes.
        dvCutList = GetDataView("SELECT * FROM CutList WHERE PKey = " & CutListID.ToString, DataDB, "", True)
        If dvCutList.Count > 0 Then
            sDescription = NullCheckStr(dvCutList.Item(0).Item("NAME"))
            ' Doubling each apostrophe keeps a part name such as 2' RAIL as one SQL string
            ' literal. A missing Extrusion row leaves sCustomLabel empty, so the custom branch
            ' below always has a row in dv.
            dv = GetDataView("SELECT * FROM Extrusion WHERE PART_Name = '" & Replace(sDescription, "'", "''") & "'", DataDB, "", True)
            If dv.Count > 0 Then
                sCustomLabel = NullCheckStr(dv.Item(0).Item("CustomLabel"))
            End If
            sProjectName = NullCheckStr(dvCutList.Item(0).Item("ProjectName"))
            sLength = NullCheckStr(dvCutList.Item(0).Item("LENGTH"))
            sBin = NullCheckStr(dvCutList.Item(0).Item("BIN_INFO"))
            sRemarks = NullCheckStr(dvCutList.Item(0).Item("Remarks"))
            sFinish = NullCheckStr(dvCutList.Item(0).Item("FINISH"))
            Qty = CInt(Val(NullCheckStr(dvCutList.Item(0).Item("QTY"))))
            sRemarks = sRemarks & "^^"
            sLength = Trim(FRAC(CType(Val(sLength), Single), False))
            ' Every label starts with these header commands. N clears the image buffer, Q sets
            ' label length and gap in dots, q sets width, D sets print density and ZB sets print
            ' direction.
            sPrintOut = "N" & vbCrLf
            sPrintOut = sPrintOut & "Q200,28" & vbCrLf
            sPrintOut = sPrintOut & "q800" & vbCrLf
            sPrintOut = sPrintOut & "D9" & vbCrLf
            sPrintOut = sPrintOut & "ZB" & vbCrLf

            ' Fixed layout, used when the extrusion names no custom label.
            If sCustomLabel = "" Then

                sMFG = sProjectName
                sBalance = Mfg
                fontSize = 3.75
                ' Each A command prints text: x and y in dots, rotation, font, horizontal and
                ' vertical multipliers, then N for normal or R for reverse, then the quoted data.
                sPrintOut = sPrintOut & "A25,55,0,4,1,1,N,""" & EplText(sDescription) & """" & vbCrLf
                sPrintOut = sPrintOut & "A25,80,0,4,1,1,N,""" & EplText(NullCheckStr(dvCutList.Item(0).Item("PartDescription"))) & """" & vbCrLf
                sPrintOut = sPrintOut & "A25,105,0,3,1,1,N,""" & EplText(NullCheckStr(dvCutList.Item(0).Item("ProductLine"))) & """" & vbCrLf
                sPrintOut = sPrintOut & "A25,130,0,4,1,1,N,""" & EplText(NullCheckStr(dvCutList.Item(0).Item("Finish"))) & """" & vbCrLf
                sPrintOut = sPrintOut & "A25,160,0,2,1,1,N,""" & Now.ToString & """" & vbCrLf
                ' A null width or height counts as 0 before FRAC formats it. The two sizes are
                ' joined with " x " and printed in reverse.
                sPrintOut = sPrintOut & "A125,130,0,2,1,1,R,""" & FRAC(CType(NullCheckNum(dvCutList.Item(0).Item("WindowWidth"), 0), Single), False) & " x " & FRAC(CType(NullCheckNum(dvCutList.Item(0).Item("WindowHeight"), 0), Single), False) & """" & vbCrLf
                ' An empty Balance is written back into the view's row as the word Balance, so the
                ' next line prints that placeholder.
                If NullCheckStr(dvCutList.Item(0).Item("Balance")) = "" Then dvCutList.Item(0).Item("Balance") = "Balance"
                sPrintOut = sPrintOut & "A250,80,0,4,1,1,N,""" & NullCheckStr(dvCutList.Item(0).Item("Balance")) & """" & vbCrLf
                ' Each B command prints a barcode. Here the value joins the raw numeric width,
                ' height and tooling code with pipes, so 36, 48 and T7 give 36|48|T7, not
                ' fractions.
                sPrintOut = sPrintOut & "B375,130,0,3,2,5,48,N,""" & NullCheckNum(dvCutList.Item(0).Item("WindowWidth"), 0) & "|" & NullCheckNum(dvCutList.Item(0).Item("WindowHeight"), 0) & "|" & NullCheckStr(dvCutList.Item(0).Item("ToolingCode")) & """" & vbCrLf
                sPrintOut = sPrintOut & "A375,105,0,4,1,1,R,""" & NullCheckStr(dvCutList.Item(0).Item("ProjectName")) & """" & vbCrLf
                sPrintOut = sPrintOut & "A425,90,0,1,1,1,N,""" & NullCheckStr(dvCutList.Item(0).Item("QASetting2")) & """" & vbCrLf
                sPrintOut = sPrintOut & "A500,55,0,4,1,1,R,""" & NullCheckStr(dvCutList.Item(0).Item("ReinforcementCode")) & """" & vbCrLf
                sPrintOut = sPrintOut & "A700,55,0,4,1,1,R,""" & NullCheckStr(dvCutList.Item(0).Item("BIN_INFO")) & """" & vbCrLf
                sPrintOut = sPrintOut & "A625,10,0,4,1,1,N,""" & NullCheckStr(dvCutList.Item(0).Item("BATCH")) & """" & vbCrLf
                sPrintOut = sPrintOut & "A380,55,0,4,1,1,R,""" & NullCheckStr(dvCutList.Item(0).Item("LockSetting")) & """" & vbCrLf
                ' Only on the Fab6FabJob screen is FabRun.LabelOffset added before formatting. A
                ' length of 60 with an offset of 0.125 prints FRAC of 60.125.
                If CurScreen = ShowScreenTypes.Fab6FabJob Then
                    sPrintOut = sPrintOut & "A300,10,0,3,2,2,N,""" & FRAC(CType(NullCheckNum(dvCutList.Item(0).Item("LENGTH"), 0) + FabRun.LabelOffset, Single), False) & """" & vbCrLf
                Else
                    sPrintOut = sPrintOut & "A300,10,0,3,2,2,N,""" & FRAC(CType(NullCheckNum(dvCutList.Item(0).Item("LENGTH"), 0), Single), False) & """" & vbCrLf
                End If
                sPrintOut = sPrintOut & "A250,55,0,4,1,1,N,""" & NullCheckStr(dvCutList.Item(0).Item("PartRouting")) & """" & vbCrLf
                ' An empty QASetting1 is replaced in the row by Standard before it is printed.
                If NullCheckStr(dvCutList.Item(0).Item("QASetting1")) = "" Then dvCutList.Item(0).Item("QASetting1") = "Standard"
                sPrintOut = sPrintOut & "A105,105,0,4,1,1,N,""" & NullCheckStr(dvCutList.Item(0).Item("QASetting1")) & """" & vbCrLf
                ' A second barcode, holding the project name, sits at the top left corner.
                sPrintOut = sPrintOut & "B25,0,0,3,1,3,48,N,""" & NullCheckStr(dvCutList.Item(0).Item("ProjectName")) & """" & vbCrLf
                ' The job always ends with P1, one copy. The QTY value read above does not change
                ' the count.
                Qty = 1
                sPrintOut = sPrintOut & "P" & CStr(Qty) & vbCrLf
            Else
                ' Custom layout. The label name leads to its ID, and that ID keys both the field
                ' list and the barcode settings.
                dvz = GetDataView("SELECT * FROM Labels WHERE LabelName = '" & Replace(sCustomLabel, "'", "''") & "'", DataDB, "", True)
                iLabel = dvz.Item(0).Item("ID")
                dvx = GetDataView("SELECT * FROM LabelDetails WHERE LabelID = " & iLabel, DataDB, "", True)
                dvy = GetDataView("SELECT * FROM LabelFields WHERE LabelID = " & iLabel, DataDB, "", True)
                sUnitBar = ""
                ' Each LabelFields row yields at most one A or B command. FieldName holds one
                ' column name, or several joined by pipes, such as WindowWidth|WindowHeight.
                For i = 0 To dvy.Count - 1
                    barArr = dvy.Item(i).Item("FieldName").ToString.Split("|")
                    ' Single-column field. CutList is searched before Extrusion, so a column
                    ' present in both takes the cut-list value.
                    If barArr.Count = 1 Then
                        sUnitBar = ""
                        If dvCutList.Table.Columns.Contains(barArr(0)) Then
                            ' For FracDec, Frac turns the number into a fraction with null as 0,
                            ' Dec passes the text through FracToDec, and any other value prints
                            ' the column text as it is.
                            If NullCheckStr(dvy.Item(i).Item("FracDec")) = "Frac" Then
                                sUnitBar = sUnitBar & FRAC(CType(NullCheckNum(dvCutList.Item(0).Item(barArr(0)), 0), Single), False)
                            Else
                                If NullCheckStr(dvy.Item(i).Item("FracDec")) = "Dec" Then
                                    sUnitBar = sUnitBar & FracToDec(NullCheckStr(dvCutList.Item(0).Item(barArr(0))))
                                Else
                                    sUnitBar = sUnitBar & NullCheckStr(dvCutList.Item(0).Item(barArr(0)))
                                End If
                            End If
                        Else
                            If dv.Table.Columns.Contains(barArr(0)) Then
                                If NullCheckStr(dvy.Item(i).Item("FracDec")) = "Frac" Then
                                    sUnitBar = sUnitBar & FRAC(CType(NullCheckNum(dv.Item(0).Item(barArr(0)), 0), Single), False)
                                Else
                                    If NullCheckStr(dvy.Item(i).Item("FracDec")) = "Dec" Then
                                        sUnitBar = sUnitBar & FracToDec(NullCheckStr(dv.Item(0).Item(barArr(0))))
                                    Else
                                        sUnitBar = sUnitBar & NullCheckStr(dv.Item(0).Item(barArr(0)))
                                    End If
                                End If
                            Else
                                ' A name found in neither table puts the current time here. The
                                ' column checks below then emit nothing for this field.
                                sUnitBar = Now.ToString
                            End If
                        End If

                        ' A command is written only when the whole FieldName is a column of
                        ' CutList or, failing that, of Extrusion.
                        If dvCutList.Table.Columns.Contains(dvy.Item(i).Item("FieldName")) Then

                            If NullCheckBool(dvy.Item(i).Item("IsBarcode")) = True Then
                                ' Barcode geometry comes from the LabelBarcodes row whose
                                ' BarcodeName equals the field name, and only the first match is
                                ' used.
                                dvKey = GetDataView("SELECT * FROM LabelBarcodes WHERE LabelID = " & iLabel & " AND BarcodeName = '" _
                                                    & Replace(NullCheckStr(dvy.Item(i).Item("FieldName")), "'", "''") & "'", DataDB, "", True)
                                sPrintOut = sPrintOut & "B" & dvKey.Item(0).Item("Horizontal") & "," & dvKey.Item(0).Item("Vertical") & "," _
                                    & dvKey.Item(0).Item("Rotation") & "," & dvKey.Item(0).Item("Barcode") & "," _
                                    & dvKey.Item(0).Item("Bar") & "," & dvKey.Item(0).Item("WideBar") & "," & dvKey.Item(0).Item("Height") _
                                    & ",N,""" & sUnitBar & """" & vbCrLf
                            Else
                                ' Text geometry comes from the LabelFields row itself. Its Image
                                ' column supplies the N or R flag.
                                sPrintOut = sPrintOut & "A" & dvy.Item(i).Item("Horizontal") & "," & dvy.Item(i).Item("Vertical") & "," _
                                    & dvy.Item(i).Item("Rotation") & "," & dvy.Item(i).Item("Font") & "," _
                                    & dvy.Item(i).Item("HSize") & "," & dvy.Item(i).Item("VSize") & "," & dvy.Item(i).Item("Image") _
                                    & ",""" & sUnitBar & """" & vbCrLf
                            End If
                        Else
                            ' The same two output paths as above, taken when the column exists
                            ' only on the Extrusion row.
                            If dv.Table.Columns.Contains(dvy.Item(i).Item("FieldName")) Then

                                If NullCheckBool(dvy.Item(i).Item("IsBarcode")) = True Then
                                    dvKey = GetDataView("SELECT * FROM LabelBarcodes WHERE LabelID = " & iLabel & " AND BarcodeName = '" _
                                                    & Replace(NullCheckStr(dvy.Item(i).Item("FieldName")), "'", "''") & "'", DataDB, "", True)
                                    sPrintOut = sPrintOut & "B" & dvKey.Item(0).Item("Horizontal") & "," & dvKey.Item(0).Item("Vertical") & "," _
                                        & dvKey.Item(0).Item("Rotation") & "," & dvKey.Item(0).Item("Barcode") & "," _
                                        & dvKey.Item(0).Item("Bar") & "," & dvKey.Item(0).Item("WideBar") & "," & dvKey.Item(0).Item("Height") _
                                        & ",N,""" & sUnitBar & """" & vbCrLf
                                Else
                                    sPrintOut = sPrintOut & "A" & dvy.Item(i).Item("Horizontal") & "," & dvy.Item(i).Item("Vertical") & "," _
                                        & dvy.Item(i).Item("Rotation") & "," & dvy.Item(i).Item("Font") & "," _
                                        & dvy.Item(i).Item("HSize") & "," & dvy.Item(i).Item("VSize") & "," & dvy.Item(i).Item("Image") _
                                        & ",""" & sUnitBar & """" & vbCrLf
                                End If
                            End If
                        End If
                    Else
                        ' Multi-column field. Each piece is looked up the same way, and a piece
                        ' found in neither table adds empty text but keeps its delimiters. With
                        ' the delimiter "-", A|missing|C gives "a--c".
                        sUnitBar = ""
                        For ii = 0 To barArr.Count - 1
                            If dvCutList.Table.Columns.Contains(barArr(ii)) Then
                                If NullCheckStr(dvy.Item(i).Item("FracDec")) = "Frac" Then
                                    sUnitBar = sUnitBar & FRAC(CType(NullCheckNum(dvCutList.Item(0).Item(barArr(ii)), 0), Single), False)
                                Else
                                    If NullCheckStr(dvy.Item(i).Item("FracDec")) = "Dec" Then
                                        sUnitBar = sUnitBar & FracToDec(NullCheckStr(dvCutList.Item(0).Item(barArr(ii))))
                                    Else
                                        sUnitBar = sUnitBar & NullCheckStr(dvCutList.Item(0).Item(barArr(ii)))
                                    End If
                                End If
                            Else
                                If dv.Table.Columns.Contains(barArr(ii)) Then
                                    If NullCheckStr(dvy.Item(i).Item("FracDec")) = "Frac" Then
                                        sUnitBar = sUnitBar & FRAC(CType(NullCheckNum(dv.Item(0).Item(barArr(ii)), 0), Single), False)
                                    Else
                                        If NullCheckStr(dvy.Item(i).Item("FracDec")) = "Dec" Then
                                            sUnitBar = sUnitBar & FracToDec(NullCheckStr(dv.Item(0).Item(barArr(ii))))
                                        Else
                                            sUnitBar = sUnitBar & NullCheckStr(dv.Item(0).Item(barArr(ii)))
                                        End If
                                    End If
                                End If
                            End If
                            ' The delimiter goes between pieces only, never after the last one.
                            If ii < barArr.Count - 1 Then
                                sUnitBar = sUnitBar & dvy.Item(i).Item("Delimiter")
                            End If
                        Next

                        ' Unlike the single-column case, this command is always written, even when
                        ' no piece matched a column.
                        If NullCheckBool(dvy.Item(i).Item("IsBarcode")) = True Then
                            dvKey = GetDataView("SELECT * FROM LabelBarcodes WHERE LabelID = " & iLabel & " AND BarcodeName = '" _
                                                 & Replace(NullCheckStr(dvy.Item(i).Item("FieldName")), "'", "''") & "'", DataDB, "", True)
                            sPrintOut = sPrintOut & "B" & dvKey.Item(0).Item("Horizontal") & "," & dvKey.Item(0).Item("Vertical") & "," _
                                & dvKey.Item(0).Item("Rotation") & "," & dvKey.Item(0).Item("Barcode") & "," _
                                & dvKey.Item(0).Item("Bar") & "," & dvKey.Item(0).Item("WideBar") & "," & dvKey.Item(0).Item("Height") _
                                & ",N,""" & sUnitBar & """" & vbCrLf
                        Else
                            sPrintOut = sPrintOut & "A" & dvy.Item(i).Item("Horizontal") & "," & dvy.Item(i).Item("Vertical") & "," _
                                & dvy.Item(i).Item("Rotation") & "," & dvy.Item(i).Item("Font") & "," _
                                & dvy.Item(i).Item("HSize") & "," & dvy.Item(i).Item("VSize") & "," & dvy.Item(i).Item("Image") _
                                & ",""" & sUnitBar & """" & vbCrLf
                        End If
                    End If
                Next


                ' The custom layout also prints exactly one copy.
                Qty = 1
                sPrintOut = sPrintOut & "P" & CStr(Qty) & vbCrLf
            End If

            ' The finished command string goes out in one call, to the printer named by
            ' PrinterName.
            SendStringToPrinter(PrinterName, sPrintOut)


        End If
        ' Reached both after printing and when no CutList row matched. An error jumps past this to
        ' proc_err.
        dvCutList.Dispose()
        dvCutList = Nothing


        Exit Sub
proc_err:
        ' Err.Description is shown to the user, and the procedure ends without printing.
        SafelyDisplayError(Err.Description, "")
    End Sub

End Module
