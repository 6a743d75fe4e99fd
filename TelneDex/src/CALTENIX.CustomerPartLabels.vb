' Builds printer command strings for customer-specific part labels and sends each finished job to
' the shared PrinterName through SendStringToPrinter. Four routines write EPL text and bar code
' commands; PrintCornerstonePartLabel100 writes ZPL. PrintEvletiaPatioDoorsLabel reads its fields
' from one CutList row and sends two labels, while the others take every field as arguments and
' send one label. Bar codes in the Renledor and both TorroLio routines appear only when the shared
' bPrintBarcode flag is set. When an error reaches a routine's handler, the routine shows the same
' printer-error message and returns without retrying.
Partial Module CALTENIX

    ''' <summary>
    ''' Loads the CutList row whose PKey equals CutListID and sends two EPL jobs from it: a header
    ''' label with order, part, size, bin, batch and a bar code of the project name, then a drill
    ''' label of the DrillLocation columns. When no row matches, nothing is sent.
    ''' </summary>
    Public Sub PrintEvletiaPatioDoorsLabel(ByVal CutListID As Integer)
        Dim sBoardFeet As String
        Dim dv As DataView
        Dim Finish As String
        Dim iOrderVals As Integer = 0

        ' A runtime error from the query, a conversion or either printer call jumps to PrintError,
        ' so a failure while sending the first label also stops the second.
        On Error GoTo PrintError

        ' Only row 0 is used below; any further rows in the view are ignored.
        dv = GetDataView("SELECT * FROM CutList WHERE PKey = " & CutListID.ToString, DataDB, "", True)
        If dv.Count > 0 Then
            Dim LineName As String
            Dim OrderName As String = NullCheckStr(dv.Item(0).Item("NAME"))
            LineName = NullCheckStr(dv.Item(0).Item("ProjectName"))

            Dim LabelStr As String
            Dim iQty As Integer
            Dim ItemDescrip As String
            Dim sPartLen As String = NullCheckStr(dv.Item(0).Item("LENGTH"))
            sBoardFeet = NullCheckStr(dv.Item(0).Item("BIN_INFO"))
            ItemDescrip = NullCheckStr(dv.Item(0).Item("Remarks"))
            Finish = NullCheckStr(dv.Item(0).Item("FINISH"))
            iQty = CInt(Val(NullCheckStr(dv.Item(0).Item("QTY"))))
            ItemDescrip += "^^"

            Dim LabelW As Double
            Dim sLine As String
            Dim sMfg As String

            sPartLen = Trim(FRAC(CSng(Val(sPartLen)), False))

            ' Initial syntax sets the print output size.
            LabelStr = "N" & vbCrLf
            ' EPL setup: N clears the image buffer, Q200,28 sets a 200-dot label length with a
            ' 28-dot gap, q800 sets an 800-dot print width, D9 sets darkness and ZB selects
            ' bottom-first print orientation.
            LabelStr += "Q200,28" & vbCrLf
            LabelStr += "q800" & vbCrLf
            LabelStr += "D9" & vbCrLf
            LabelStr += "ZB" & vbCrLf

            'Construct text for the label
            sLine = LineName
            sMfg = Mfg
            LabelW = 3.75

            ' EPL A command fields are x, y, rotation, font, horizontal and vertical multipliers,
            ' N (normal) or R (reverse image), then the quoted data. These four values pass
            ' through EplText; the fields further down are inserted as read from the row.
            LabelStr += "A25,55,0,4,1,1,N,""" & EplText(OrderName) & """" & vbCrLf
            LabelStr += "A25,80,0,4,1,1,N,""" & EplText(NullCheckStr(dv.Item(0).Item("PartDescription"))) & """" & vbCrLf
            LabelStr += "A25,105,0,3,1,1,N,""" & EplText(NullCheckStr(dv.Item(0).Item("ProductLine"))) & """" & vbCrLf
            LabelStr += "A25,130,0,4,1,1,N,""" & EplText(NullCheckStr(dv.Item(0).Item("Finish"))) & """" & vbCrLf
            LabelStr += "A25,160,0,2,1,1,N,""" & Now.ToString & """" & vbCrLf

            ' WindowWidth and WindowHeight default to 0 through NullCheckNum, so a null size still
            ' prints as two formatted zeros joined by " x ".
            LabelStr += "A125,130,0,2,1,1,R,""" & FRAC(CSng(NullCheckNum(dv.Item(0).Item("WindowWidth"), 0)), False) & " x " & FRAC(CSng(NullCheckNum(dv.Item(0).Item("WindowHeight"), 0)), False) & """" & vbCrLf
            LabelStr += "A375,105,0,4,1,1,R,""" & NullCheckStr(dv.Item(0).Item("ProjectName")) & """" & vbCrLf
            LabelStr += "A700,55,0,4,1,1,R,""" & NullCheckStr(dv.Item(0).Item("BIN_INFO")) & """" & vbCrLf
            LabelStr += "A625,10,0,4,1,1,N,""" & NullCheckStr(dv.Item(0).Item("BATCH")) & """" & vbCrLf
            LabelStr += "A280,55,0,4,1,1,R,""""" & vbCrLf
            LabelStr += "A300,10,0,3,2,2,N,""" & FRAC(CSng(NullCheckNum(dv.Item(0).Item("LENGTH"), 0)), False) & """" & vbCrLf
            LabelStr += "A250,55,0,4,1,1,N,""" & NullCheckStr(dv.Item(0).Item("PartRouting")) & """" & vbCrLf

            ' EPL B command: Code 39 (selection 3), narrow bar 1, wide bar 3, 48 dots high, no
            ' readable line, encoding ProjectName at the top-left corner.
            LabelStr += "B25,0,0,3,1,3,48,N,""" & NullCheckStr(dv.Item(0).Item("ProjectName")) & """" & vbCrLf

            iOrderVals = 1

            ' P1 prints one copy; EPL prints nothing until the P command arrives.
            LabelStr += "P" & iOrderVals & vbCrLf
            SendStringToPrinter(PrinterName, LabelStr)

            ' The second job repeats the setup from N, so it starts from a cleared image instead
            ' of overlaying the first label.
            LabelStr = "N" & vbCrLf
            LabelStr += "Q200,28" & vbCrLf
            LabelStr += "q800" & vbCrLf
            LabelStr += "D9" & vbCrLf
            LabelStr += "ZB" & vbCrLf

            ' Double-size font 3 lines spaced 60 dots apart: description with DrillLocation4A,
            ' then DrillLocation1A to 3A, with the bin at the top right.
            LabelStr += "A25,0,0,3,2,2,N,""" & EplText(NullCheckStr(dv.Item(0).Item("PartDescription"))) & ":" & NullCheckStr(dv.Item(0).Item("DrillLocation4A")) & """" & vbCrLf

            LabelStr += "A25,60,0,3,2,2,N,""" & NullCheckStr(dv.Item(0).Item("DrillLocation1A")) & """" & vbCrLf
            LabelStr += "A25,120,0,3,2,2,N,""" & NullCheckStr(dv.Item(0).Item("DrillLocation2A")) & """" & vbCrLf
            LabelStr += "A25,180,0,3,2,2,N,""" & NullCheckStr(dv.Item(0).Item("DrillLocation3A")) & """" & vbCrLf
            LabelStr += "A700,0,0,4,1,1,N,""" & NullCheckStr(dv.Item(0).Item("BIN_INFO")) & """" & vbCrLf

            iOrderVals = 1

            LabelStr += "P" & iOrderVals & vbCrLf
            SendStringToPrinter(PrinterName, LabelStr)

        End If
        dv.Dispose()
        dv = Nothing

        Exit Sub

PrintError:
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Writes one ZPL label, ^XA through ^XZ, as a single string without line breaks: a QR code
    ''' with its text, an optional position, a Code 39 bar code and an optional Code 128 bar code.
    ''' bPrintBarcode is not consulted, and sPartLen is encoded exactly as passed.
    ''' </summary>
    Public Sub PrintCornerstonePartLabel100(PartName As String, OrderName As String, sPartLen As String, ShipComp As String, RemField As String, Finish As String, sLine As String, Qty As Integer, ProgramID As String, Position As String, OrderNum As String, Sequence As String, PartFunction As String)
        Dim bPrinted As Boolean = False

        On Error GoTo PrintError

        Dim LabelStr As String = "^XA"
        Dim sCode As String

        ' Example: OrderNum "1001", sLine "2", Sequence "5" and ShipComp "A" give "1001-2-5-A",
        ' used both as the QR content and as the text at x=150.
        sCode = OrderNum & "-" & sLine & "-" & Sequence & "-" & ShipComp

        'QR code
        LabelStr += "^FO10,10^BQN,2,5"
        ' In ZPL QR field data, option characters come before the comma and the payload follows
        ' it, here with a leading space.
        LabelStr += "^FDMM, " & sCode & "^FS"
        LabelStr += "^FO150,15^A030,030"
        LabelStr += "^FD " & sCode & "^FS"
        If Position <> "" Then
            LabelStr += "^FO700,15^A030,030"
            LabelStr += "^FD " & Position & "^FS"
        End If

        'Code 3-of-9
        sCode = PartName & "-" & Finish & "-" & sPartLen
        ' ^BY sets module width 2 and wide-to-narrow ratio 2.3; ^B3N,N,50,Y,N draws Code 39
        ' upright, without check digit, 50 dots high, with the interpretation line below.
        LabelStr += "^FO150,50^BY2,2.3"
        LabelStr += "^B3N,N,50,Y,N"
        LabelStr += "^FD" & sCode & "^FS"

        'Code 128
        If ProgramID <> "" Then
            ' The Code 128 symbol at the lower left encodes ProgramID alone, 50 dots high, with
            ' its interpretation line printed above.
            sCode = ProgramID
            LabelStr += "^FO10,150^BY2"
            LabelStr += "^BCN,50,Y,Y,N"
            LabelStr += "^FD" & sCode & "^FS"
        End If

        LabelStr += "^XZ"
        SendStringToPrinter(PrinterName, LabelStr)

        Exit Sub

PrintError:
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' The Renledor part label on the 100 (EPL, the layout of PrintTorroLioPartLabelJac100's
    ''' header): part and order, length and finish, product line and bin, tooling code, material
    ''' flow and project, the part function, and OrderLineWindow as a bar code when bar codes are
    ''' on. One label is printed.
    ''' </summary>
    Public Sub PrintRenledorPartLabel100(PartName As String, OrderName As String, sPartLen As String, BinID As String, RemField As String, Finish As String, sProductLine As String, Qty As Integer, ToolingCode As String, MaterialFlow As String, ProjectName As String, OrderLineWindow As String, PartFunction As String)
        Dim LabelStr As String

        On Error GoTo PrintError

        ' Val reads the leading number of the text, so a length it cannot read becomes 0 before
        ' FRAC formats it.
        sPartLen = Trim(FRAC(CSng(Val(sPartLen)), False))

        LabelStr = "N" & vbCrLf
        LabelStr += "Q200,28" & vbCrLf
        ' q600 sets a 600-dot print width, against 800 in the Evletia and Elvovio layouts.
        LabelStr += "q600" & vbCrLf
        LabelStr += "D9" & vbCrLf
        LabelStr += "ZB" & vbCrLf

        LabelStr += "A5,5,0,4,1,1,N,""" & PartName & """" & vbCrLf
        LabelStr += "A290,5,0,4,1,1,N,""" & OrderName & """" & vbCrLf
        LabelStr += "A5,35,0,4,1,1,N,""" & sPartLen & """" & vbCrLf
        LabelStr += "A290,35,0,4,1,1,N,""" & Finish & """" & vbCrLf
        LabelStr += "A5,65,0,4,1,1,N,""" & sProductLine & """" & vbCrLf
        LabelStr += "A290,65,0,4,1,1,N,""" & BinID & """" & vbCrLf
        ' Three values share one small-font line joined by commas, so empty values still leave
        ' their commas.
        LabelStr += "A5,95,0,2,1,1,N,""" & ToolingCode & "," & MaterialFlow & "," & ProjectName & """" & vbCrLf
        LabelStr += "A5,125,0,2,1,1,N,""" & PartFunction & """" & vbCrLf

        If bPrintBarcode AndAlso NullCheckStr(OrderLineWindow) <> "" Then
            ' The Code 39 size is fixed (narrow 2, wide 5, 48 dots, x=165) whatever the value's
            ' length, unlike the length-tiered sizes in the TorroLio routines.
            LabelStr += "B165,115,0,3,2,5,48,N,""" & OrderLineWindow & """" & vbCrLf
            LabelStr += "A5,170,0,2,1,1,N,""" & OrderLineWindow & """" & vbCrLf
        End If

        LabelStr += "A290,175,0,1,1,1,N,""" & Now.ToString("M/d/yyyy  h:mm tt") & """" & vbCrLf
        LabelStr += "P1" & vbCrLf
        SendStringToPrinter(PrinterName, LabelStr)

        Exit Sub

PrintError:
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Prints one EPL label from arguments: part, batch, length, a second length or sWT text,
    ''' series, bin, a reinforcement/description/routing line, PartFunction or CENTER BAR, an
    ''' optional OrderLineWindow bar code and the time.
    ''' </summary>
    Public Sub PrintTorroLioPartLabelJac100(PartName As String, OrderName As String, sPartLen As String, BinID As String, RemField As String, Finish As String, sProductSeries As String, Qty As Integer, CWBatch As String, OrderLineWindow As String, ReinforcementCode As String, PartDescription As String, PartRouting As String, PartFunction As String, QASettings2 As String)
        Dim sBarcode As String
        Dim bPrinted As Boolean = False
        Dim iPos As Integer

        ' VB compares Nothing as equal to "", so a missing value gives iPos 0; iPos is 1 only with
        ' seven or more characters, which keeps Substring(0, 6) in range.
        If OrderLineWindow = "" OrElse OrderLineWindow.Length <= 6 Then
            iPos = 0
        Else
            iPos = 1
        End If

        Dim sDesc As String
        Dim startX As Double
        Dim LabelW As Double
        Dim sWT As String
        Dim LabelStr As String
        Dim vars() As String
        Dim MfgLoc As String
        Dim sFW As String
        Dim LineWin As String
        If iPos <> 0 Then
            LineWin = OrderLineWindow.Substring(0, 6)
        End If

        ' Trapping starts here, so an error in the statements above reaches the caller instead of
        ' PrintError.
        On Error GoTo PrintError

        ' Appending "^^" turns a Nothing RemField into "^^", so the split below always yields at
        ' least three elements and vars(0) exists.
        RemField += "^^"

        Dim sText As String
        Dim sDate As String
        Dim sSplit() As String
        Dim k As Integer

        ' Computed from the raw text before sPartLen is reformatted: for sPartLen "36", FRAC
        ' receives 36.8125.
        sFW = Trim(FRAC(CSng(Val(sPartLen) + 0.8125), False))
        sPartLen = Trim(FRAC(CSng(Val(sPartLen)), False))

        ' Initial syntax sets the print output size.
        LabelStr = "N" & vbCrLf
        LabelStr += "Q200,28" & vbCrLf
        LabelStr += "q600" & vbCrLf
        LabelStr += "D9" & vbCrLf
        LabelStr += "ZB" & vbCrLf

        ' vars(0) feeds sWT; a fourth field, vars(3), prints at x=410 on the top row when present.
        vars = RemField.Split("^"c)
        sWT = vars(0)

        'Construct text for the label
        MfgLoc = Mfg
        LabelW = 3.75
        ' Every x is startX plus an offset, so -10 shifts the whole layout left: startX + 15 lands
        ' at x=5.
        startX = -10
        sText = ""

        LabelStr += "A" & (startX + 15).ToString & ",5,0,4,1,1,N,""" & PartName & """" & vbCrLf
        LabelStr += "A" & (startX + 300).ToString & ",5,0,4,1,1,N,""" & CWBatch & """" & vbCrLf
        If vars.Count > 3 Then
            LabelStr += "A" & (startX + 420).ToString & ",5,0,4,1,1,N,""" & vars(3) & """" & vbCrLf
        End If

        LabelStr += "A" & (startX + 15).ToString & ",35,0,4,1,1,N,""" & sPartLen & """" & vbCrLf

        ' A part name containing "1612" prints the 0.8125-longer length at x=290; otherwise a
        ' non-empty sWT is rebuilt below and printed at x=240.
        If PartName.Contains("1612") Then
            LabelStr += "A" & (startX + 300).ToString & ",35,0,4,1,1,N,""" & sFW & """" & vbCrLf
        ElseIf sWT <> "" Then
            ' Element 0, before the first backslash, is skipped. For "A\3.5\4" the loop appends
            ' FRAC text of 3.5, then " - ", then that of 4; a third value would follow with no
            ' separator, and without a backslash sWT ends empty.
            sSplit = sWT.Split("\"c)
            sWT = ""
            For k = 1 To sSplit.Count - 1
                sWT = sWT & Trim(FRAC(CSng(Val(sSplit(k))), True))
                If k = 1 And sSplit.Count > 2 Then
                    sWT += " - "
                End If
            Next
            LabelStr += "A" & (startX + 250).ToString & ",35,0,4,1,1,N,""" & sWT & """" & vbCrLf
        End If

        LabelStr += "A" & (startX + 15).ToString & ",65,0,4,1,1,N,""" & sProductSeries & """" & vbCrLf
        LabelStr += "A" & (startX + 300).ToString & ",65,0,4,1,1,N,""" & BinID & """" & vbCrLf

        sDesc = ReinforcementCode & "," & PartDescription & "," & PartRouting
        LabelStr += "A" & (startX + 15).ToString & ",95,0,2,1,1,N,""" & sDesc & """" & vbCrLf

        ' Names containing 1065W or 1065B print the fixed text CENTER BAR in place of
        ' PartFunction.
        If PartName.Contains("1065W") Or PartName.Contains("1065B") Then
            LabelStr += "A" & (startX + 15).ToString & ",125,0,2,1,1,N,""CENTER BAR""" & vbCrLf
        Else
            LabelStr += "A" & (startX + 15).ToString & ",125,0,2,1,1,N,""" & PartFunction & """" & vbCrLf
        End If

        'Print Bar Code
        If bPrintBarcode Then
            sBarcode = OrderLineWindow
            If NullCheckStr(sBarcode) <> "" Then
                ' Bars narrow as the value grows: under 6 characters use narrow 4/wide 9 at x=195,
                ' 6 up to GREEN-1 use 3/7 at x=155, longer values use 2/5 at x=155; each case
                ' prints the value again as text at y=170.
                If sBarcode.Length < 6 Then
                    LabelStr += "B" & (startX + 205).ToString & ",115,0,3,4,9,48,N,""" & sBarcode & """" & vbCrLf
                    LabelStr += "A" & (startX + 15).ToString & ",170,0,2,1,1,N,""" & sBarcode & """" & vbCrLf
                ElseIf sBarcode.Length > 5 And sBarcode.Length < GREEN Then
                    LabelStr += "B" & (startX + 165).ToString & ",115,0,3,3,7,48,N,""" & sBarcode & """" & vbCrLf
                    LabelStr += "A" & (startX + 15).ToString & ",170,0,2,1,1,N,""" & sBarcode & """" & vbCrLf
                Else
                    LabelStr += "B" & (startX + 165).ToString & ",115,0,3,2,5,48,N,""" & sBarcode & """" & vbCrLf
                    LabelStr += "A" & (startX + 15).ToString & ",170,0,2,1,1,N,""" & sBarcode & """" & vbCrLf
                End If
            End If
        End If

        ' QASettings2 prints at x=420 on the length row only when non-empty.
        If QASettings2 <> "" Then
            LabelStr += "A" & (startX + 430).ToString & ",35,0,4,1,1,N,""" & QASettings2 & """" & vbCrLf
        End If

        sDate = Now.ToString("M/d/yyyy  h:mm tt")
        LabelStr += "A" & (startX + 300).ToString & ",175,0,1,1,1,N,""" & sDate & """" & vbCrLf

        ' The Qty argument is overwritten, so P1 always prints a single label.
        Qty = 1
        LabelStr += "P" & Qty & vbCrLf
        SendStringToPrinter(PrinterName, LabelStr)

        Exit Sub

PrintError:
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Prints one taller EPL label (400-dot length, 800-dot width) with rows of part, batch,
    ''' length, finish, series, bin, reinforcement, description and routing, an optional bar code
    ''' and the time.
    ''' </summary>
    Public Sub PrintTorroLioPartLabelElvovio1400(PartName As String, OrderName As String, sPartLen As String, BinID As String, RemField As String, Finish As String, sProductSeries As String, Qty As Integer, CWBatch As String, QASetting1 As String, ReinforcementCode As String, PartDescription As String, PartRouting As String, Barcode As String)
        Dim bPrinted As Boolean = False
        Dim startX As Double
        Dim LabelW As Double
        Dim sWT As String
        Dim LabelStr As String
        Dim vars() As String
        Dim MfgLoc As String

        Dim newOrderName As String = OrderName.Replace("^", "")

        On Error GoTo PrintError

        RemField += "^^"

        Dim sText As String
        Dim sDate As String

        sPartLen = Trim(FRAC(CSng(Val(sPartLen)), False))

        ' Initial syntax sets the print output size.
        LabelStr = "N" & vbCrLf
        LabelStr += "Q400,28" & vbCrLf
        LabelStr += "q800" & vbCrLf
        LabelStr += "D9" & vbCrLf
        LabelStr += "ZB" & vbCrLf

        vars = RemField.Split("^"c)
        sWT = vars(0)

        'Construct text for the label
        MfgLoc = Mfg
        LabelW = 2.75
        startX = 0
        sText = ""

        LabelStr += "A" & (startX + 25).ToString & ",5,0,4,1,1,N,""" & PartName & """" & vbCrLf
        LabelStr += "A" & (startX + 400).ToString & ",5,0,4,1,1,N,""" & CWBatch & """" & vbCrLf
        LabelStr += "A" & (startX + 50).ToString & ",45,0,4,1,1,N,""" & sPartLen & """" & vbCrLf
        LabelStr += "A" & (startX + 450).ToString & ",45,0,4,1,1,N,""" & Finish & """" & vbCrLf
        LabelStr += "A" & (startX + 25).ToString & ",85,0,4,1,1,N,""" & sProductSeries & """" & vbCrLf
        LabelStr += "A" & (startX + 500).ToString & ",85,0,4,1,1,N,""" & BinID & """" & vbCrLf
        LabelStr += "A" & (startX + 25).ToString & ",125,0,4,1,1,N,""" & ReinforcementCode & """" & vbCrLf
        LabelStr += "A" & (startX + 350).ToString & ",125,0,4,1,1,N,""" & PartDescription & """" & vbCrLf
        LabelStr += "A" & (startX + 500).ToString & ",125,0,4,1,1,N,""" & PartRouting & """" & vbCrLf

        'Print Bar Code
        If bPrintBarcode Then
            ' Nothing is drawn when Barcode is empty, even if QASetting1 has a value.
            If NullCheckStr(Barcode) <> "" Then
                ' The size tier follows Barcode's length, but the symbol encodes QASetting1 and
                ' Barcode only prints as text at y=285; tiers use narrow/wide 4/7 at x=210, then
                ' 3/5 and 2/3 at x=180.
                If Barcode.Length < 6 Then
                    LabelStr += "B" & (startX + 210).ToString & ",205,0,3,4,7,48,N,""" & QASetting1 & """" & vbCrLf
                    LabelStr += "A" & (startX + 210).ToString & ",285,0,4,1,1,N,""" & Barcode & """" & vbCrLf
                ElseIf Barcode.Length > 5 And Barcode.Length < GREEN Then
                    LabelStr += "B" & (startX + 180).ToString & ",205,0,3,3,5,48,N,""" & QASetting1 & """" & vbCrLf
                    LabelStr += "A" & (startX + 180).ToString & ",285,0,4,1,1,N,""" & Barcode & """" & vbCrLf
                Else
                    LabelStr += "B" & (startX + 180).ToString & ",205,0,3,2,3,48,N,""" & QASetting1 & """" & vbCrLf
                    LabelStr += "A" & (startX + 180).ToString & ",285,0,4,1,1,N,""" & Barcode & """" & vbCrLf
                End If
            End If
        End If

        sDate = Now.ToString("M/d/yyyy  h:mm tt")
        LabelStr += "A" & (startX + 350).ToString & ",310,0,2,1,1,N,""" & sDate & """" & vbCrLf

        ' As in PrintTorroLioPartLabelJac100, the Qty argument is replaced by 1, so one label
        ' prints per call.
        Qty = 1
        LabelStr += "P" & Qty & vbCrLf
        SendStringToPrinter(PrinterName, LabelStr)

        Exit Sub

PrintError:
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub
        Resume

    End Sub

End Module
