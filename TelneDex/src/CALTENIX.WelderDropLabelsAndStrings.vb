' Builds label command strings for welder, drop and row-divider labels and sends each one to the
' printer named in PrinterName through SendStringToPrinter. Each print routine starts with a fixed
' block of setup lines, appends quoted text fields (A lines) and an optional barcode (B line) at
' absolute dot positions, ends with a P line, and sends the whole string in a single call.
' Module-level settings are read throughout: Mfg, Demo, bPrintBarcode and bIsDeveloperComputer.
' Two estimators read the printer's horizontal resolution and convert a characters-per-inch rate
' per font code into inches or dots. The remaining functions are string helpers built on one-based
' InStr and Mid.
Option Strict Off
Option Explicit On
Imports System.Math
Imports VB = Microsoft.VisualBasic
Partial Module CALTENIX



    ''' <summary>
    ''' Prints one welder label with the part name, a dimension line decoded from the third
    ''' caret-separated field of RemField, CWBatch, BinID and an optional barcode. If CutlistID is
    ''' given and the part's Extrusion row names a custom label, printing is handed to
    ''' PrintCustomLabel instead.
    ''' </summary>
    Public Sub PrintTorroLioWelderLabel(ByVal PartName As String, ByVal OrderName As String, ByVal sPartLen As String, _
                                      ByVal BinID As String, ByVal RemField As String, ByVal Finish As String, _
                                       ByVal sProductSeries As String, ByVal Qty As Integer, ByVal PartFunction As String, _
                                       Optional ByVal CutlistID As Integer = -1, Optional ByVal CWBatch As String = "", _
                                       Optional ByVal OrderLineWindow As String = "", Optional ByVal CartRow As String = "")
        Dim OnlyBarcode As Boolean = False

        Dim LineThickness As Double
        Dim PartNameScale As Double
        Dim LabelUpper As String
        Dim LabelLower As String
        Dim CurrentPOF As String
        Dim BarCode As String

        Dim LabelUpperArray() As String

        ' The default of -1 skips the database lookup entirely. A CustomLabel of "" or "NONE"
        ' means the standard layout below is used.
        If CutlistID <> -1 Then
            Dim dvExtrusion As DataView
            ' Single quotes in the part name are doubled so the name can sit inside the quoted SQL
            ' literal.
            dvExtrusion = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(PartName, "'", "''") & "'", modDbsUtils.DataDB, "", True)
            If dvExtrusion.Count > 0 Then
                If NullCheckStr(dvExtrusion(0)("CustomLabel")) <> "" And _
                NullCheckStr(dvExtrusion(0)("CustomLabel")) <> "NONE" Then

                    PrintCustomLabel(CutlistID)
                    Exit Sub
                End If
            End If
        End If

        ' The handler is armed only after the custom-label lookup, so errors raised by that lookup
        ' are not routed to PrintError.
        On Error GoTo PrintError

        ' Appending two carets guarantees that Split returns at least three elements, so index 2
        ' always exists. For example, "A" becomes "A^^" and splits to "A", "", "". "X^Y^Z" becomes
        ' "X^Y^Z^^" and index 2 is "Z".
        RemField = RemField & "^^"

        Dim Xas As Single

Retry1:
        Xas = Val(sPartLen)
        sPartLen = Trim$(FRAC(Xas, False))

        ' The command text is accumulated in CurrentPOF and is only sent after every field has
        ' been appended. Nothing reaches the printer if an error occurs partway through.
        CurrentPOF = "N" & vbCrLf
        CurrentPOF = CurrentPOF & "Q200,28" & vbCrLf
        CurrentPOF = CurrentPOF & "q800" & vbCrLf
        CurrentPOF = CurrentPOF & "D9" & vbCrLf
        CurrentPOF = CurrentPOF & "ZB" & vbCrLf

        LabelUpperArray = RemField.Split("^")

        LabelUpper = LabelUpperArray(0)
        LabelLower = Mfg


        Dim photoeyeOffsetDistance = 2.75

        Dim labelTop As Double = 95


        Dim fromStop As String = ""

        ' The barcode is printed only when the module flag bPrintBarcode is set and the third
        ' field is not empty.
        If bPrintBarcode Then


            BarCode = LabelUpperArray(2)
            If NullCheckStr(BarCode) <> "" Then

                ' The barcode length picks both the position and the size parameters. Up to 5
                ' characters and 6 to 10 characters print at x = labelTop + 220 = 315, with
                ' different sizes. With 11 or more characters, the barcode moves to x = labelTop +
                ' 25 = 120.
                If BarCode.Length < 6 Then 'OrderID only
                    CurrentPOF = CurrentPOF & "B" & labelTop + 220 & ",5,0,3,4,9,48,B,""" & BarCode & """" & vbCrLf 'OrderID
                Else
                    If BarCode.Length > 5 And BarCode.Length < 11 Then 'OrderID only
                        CurrentPOF = CurrentPOF & "B" & labelTop + 220 & ",5,0,3,3,7,48,B,""" & BarCode & """" & vbCrLf 'OrderID
                    Else
                        CurrentPOF = CurrentPOF & "B" & labelTop + 25 & ",5,0,3,2,4,55,B,""" & BarCode & """" & vbCrLf
                    End If
                End If


            End If

        End If

        ' The part name is printed at the same horizontal position, 120, as a long barcode, but on
        ' its own vertical row.
        CurrentPOF = CurrentPOF & "A" & labelTop + 25 & ",100,0,4,1,1,N,""" & PartName & """" & vbCrLf

        ' The third field is read as fixed columns: characters 1–6 are the length and 7–12 the
        ' width, each three whole digits followed by three thousandths digits. Characters 13–14
        ' follow. A field shorter than 15 characters makes Substring throw, and control goes to
        ' PrintError.
        Dim dlen As String = LabelUpperArray(2).Substring(1, 6)
        Dim wid As String = LabelUpperArray(2).Substring(7, 6)
        Dim qty2 As String = LabelUpperArray(2).Substring(13, 2)

        ' The last three digits are rebuilt as ".ddd" and passed to FRAC. When FRAC returns
        ' anything other than "0.0", its text is appended directly after the whole number.
        ' Otherwise only the whole number from the first three digits is shown.
        If FRAC("." & CInt(NullCheckNum(dlen.Substring(3, 3), 0)).ToString("000"), False).ToString <> "0.0" Then
            Dim wholeDlen As String = NullCheckNum(dlen.Substring(0, 3), 0)
            Dim fracDlen As String = FRAC("." & CInt(NullCheckNum(dlen.Substring(3, 3), 0)).ToString("000"), False).ToString
            dlen = wholeDlen & fracDlen
        Else
            dlen = NullCheckNum(dlen.Substring(0, 3), 0)
        End If

        ' The width uses the same whole-plus-thousandths decoding as the length above.
        If FRAC("." & CInt(NullCheckNum(wid.Substring(3, 3), 0)).ToString("000"), False).ToString <> "0.0" Then
            Dim wholeWid As String = NullCheckNum(wid.Substring(0, 3), 0)
            Dim fracWid As String = FRAC("." & CInt(NullCheckNum(wid.Substring(3, 3), 0)).ToString("000"), False).ToString
            wid = wholeWid & fracWid
        Else
            wid = NullCheckNum(wid.Substring(0, 3), 0)
        End If


        ' The decoded dimensions print as, for example, "12 X 8" on the same row as CWBatch and
        ' the bin.
        CurrentPOF = CurrentPOF & "A" & labelTop + 125 & ",140,0,4,1,1,N,""" & dlen & " X " & wid & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & labelTop + 25 & ",140,0,4,1,1,N,""" & CWBatch & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & labelTop + 250 & ",140,0,4,1,1,N,""" & BinID & "       WELDER""" & vbCrLf

        Dim dtn As String
        dtn = Now.ToString("M/d/yyyy  h:mm tt")

        ' The caller's Qty is overwritten, so each call prints exactly one label.
        Qty = 1

        CurrentPOF = CurrentPOF & "P" & Qty & vbCrLf 'Print Now
        SendStringToPrinter(PrinterName, CurrentPOF)

        Exit Sub

PrintError:
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub

        Resume
    End Sub

    ''' <summary>
    ''' Splits a shared line between two texts printed in different fonts. FirstText is truncated in
    ''' place and gets SeparatorText appended. SecondPositionDOTS receives the dot position where
    ''' the second text should start. Character widths come from fixed characters-per-inch rates per
    ''' font code and printer resolution, so the result is an estimate.
    ''' </summary>
    Private Sub GetLabelSplitParameters(ByRef FirstText As String, ByVal FirstFontCode As Integer, ByVal SecondText As String, ByVal SecondFontCode As Integer, ByRef SecondPositionDOTS As Integer, ByVal UsableSpaceInches As Double, ByVal SeparatorText As String)
        ''* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        ''* This Sub takes a label's text strings, font codes, and usable area in inches and return suitable     *
        ''* parameters for the label template. * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        ''* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        On Error GoTo ErrorHandler

        Dim FirstFontDots As Double
        Dim SecondFontDots As Double

        Dim FirstFontCodeToUse As Integer
        Dim SecondFontCodeToUse As Integer

        Dim FirstTextIndex As Double
        Dim SecondTextIndex As Double

        Dim FirstTextEstimatedLengthInches As Double
        Dim SecondTextestimatedLengthInches As Double

        Dim PrinterDotsPerInchX As Integer

        ' The horizontal resolution comes from the default page settings of PrinterName. It
        ' selects between the two rate tables below.
        Dim myDoc As New System.Drawing.Printing.PrintDocument
        myDoc.PrinterSettings.PrinterName = PrinterName
        PrinterDotsPerInchX = myDoc.DefaultPageSettings.PrinterResolution.X

        myDoc.Dispose()
        myDoc = Nothing


        ' The loop runs twice so the same rate table serves both font codes. Pass 0 fills
        ' FirstTextIndex and pass 1 fills SecondTextIndex.
        For intLoopVariable As Integer = 0 To 1

            If intLoopVariable = 0 Then
                FirstFontCodeToUse = FirstFontCode
            Else
                FirstFontCodeToUse = SecondFontCode
            End If

            ' The values are characters per inch. Printers at 204 dpi or less use the first
            ' figure. A code outside 1 to 5 leaves the rate unchanged from the previous pass, or
            ' zero on the first pass.
            Select Case FirstFontCodeToUse
                Case 1
                    If PrinterDotsPerInchX <= 204 Then
                        FirstFontDots = 20.3
                    Else
                        FirstFontDots = 25
                    End If
                Case 2
                    If PrinterDotsPerInchX <= 204 Then
                        FirstFontDots = 16.9
                    Else
                        FirstFontDots = 18.75
                    End If
                Case 3
                    If PrinterDotsPerInchX <= 204 Then
                        FirstFontDots = 14.5
                    Else
                        FirstFontDots = 15
                    End If
                Case 4
                    If PrinterDotsPerInchX <= 204 Then
                        FirstFontDots = 12.7
                    Else
                        FirstFontDots = 12.5
                    End If
                Case 5
                    If PrinterDotsPerInchX <= 204 Then
                        FirstFontDots = 5.6
                    Else
                        FirstFontDots = 6.25
                    End If
            End Select

            If intLoopVariable = 0 Then
                FirstTextIndex = FirstFontDots
            Else
                SecondTextIndex = FirstFontDots
            End If
        Next

        ' A missing second text is treated as empty so that Length and Left below work.
        If SecondText Is Nothing Then SecondText = ""


        Dim iTest1 As Integer
        Dim iTest2 As Integer
        iTest1 = FirstText.Length
        iTest2 = SecondText.Length

        ' The first estimate includes the separator because the separator is printed after the
        ' first text.
        FirstTextEstimatedLengthInches = (iTest1 + SeparatorText.Length) / FirstTextIndex
        SecondTextestimatedLengthInches = (iTest2) / SecondTextIndex


        ' Each text is first limited to half the space. Then any unused half is given to the other
        ' text. Example: with 4 inches, 12.5 characters per inch, 7 characters plus a 3-character
        ' separator, and 60 characters, the first text needs 0.8 inches. The second is capped at 2
        ' inches and then raised to 4 − 0.8 = 3.2.
        If FirstTextEstimatedLengthInches > UsableSpaceInches / 2 Then FirstTextEstimatedLengthInches = UsableSpaceInches / 2
        If SecondTextestimatedLengthInches > UsableSpaceInches / 2 Then SecondTextestimatedLengthInches = UsableSpaceInches / 2
        If FirstTextEstimatedLengthInches < UsableSpaceInches / 2 Then SecondTextestimatedLengthInches = UsableSpaceInches - FirstTextEstimatedLengthInches
        If SecondTextestimatedLengthInches < UsableSpaceInches / 2 Then FirstTextEstimatedLengthInches = UsableSpaceInches - SecondTextestimatedLengthInches

        ' Inches are converted back to character counts and capped at the real lengths. In the
        ' example, the first count is floor(0.8 × 12.5) − 3 = 7 and the second is floor(3.2 ×
        ' 12.5) = 40.
        iTest1 = Math.Floor(FirstTextEstimatedLengthInches * FirstTextIndex) - SeparatorText.Length
        If iTest1 > FirstText.Length Then iTest1 = FirstText.Length
        iTest2 = Math.Floor(SecondTextestimatedLengthInches * SecondTextIndex)
        If iTest2 > SecondText.Length Then iTest2 = SecondText.Length
        ' The position is the dot width of the first text plus separator, with a 25-dot margin
        ' added. At 300 dpi in the example, this is 300 × 10 / 12.5 + 25 = 265.
        SecondPositionDOTS = PrinterDotsPerInchX * ((iTest1 + SeparatorText.Length) / FirstTextIndex) + 25

        ' A negative count, possible when the first text gets less room than the separator needs,
        ' leaves FirstText unchanged.
        If iTest1 > -1 Then
            FirstText = Left(FirstText, iTest1) & SeparatorText
        End If
        SecondText = Left(SecondText, iTest2)

        Exit Sub

' On a developer computer, a missing printer setting is ignored silently and the ByRef outputs
' keep whatever values they had. Any other error is shown through SafelyDisplayError.
ErrorHandler:
        Dim numDots As Integer
        If Err.Description.Contains("Settings to access printer") AndAlso bIsDeveloperComputer Then
            numDots = 1
        Else
            numDots = 0
        End If
        If numDots Then
        Else
            SafelyDisplayError(Err.Description, "")
        End If
    End Sub

    ''' <summary>
    ''' Estimates the printed width of LabelText in printer dots as resolution × length ÷ characters
    ''' per inch. It uses the same per-font rates as GetLabelSplitParameters.
    ''' </summary>
    Private Function GetLabelTextDots(ByRef LabelText As String, ByVal FontCode As Integer) As Integer
        'This function uses the instantaneous printer information to estimate the size that a string of text will be.  This function
        'is not entirely accurate because SATO printer fonts are different sizes each, with varying text spacing.

        On Error GoTo ErrorHandler

        Dim FirstFontDots As Double

        Dim FirstTextEstimatedLengthInches As Double
        Dim FirstTextIndex As Integer

        Dim PrinterDotsPerInchX As Integer

        Dim myDoc As New System.Drawing.Printing.PrintDocument
        myDoc.PrinterSettings.PrinterName = PrinterName
        PrinterDotsPerInchX = myDoc.DefaultPageSettings.PrinterResolution.X

        myDoc.Dispose()
        myDoc = Nothing

        ' A font code outside 1 to 5 leaves the rate at zero. The division then overflows the
        ' Integer result, and the handler returns 0.
        Select Case FontCode
            Case 1
                If PrinterDotsPerInchX <= 204 Then
                    FirstFontDots = 20.3
                Else
                    FirstFontDots = 25
                End If
            Case 2
                If PrinterDotsPerInchX <= 204 Then
                    FirstFontDots = 16.9
                Else
                    FirstFontDots = 18.75
                End If
            Case 3
                If PrinterDotsPerInchX <= 204 Then
                    FirstFontDots = 14.5
                Else
                    FirstFontDots = 15
                End If
            Case 4
                If PrinterDotsPerInchX <= 204 Then
                    FirstFontDots = 12.7
                Else
                    FirstFontDots = 12.5
                End If
            Case 5
                If PrinterDotsPerInchX <= 204 Then
                    FirstFontDots = 5.6
                Else
                    FirstFontDots = 6.25
                End If
        End Select


        Dim iTest1 As Integer
        Dim iTest2 As Integer
        iTest1 = LabelText.Length


        FirstTextEstimatedLengthInches = (iTest1 / FirstFontDots)


        Dim numDots As Integer
        ' Example: 20 characters in font 2 at 203 dpi gives 20 / 16.9 ≈ 1.183 inches, and 203 ×
        ' 1.183 rounds to 240 dots.
        numDots = PrinterDotsPerInchX * FirstTextEstimatedLengthInches
        Return numDots

' Every error returns 0. The message is shown unless this is a developer computer and the error
' concerns invalid printer settings.
ErrorHandler:
        If bIsDeveloperComputer AndAlso Err.Description.Contains("are not valid") Then
            numDots = 1
        Else
            numDots = 0
        End If
        If numDots Then
            Return 0
        Else
            SafelyDisplayError(Err.Description, "")
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Prints a drop label showing the rack, material, finish, drop length, bin, an optional
    ''' project name, and a line with Mfg and the current date and time.
    ''' </summary>
    Public Sub PrintDropLabel(ByVal Material As String, ByVal Finish As String, _
                              ByVal DropLength As Single, ByVal Rack As String, ByVal Bin As Integer, Optional ByVal ProjectName As String = "")


        On Error GoTo PrintError

        Dim CurrentPOF As String

        ' The command string begins with a blank line before the setup lines.
        ' PrintTorroLioWelderLabel does not add this line.
        CurrentPOF = vbCrLf

        CurrentPOF = CurrentPOF & "N" & vbCrLf
        CurrentPOF = CurrentPOF & "Q200,28" & vbCrLf
        CurrentPOF = CurrentPOF & "q800" & vbCrLf
        CurrentPOF = CurrentPOF & "D6" & vbCrLf
        CurrentPOF = CurrentPOF & "ZB" & vbCrLf

        CurrentPOF = CurrentPOF & "A" & "20" & ",7,0,3,2,2,N,""" & "DROP - " & Rack & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & "20" & ",65,0,2,2,2,N,""" & Material & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & "20" & ",115,0,1,2,2,N,""" & Finish & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & "500" & ",60,0,3,2,2,R,""" & DropLength & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & "620" & ",10,0,2,2,2,N,""" & "BIN: " & Bin & """" & vbCrLf

        If ProjectName <> "" Then
            CurrentPOF = CurrentPOF & "A" & "20" & ",142,0,3,1,1,N,""" & ProjectName & """" & vbCrLf
        End If

        Dim DateTime As String

        ' Format with an empty format string gives the default date text. Time is printed in
        ' 24-hour form.
        DateTime = Mfg & " " & Format(Today, "") & "  " & Format(TimeOfDay, "HH:mm")
        CurrentPOF = CurrentPOF & "A" & "20" & ",165,0,3,1,1,N,""" & DateTime & """" & vbCrLf

        CurrentPOF = CurrentPOF & "P1" & vbCrLf 'Print Now

        SendStringToPrinter(PrinterName, CurrentPOF)


        Exit Sub

' In Demo mode, send failures are ignored without a message.
PrintError:
        If (Demo = False) Then

            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        End If
    End Sub


    ''' <summary>
    ''' Variant of PrintDropLabel for a narrower print width. The fields are rearranged so the bin
    ''' sits on the top row beside the rack.
    ''' </summary>
    Public Sub PrintCWDropLabel(ByVal Material As String, ByVal Finish As String, _
                             ByVal DropLength As Single, ByVal Rack As String, _
                             ByVal Bin As Integer, Optional ByVal ProjectName As String = "")

        Dim xa As Double
        ' Every x position is offset by xa. For example, xa + 20 prints at 5, xa + 360 at 345, and
        ' xa + 400 at 385.
        xa = -15
        On Error GoTo PrintError

        Dim CurrentPOF As String

        CurrentPOF = vbCrLf

        CurrentPOF = CurrentPOF & "N" & vbCrLf
        CurrentPOF = CurrentPOF & "Q200,28" & vbCrLf
        CurrentPOF = CurrentPOF & "q600" & vbCrLf
        CurrentPOF = CurrentPOF & "D6" & vbCrLf
        CurrentPOF = CurrentPOF & "ZB" & vbCrLf

        CurrentPOF = CurrentPOF & "A" & xa + 20 & ",7,0,2,2,2,N,""" & "DROP - " & Rack & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & xa + 20 & ",65,0,2,2,2,N,""" & Material & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & xa + 20 & ",115,0,1,2,2,N,""" & Finish & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & xa + 360 & ",60,0,3,2,2,R,""" & DropLength & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & xa + 400 & ",7,0,2,2,2,N,""" & "BIN: " & Bin & """" & vbCrLf
        If ProjectName <> "" Then
            CurrentPOF = CurrentPOF & "A" & xa + 20 & ",135,0,3,1,1,N,""" & ProjectName & """" & vbCrLf
        End If


        Dim DateTime As String

        DateTime = Mfg & " " & Format(Today, "") & "  " & Format(TimeOfDay, "HH:mm")
        CurrentPOF = CurrentPOF & "A" & xa + 20 & ",165,0,3,1,1,N,""" & DateTime & """" & vbCrLf

        CurrentPOF = CurrentPOF & "P1" & vbCrLf 'Print Now

        SendStringToPrinter(PrinterName, CurrentPOF)
        Exit Sub

PrintError:
        If (Demo = False) Then

            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        End If
    End Sub

    ''' <summary>
    ''' Variant for a shorter label that uses smaller fonts, with material, length and date in one
    ''' column and project, finish and bin to the right.
    ''' </summary>
    Public Sub PrintCW100DropLabel(ByVal Material As String, ByVal Finish As String, _
                            ByVal DropLength As Single, ByVal Rack As String, ByVal Bin As Integer, _
                            Optional ByVal ProjectName As String = "")

        Dim xa As Double
        xa = -15
        On Error GoTo PrintError

        Dim CurrentPOF As String

        CurrentPOF = vbCrLf

        CurrentPOF = CurrentPOF & "N" & vbCrLf
        CurrentPOF = CurrentPOF & "Q100,28" & vbCrLf
        CurrentPOF = CurrentPOF & "q650" & vbCrLf
        CurrentPOF = CurrentPOF & "D6" & vbCrLf
        CurrentPOF = CurrentPOF & "ZB" & vbCrLf

        CurrentPOF = CurrentPOF & "A" & xa + 25 & ",1,0,3,1,1,N,""" & "DROP - " & Rack & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & xa + 25 & ",28,0,4,1,1,N,""" & Material & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & xa + 25 & ",55,0,4,1,1,N,""" & DropLength & """" & vbCrLf
        ' Unlike the other drop labels, the project field is always sent, and it prints blank when
        ' ProjectName is empty.
        CurrentPOF = CurrentPOF & "A" & xa + 330 & ",1,0,3,1,1,N,""" & ProjectName & """" & vbCrLf

        CurrentPOF = CurrentPOF & "A" & xa + 210 & ",28,0,4,1,1,N,""" & Finish & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & xa + 450 & ",25,0,4,1,1,R,""" & Bin & """" & vbCrLf

        Dim DateTime As String
        DateTime = Mfg & " " & Format(Today, "") & "  " & Format(TimeOfDay, "HH:mm")
        CurrentPOF = CurrentPOF & "A" & xa + 175 & ",55,0,3,1,1,N,""" & DateTime & """" & vbCrLf

        CurrentPOF = CurrentPOF & "P1" & vbCrLf 'Print Now

        SendStringToPrinter(PrinterName, CurrentPOF)
        Exit Sub

PrintError:
        If (Demo = False) Then

            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        End If
    End Sub


    ''' <summary>
    ''' Prints a separator label marking a pattern number and row number, followed by the date and
    ''' time.
    ''' </summary>
    Public Sub PrintUnloaderRowDivider(ByVal PatternNumber As Integer, ByVal RowNumber As Integer)


        On Error GoTo PrintError

        Dim CurrentPOF As String

        CurrentPOF = vbCrLf

        CurrentPOF = CurrentPOF & "N" & vbCrLf
        CurrentPOF = CurrentPOF & "Q200,28" & vbCrLf
        CurrentPOF = CurrentPOF & "q800" & vbCrLf
        CurrentPOF = CurrentPOF & "D6" & vbCrLf
        CurrentPOF = CurrentPOF & "ZB" & vbCrLf

        CurrentPOF = CurrentPOF & "A" & "42" & ",15,0,3,2,2,N,""" & "   *** ROW DIVIDER ***" & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & "40" & ",65,0,2,2,2,N,""" & "PATTERN - " & PatternNumber.ToString & """" & vbCrLf
        CurrentPOF = CurrentPOF & "A" & "40" & ",115,0,2,2,2,N,""" & "ROW - " & RowNumber.ToString & """" & vbCrLf


        Dim DateTime As String

        ' This label's date line omits Mfg, unlike the drop labels.
        DateTime = Format(Today, "") & "  " & Format(TimeOfDay, "HH:mm")
        CurrentPOF = CurrentPOF & "A" & "40" & ",160,0,3,1,1,N,""" & DateTime & """" & vbCrLf

        CurrentPOF = CurrentPOF & "P1" & vbCrLf 'Print Now

        SendStringToPrinter(PrinterName, CurrentPOF)
        Exit Sub

PrintError:
        If (Demo = False) Then

            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        End If

    End Sub

	''' <summary>
	''' Returns the rightmost K1 characters of C_, or "" when K1 is zero or negative. For example,
	''' rit_("ABCDE", 2) takes Mid from position 4 for 2 characters and returns "DE".
	''' </summary>
	Private Function rit_(ByRef C_ As String, ByVal K1 As Integer) As String
		'
		rit_ = "" ' CLEAR THE DUMMY
		If K1 > 0 Then rit_ = VB.Mid(C_, VB.Len(C_) - K1 + 1, K1)
	End Function
	''' <summary>
	''' Returns the leftmost K1 characters of C_, or "" when K1 is zero or negative.
	''' </summary>
	Private Function lef_(ByRef C_ As String, ByVal K1 As Integer) As String
		'
		lef_ = "" ' CLEAR THE DUMMY
		If K1 > 0 Then lef_ = VB.Mid(C_, 1, K1)
	End Function
	
	''' <summary>
	''' When the two values are equal, C8 is returned.
	''' </summary>
	Function LargerOf(ByVal C9 As Integer, ByVal C8 As Integer) As Integer
        ' This function returns the larger of two numbers.
        On Error GoTo ExitFunction
11760:
        If C9 > C8 Then
            LargerOf = C9
        Else
            LargerOf = C8
        End If
' A normal run also falls through this label. Err.Number is 0 then, so no message is shown.
ExitFunction:
        If Err.Number Then
            SafelyDisplayError(Err.Description, "")
        End If
        Exit Function

        Resume
        Resume Next
    End Function
	
	''' <summary>
	''' Each search restarts one character after the previous match's start, so overlapping matches
	''' are counted. For example, "AA" in "AAAA" counts 3. Comparison is case-sensitive.
	''' </summary>
	Function C_COUNT(ByRef List As String, ByRef C As String) As Integer

        'RESULT~ Returns a count of occurances of a to be found string
        'RESULT~ within a larger string

        On Error GoTo ExitFunction
        Dim C9 As Integer

        'USE AS FOLLOWS ...

        ' X_ = "ABCDABCDABCD"
        ' Y% = C_COUNT%(C_,"B")	' SO Y% NOW = 3


        Dim K1 As Integer
        C9 = 0
        K1 = 0

SCAN_NEXT:
100:
        C9 = InStr(C9 + 1, List, C, CompareMethod.Binary)
        If C9 < 1 Then GoTo DONE_SCAN

        K1 = K1 + 1
        GoTo SCAN_NEXT
DONE_SCAN:
110:
        C_COUNT = K1
ExitFunction:
        If Err.Number Then
            SafelyDisplayError(Err.Description, "")
        End If
        Exit Function

        Resume
        Resume Next
    End Function


    ''' <summary>
    ''' Without str1_begin, this is InStr over all of STRING1 from STARTPOS, with STARTPOS raised to
    ''' 1 if lower. Either empty string returns 0. Because the optional arguments are ByRef, the
    ''' clamping and defaults written here flow back to a caller that passed variables.
    ''' </summary>
    Function MATCH(ByRef STRING1 As String, ByRef STRING2 As String, Optional ByRef STARTPOS As Integer = 1, Optional ByRef str1_begin As Integer = -1, Optional ByRef str1_end As Integer = -1) As Integer

        ' DESCRIPTION ~ Returns the position of the first occurrence of one string
        '             ~ within another.
        ' USE         ~ MATCH (STRING1, STRING2[, STARTPOS] [,BEGIN] [,END] )

        ' OPTIONAL ARGUMENTS
        ' STARTPOS    --> Begin searching at this position, else start at 1
        ' BEGIN       --> Begin searching in STRING1 at this position
        ' END         --> stop searching in STRING1 at this position

        'RESULT~ Returns the position of the first occurrence of one string
        'RESULT~ within another.  We can also limit our selection
        ' RESULT~ PARMS ~ MATCH (String1, String2, [StartPos],
        ' RESULT~ [,str1_begin] [,str1_end] )

        On Error GoTo ExitFunction
        Dim j As Integer
        Dim lastp As Integer

        ' Check for Zero-Length Strings
        If STRING2 = "" Or STRING1 = "" Then
            MATCH = 0
            Exit Function
        End If

        ' Check for BEGIN Specified and No END Specified
        If str1_begin = -1 And str1_end > 0 Then
            ' In range mode, str1_end is used as a length for Mid, and its default is the rest of
            ' STRING1. The result is relative to that substring. Example: MATCH("XXABCAB", "AB",
            ' 1, 4) searches "BCAB" and returns 3, not 6.
            str1_begin = 1
        End If

        ' Operate on Full String1
        If str1_begin = -1 Then
            If STARTPOS < 1 Then STARTPOS = 1
            j = InStr(STARTPOS, STRING1, STRING2)
            MATCH = j
            Exit Function
        End If

        ' Set Default Argument for END
        If str1_end = -1 Then str1_end = Len(STRING1) - str1_begin + 1

        ' Match Substring of String1
        j = InStr(STARTPOS, Mid(STRING1, str1_begin, str1_end), STRING2)

        ' Return the String Location
        MATCH = j

ExitFunction:
        If Err.Number Then
            SafelyDisplayError(Err.Description, "")
        End If
        Exit Function

        Resume
        Resume Next
    End Function

    ''' <summary>
    ''' Removes from LVAR_ every occurrence of each character of RVAR_, as a character set rather
    ''' than a substring. For example, "HELLO" minus "LO" gives "HEO" after removing L, then "HE"
    ''' after removing O. An empty LVAR_ returns "".
    ''' </summary>
    Public Function VB_STRING_SUBTRACT_(ByRef LVAR_ As String, ByVal RVAR_ As String) As String
        'RESULT~ Removes RVAR_ from LVAR_, just like STRING SUBTRACT(LVAR_ RVAR_)
        On Error GoTo ERROR_EXIT
        Dim J As Integer
        Dim LPOS_ As Integer

        VB_STRING_SUBTRACT_ = ""

        If LVAR_ = "" Then Exit Function

660:
        ' LINDEX_ holds the working copy that is shortened one character at a time.
        LINDEX_ = LVAR_

        ' A single character is removed in one step with Replace.
        If Len(RVAR_) = 1 Then
            VB_STRING_SUBTRACT_ = Replace(LVAR_, RVAR_, "")
            Exit Function
        End If

690:
        ' Both branches perform the same character-by-character removal. An empty RVAR_ takes the
        ' second branch, where the loop does not run and LVAR_ is returned unchanged.
        If Len(LINDEX_) < Len(RVAR_) Then
840:
            For J = 1 To Len(RVAR_)
                While True
870:
                    LPOS_ = InStr(LINDEX_, Mid(RVAR_, J, 1))
                    If LPOS_ = 0 Then Exit While
                    ' The character at LPOS_ is dropped by joining the LPOS_ − 1 characters before
                    ' it with the Len − LPOS_ characters after it. The while loop repeats until
                    ' that character no longer occurs.
                    LINDEX_ = lef_(LINDEX_, LPOS_ - 1) & rit_(LINDEX_, Len(LINDEX_) - LPOS_)
                    If Len(LINDEX_) = 0 Then
                        VB_STRING_SUBTRACT_ = LINDEX_
                        Exit Function

                    End If
900:
                End While

930:
            Next 'J
        Else
720:
            For J = 1 To Len(RVAR_)
                While True

750:
                    LPOS_ = InStr(LINDEX_, Mid(RVAR_, J, 1))

                    If LPOS_ = 0 Then Exit While
                    LINDEX_ = lef_(LINDEX_, LPOS_ - 1) & rit_(LINDEX_, Len(LINDEX_) - LPOS_)
                    If Len(LINDEX_) = 0 Then
                        VB_STRING_SUBTRACT_ = LINDEX_
                        Exit Function
                    End If
780:
                End While

810:
            Next 'J
        End If

        ' After the result is set, control falls into ERROR_EXIT, which shows a message only if an
        ' error was raised.
        GoTo Done_VB_STRING_SUBTRACT_
Done_VB_STRING_SUBTRACT_:
960:
        VB_STRING_SUBTRACT_ = LINDEX_

ERROR_EXIT:
        If Err.Number Then
            SafelyDisplayError(Err.Description, "")
        End If
        Exit Function

        Resume
        Resume Next

    End Function

End Module
