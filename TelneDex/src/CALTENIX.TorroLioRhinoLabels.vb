' Builds printer command strings for work-in-process labels and sends each one to the shared
' PrinterName through SendStringToPrinter. The first three routines lay out values passed in by
' the caller. The two 245 routines load one Cutlist row by its key and take their values from its
' columns. Every routine follows the same order: clear the buffer, send a fixed header, place text
' and barcode fields, then ask for a single copy. Barcode fields also depend on the shared
' bPrintBarcode flag, and any failure is shown in a message box rather than passed back to the
' caller.
Imports TelneDex.FunctionsPublic
Imports System.Data.SqlClient
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports System.ComponentModel
Imports C1.C1Zip
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Math
Imports System.Data.OleDb
Imports TelneDex.FabPro

Partial Module CALTENIX

    ''' <summary>
    ''' Prints a part label with part name, cut length, batch, model, window type, bin and a
    ''' timestamp. PartFunction only matters for three profile names, and the trailing optional
    ''' arguments default to empty strings, which print as empty fields.
    ''' </summary>
    Public Sub PrintTorroLioRhino100(ByVal PartName As String, ByVal sPartLen As String, ByVal BinID As String, ByVal RemField As String, ByVal PartFunction As String, Optional CWBatch As String = "", Optional sModel As String = "", Optional sWindowType As String = "", Optional sMillInstructions As String = "")
        ' Any runtime error, including one raised inside SendStringToPrinter, jumps to ErrHandler,
        ' so the caller never sees an exception and the half-built command string is discarded.
        On Error GoTo ErrHandler

        '====================================================================
        '||  PrintTorroLioRhino100                                    ||
        '||                                                                ||
        '||  Purpose:  To print Work in Process Labels                     ||
        '====================================================================

        Dim bColorLeft As Boolean = False

        Dim ParseItem() As String = RemField.Split("^")
        Dim dLabelX As Double = 3.25
        Dim dLabelY As Double = -15

        Dim sSashInside As String = ""
        Dim sSashOutside As String = ""
        Dim sCenterRail As String = ""
        Dim sMatCushion As String = ""

        Dim sFunction As String
        Dim sFinish As String
        Dim sLabelText As String


        '******************************************
        '*      Send the Label Data to printer    *
        '******************************************
        RemField &= "^^"


        Dim PrintJob As Integer

        Dim sDateTime As String

        Dim sOverLen As String = ""
        Dim sWidth As String = ""
        Dim sRoofPitch As String = ""
        Dim sBatchNum As String = ""


        Dim sSpacerBarInfo As String = ""
        Dim sPartNum As String = ""
        Dim sOrderNum As String = ""

        'Six Line Option.  Print N for only 5 line-------------
        Dim NumLines As String
        Dim LabelLineNum As String
        ' The buffer-clear command has to come first so that fields from the previous label are
        ' not printed again on this one.
        NumLines = "N" & vbCrLf

        ' Val reads only the leading numeric part, so "12.5in" gives 12.5 and "abc" gives 0 before
        ' FRAC formats the length.
        sPartLen = Trim(FRAC(Val(sPartLen), False))

        '-----------------------------------------

        NumLines &= "Q100,28" & vbCrLf
        ' The header lines are fixed, and every label in this module repeats them unchanged before
        ' placing any field.
        NumLines &= "q650" & vbCrLf
        NumLines &= "D9" & vbCrLf
        NumLines &= "ZB" & vbCrLf


        ' COMMENTS 
        Select Case PartFunction
            ' Only these four values map to a side word. Any other PartFunction leaves sFunction
            ' as Nothing, which concatenates as an empty string.
            Case "RIGHT JAMB"
                sFunction = "RIGHT"
            Case "LEFT JAMB"
                sFunction = "LEFT"
            Case "HEAD"
                sFunction = "TOP"
            Case "SILL"
                sFunction = "BOTTOM"
        End Select


        'PART NAME
        NumLines &= "A" & dLabelY + 25 & ",1,0,4,1,1,N," & Chr(34) & PartName & Chr(34) & vbCrLf
        ' On each A text line, the first number is the horizontal start, offset by dLabelY, so -15
        ' + 25 gives 10. The second number is the vertical position, then rotation, font, the two
        ' multipliers and N for normal print. For example, part "2124M" with "HEAD" prints TOP at
        ' position 10,28.
        If PartName = "2129M" Or PartName = "2123M" Or PartName = "2124M" Then
            NumLines &= "A" & dLabelY + 25 & ",28,0,4,1,1,N," & Chr(34) & sFunction & Chr(34) & vbCrLf
        End If
        ' This check runs after FRAC, so a length that formats to blank still prints as "0"
        ' instead of an empty field.
        If sPartLen.Trim = "" Then sPartLen = "0"
        'CUT LENGTH

        NumLines &= "A" & dLabelY + 25 & ",55,0,4,1,1,N," & Chr(34) & sPartLen & Chr(34) & vbCrLf


        'ROW 1
        NumLines &= "A" & dLabelY + 210 & ",1,0,4,1,1,N," & Chr(34) & CWBatch & Chr(34) & vbCrLf
        ' Batch, model and window type share horizontal 195 (-15 + 210) and step down at vertical
        ' 1, 28 and 55, forming one row.
        NumLines &= "A" & dLabelY + 210 & ",28,0,4,1,1,N," & Chr(34) & sModel & Chr(34) & vbCrLf
        NumLines &= "A" & dLabelY + 210 & ",55,0,4,1,1,N," & Chr(34) & sWindowType & Chr(34) & vbCrLf

        'ROW 3
        NumLines &= "A" & dLabelY + 375 & ",1,0,4,1,1,N," & Chr(34) & BinID & Chr(34) & vbCrLf

        'ROW 2
        sDateTime = Now.ToString("M/d/yyyy h:mm tt")
        ' Font 3 is used here instead of 4 so the longer date-and-time text fits beside the bin ID
        ' at horizontal 360.
        NumLines &= "A" & dLabelY + 375 & ",28,0,3,1,1,N," & Chr(34) & sDateTime & Chr(34) & vbCrLf


        ' The print command must be the last line, because the label is only printed when it
        ' arrives. A count of 1 gives one copy per call.
        PrintJob = 1
        '***********************************************
        '***********************************************
        NumLines &= "P" & PrintJob & vbCrLf
        '***********************************************

        SendStringToPrinter(PrinterName, NumLines)

        Exit Sub
ErrHandler:
        ' The same message is shown whatever the error was, so a bad argument and a disconnected
        ' printer look alike to the user.
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Prints a part label with name, length, bin, series, assembly text, spreader location, order
    ''' line, date and batch. It can also print a barcode, but only when bPrintBarcode is set and
    ''' sBarcodeInfo passes the numeric check below.
    ''' </summary>
    Public Sub PrintTorroLioRhino145(ByVal PartName As String, ByVal sPartLen As String, ByVal BinID As String, Optional CWBatch As String = "", Optional sProductSeries As String = "", Optional sBarcodeInfo As String = "", Optional sAssyInstructions As String = "", Optional sSpreaderBarLocation As String = "", Optional sOrderLineWindow As String = "")
        Try
            '====================================================================
            '||  PrintTorroLioRhino145                                    ||
            '||                                                                ||
            '||  Purpose:  To print Work in Process Labels                     ||
            '====================================================================

            Dim bColorLeft As Boolean = False


            Dim dLabelX As Double = 3.25
            Dim dLabelY As Double = -15

            Dim sSashInside As String = ""
            Dim sSashOutside As String = ""
            Dim sCenterRail As String = ""
            Dim sMatCushion As String = ""

            Dim sFunction As String
            Dim sFinish As String
            Dim sLabelText As String


            '******************************************
            '*      Send the Label Data to printer    *
            '******************************************

            Dim PrintJob As Integer

            Dim sDateTime As String

            Dim sOverLen As String = ""
            Dim sWidth As String = ""
            Dim sRoofPitch As String = ""
            Dim sBatchNum As String = ""


            Dim sSpacerBarInfo As String = ""
            Dim sPartNum As String = ""
            Dim sOrderNum As String = ""

            'Six Line Option.  Print N for only 5 line-------------
            Dim NumLines As String
            Dim LabelLineNum As String
            NumLines = "N" & vbCrLf

            ' The length goes through the same Val and FRAC normalisation as in
            ' PrintTorroLioRhino100, so a non-numeric argument becomes 0.
            sPartLen = Trim(FRAC(Val(sPartLen), False))

            '-----------------------------------------

            NumLines &= "Q100,28" & vbCrLf
            NumLines &= "q650" & vbCrLf
            NumLines &= "D9" & vbCrLf
            NumLines &= "ZB" & vbCrLf


            'PART NAME
            NumLines &= "A" & dLabelY + 15 & ",1,0,4,1,1,N," & Chr(34) & PartName & Chr(34) & vbCrLf

            'CUT LENGTH
            If sPartLen.Trim = "" Then sPartLen = "0"
            ' Name and length both start at horizontal 0 (-15 + 15) and sit at vertical 1 and 28.
            NumLines &= "A" & dLabelY + 15 & ",28,0,4,1,1,N," & Chr(34) & sPartLen & Chr(34) & vbCrLf

            'BIN ID
            NumLines &= "A" & dLabelY + 515 & ",1,0,4,1,1,N," & Chr(34) & BinID & Chr(34) & vbCrLf

            'PRODUCT SERIES
            NumLines &= "A" & dLabelY + 515 & ",28,0,3,1,1,N," & Chr(34) & sProductSeries & Chr(34) & vbCrLf


            'ASSY INSTRUCTIONS
            NumLines &= "A" & dLabelY + 15 & ",65,0,3,1,1,N," & Chr(34) & sAssyInstructions & Chr(34) & vbCrLf

            'SPREADER BAR LOCATION
            NumLines &= "A" & dLabelY + 235 & ",65,0,3,1,1,N," & Chr(34) & sSpreaderBarLocation & Chr(34) & vbCrLf

            'ORDER LINE WINDOW
            NumLines &= "A" & dLabelY + 325 & ",65,0,3,1,1,N," & Chr(34) & sOrderLineWindow & Chr(34) & vbCrLf

            'PRINT DATE
            Dim sPrintDate As String = Now.ToString("M/d/yy")
            ' The short date uses font 2 at horizontal 485, between the order line and the batch
            ' in the third row.
            NumLines &= "A" & dLabelY + 500 & ",65,0,2,1,1,N," & Chr(34) & sPrintDate & Chr(34) & vbCrLf

            'PRINT BATCH
            NumLines &= "A" & dLabelY + 580 & ",65,0,3,1,1,N," & Chr(34) & CWBatch & Chr(34) & vbCrLf

            'BARCODE INFO
            If bPrintBarcode Then
                ' The length must be over 4, not just 4, before Substring(0, 4) is taken, so a
                ' value of exactly four characters never gets a barcode.
                If sBarcodeInfo.Length > 4 Then
                    ' For example, "3800X" gives 3800 and passes, while "3801X" gives 3801 and is
                    ' skipped. If the first four characters are not numeric, Val gives 0, which
                    ' also passes.
                    If Val(sBarcodeInfo.Substring(0, 4)) <= 3800 Then
                        If NullCheckStr(sBarcodeInfo) <> "" Then NumLines &= "B" & dLabelY + 165 & ",2,0,1,3,1,40,N," & Chr(34) & sBarcodeInfo & Chr(34) & vbCrLf 'Barcode
                    End If
                End If
            End If
            ' The readable text is printed even when the barcode is suppressed. It uses horizontal
            ' multiplier 2 at position 150,45, just below the bars.
            NumLines &= "A" & dLabelY + 165 & ",45,0,3,2,1,N," & Chr(34) & sBarcodeInfo & Chr(34) & vbCrLf 'Barcode


            '***********************************************
            PrintJob = 1
            '***********************************************
            '***********************************************
            NumLines &= "P" & PrintJob & vbCrLf
            '***********************************************

            SendStringToPrinter(PrinterName, NumLines)


        Catch ex As Exception
            ' This is the only handler in the module that appends ex.Message, so here the user can
            ' tell the cause of the failure.
            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections. " & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a screen-only label headed by the order line and batch, with the bin, the fixed text
    ''' "Screen Only" and the batch again at the bottom. The barcode encodes the order line, not
    ''' sBarcodeInfo.
    ''' </summary>
    Public Sub PrintTorroLioRhino145SO(ByVal PartName As String, ByVal sPartLen As String, ByVal BinID As String, Optional CWBatch As String = "", Optional sProductSeries As String = "", Optional sBarcodeInfo As String = "", Optional sAssyInstructions As String = "", Optional sSpreaderBarLocation As String = "", Optional sOrderLineWindow As String = "")
        Try
            '====================================================================
            '||  PrintTorroLioRhino145SO                                  ||
            '||                                                                ||
            '||  Purpose:  To print Work in Process Labels                     ||
            '====================================================================

            Dim bColorLeft As Boolean = False


            Dim dLabelX As Double = 3.25
            Dim dLabelY As Double = -15

            Dim sSashInside As String = ""
            Dim sSashOutside As String = ""
            Dim sCenterRail As String = ""
            Dim sMatCushion As String = ""

            Dim sFunction As String
            Dim sFinish As String
            Dim sLabelText As String


            '******************************************
            '*      Send the Label Data to printer    *
            '******************************************

            Dim PrintJob As Integer

            Dim sDateTime As String

            Dim sOverLen As String = ""
            Dim sWidth As String = ""
            Dim sRoofPitch As String = ""
            Dim sBatchNum As String = ""


            Dim sSpacerBarInfo As String = ""
            Dim sPartNum As String = ""
            Dim sOrderNum As String = ""

            'Six Line Option.  Print N for only 5 line-------------
            Dim NumLines As String
            Dim LabelLineNum As String
            NumLines = "N" & vbCrLf

            sPartLen = Trim(FRAC(Val(sPartLen), False))

            '-----------------------------------------

            NumLines &= "Q100,28" & vbCrLf
            NumLines &= "q650" & vbCrLf
            NumLines &= "D9" & vbCrLf
            NumLines &= "ZB" & vbCrLf


            'ORDER LINE WINDOW
            NumLines &= "A" & dLabelY + 15 & ",1,0,4,1,1,N," & Chr(34) & sOrderLineWindow & Chr(34) & vbCrLf


            'BATCH
            If sPartLen.Trim = "" Then sPartLen = "0"
            ' CWBatch appears twice on this label: here at the top, and again at horizontal 565 in
            ' the bottom row.
            NumLines &= "A" & dLabelY + 15 & ",28,0,4,1,1,N," & Chr(34) & CWBatch & Chr(34) & vbCrLf

            'BIN ID
            NumLines &= "A" & dLabelY + 575 & ",1,0,4,1,1,N," & Chr(34) & BinID & Chr(34) & vbCrLf

            'ASSY INSTRUCTIONS
            NumLines &= "A" & dLabelY + 300 & ",1,0,3,1,1,N," & Chr(34) & "Screen Only" & Chr(34) & vbCrLf

            'PRINT BATCH
            NumLines &= "A" & dLabelY + 580 & ",65,0,3,1,1,N," & Chr(34) & CWBatch & Chr(34) & vbCrLf

            'BARCODE INFO
            If bPrintBarcode Then
                ' The non-empty test stops Substring(0, Length - 1) from getting a negative length
                ' on an empty string.
                If sBarcodeInfo <> "" Then
                    ' This drops the last character, so "A12B" becomes "A12". The trimmed value
                    ' only decides whether the barcode line is added.
                    Dim sBarcodeInfoLocal As String = sBarcodeInfo.Substring(0, sBarcodeInfo.Length - 1)
                    ' The barcode content is sOrderLineWindow, placed at 85,25. sBarcodeInfo only
                    ' gates it and is never printed.
                    If NullCheckStr(sBarcodeInfoLocal) <> "" Then NumLines &= "B" & dLabelY + 100 & ",25,0,1,3,1,40,N," & Chr(34) & sOrderLineWindow & Chr(34) & vbCrLf 'Barcode
                End If
            End If
            ' The order line is printed as readable text at 130,70, whether or not the barcode was
            ' added.
            NumLines &= "A" & dLabelY + 145 & ",70,0,3,2,1,N," & Chr(34) & sOrderLineWindow & Chr(34) & vbCrLf 'Barcode


            '***********************************************
            PrintJob = 1
            '***********************************************
            '***********************************************
            NumLines &= "P" & PrintJob & vbCrLf
            '***********************************************

            SendStringToPrinter(PrinterName, NumLines)


        Catch ex As Exception
            ' Unlike PrintTorroLioRhino145, this handler does not show ex.Message.
            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        End Try
    End Sub

    ''' <summary>
    ''' Prints a label for one Cutlist row, found by its PKey. The row's name, length, frame, order,
    ''' bin, batch, window type and tooling code fill the fields, and the window type also becomes
    ''' the barcode.
    ''' </summary>
    Public Sub PrintTorroLioRhino245(ByVal CutlistID As Integer)

        '====================================================================
        '||  PrintTorroLioRhino245                                    ||
        '||  Purpose:  To print Work in Process Labels                     ||
        '====================================================================

        Try

            'Set Print Flag to FALSE
            Dim bColorLeft As Boolean = False
            Dim dLabelX As Double = 3.25
            Dim dLabelY As Double = -15
            Dim PrintJob As Integer
            Dim sCustomEdge As String = ""
            Dim sBarcodeInfo As String = ""
            Dim FurtherProcessing As String = ""
            Dim sSpreadBarLocation As String = ""
            Dim sOrderLineWindow As String = ""
            Dim sAddlProcessingItems As String = ""
            Dim sPrimaryTooling As String = ""
            Dim sSecondaryTooling As String = ""
            Dim sAssyInst As String = ""
            Dim CutLen As String
            Dim sPartLen As String = ""


            Dim sFlipCheck As String
            Dim iQty As Integer

            '******************************************
            '*      Send the Label Data to printer    *
            '******************************************

            'Get the Record
            Dim sSQL As String
            ' CutlistID is an Integer, so only digits are added to the query text.
            sSQL = "SELECT * FROM Cutlist WHERE PKey = " & CutlistID
            Dim dv As DataView
            dv = GetDataView(sSQL, DataDB, "", True)

            ' With no matching row, the user is told through OPTMSG and nothing is sent to the
            ' printer.
            If dv.Count = 0 Then
                Dim sMsg As String = "UNABLE TO PRINT LABEL. CUTLIST ID " & CutlistID & " NOT FOUND"
                OPTMSG(sMsg, False)
                Exit Sub
            End If

            ' These columns are assigned straight to String. A DBNull value throws
            ' InvalidCastException, which is caught below and shown as a printer error.
            Dim sPartName As String = dv(0)("Name")
            Dim sDescription As String = dv(0)("CutLength")
            ' This keeps the trimmed text after the first comma, so "A, B" gives "B". A value with
            ' no comma throws on index 1 and ends in the catch block.
            Dim sFrameName As String = dv(0)("FrameName").ToString.Split(",")(1).Trim

            Dim sBinID As String = dv(0)("BIN_INFO")
            Dim sToolingCode As String = dv(0)("ToolingCode")

            Dim sBatchNo As String = dv(0)("ProductLine")
            Dim sWindowType As String = dv(0)("QASetting1")
            ' This keeps only the text before the first space in Balance, so "1234 X" gives
            ' "1234".
            Dim sOrderNum As String = dv(0)("Balance").ToString.Split(" ")(0).Trim

            ' The CutLength text goes through the same Val and FRAC normalisation as the
            ' caller-supplied lengths in the other routines.
            sDescription = Trim(FRAC(Val(sDescription), False))

            'Six Line Option.  Print N for only 5 line-------------
            Dim NumLines As String
            Dim LabelLineNum As String

            'Label Size
            NumLines = "N" & vbCrLf

            '-----------------------------------------

            NumLines &= "Q100,28" & vbCrLf
            NumLines &= "q650" & vbCrLf
            NumLines &= "D9" & vbCrLf
            NumLines &= "ZB" & vbCrLf


            'CUT LENGTH RIGHT HAND SIDE
            If sDescription.Trim = "" Then sDescription = "0"

            '_______________________________________________________________________________________

            'CUTPART NAME
            NumLines &= "A" & dLabelY + 15 & ",1,0,4,1,1,N," & Chr(34) & sPartName & Chr(34) & vbCrLf

            ' The formatted length prints below the part name at horizontal 235 (-15 + 15 + 235),
            ' using the smaller font 3.
            NumLines &= "A" & dLabelY + 15 + 235 & ",1,0,3,1,1,N," & Chr(34) & sDescription & Chr(34) & vbCrLf

            'FRAME NAME
            NumLines &= "A" & dLabelY + 15 & ",32,0,4,1,1,N," & Chr(34) & sFrameName & Chr(34) & vbCrLf

            'ORDER NUMBER
            NumLines &= "A" & dLabelY + 15 & ",65,0,4,1,1,N," & Chr(34) & sOrderNum & Chr(34) & vbCrLf


            'BIN ID
            NumLines &= "A" & dLabelY + 550 & ",1,0,4,1,1,N," & Chr(34) & sBinID & Chr(34) & vbCrLf
            NumLines &= "A" & dLabelY + 550 & ",28,0,3,1,1,N," & Chr(34) & sBatchNo & Chr(34) & vbCrLf

            'SCREEN INSTRUCTION INFO
            NumLines &= "A" & dLabelY + 275 & ",65,0,3,1,1,N," & Chr(34) & sWindowType & Chr(34) & vbCrLf

            'BARCODE INFO
            If bPrintBarcode = True Then
                ' The barcode encodes QASetting1 at 205,22. The same value is printed as text
                ' beside it at 260,65.
                If NullCheckStr(sWindowType) <> "" Then NumLines &= "B" & dLabelY + 220 & ",22,0,1,2,1,40,N," & Chr(34) & sWindowType & Chr(34) & vbCrLf 'Barcode
            End If

            'PRINT DATE
            Dim sDateTime As String
            sDateTime = Now.ToString("M/d/yy")
            ' The date uses font 2 at horizontal 460, between the window type and the tooling code
            ' in the bottom row.
            NumLines &= "A" & dLabelY + 475 & ",65,0,2,1,1,N," & Chr(34) & sDateTime & Chr(34) & vbCrLf

            'TOOLING CODE
            NumLines &= "A" & dLabelY + 600 & ",65,0,3,1,1,N," & Chr(34) & sToolingCode & Chr(34) & vbCrLf


            '***********************************************
            PrintJob = 1
            '***********************************************
            '***********************************************
            NumLines &= "P" & PrintJob & vbCrLf
            '***********************************************

            SendStringToPrinter(PrinterName, NumLines)

        Catch ex As Exception
            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")


        End Try

    End Sub

    ''' <summary>
    ''' Prints a welder label for one Cutlist row. It decodes two packed size values from the third
    ''' "^" field of Remarks into a "W X H" description, and that whole field becomes the barcode
    ''' and order number.
    ''' </summary>
    Public Sub PrintTorroLioRhino245Welder(CutlistID As Integer)

        Try

            Dim bColorLeft As Boolean = False
            Dim dLabelX As Double = 3.25
            Dim dLabelY As Double = -15
            Dim PrintJob As Integer
            Dim sCustomEdge As String = ""
            Dim sBarcodeInfo As String = ""
            Dim FurtherProcessing As String = ""
            Dim sSpreadBarLocation As String = ""
            Dim sOrderLineWindow As String = ""
            Dim sAddlProcessingItems As String = ""
            Dim sPrimaryTooling As String = ""
            Dim sSecondaryTooling As String = ""
            Dim sAssyInst As String = ""
            Dim CutLen As String
            Dim sPartLen As String = ""
            Dim sPartWidth As String = ""
            Dim sPartDesc As String = ""



            'Get the Record
            Dim sSQL As String
            sSQL = "SELECT * FROM Cutlist WHERE PKey = " & CutlistID

            Dim dv As DataView
            dv = GetDataView(sSQL, DataDB, "", True)

            If dv.Count = 0 Then
                Dim sMsg As String = "UNABLE TO PRINT LABEL. CUTLIST ID " & CutlistID & " NOT FOUND"
                OPTMSG(sMsg, False)
                Exit Sub
            End If

            Dim sPartName As String = dv(0)("Name")
            Dim sPartLength As String = dv(0)("CutLength")
            Dim sBinID As String = dv(0)("BIN_INFO")
            Dim sToolingCode As String = dv(0)("ToolingCode")
            ' sOrderNum is the whole third "^" field. Remarks needs at least two "^" separators,
            ' or indexing throws and the catch block shows the printer error.
            Dim sOrderNum As String = dv(0)("Remarks").ToString.Split("^")(2)


            Dim RemarkItems() As String = dv(0)("Remarks").Split("^")

            ' The field must be at least 15 characters long. Characters 1 to 6 hold the first size
            ' and 7 to 12 the second, each made of three whole-number digits and three fraction
            ' digits.
            Dim sNotInto As String = RemarkItems(2).Substring(1, 6)
            Dim sNotWideInto As String = RemarkItems(2).Substring(7, 6)
            Dim sNotCod As String = RemarkItems(2).Substring(13, 2)

            ' The last three digits become a decimal string. For example, if the lookup gives 50,
            ' PadLeft turns it into "050" and the Single becomes 0.05 rather than 0.5.
            Dim dNotInto As Single = "." + CStr(NullCheckNum(sNotInto.Substring(3, 3), 0)).PadLeft(3, "0"c)
            Dim sNotIntoWhole As String
            Dim sNotInto32nd As String

            ' When FRAC gives something other than "0.0" for the fraction, the whole part and the
            ' formatted fraction are joined. Otherwise only the whole-number digits print.
            If FRAC(dNotInto, False).ToString <> "0.0" Then
                sNotIntoWhole = CStr(NullCheckNum(sNotInto.Substring(0, 3), 0))
                dNotInto = "." + CStr(NullCheckNum(sNotInto.Substring(3, 3), 0)).PadLeft(3, "0"c)
                sNotInto32nd = sNotIntoWhole & FRAC(dNotInto, False).ToString
            Else
                sNotInto32nd = CStr(NullCheckNum(sNotInto.Substring(0, 3), 0))
            End If

            ' The second size is decoded from characters 7 to 12 in exactly the same way as the
            ' first.
            Dim dNotWideInto As Single = "." + CStr(NullCheckNum(sNotWideInto.Substring(3, 3), 0)).PadLeft(3, "0"c)
            Dim sNotWideInto32nd As String
            Dim sNotWideIntoWhole As String

            If FRAC(dNotWideInto, False).ToString <> "0.0" Then
                sNotWideIntoWhole = CStr(NullCheckNum(sNotWideInto.Substring(0, 3), 0))
                dNotWideInto = "." + CStr(NullCheckNum(sNotWideInto.Substring(3, 3), 0)).PadLeft(3, "0"c)
                sNotWideInto32nd = sNotWideIntoWhole & FRAC(dNotWideInto, False).ToString
            Else
                sNotWideInto32nd = CStr(NullCheckNum(sNotWideInto.Substring(0, 3), 0))
            End If

            ' For example, "12" and "8" give 12 X 8\". The backslash lets the quote stay inside
            ' the quoted field and print as an inch mark.
            sPartDesc = sNotInto32nd & " X " & sNotWideInto32nd & "\" & Chr(34)

            sPartLength = Trim(FRAC(Val(sPartLength), False))


            'Six Line Option.  Print N for only 5 line-------------
            Dim NumLines As String
            Dim LabelLineNum As String
            'label Size
            NumLines = "N" & vbCrLf

            '-----------------------------------------
            NumLines &= "Q100,28" & vbCrLf
            NumLines &= "q650" & vbCrLf
            NumLines &= "D9" & vbCrLf
            NumLines &= "ZB" & vbCrLf

            'CUT PART NAME
            NumLines &= "A" & dLabelY + 15 & ",28,0,4,1,1,N," & Chr(34) & sPartName & Chr(34) & vbCrLf
            'BIN ID
            NumLines &= "A" & dLabelY + 575 & ",1,0,4,1,1,N," & Chr(34) & sBinID & Chr(34) & vbCrLf
            'SCREEN INSTRUCTION INFO
            NumLines &= "A" & dLabelY + 550 & ",65,0,3,1,1,N," & Chr(34) & "Welder" & Chr(34) & vbCrLf

            NumLines &= "A" & dLabelY + 15 & ",65,0,3,1,1,N," & Chr(34) & sToolingCode & Chr(34) & vbCrLf


            'BARCODE INFO
            If bPrintBarcode = True Then
                ' When enabled, the third Remarks field is encoded as a barcode at 205,2, with its
                ' readable copy at 230,45.
                If NullCheckStr(sOrderNum) <> "" Then NumLines &= "B" & dLabelY + 220 & ",2,0,1,2,1,40,N," & Chr(34) & sOrderNum & Chr(34) & vbCrLf 'Barcode
            End If
            'BARCODE INFO
            NumLines &= "A" & dLabelY + 245 & ",45,0,3,1,1,N," & Chr(34) & sOrderNum & Chr(34) & vbCrLf 'Barcode
            'PART DESCRIPTION
            NumLines &= "A" & dLabelY + 245 & ",65,0,3,1,1,N," & Chr(34) & sPartDesc & Chr(34) & vbCrLf

            '***********************************************
            PrintJob = 1

            '***********************************************
            '***********************************************
            NumLines &= "P" & PrintJob & vbCrLf
            '***********************************************

            SendStringToPrinter(PrinterName, NumLines)

        Catch ex As Exception
            ' Short Remarks, a missing column and a printer fault all end up here with the same
            ' message.
            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")

        End Try

    End Sub

End Module
