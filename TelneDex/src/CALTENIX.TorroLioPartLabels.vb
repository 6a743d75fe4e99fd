' Builds label command text for a line-oriented label printer and sends it as one string to the
' printer named by PrinterName. Each routine starts with the same setup commands, appends text
' fields (A), barcodes (B) and, for jambs, drawn lines (LS) at fixed dot coordinates shifted by a
' local offset, then ends with a print count of one. The two part-label routines first check the
' Extrusion table and hand off to PrintCustomLabel when a custom label is configured. Every
' routine uses the module-level PrinterName, and the part labels also read bPrintBarcode and
' GREEN. Runtime errors after a routine's error handler is set show a printer error box instead of
' propagating.
Imports System.Drawing.Printing

Partial Module CALTENIX

#Region "Printing"

    ''' <summary>
    ''' Prints one part label on 800-dot-wide stock: part, batch and bin on the top row, then
    ''' function and timestamp, formatted length, optional extension text, a remarks row and an
    ''' optional barcode of OrderLineWindow. RemField is a caret-delimited list; element 0 carries
    ''' extension data, and elements 4 and 5 feed printed rows.
    ''' </summary>
    Public Sub PrintTorroLioPartLabel(ByVal PartName As String, ByVal OrderName As String, ByVal sPartLen As String, ByVal BinID As String, ByVal RemField As String, ByVal Finish As String, ByVal sProductSeries As String, ByVal Qty As Integer, ByVal PartFunction As String, Optional ByVal CutlistID As Integer = -1, Optional ByVal CWBatch As String = "", Optional ByVal OrderLineWindow As String = "", Optional ByVal CartRow As String = "")
        Dim sText As String, bSuccess As Boolean = False, dX As Double, dY As Double, sF1 As String, sF2 As String, sF3 As String, sF4 As String
        Dim aLine() As String, aSt() As String, sFabShop As String, sPartDot As String, sJambSill As String, sJsill As String
        Dim sWindID As String = Left(OrderLineWindow, 6)
        Dim cdvTopBottomLabels, cdvLeftRightLabels As DataView
        Dim sPart As String, sDate As String
        Dim cdvExtrusionInfo As DataView

        ' Runs only when a cutlist ID is supplied. The first Extrusion row for this part decides:
        ' a CustomLabel other than empty or NONE sends the job to PrintCustomLabel instead of this
        ' layout. Single quotes in PartName are doubled so the name stays inside the SQL literal.
        If CutlistID <> -1 Then
            cdvExtrusionInfo = modDbsUtils.GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(PartName, "'", "''") & "'", modDbsUtils.DataDB, "", True)
            If cdvExtrusionInfo.Count > 0 Then
                If modDbsUtils.NullCheckStr(cdvExtrusionInfo.Item(0)("CustomLabel")) <> "" And
                       modDbsUtils.NullCheckStr(cdvExtrusionInfo.Item(0)("CustomLabel")) <> "NONE" Then
                    PrintCustomLabel(CutlistID)
                    Exit Sub
                End If
            End If
        End If

        ' From here any runtime error, including an index past the end of aRem or a failed send,
        ' jumps to PRINTER_ERR. The database lookup above runs before this handler is set.
        On Error GoTo PRINTER_ERR
        Dim aPartLen() As String

        ' The two extra carets add two empty elements, so aRem(5) exists whenever RemField has at
        ' least three carets: "a^b^c^d" becomes "a^b^c^d^^" and splits into six elements, the last
        ' two empty.
        RemField = RemField & "^^"
        Dim sRem As String
        Dim aRem() As String

        ' Val reads the leading number of the text, or 0 if there is none, before FRAC reformats
        ' it for printing.
        sPartLen = Trim(FRAC(Val(sPartLen), False))

        ' SELECT LABEL TEMPLATE
        sText = "N" & vbCrLf
        ' The preceding N clears the image buffer. Q sets the label length to 200 dots with a
        ' 28-dot gap, q sets the width in dots, D sets the print density and ZB sets the print
        ' direction.
        sText = sText & "Q200,28" & vbCrLf
        sText = sText & "q800" & vbCrLf
        sText = sText & "D9" & vbCrLf
        sText = sText & "ZB" & vbCrLf

        aRem = RemField.Split("^")
        sRem = aRem(0)

        sFabShop = Mfg


        dY = 2.75
        dX = 95

        sPartDot = ""
        sPartDot = PartName & " " & CWBatch & "-" & aRem(5) & " " & BinID

        ' Text fields take x, y, rotation, font, horizontal and vertical multipliers, N for normal
        ' (not reversed) and the quoted data. With dX = 95 this field starts at x = 120.
        sText = sText & "A" & dX + 25 & ",5,0,4,1,1,N,""" & sPartDot & """" & vbCrLf
        sText = sText & "A" & dX + 25 & ",35,0,4,1,1,N,""" & PartFunction & """" & vbCrLf
        Dim sPrintDate As String
        sPrintDate = Now.ToString("M/d/yyyy  h:mm tt")
        sText = sText & "A" & dX + 350 & ",35,0,2,1,1,N,""" & sPrintDate & """" & vbCrLf
        sText = sText & "A" & dX + 25 & ",70,0,4,1,1,N,""" & sPartLen & """" & vbCrLf

        ' Extension text prints only when RemField does not start with a caret and element 0
        ' starts with "1"; OrElse skips the first-character test when element 0 is empty. Example:
        ' element 0 "1\24.5,X" gives the chunk "1\24.5" and the extension "24.5", which goes
        ' through NullCheckNum and prints with "-A" appended.
        If Not (RemField(0).ToString() = "^" OrElse aRem(0)(0) <> "1") Then
            Dim aPartStr() As String
            aPartStr = aRem(0).Split(",")
            Dim sPartExt As String
            ' Needs a backslash in the first comma chunk; without one, index 1 fails and the error
            ' handler runs.
            sPartExt = aPartStr(0).Split("\")(1)
            Dim ExtStr As String
            ExtStr = NullCheckNum(sPartExt, 3)

            sText = sText & "A" & dX + 25 & ",105,0,4,1,1,N,""" & ExtStr & "-A""" & vbCrLf
        End If

        sPartDot = ""
        If (aRem.Count > 4) Then sPartDot = aRem(4) & "    "

        ' Only a series longer than six characters is shown, cut to its first six. "ABCDEFG"
        ' prints "ABCDEF", while a six-character series prints nothing.
        If sProductSeries.Length > 6 Then
            sPartDot = sPartDot & "             " & sProductSeries.Substring(0, 6)
        End If

        Select Case PartFunction
            Case "LEFT JAMB", "RIGHT JAMB"
                ' For jambs the row moves right to x = 185 to make room for an arrow. Two strokes
                ' run from the tip at (120,150) to (135,135) and (135,165), and a shaft runs from
                ' (125,145) to (170,145). Each is 10 dots thick, since LS takes start x,y,
                ' thickness and end x,y.
                sText = sText & "A" & dX + 90 & ",150,0,4,1,1,N,""" & sPartDot & """" & vbCrLf
                sText = sText & "LS" & dX + 25 & ",150,10," & dX + 40 & ",135" & vbCrLf
                sText = sText & "LS" & dX + 25 & ",150,10," & dX + 40 & ",165" & vbCrLf
                sText = sText & "LS" & dX + 30 & ",145,10," & dX + 75 & ",145" & vbCrLf
            Case Else
                sText = sText & "A" & dX + 25 & ",150,0,4,1,1,N,""" & sPartDot & """" & vbCrLf
        End Select

        If bPrintBarcode Then
            ' Barcode fields take x, y, rotation, type, narrow and wide bar widths, height, B for
            ' a human-readable line and the quoted data. Longer values get thinner bars so they
            ' fit: under 6 characters use widths 4/9 at x = 305, lengths from 6 up to GREEN minus
            ' one use 3/9 at x = 275, and longer values use 2/4 at x = 305.
            Select Case OrderLineWindow
                Case ""
                Case Else
                    If NullCheckStr(OrderLineWindow) <> "" Then
                        If OrderLineWindow.Length < 6 Then
                            sText = sText & "B" & dX + 210 & ",60,0,3,4,9,60,B,""" & OrderLineWindow & """" & vbCrLf
                        Else
                            If OrderLineWindow.Length > 5 And OrderLineWindow.Length < (GREEN) Then
                                sText = sText & "B" & dX + 180 & ",60,0,3,3,9,60,B,""" & OrderLineWindow & """" & vbCrLf
                            Else
                                sText = sText & "B" & dX + 210 & ",60,0,3,2,4,60,B,""" & OrderLineWindow & """" & vbCrLf
                            End If
                        End If
                    End If
            End Select
        End If
        ' The Qty argument is overwritten, so each call prints exactly one label.
        Qty = 1
        sText = sText & "P" & Qty & vbCrLf

        ' print line
        SendStringToPrinter(PrinterName, sText)

        Exit Sub

' Shows a message and returns; the label is not retried and the caller receives no error.
PRINTER_ERR:

        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Variant for 600-dot-wide stock with dX = -10, so left-column fields start at x = 5. It adds
    ''' QASettings2 to the top row at x = 420, prints up to two extension values, shows the full
    ''' product series and adds CustomInfo at the bottom. The custom-label check, RemField padding
    ''' and error handling work as in PrintTorroLioPartLabel.
    ''' </summary>
    Public Sub PrintTorroLioPartLabel645(ByVal PartName As String, ByVal OrderName As String, ByVal sPartLen As String, ByVal BinID As String, ByVal RemField As String, ByVal Finish As String, ByVal sProductSeries As String, ByVal Qty As Integer, ByVal PartFunction As String, Optional ByVal CutlistID As Integer = -1, Optional ByVal CWBatch As String = "", Optional ByVal OrderLineWindow As String = "", Optional ByVal CustomInfo As String = "", Optional ByVal QASettings2 As String = "")
        Dim sText As String, bSuccess As Boolean = False, dX As Double, dY As Double, sF1 As String, sF2 As String, sF3 As String, sF4 As String
        Dim aLine() As String, aSt() As String, sFabShop As String, sPartDot As String, sJambSill As String, sJsill As String
        Dim sWindID As String = Left(OrderLineWindow, 6)
        Dim cdvTopBottomLabels, cdvLeftRightLabels As DataView
        Dim sPart As String, sDate As String
        Dim cdvExtrusionInfo As DataView

        If CutlistID <> -1 Then
            cdvExtrusionInfo = modDbsUtils.GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(PartName, "'", "''") & "'", modDbsUtils.DataDB, "", True)
            If cdvExtrusionInfo.Count > 0 Then
                If modDbsUtils.NullCheckStr(cdvExtrusionInfo.Item(0)("CustomLabel")) <> "" And
                       modDbsUtils.NullCheckStr(cdvExtrusionInfo.Item(0)("CustomLabel")) <> "NONE" Then
                    PrintCustomLabel(CutlistID)
                    Exit Sub
                End If
            End If
        End If

        On Error GoTo PRINTER_ERR
        Dim aPartLen() As String

        RemField = RemField & "^^"
        Dim sRem As String
        Dim aRem() As String

        sPartLen = Trim(FRAC(Val(sPartLen), False))

        ' SELECT LABEL TEMPLATE
        sText = "N" & vbCrLf
        sText = sText & "Q200,28" & vbCrLf
        sText = sText & "q600" & vbCrLf
        sText = sText & "D9" & vbCrLf
        sText = sText & "ZB" & vbCrLf

        aRem = RemField.Split("^")
        sRem = aRem(0)

        sFabShop = Mfg


        dY = 2.75
        dX = -10

        sPartDot = ""
        sPartDot = PartName & " " & CWBatch & "-" & aRem(5) & " " & BinID

        sText = sText & "A" & dX + 15 & ",5,0,4,1,1,N,""" & sPartDot & """" & vbCrLf
        If QASettings2 <> "" Then
            sText = sText & "A" & dX + 430 & ",5,0,4,1,1,N,""" & QASettings2 & """" & vbCrLf
        End If
        sText = sText & "A" & dX + 15 & ",35,0,4,1,1,N,""" & PartFunction & """" & vbCrLf
        Dim sPrintDate As String
        sPrintDate = Now.ToString("M/d/yyyy  h:mm tt")
        sText = sText & "A" & dX + 350 & ",35,0,2,1,1,N,""" & sPrintDate & """" & vbCrLf
        sText = sText & "A" & dX + 15 & ",65,0,4,1,1,N,""" & sPartLen & """" & vbCrLf

        ' Uses the same gate as the 800-dot label, but each backslash-separated value after the
        ' first is a candidate. Only the first two print, at y = 95 and y = 115, each formatted by
        ' FRAC with True. Example: element 0 "1\24.5\12,X" prints the FRAC results for 24.5 and
        ' 12, while "1" alone prints none.
        If Not (RemField(0).ToString() = "^" OrElse aRem(0)(0) <> "1") Then
            Dim aPartStr() As String
            aPartStr = aRem(0).Split(",")
            Dim sPartExt() As String
            sPartExt = aPartStr(0).Split("\")
            For i = 1 To sPartExt.Count - 1
                If i = 1 Then
                    sText = sText & "A" & dX + 15 & ",95,0,3,1,1,N,""" & Trim(FRAC(Val(sPartExt(1)), True)) & """" & vbCrLf
                End If
                If i = 2 Then
                    sText = sText & "A" & dX + 15 & ",115,0,3,1,1,N,""" & Trim(FRAC(Val(sPartExt(2)), True)) & """" & vbCrLf
                    Exit For
                End If
            Next
        End If

        sPartDot = ""
        ' Element 4 of the remarks prints in the small font at y = 105, and only when it is not
        ' empty.
        If (aRem.Count > 4) Then
            sPartDot = aRem(4)
            If sPartDot <> "" Then
                sText = sText & "A" & dX + 15 & ",105,0,2,1,1,N,""" & sPartDot & """" & vbCrLf
            End If
        End If

        sPartDot = ""
        ' The whole series prints at x = 405, without the six-character cut used by the 800-dot
        ' label.
        sPartDot = sPartDot & sProductSeries
        Select Case PartFunction
            Case Else
                sText = sText & "A" & dX + 415 & ",130,0,2,1,1,N,""" & sPartDot & """" & vbCrLf
        End Select

        If bPrintBarcode Then
            Select Case OrderLineWindow
                Case ""
                Case Else
                    If NullCheckStr(OrderLineWindow) <> "" Then
                        ' Same length tiers as the 800-dot label, with x positions 190, 160 and
                        ' 190.
                        If OrderLineWindow.Length < 6 Then
                            sText = sText & "B" & dX + 200 & ",60,0,3,4,9,60,B,""" & OrderLineWindow & """" & vbCrLf
                        Else
                            If OrderLineWindow.Length > 5 And OrderLineWindow.Length < (GREEN) Then
                                sText = sText & "B" & dX + 170 & ",60,0,3,3,9,60,B,""" & OrderLineWindow & """" & vbCrLf
                            Else
                                sText = sText & "B" & dX + 200 & ",60,0,3,2,4,60,B,""" & OrderLineWindow & """" & vbCrLf
                            End If
                        End If
                    End If
            End Select
        End If
        ' CustomInfo, when given, fills the bottom row at y = 150.
        If CustomInfo <> "" Then
            sText = sText & "A" & dX + 15 & ",150,0,2,1,1,N,""" & CustomInfo & """" & vbCrLf
        End If

        Qty = 1
        sText = sText & "P" & Qty & vbCrLf

        ' print line
        SendStringToPrinter(PrinterName, sText)

        Exit Sub

PRINTER_ERR:

        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Prints a label holding only QASettings2: a barcode at x = 5 when bPrintBarcode is set, using
    ''' the same length tiers, and the value as text at y = 150. An empty QASettings2 still sends a
    ''' label with no fields.
    ''' </summary>
    Public Sub PrintTorroLioPartLabel645BCode(ByVal QASettings2 As String)
        Dim sText As String, dX As Double
        dX = -10
        On Error GoTo PRINTER_ERR
        ' SELECT LABEL TEMPLATE
        sText = "N" & vbCrLf
        sText = sText & "Q200,28" & vbCrLf
        sText = sText & "q600" & vbCrLf
        sText = sText & "D9" & vbCrLf
        sText = sText & "ZB" & vbCrLf

        If bPrintBarcode Then
            Select Case QASettings2
                Case ""
                Case Else
                    If NullCheckStr(QASettings2) <> "" Then
                        If QASettings2.Length < 6 Then
                            sText = sText & "B" & dX + 15 & ",60,0,3,4,9,60,B,""" & QASettings2 & """" & vbCrLf
                        Else
                            If QASettings2.Length > 5 And QASettings2.Length < (GREEN) Then
                                sText = sText & "B" & dX + 15 & ",60,0,3,3,9,60,B,""" & QASettings2 & """" & vbCrLf
                            Else
                                sText = sText & "B" & dX + 15 & ",60,0,3,2,4,60,B,""" & QASettings2 & """" & vbCrLf
                            End If
                        End If
                    End If
            End Select
        End If

        If QASettings2 <> "" Then
            sText = sText & "A" & dX + 15 & ",150,0,2,1,1,N,""" & QASettings2 & """" & vbCrLf
        End If

        sText = sText & "P" & 1 & vbCrLf

        ' print line
        SendStringToPrinter(PrinterName, sText)

        Exit Sub

PRINTER_ERR:

        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Prints a part label with part name, length and finish in the left column at x = 10, order,
    ''' project and function at x = 210, a barcode built from those values, and the print time. No
    ''' Extrusion lookup or bPrintBarcode switch applies here.
    ''' </summary>
    Public Sub PrintZENVAVIORhino100(ByVal PartName As String, ByVal sPartLen As String, ByVal sFinish As String, ByVal sOrderName As String, ByVal PartFunction As String, ByVal sPrjName As String)
        Dim sText As String, bSuccess As Boolean = False, dX As Double, dY As Double, dVerUnits As Double, dHorUnits As Double
        Dim sPartLen2 As String, sPartFin As String, sQRCodeText As String
        Dim sPrintDate As String
        Dim Printer As System.Drawing.Printing.PrintDocument
        Dim pageSettings As System.Drawing.Printing.PageSettings
        Dim nQty As Integer

        On Error GoTo PRINTER_ERR

        dX = 3.25
        ' dY is added to the x coordinate of every field below.
        dY = -15

        sText = "N" & vbCrLf
        sText = sText & "Q200,28" & vbCrLf
        sText = sText & "q800" & vbCrLf
        sText = sText & "D9" & vbCrLf
        sText = sText & "ZB" & vbCrLf

        sText = sText & "A" & dY + 25 & ",5,0,4,1,1,N,""" & PartName & """" & vbCrLf

        ' A blank length prints as "0" and contributes "0" to the barcode.
        If Trim(sPartLen) = "" Then
            sPartLen = "0"
        End If

        sText = sText & "A" & dY + 25 & ",45,0,4,1,1,N,""" & sPartLen & """" & vbCrLf
        sText = sText & "A" & dY + 25 & ",85,0,4,1,1,N,""" & sFinish & """" & vbCrLf

        sText = sText & "A" & dY + 225 & ",5,0,4,1,1,N,""" & sOrderName & """" & vbCrLf
        sText = sText & "A" & dY + 225 & ",45,0,4,1,1,N,""" & sPrjName & """" & vbCrLf
        sText = sText & "A" & dY + 225 & ",85,0,4,1,1,N,""" & PartFunction & """" & vbCrLf

        ' Dots are removed for the barcode only, while the label text keeps them. Project "P1",
        ' part "AB", length "12.5" and finish "W" encode as "P1AB125W".
        sPartLen2 = Replace(sPartLen, ".", "")
        sQRCodeText = sPrjName & PartName & sPartLen2 & sFinish
        ' Barcode type code 1 at x = 10, y = 115, 40 dots high. N means no human-readable line
        ' prints under it.
        sText = sText & "B" & dY + 25 & ",115,0,1,3,1,40,N,""" & sQRCodeText & """" & vbCrLf

        sPrintDate = Now.ToString("M/d/yyyy h:mm tt")

        sText = sText & "A" & dY + 25 & ",160,0,3,1,1,N,""" & sPrintDate & """" & vbCrLf

        ' One copy per call.
        nQty = 1
        sText = sText & "P" & nQty & vbCrLf

        ' print line
        SendStringToPrinter(PrinterName, sText)

        Exit Sub

PRINTER_ERR:

        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub

    End Sub

#End Region

End Module
