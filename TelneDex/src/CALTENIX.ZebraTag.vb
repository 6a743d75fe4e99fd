' Builds EPL2 label commands for a Zebra-style label printer from a part's name, order, length,
' bin, finish and a caret-separated remarks string, then sends them to the printer. PrintZebraTag
' first hands off to PrintCustomLabel when the part's Extrusion record names a custom label.
' Otherwise it formats the length as millimetres, a fraction or a decimal, and adds header, text
' and barcode lines to one command string. It ends that string with a print-count command. The
' layout depends on module-level state such as bPrintBarcode, Metric, Mfg, Mfg_Number and
' RhinoVersion, and in the second branch on marker files in the application folder. A runtime
' error raised after error trapping is switched on ends in a single message box.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports C1.C1Zip
Imports Microsoft.Win32

Partial Module CALTENIX
    ''' <summary>
    ''' PartName, OrderName, BinID, RemField, Finish and sPattern are placed on the label as text or
    ''' barcode data. sPartLen is reformatted before it is printed. Qty becomes the EPL2 P count,
    ''' although the first layout resets it to 1. A CutlistID other than -1 turns on the
    ''' custom-label lookup. MaterialFlow, CartNumber and CartRow form a short tag printed at the
    ''' top right.
    ''' </summary>
    Public Sub PrintZebraTag(ByVal PartName As String, ByVal OrderName As String, ByVal sPartLen As String, ByVal BinID As String, ByVal RemField As String, ByVal Finish As String, ByVal sPattern As String, ByVal Qty As Int32, Optional ByVal Index As Integer = 0, Optional ByVal CutlistID As Integer = -1, Optional ByVal MaterialFlow As String = "", Optional ByVal CartNumber As String = "", Optional ByVal CartRow As String = "")

        Dim tmpStr As String
        Dim tmpStr2 As String
        Dim IsPart As Boolean = False
        Dim RectLength1 As String
        Dim RectLength2 As String
        Dim MfgTextX As Int32
        Dim ddd As DataView

        'Development computers in demo mode print nothing
        If (My.Computer.Name.ToUpper.Trim = "DEVPC1.EXAMPLE" OrElse My.Computer.Name.ToUpper.Trim = "DEVPC2.EXAMPLE" OrElse My.Computer.Name.ToUpper = "DEVPC3.EXAMPLE") AndAlso Demo Then Exit Sub

        Dim i As Boolean
        Dim LabelIndex As Int32
        Dim MDepth As Int32
        ' Only callers that pass a cut-list ID get the custom-label check. Single quotes in
        ' PartName are doubled so the name stays a valid SQL string literal. A CustomLabel value
        ' that is empty or "NONE" falls through to the standard tag. Any other value prints the
        ' custom label and skips the tag entirely.
        If CutlistID <> -1 Then 'print the part's custom label if it has one
            ddd = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(PartName, "'", "''") & "'", DataDB, "", True)
            If ddd.Count > 0 Then
                If NullCheckStr(ddd.Item(0).Item("CustomLabel")) <> "" And NullCheckStr(ddd.Item(0).Item("CustomLabel")) <> "NONE" Then
                    PrintCustomLabel(CutlistID)
                    Exit Sub
                End If
            End If
            ddd.Dispose()
            ddd = Nothing
        End If

        ' Errors raised above this point, including in the Extrusion lookup, are not caught by
        ' ErrTrap. Errors from here on jump to the printer-error message.
        On Error GoTo ErrTrap


        Dim dday As DataView
        ' i is set False just before the test, so control goes into the first Select below and
        ' never into the Else layouts.
        i = False
        If i = False Then
            ' This Select has only Case Else, so every Mfg_Number value gets the same layout.
            Select Case Mfg_Number
                Case Else
                    ' Two empty caret-separated fields are appended to RemField before its fields
                    ' are read by position.
                    RemField = RemField & "^^"
                    ' In metric mode the inch length becomes millimetres. Otherwise the Options
                    ' table decides: when DecimalOnLabel is False the length is turned into a
                    ' fraction string by FRAC, and when True it stays as passed.
                    If Metric = True Then
                        sPartLen = CStr(ConvertInToMM(Val(sPartLen)))
                    Else
                        dday = GetDataView("SELECT * FROM Options", DataDB, "", True)
                        If NullCheckBool(dday.Item(0).Item("DecimalOnLabel")) = False Then
                            sPartLen = Trim$(FRAC(Val(sPartLen)))
                        End If

                        dday.Dispose()
                        dday = Nothing
                    End If
                    ' EPL2 header: N clears the image buffer, Q200,28 sets a 200-dot label with a
                    ' 28-dot gap, q800 sets an 800-dot width, D9 sets print density and ZB sets
                    ' print orientation. Every later A (text) and B (barcode) line is placed
                    ' relative to this setup.
                    tmpStr = "N" & vbCrLf
                    tmpStr = tmpStr & "Q200,28" & vbCrLf
                    tmpStr = tmpStr & "q800" & vbCrLf
                    tmpStr = tmpStr & "D9" & vbCrLf
                    tmpStr = tmpStr & "ZB" & vbCrLf
                    ' JobName is the text before the first caret in RemField. It falls back to
                    ' OrderName further down when that text is empty.
                    Dim JobName As String = RemField.Split("^"c)(0)
                    Dim tmpStrMfg As String = Mfg
                    Dim tmpStrTextLength As Double = 1.25 * 3
                    ' InStr returns the 1-based position of the first underscore, or 0 when there
                    ' is none. For BinID "A12_345", MDepth is 4, RectLength1 is "A12" and
                    ' RectLength2 is "345". With barcodes on, a non-empty RectLength2 sets IsPart.
                    MDepth = InStr(BinID, "_")
                    If MDepth Then
                        RectLength1 = Left$(BinID, MDepth - 1)
                        RectLength2 = Right$(BinID, Len(BinID) - MDepth)
                        If bPrintBarcode = True Then
                            If NullCheckStr(RectLength2) <> "" Then IsPart = True
                        End If
                    End If

                    ' Joins the cart number and cart row with a comma, then adds the first two
                    ' characters of MaterialFlow after a space. For example, CartNumber "7",
                    ' CartRow "B" and MaterialFlow "Right" give "7,B Ri".
                    Dim MaterialFlowCartRow As String = CartNumber.Trim

                    If CartRow.Trim <> "" Then
                        If MaterialFlowCartRow <> "" Then
                            MaterialFlowCartRow = MaterialFlowCartRow & "," & CartRow.Trim
                        Else
                            MaterialFlowCartRow = CartRow.Trim
                        End If
                    End If

                    ' MaterialFlow is used only when it is not blank, not "0", and longer than one
                    ' character after trimming. That length check keeps Substring(0, 2) within
                    ' range.
                    If (MaterialFlow.Trim = "" OrElse MaterialFlow = "0") = False And MaterialFlow.Trim.Length > 1 Then
                        If MaterialFlowCartRow <> "" Then
                            MaterialFlowCartRow = MaterialFlowCartRow & " " & MaterialFlow.Trim.Substring(0, 2)
                        Else
                            MaterialFlowCartRow = MaterialFlow.Trim.Substring(0, 2)
                        End If
                    End If


                    ' The x position is 765 minus what GetLabelTextDots returns for this text in
                    ' font 4. A larger returned value moves the start further left, so the tag's
                    ' right edge stays near dot 765.
                    tmpStr = tmpStr & "A" & (765 - GetLabelTextDots(MaterialFlowCartRow, 4)).ToString & ",0,0,4,1,1,N,""" & MaterialFlowCartRow.Trim & """" & vbCrLf

                    If JobName = "" Then JobName = OrderName
                    ' MfgTextX is not assigned anywhere else in this method, so the x position of
                    ' the Mfg text on the next lines comes from this call. The call is given the
                    ' job name in font 4 and the Mfg plus cart text in font 2.
                    GetLabelSplitParameters(JobName, 4, tmpStrMfg & MaterialFlowCartRow, 2, MfgTextX, tmpStrTextLength, ", ")
                    tmpStr = tmpStr & "A25,0,0,4,1,1,N,""" & JobName & """" & vbCrLf   'Job Name

                    tmpStr = tmpStr & "A" & MfgTextX.ToString & ",0,0,2,1,1,N,""" & tmpStrMfg & """" & vbCrLf

                    ' The third dash-separated part of BinID picks an arrow: "TOP" anywhere in it
                    ' prints "<<--" and "BOT" prints "-->>". The trailing "-" added to BinID makes
                    ' the string end in a delimiter before the split. Mfg values containing
                    ' "HERITAGE" get no arrow.
                    If Not Mfg.ToUpper.Contains("HERITAGE") Then
                        If InStr(1, TEXTRACT(BinID & "-", 3, "-"), "TOP") Then
                            tmpStr = tmpStr & "A685,78,0,2,2,2,N,""<<--""" & vbCrLf
                        ElseIf InStr(1, TEXTRACT(BinID & "-", 3, "-"), "BOT") Then
                            tmpStr = tmpStr & "A685,78,0,2,2,2,N,""-->>""" & vbCrLf
                        End If
                    End If

                    If bPrintBarcode = True Then 'Make room for the bar code.

                        'Set Frm
                        tmpStr2 = "Set: " & Left$(TEXTRACT(RemField, 2), 20) & "  Frm: " & Left$(TEXTRACT(RemField, 3), 20) & " - " & TEXTRACT(RemField, 7)
                        If tmpStr2.Length < 49 Then 'fontsize 4
                            tmpStr = tmpStr & "A25,26,0,4,1,1,N,""" & tmpStr2 & """" & vbCrLf
                        ElseIf tmpStr2.Length > 48 And tmpStr2.Length < 55 Then 'fontsize 3
                            tmpStr = tmpStr & "A25,30,0,3,1,1,N,""" & tmpStr2 & """" & vbCrLf
                        Else
                            tmpStr = tmpStr & "A25,30,0,2,1,1,N,""" & tmpStr2 & """" & vbCrLf
                        End If

                        ' Select Case True takes the first matching case. A name longer than BLACK
                        ' and under 20 characters prints in font 2 at double height. A name of 20
                        ' or more prints in font 1. Anything else, including names no longer than
                        ' BLACK, prints in font 2 at double width and height.
                        Select Case True
                            Case PartName.Length > BLACK And PartName.Length < 20
                                tmpStr = tmpStr & "A25,55,0,2,1,2,N,""" & PartName & """" & vbCrLf
                            Case PartName.Length > 19
                                tmpStr = tmpStr & "A25,55,0,1,1,2,N,""" & PartName & """" & vbCrLf
                            Case Else
                                tmpStr = tmpStr & "A25,55,0,2,2,2,N,""" & PartName & """" & vbCrLf
                        End Select




                        ' " : " is collapsed to ":" to shorten the finish text on the label.
                        tmpStr = tmpStr & "A275,55,0,3,1,1,N,""" & Finish.Replace(" : ", ":") & """" & vbCrLf

                        ' For Mfg values containing "HERITAGE", RemField field 6 is printed in
                        ' full in font 3. Other values cut it to 18 characters and print it in
                        ' font 1 at double size.
                        If Mfg.ToUpper.Contains("HERITAGE") = True Then
                            tmpStr2 = TEXTRACT(RemField, 6) ' Used for the Description
                            tmpStr = tmpStr & "A275,78,0,3,1,1,N,""" & tmpStr2 & """" & vbCrLf
                        Else
                            tmpStr2 = Left$(TEXTRACT(RemField, 6), 18) ' Used for the Description
                            tmpStr = tmpStr & "A275,78,0,1,2,2,N,""" & tmpStr2 & """" & vbCrLf
                        End If

                        ' A numeric length is reprinted through "#.###". For example, "12.50"
                        ' becomes "12.5" and "0.25" becomes ".25". A non-numeric length, such as a
                        ' fraction, prints as given, at single width once it exceeds 8 characters
                        ' so it does not overrun.
                        If IsNumeric(sPartLen) = True Then
                            tmpStr = tmpStr & "A25,90,0,3,2,2,N,""" & Val(sPartLen).ToString("#.###") & """" & vbCrLf
                        Else

                            If NullCheckStr(sPartLen) <> "" Then
                                If sPartLen.Length > 8 Then
                                    tmpStr = tmpStr & "A25,90,0,3,1,2,N,""" & sPartLen & """" & vbCrLf
                                Else
                                    tmpStr = tmpStr & "A25,90,0,3,2,2,N,""" & sPartLen & """" & vbCrLf
                                End If
                            End If
                        End If
                    Else 'Don't make room for a barcode.

                        ' Without a barcode, Set and Frm get their own lines in the right half of
                        ' the label at x 275. Each line is under 25 characters for font 4, 25 to
                        ' 27 for font 3, and longer for font 2. "Set: " plus a 20-character value
                        ' is exactly 25 characters and so uses font 3.
                        tmpStr2 = "Set: " & Left$(TEXTRACT(RemField, 2), 20)
                        If tmpStr2.Length < 25 Then 'fontsize 4
                            tmpStr = tmpStr & "A275,26,0,4,1,1,N,""" & tmpStr2 & """" & vbCrLf
                        ElseIf tmpStr2.Length > 24 And tmpStr2.Length < 28 Then 'fontsize 3
                            tmpStr = tmpStr & "A275,30,0,3,1,1,N,""" & tmpStr2 & """" & vbCrLf
                        Else
                            tmpStr = tmpStr & "A275,30,0,2,1,1,N,""" & tmpStr2 & """" & vbCrLf
                        End If
                        tmpStr2 = "Frm: " & Left$(TEXTRACT(RemField, 3), 20) & " - " & TEXTRACT(RemField, 7)
                        ' The finish line always uses the same font as the Frm line chosen here,
                        ' so the two stay matched.
                        If tmpStr2.Length < 25 Then 'fontsize 4
                            tmpStr = tmpStr & "A275,55,0,4,1,1,N,""" & tmpStr2 & """" & vbCrLf
                            tmpStr = tmpStr & "A275,86,0,4,1,1,N,""" & Finish.Replace(" : ", ":") & """" & vbCrLf
                        ElseIf tmpStr2.Length > 24 And tmpStr2.Length < 28 Then 'fontsize 3
                            tmpStr = tmpStr & "A275,59,0,3,1,1,N,""" & tmpStr2 & """" & vbCrLf
                            tmpStr = tmpStr & "A275,86,0,3,1,1,N,""" & Finish.Replace(" : ", ":") & """" & vbCrLf
                        Else
                            tmpStr = tmpStr & "A275,59,0,2,1,1,N,""" & tmpStr2 & """" & vbCrLf
                            tmpStr = tmpStr & "A275,86,0,2,1,1,N,""" & Finish.Replace(" : ", ":") & """" & vbCrLf
                        End If

                        Select Case True
                            Case PartName.Length > BLACK And PartName.Length < 20
                                tmpStr = tmpStr & "A25,35,0,2,1,2,N,""" & PartName & """" & vbCrLf
                            Case PartName.Length > 19
                                tmpStr = tmpStr & "A25,35,0,1,1,2,N,""" & PartName & """" & vbCrLf
                            Case Else
                                tmpStr = tmpStr & "A25,35,0,2,2,2,N,""" & PartName & """" & vbCrLf
                        End Select

                        tmpStr2 = Left$(TEXTRACT(RemField, 6), 18) ' Used for the Description

                        ' On the two door-machine versions of RhinoVersion, a non-blank RemField
                        ' field 18 is appended to the description after a slash.
                        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
                            If TEXTRACT(RemField, 18).Trim <> "" Then tmpStr2 = tmpStr2 & "/" & TEXTRACT(RemField, 18)
                        End If
                        tmpStr = tmpStr & "A275,118,0,1,2,2,N,""" & tmpStr2 & """" & vbCrLf

                        If IsNumeric(sPartLen) = True Then
                            tmpStr = tmpStr & "A25,80,0,3,2,2,N,""" & Val(sPartLen).ToString("#.###") & """" & vbCrLf
                        Else

                            If NullCheckStr(sPartLen) <> "" Then
                                If sPartLen.Length > 8 Then
                                    tmpStr = tmpStr & "A25,80,0,3,1,2,N,""" & sPartLen & """" & vbCrLf
                                Else
                                    tmpStr = tmpStr & "A25,80,0,3,2,2,N,""" & sPartLen & """" & vbCrLf
                                End If
                            End If
                        End If
                    End If

                    ' The bin is split on the underscore again as at the top. The part before it
                    ' prints in reverse video (R) at the left.
                    MDepth = InStr(BinID, "_")
                    If MDepth Then
                        RectLength1 = Left$(BinID, MDepth - 1)
                        RectLength2 = Right$(BinID, Len(BinID) - MDepth)
                        tmpStr = tmpStr & "A25,131,0,3,2,2,R,""" & RectLength1 & """" & vbCrLf
                        If bPrintBarcode = True Then 'Do the big Bin number
                            If NullCheckStr(RectLength2) <> "" Then
                                ' For Mfg values containing "HERITAGE", the barcode holds up to
                                ' the first 9 characters of the job name instead of the bin
                                ' suffix. In both cases the bar widths shrink as the data gets
                                ' longer so the barcode fits. Under 6 characters use narrow 4 and
                                ' wide 9. From 6 up to one less than GREEN they use 3 and 7.
                                ' Longer data uses 2 and 5.
                                If Mfg.ToUpper.Contains("HERITAGE") Then
                                    ' Left$(JobName, 9) takes at most the first 9 characters of
                                    ' JobName, so a shorter name is used whole.
                                    If Left$(JobName, 9).Length < 6 Then
                                        tmpStr = tmpStr & "B275,105,0,3,4,9,48,N,""" & Left$(JobName, 9) & """" & vbCrLf
                                    ElseIf Left$(JobName, 9).Length > 5 And Left$(JobName, 9).Length < GREEN Then
                                        tmpStr = tmpStr & "B275,105,0,3,3,7,48,N,""" & Left$(JobName, 9) & """" & vbCrLf
                                    Else
                                        tmpStr = tmpStr & "B275,105,0,3,2,5,48,N,""" & Left$(JobName, 9) & """" & vbCrLf
                                    End If
                                Else
                                    If RectLength2.Length < 6 Then
                                        tmpStr = tmpStr & "B275,105,0,3,4,9,48,N,""" & RectLength2 & """" & vbCrLf
                                    ElseIf RectLength2.Length > 5 And RectLength2.Length < GREEN Then
                                        tmpStr = tmpStr & "B275,105,0,3,3,7,48,N,""" & RectLength2 & """" & vbCrLf
                                    Else
                                        tmpStr = tmpStr & "B275,105,0,3,2,5,48,N,""" & RectLength2 & """" & vbCrLf
                                    End If
                                End If

                                ' The bin suffix is always printed as text under the barcode, even
                                ' when the barcode itself carries the job name.
                                tmpStr = tmpStr & "A275,155,0,3,1,1,N,""" & RectLength2 & """" & vbCrLf
                            End If
                        End If
                    Else
                        ' With no underscore, the whole BinID prints in reverse video, slightly
                        ' lower than the split form.
                        tmpStr = tmpStr & "A25,135,0,3,2,2,R,""" & BinID & """" & vbCrLf
                    End If

                    ' Qty is reset to 1 so the P command prints a single copy, whatever count the
                    ' caller passed.
                    Qty = 1
                    'Print dates on all tags
                    tmpStr2 = Now.ToString("M/d/yyyy  h:mm tt")
                    tmpStr = tmpStr & "A525,155,0,2,1,1,N,""" & tmpStr2 & """" & vbCrLf
                    tmpStr = tmpStr & "P" & Qty & vbCrLf

                    ' The finished command string goes to the printer named by PrinterName. The
                    ' other layouts write to LPT1 instead.
                    SendStringToPrinter(PrinterName, tmpStr)
            End Select
        Else
            Select Case Mfg_Number
                ' This layout prints the order name both as large text and as a barcode with a
                ' human-readable line (Y). It also prints the bin, finish, part, length and the
                ' first comma-separated RemField field. It ends with a footer holding Mfg(0) and
                ' the current date and time.
                Case LT_RED
                    tmpStr = Nothing
                    tmpStr = vbCrLf
                    tmpStr = tmpStr & "N" & vbCrLf
                    tmpStr = tmpStr & "Q200,12+0" & vbCrLf

                    tmpStr = tmpStr & "q800" & vbCrLf
                    tmpStr = tmpStr & "D6" & vbCrLf
                    tmpStr = tmpStr & "ZT" & vbCrLf

                    tmpStr2 = Trim(TEXTRACT(OrderName, 1, "-"))
                    tmpStr = tmpStr & "A500,150,0,2,2,2,N,""" & OrderName & """" & vbCrLf
                    tmpStr = tmpStr & "B450,60,0,3,2,5,70,Y,""" & OrderName & """" & vbCrLf
                    tmpStr2 = "BIN " & BinID
                    tmpStr = tmpStr & "A575,10,0,2,2,2,R,""" & tmpStr2 & """" & vbCrLf
                    tmpStr2 = Finish
                    tmpStr = tmpStr & "A25,60,0,3,2,2,N,""" & tmpStr2 & """" & vbCrLf
                    tmpStr = tmpStr & "A25,5,0,4,2,2,N,""" & PartName & """" & vbCrLf
                    tmpStr = tmpStr & "A325,5,0,3,2,2,N,""" & sPartLen & """" & vbCrLf
                    tmpStr = tmpStr & "A25,110,0,2,2,2,N,""" & TEXTRACT(RemField, 1, ",") & """" & vbCrLf
                    tmpStr2 = Mfg(0) & "  " & Format(Today, "MM/DD/YY") & "  " & Format(Now, "HH:MM")
                    tmpStr = tmpStr & "A25,160,0,2,1,1,N,""" & tmpStr2 & """" & vbCrLf
                    tmpStr = tmpStr & "P" & Qty & vbCrLf
                    WriteToPrntr(tmpStr, "LABEL-" & Qty, "LPT1")
                    Wait(0.01)

                ' This layout, for Mfg_Number 20, uses labelled fields such as Job, Elevation,
                ' Profile No, Length, Finish, Desc and Stick ID. Job and the other text fields are
                ' cut to fixed widths. A barcode of the bin suffix is drawn only when BinID
                ' contains an underscore.
                Case 20
                    RemField = RemField & "^^"

                    'Begin Label Layout
                    tmpStr = "N" & vbCrLf
                    tmpStr = tmpStr & "Q207,23+0" & vbCrLf

                    tmpStr = tmpStr & "q800" & vbCrLf
                    tmpStr = tmpStr & "D9" & vbCrLf
                    tmpStr = tmpStr & "ZB" & vbCrLf
                    tmpStr = tmpStr & "A20,10,0,3,1,1,N,""Job: " & Left(OrderName, 22) & """" & vbCrLf
                    tmpStr = tmpStr & "A420,10,0,3,1,1,N,""Elevation: " & Left(TEXTRACT(RemField, 3), 30) & """" & vbCrLf
                    tmpStr = tmpStr & "A20,40,0,3,1,1,N,""Profile No: " & PartName & """" & vbCrLf
                    tmpStr = tmpStr & "A420,40,0,3,1,1,N,""Length: " & Format(Val(sPartLen), "0.000") & """" & vbCrLf
                    tmpStr = tmpStr & "A420,70,0,3,1,1,N,""Finish: " & Finish & """" & vbCrLf
                    tmpStr = tmpStr & "A420,100,0,3,1,1,N,""Desc: " & Left(TEXTRACT(RemField, 6), 20) & """" & vbCrLf
                    tmpStr = tmpStr & "A420,130,0,3,1,1,N,""Stick ID: " & Left(TEXTRACT(RemField, 7), 20) & """" & vbCrLf
                    MDepth = InStr(BinID, "_")
                    If MDepth Then
                        RectLength2 = Right$(BinID, Len(BinID) - MDepth)
                        tmpStr = tmpStr & "B20,70,0,3,3,7,55,B,""" & RectLength2 & """" & vbCrLf
                    End If

                    tmpStr = tmpStr & "A25,160,0,2,1,1,N,""" & Mfg(0) & "  " & Format(Today, "MM/DD/YY") & "  " & Format(Now, "HH:MM") & "    Pattern:" & sPattern & """" & vbCrLf

                    tmpStr = tmpStr & "P" & Qty & vbCrLf

                    WriteToPrntr(tmpStr, "LABEL-" & Qty, "LPT1")


                Case Else
                    ' Dir returns an empty string when a file is missing. With neither COLORY.TXT
                    ' nor PIONEER.TXT in the application folder, this first group of layouts is
                    ' used. COLORY.TXT alone selects the second group, and PIONEER.TXT selects the
                    ' third.
                    If Dir(GetAppPath(True) & "\" & "COLORY.TXT") = "" And Dir(GetAppPath(True) & "\" & "PIONEER.TXT") = "" Then
                        ' A BinID without a backslash produces one label. With backslashes, the
                        ' loop further down prints one label per entry instead.
                        If InStr(1, BinID, "\") = 0 Then
                            If Not SmartFabFlag Then
                                RemField = RemField & "^^"
                                sPartLen = Trim(FRAC(Val(sPartLen)))
                                tmpStr = Nothing
                                tmpStr = vbCrLf
                                tmpStr = tmpStr & "N" & vbCrLf
                                tmpStr = tmpStr & "Q200,28" & vbCrLf

                                tmpStr = tmpStr & "q800" & vbCrLf
                                tmpStr = tmpStr & "D6" & vbCrLf
                                tmpStr = tmpStr & "ZT" & vbCrLf
                                ' An order name containing "#" prints only RemField field 2.
                                ' Otherwise the line becomes "FR: order:field 2", with each part
                                ' cut to 20 characters.
                                If InStr(1, OrderName, "#") Then
                                    tmpStr2 = Mid(TEXTRACT(RemField, 2), 1, 20)
                                Else
                                    tmpStr2 = "FR: " & Mid(OrderName, 1, 20) & ":" & Mid(TEXTRACT(RemField, 2), 1, 20)
                                End If
                                tmpStr = tmpStr & "A25,0,0,3,2,2,N,""" & tmpStr2 & """" & vbCrLf
                                tmpStr = tmpStr & "A25,40,0,3,1,1,N,""" & "PC:" & PartName & "     " & Finish & """" & vbCrLf
                                tmpStr = tmpStr & "A25,70,0,3,1,2,N,""" & "USE: " & Mid(TEXTRACT(RemField, 1), 1, 40) & """" & vbCrLf
                                tmpStr = tmpStr & "A25,110,0,4,2,2,N,""" & sPartLen & " in" & """" & vbCrLf
                                ' Spaces are removed from BinID and the result is cut to BLACK
                                ' characters. The same value feeds both the barcode and the
                                ' reversed "BIN:" text.
                                tmpStr2 = Left(Replace(BinID, " ", ""), BLACK)
                                Dim BinBarCodeEnabled As Boolean = True
                                If BinBarCodeEnabled Then tmpStr = tmpStr & "B420,40,0,3,2,5,60,Y,""" & tmpStr2 & """" & vbCrLf 'code128 barcode
                                tmpStr = tmpStr & "A375,110,0,2,2,2,R,"" BIN:" & tmpStr2 & """" & vbCrLf
                                tmpStr = tmpStr & "A25,160,0,2,1,1,N,""" & Mfg(0) & "  " & Format(Today, "MM/DD/YY") & "  " & Format(Now, "HH:MM") & "    Pattern:" & sPattern & """" & vbCrLf
                                tmpStr = tmpStr & "P" & Qty & vbCrLf
                                WriteToPrntr(tmpStr, "LABEL-" & Qty, "LPT1")
                            Else
                                ' When SmartFabFlag is set, a denser layout is used. It has the
                                ' order and field 3 in font 1 at double size, the description and
                                ' bin at x 535, and a barcode of the bin suffix at x 530.
                                RemField = RemField & "^^"
                                sPartLen = Trim(FRAC(Val(sPartLen)))
                                tmpStr = "N" & vbCrLf
                                tmpStr = tmpStr & "Q207,23+0" & vbCrLf

                                tmpStr = tmpStr & "q800" & vbCrLf
                                tmpStr = tmpStr & "D9" & vbCrLf
                                tmpStr = tmpStr & "ZB" & vbCrLf
                                tmpStr2 = Left(OrderName, 20) & "  " & Left(TEXTRACT(RemField, 3), 20)
                                tmpStr = tmpStr & "A25,0,0,1,2,2,N,""" & tmpStr2 & """" & vbCrLf
                                tmpStr2 = PartName & "   " & Finish
                                tmpStr = tmpStr & "A25,40,0,3,1,1,N,""" & tmpStr2 & """" & vbCrLf
                                tmpStr2 = Left(TEXTRACT(RemField, 6), 18)
                                tmpStr = tmpStr & "A535,88,0,2,1,2,N,""" & tmpStr2 & """" & vbCrLf
                                tmpStr = tmpStr & "A25,70,0,3,2,2,N,""" & sPartLen & """" & vbCrLf
                                MDepth = InStr(BinID, "_")
                                If MDepth Then
                                    ' Unlike the first layout, the whole BinID, underscore
                                    ' included, is printed as text. Only the suffix goes into the
                                    ' barcode.
                                    RectLength1 = BinID
                                    RectLength2 = Right$(BinID, Len(BinID) - MDepth)
                                    tmpStr = tmpStr & "A535,130,0,2,2,2,R,""" & RectLength1 & """" & vbCrLf
                                    tmpStr = tmpStr & "B530,28,0,3,2,5,48,N,""" & RectLength2 & """" & vbCrLf
                                Else
                                    tmpStr = tmpStr & "A535,130,0,2,2,2,R,""" & BinID & """" & vbCrLf
                                End If
                                tmpStr2 = Left(TEXTRACT(RemField, 2), 20) & "-" & Left(TEXTRACT(RemField, 3), 20) & "-" & TEXTRACT(RemField, 7)
                                tmpStr = tmpStr & "A25,120,0,3,1,1,N,""" & tmpStr2 & """" & vbCrLf
                                tmpStr = tmpStr & "A25,160,0,2,1,1,N,""" & Mfg(0) & "  " & Format(Today, "MM/DD/YY") & "  " & Format(Now, "HH:MM") & "    Pattern:" & sPattern & """" & vbCrLf
                                tmpStr = tmpStr & "P" & Qty & vbCrLf
                                WriteToPrntr(tmpStr, "LABEL-" & Qty, "LPT1")
                            End If
                        Else
                            ' BinID, OrderName and RemField are read as parallel
                            ' backslash-separated lists. Entry LabelIndex of each fills one label,
                            ' and each label prints one copy (P1). The loop ends once TEXTRACT for
                            ' the next index equals the whole BinID, so how it ends depends on
                            ' what TEXTRACT returns past the last entry.
                            LabelIndex = 1
                            sPartLen = Trim(FRAC(Val(sPartLen)))
                            Dim MaxPrints As Short
                            Do
                                tmpStr = ""
                                RemField = RemField & "^^"
                                tmpStr = Nothing
                                tmpStr = vbCrLf
                                tmpStr = tmpStr & "N" & vbCrLf
                                tmpStr = tmpStr & "Q200,28" & vbCrLf

                                tmpStr = tmpStr & "q800" & vbCrLf
                                tmpStr = tmpStr & "D6" & vbCrLf
                                tmpStr = tmpStr & "ZT" & vbCrLf
                                If InStr(1, TEXTRACT(OrderName, LabelIndex, "\"), "#") Then
                                    tmpStr2 = Mid(TEXTRACT(TEXTRACT(RemField, LabelIndex, "\"), 2), 1, 20)
                                Else
                                    tmpStr2 = "FR: " & Mid(TEXTRACT(OrderName, LabelIndex, "\"), 1, 20) & ":" & Mid(TEXTRACT(TEXTRACT(RemField, LabelIndex, "\"), 2), 1, 20)
                                End If
                                tmpStr = tmpStr & "A25,0,0,3,2,2,N,""" & tmpStr2 & """" & vbCrLf
                                tmpStr = tmpStr & "A25,40,0,3,1,1,N,""" & "PC:" & PartName & "     " & Finish & """" & vbCrLf
                                tmpStr = tmpStr & "A25,70,0,3,1,2,N,""" & "USE: " & Mid(TEXTRACT(TEXTRACT(RemField, LabelIndex, "\"), 1), 1, 40) & """" & vbCrLf
                                tmpStr = tmpStr & "A25,110,0,4,2,2,N,""" & sPartLen & " in" & """" & vbCrLf
                                tmpStr2 = Left(Replace(TEXTRACT(BinID, LabelIndex, "\"), " ", ""), BLACK)
                                Dim BinBarCodeEnabled As Boolean = True
                                If BinBarCodeEnabled Then tmpStr = tmpStr & "B420,40,0,3,2,5,60,Y,""" & tmpStr2 & """" & vbCrLf 'code128 barcode
                                tmpStr = tmpStr & "A375,110,0,2,2,2,R,"" BIN:" & tmpStr2 & """" & vbCrLf
                                tmpStr = tmpStr & "A25,160,0,2,1,1,N,""" & Mfg(0) & "  " & Format(Today, "MM/DD/YY") & "  " & Format(Now, "HH:MM") & "    Pattern:" & sPattern & """" & vbCrLf
                                tmpStr = tmpStr & "P" & "1" & vbCrLf
                                WriteToPrntr(tmpStr, "LABEL-" & LabelIndex, "LPT1")
                                LabelIndex = LabelIndex + 1
                                MaxPrints = LabelIndex
                            Loop Until TEXTRACT(BinID, MaxPrints, "\") = BinID
                        End If
                    Else
                        ' With COLORY.TXT present and PIONEER.TXT absent, the label uses JOB/FR,
                        ' PartName and FAB captions. The bin is shown as a "SKID:" value and a
                        ' barcode, and the footer shows sPattern after "S/L:".
                        If Dir(GetAppPath(True) & "\" & "PIONEER.TXT") = "" Then
                            If InStr(1, BinID, "\") = 0 Then
                                RemField = RemField & "^^"
                                sPartLen = Trim(FRAC(Val(sPartLen)))
                                tmpStr = Nothing
                                tmpStr = vbCrLf
                                tmpStr = tmpStr & "N" & vbCrLf
                                tmpStr = tmpStr & "Q200,28" & vbCrLf

                                tmpStr = tmpStr & "q800" & vbCrLf
                                tmpStr = tmpStr & "D6" & vbCrLf
                                tmpStr = tmpStr & "ZT" & vbCrLf

                                tmpStr = tmpStr & "A25,0,0,3,2,2,N,""" & "JOB: " & Mid(OrderName, 1, 20) & "  FR:" & Mid(TEXTRACT(RemField, 2), 1, 20) & """" & vbCrLf
                                tmpStr = tmpStr & "A25,40,0,3,1,1,N,""" & "PartName:" & PartName & "     " & Finish & """" & vbCrLf
                                tmpStr = tmpStr & "A25,70,0,3,1,2,N,""" & "FAB: " & Mid(TEXTRACT(RemField, 1), 1, 40) & """" & vbCrLf
                                tmpStr = tmpStr & "A25,110,0,4,2,2,N,""" & sPartLen & " in" & """" & vbCrLf

                                tmpStr2 = Left(Replace(BinID, " ", ""), BLACK)
                                tmpStr = tmpStr & "A450,110,0,2,2,2,R,""" & "SKID:" & tmpStr2 & """" & vbCrLf
                                tmpStr = tmpStr & "B450,50,0,3,2,5,50,Y,""" & tmpStr2 & """" & vbCrLf
                                tmpStr = tmpStr & "A25,160,0,2,1,1,N,""" & Mfg(0) & "  " & Format(Today, "MM/DD/YY") & "  " & Format(Now, "HH:MM") & "    S/L:" & sPattern & """" & vbCrLf
                                tmpStr = tmpStr & "P" & Qty & vbCrLf
                                WriteToPrntr(tmpStr, "LABEL-" & Qty, "LPT1")
                                Wait(0.01)
                            Else
                                LabelIndex = 1
                                sPartLen = Trim(FRAC(Val(sPartLen)))
                                Dim MaxPrints As Short
                                Do
                                    tmpStr = ""
                                    RemField = RemField & "^^"
                                    tmpStr = Nothing
                                    tmpStr = vbCrLf
                                    tmpStr = tmpStr & "N" & vbCrLf
                                    tmpStr = tmpStr & "Q200,28" & vbCrLf

                                    tmpStr = tmpStr & "q800" & vbCrLf
                                    tmpStr = tmpStr & "D6" & vbCrLf
                                    tmpStr = tmpStr & "ZT" & vbCrLf

                                    ' A caret is appended to this entry's RemField text before
                                    ' field 2 is taken, so the lookup runs against a string with
                                    ' at least one caret.
                                    tmpStr = tmpStr & "A25,0,0,3,2,2,N,""" & "JOB:" & Mid(TEXTRACT(OrderName, LabelIndex, "\"), 1, 20) & " FR:" & Mid(TEXTRACT(TEXTRACT(RemField, LabelIndex, "\") & "^", 2), 1, 20) & """" & vbCrLf
                                    tmpStr = tmpStr & "A25,40,0,3,1,1,N,""" & "PartName:" & PartName & "     " & Finish & """" & vbCrLf
                                    tmpStr = tmpStr & "A25,70,0,3,1,2,N,""" & "FAB: " & Mid(TEXTRACT(TEXTRACT(RemField, LabelIndex, "\"), 1), 1, 40) & """" & vbCrLf
                                    tmpStr = tmpStr & "A25,110,0,4,2,2,N,""" & sPartLen & " in" & """" & vbCrLf
                                    tmpStr2 = Left(Replace(TEXTRACT(BinID, LabelIndex, "\"), " ", ""), BLACK)
                                    tmpStr = tmpStr & "A450,110,0,2,2,2,R,""" & " SKID:" & tmpStr2 & """" & vbCrLf
                                    tmpStr = tmpStr & "B450,50,0,3,2,5,50,Y,""" & tmpStr2 & """" & vbCrLf
                                    tmpStr = tmpStr & "A25,160,0,2,1,1,N,""" & Mfg(0) & "  " & Format(Today, "MM/DD/YY") & "  " & Format(Now, "HH:MM") & "    S/L:" & sPattern & """" & vbCrLf
                                    tmpStr = tmpStr & "P" & "1" & vbCrLf
                                    WriteToPrntr(tmpStr, "LABEL-" & LabelIndex, "LPT1")
                                    LabelIndex = LabelIndex + 1
                                    MaxPrints = LabelIndex
                                Loop Until TEXTRACT(BinID, MaxPrints, "\") = BinID
                            End If
                        Else
                            ' The PIONEER.TXT layout prints the order name as "PT#" and the length
                            ' with up to 8 characters of the part name. RemField is wrapped over
                            ' two lines of 50 characters each. For example, an 80-character remark
                            ' gives 50 characters on the first line and 30 on the second. The
                            ' single-label form has no barcode.
                            If InStr(1, BinID, "\") = 0 Then
                                sPartLen = Trim(FRAC(Val(sPartLen)))
                                tmpStr = Nothing
                                tmpStr = vbCrLf
                                tmpStr = tmpStr & "N" & vbCrLf
                                tmpStr = tmpStr & "Q190,12+0" & vbCrLf

                                tmpStr = tmpStr & "q800" & vbCrLf
                                tmpStr = tmpStr & "D6" & vbCrLf
                                tmpStr = tmpStr & "ZT" & vbCrLf

                                tmpStr = tmpStr & "A15,0,0,3,2,2,N,""" & "PT# " & OrderName & """" & vbCrLf
                                tmpStr = tmpStr & "A350,0,0,3,1,2,N,""" & "O.L. " & sPartLen & "  DIE# " & Mid(PartName, 1, 8) & """" & vbCrLf
                                tmpStr = tmpStr & "A25,50,0,2,1,2,N,""" & Mid(RemField, 1, 50) & """" & vbCrLf
                                tmpStr = tmpStr & "A25,100,0,2,1,2,N,""" & Mid(RemField, 51, 50) & """" & vbCrLf


                                tmpStr = tmpStr & "A25,160,0,2,1,1,N,""" & Mfg(0) & "  " & Format(Today, "MM/DD/YY") & "  " & Format(Now, "HH:MM") & """" & vbCrLf
                                tmpStr = tmpStr & "P" & Qty & vbCrLf
                                WriteToPrntr(tmpStr, "LABEL-" & Qty, "LPT1")
                                Wait(0.01)
                            Else
                                ' Each backslash-separated entry gets its own label. The order
                                ' name is cut to 20 characters, and the entry's first RemField
                                ' field is wrapped into the same two 50-character lines.
                                LabelIndex = 1
                                sPartLen = Trim(FRAC(Val(sPartLen)))
                                Dim MaxPrints As Short
                                Do
                                    tmpStr = ""
                                    RemField = RemField & "^^"
                                    tmpStr = Nothing
                                    tmpStr = vbCrLf
                                    tmpStr = tmpStr & "N" & vbCrLf
                                    tmpStr = tmpStr & "Q190,12+0" & vbCrLf

                                    tmpStr = tmpStr & "q800" & vbCrLf
                                    tmpStr = tmpStr & "D6" & vbCrLf
                                    tmpStr = tmpStr & "ZT" & vbCrLf

                                    tmpStr = tmpStr & "A15,0,0,3,2,2,N,""" & "PT# " & Mid(TEXTRACT(OrderName, LabelIndex, "\"), 1, 20) & """" & vbCrLf
                                    tmpStr = tmpStr & "A350,0,0,3,1,2,N,""" & "O.L. " & sPartLen & "  DIE# " & Mid(PartName, 1, 8) & """" & vbCrLf
                                    tmpStr = tmpStr & "A25,50,0,2,1,2,N,""" & Mid(TEXTRACT(TEXTRACT(RemField, LabelIndex, "\"), 1), 1, 50) & """" & vbCrLf
                                    tmpStr = tmpStr & "A25,100,0,2,1,2,N,""" & Mid(TEXTRACT(TEXTRACT(RemField, LabelIndex, "\"), 1), 51, 50) & """" & vbCrLf


                                    tmpStr = tmpStr & "A25,160,0,2,1,1,N,""" & Mfg(0) & "  " & Format(Today, "MM/DD/YY") & "  " & Format(Now, "HH:MM") & "    S/L:" & sPattern & """" & vbCrLf
                                    tmpStr = tmpStr & "P" & "1" & vbCrLf
                                    WriteToPrntr(tmpStr, "LABEL-" & LabelIndex, "LPT1")
                                    LabelIndex = LabelIndex + 1
                                    MaxPrints = LabelIndex
                                Loop Until TEXTRACT(BinID, MaxPrints, "\") = BinID
                            End If

                        End If
                    End If
            End Select
        End If

        Exit Sub
' Runtime errors from the lookup of Options through to the printer write all land here. The user
' sees one message and the method returns without retrying the print.
ErrTrap:
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub
        Resume

    End Sub

End Module
