' Converts a decimal to an n/d string by trial, escapes text for quoted printer fields, and builds
' and sends the printer commands for one CutList row's part label. PrintStandardEvletiaLabel reads
' the CutList row and the Extrusion row of the same part name. When that extrusion names a custom
' label it hands the job to PrintCustomLabel and stops. Otherwise it assembles one label from the
' row's fields, with several text fields passed through EplText, and sends it to PrinterName. For
' BRIVATIA it then sends up to three more one-line labels, each as its own print job.
Partial Module CALTENIX
    ''' <summary>
    ''' Finds n/d by trial: raise n while the value is low, and when it is high move to the next d
    ''' with n = CLng(f * d). It stops when n / d is within 0.000001 of f. For 0.75 it tries 1/1, 2/2,
    ''' 2/3 and 3/3, then returns "3/4".
    ''' </summary>
    Public Function Dec2Frac(f As Double) As String

        Const inc = 1
        Const STARTN = 1

        Dim n As Long, d As Long
        Dim fn As Double

        n = STARTN
        d = STARTN
        fn = n / d

        ' The loop ends only when n / d comes within 0.000001 of f. For f = 0 the first step sets
        ' d = 2 and n = 0, so the result is "0/2". For f = -0.5 it returns "-1/2" after one step.
        While Math.Abs(fn - f) > 0.000001
            If fn < f Then
                n = n + inc
            Else
                d = d + 1
                ' CLng rounds halves to even, so 1.5 gives 2 and 2.5 gives 2. Each new d restarts
                ' n near f * d rather than counting n up from 1 again.
                n = CLng(f * d)
            End If
            fn = n / d
        End While

        ' Assigning to the function name sets the value that is returned. No common factor is
        ' removed, so the string is whatever pair first met the tolerance.
        Dec2Frac = n & "/" & d

    End Function
    ''' <summary>
    ''' Prepares text for a quoted printer field: backslashes and double quotes are prefixed
    ''' with a backslash so the field is not ended early.
    ''' </summary>
    Private Function EplText(s As String) As String
        ' Backslashes are doubled first, so the backslashes added before quotes are not doubled
        ' again. For He said "a\b" the result is He said \"a\\b\".
        Return s.Replace("\", "\\").Replace(Chr(34), "\" & Chr(34))
    End Function
    ''' <summary>
    ''' Prints the main label for one CutList row and sends it to PrinterName. For BRIVATIA it can
    ''' then send more single-line labels for reinforcement and flange removal. Each label goes out
    ''' as its own print job.
    ''' </summary>
    Public Sub PrintStandardEvletiaLabel(CutListID As Integer)

        Dim NumOfLabels As Integer = 0
        Dim rs As System.Data.DataView
        Dim rse As System.Data.DataView
        Dim ts As String
        Dim ReelNum As String = "9"
        Dim LotNum As String

        ' Any runtime error in the rest of the sub, from the queries or from sending to the
        ' printer, jumps to Errorhandler. Jobs already sent before the error stay sent.
        On Error GoTo Errorhandler

        ' The integer key is put straight into the SQL text. If no row matches, Count is 0 and
        ' nothing is printed.
        rs = modDbsUtils.GetDataView("SELECT * FROM CutList WHERE PKey = " & CutListID.ToString, modDbsUtils.DataDB, "", True)

        If rs.Count > 0 Then

            Dim SaveJobNum As String
            Dim ProjectNum As String
            Dim thickness As String
            Dim PartNum As String
            Dim Length As String
            Dim HolePattern As String
            Dim PartDesc As String
            Dim ETTInfo As String
            Dim PartRev As String
            Dim PartDetail As String
            Dim BinInfo As String
            Dim Remarks As String

            PartNum = modDbsUtils.NullCheckStr(rs(0)("NAME"))
            ' Single quotes are doubled so the part name stays one SQL string literal, so O'Neil
            ' becomes O''Neil.
            rse = modDbsUtils.GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & PartNum.Replace("'", "''") & "'", modDbsUtils.DataDB, "", True)
            If CutListID = -1 Then
                GoTo skipcustomlabel
            End If
            If rse.Count > 0 Then
                If (modDbsUtils.NullCheckStr(rse(0)("CustomLabel")) <> "" And modDbsUtils.NullCheckStr(rse(0)("CustomLabel")) <> "NONE") Then
                    PrintCustomLabel(CutListID)
                    Exit Sub
                End If
            End If
skipcustomlabel:
            ' Any CustomLabel value other than empty or NONE sends the job to PrintCustomLabel and
            ' ends the sub here, so no part of the standard label is printed.
            If rse.Count > 0 Then
                If (modDbsUtils.NullCheckStr(rse(0)("CustomLabel")) <> "" And modDbsUtils.NullCheckStr(rse(0)("CustomLabel")) <> "NONE") Then
                    PrintCustomLabel(CutListID)
                    Exit Sub
                End If

                ' For EVLETIA the pipe-separated MatchPart entries are added to the part number
                ' with spaces. "A100" with "B200|C300" prints "A100 B200 C300".
                If modFenveTra.Mfg.ToUpper.Contains("EVLETIA") = True Then
                    'Custom labels for parts
                    If modDbsUtils.NullCheckStr(rse(0)("MatchPart")) <> "" Then
                        Dim partnums() As String
                        Dim pnum As Integer
                        partnums = rse(0)("MatchPart").ToString.Split("|"c)
                        If (partnums IsNot Nothing) Then
                            For pnum = 0 To partnums.Count - 1
                                PartNum = PartNum & " " & partnums(pnum)
                            Next
                        End If
                    End If
                End If
            End If

            SaveJobNum = modDbsUtils.NullCheckStr(rs(0)("ProjectName"))
            Length = modDbsUtils.NullCheckStr(rs(0)("LENGTH"))
            HolePattern = modDbsUtils.NullCheckStr(rs(0)("BIN_INFO"))
            Remarks = modDbsUtils.NullCheckStr(rs(0)("Remarks"))
            thickness = modDbsUtils.NullCheckStr(rs(0)("FINISH"))
            NumOfLabels = CInt(Val(modDbsUtils.NullCheckStr(rs(0)("QTY"))))

            Remarks = Remarks & "^^"

            Dim fracrun As Single = CSng(Val(Length))
            Dim useMMFrac As Boolean = False
            Length = Trim(FRAC(fracrun, useMMFrac))

            ' Enter all labels
            ts = "N" & vbCrLf
            ts = ts & "Q200,28" & vbCrLf
            ts = ts & "q800" & vbCrLf
            ts = ts & "D" & ReelNum & vbCrLf
            ts = ts & "ZB" & vbCrLf
            ProjectNum = SaveJobNum
            PartDesc = Mfg
            BinInfo = modDbsUtils.NullCheckStr(rs(0)("ToolingCode"))
            Dim txtsize As Double = 3.75
            ' Enter all labels
            ts = ts & "A20,55,0,4,1,1,N," & Chr(34) & EplText(PartNum) & Chr(34) & vbCrLf
            ts = ts & "A20,80,0,4,1,1,N," & Chr(34) & EplText(modDbsUtils.NullCheckStr(rs(0)("PartDescription"))) & Chr(34) & vbCrLf
            ts = ts & "A20,105,0,3,1,1,N," & Chr(34) & EplText(modDbsUtils.NullCheckStr(rs(0)("ProductLine"))) & Chr(34) & vbCrLf
            ts = ts & "A20,130,0,4,1,1,N," & Chr(34) & EplText(modDbsUtils.NullCheckStr(rs(0)("Finish"))) & Chr(34) & vbCrLf
            ' Now.ToString prints the current date and time in the current culture's format.
            ts = ts & "A20,160,0,2,1,1,N," & Chr(34) & Now.ToString & Chr(34) & vbCrLf
            ' With "#.###" a width of 36.5 and a height of 24.25 print as "36.5 x 24.25", with
            ' trailing zeros dropped.
            ts = ts & "A375,55,0,3,1,1,R," & Chr(34) & modDbsUtils.NullCheckNum(rs(0)("WindowWidth"), 0).ToString("#.###") & " x " & modDbsUtils.NullCheckNum(rs(0)("WindowHeight"), 0).ToString("#.###") & Chr(34) & vbCrLf
            ts = ts & "A530,10,0,4,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("Balance")) & Chr(34) & vbCrLf
            Dim toolingcode As String
            toolingcode = modDbsUtils.NullCheckStr(rs(0)("ToolingCode"))
            ' The bounds of a For loop are read once, so each pass adds one leading zero until the
            ' code has four characters. "57" becomes "0057", an empty code becomes "0000", and a
            ' code of four or more characters is left as it is.
            For i As Integer = toolingcode.Length To 3
                toolingcode = "0" & toolingcode
            Next
            ' The barcode data is width, height and tooling code run together with fixed digits.
            ' For 36.5, 24.25 and "0057" it is "036.500024.2500057". A value of 1000 or more adds
            ' digits and makes the data longer.
            ts = ts & "B375,130,0,3,1,3,48,N," & Chr(34) & modDbsUtils.NullCheckNum(rs(0)("WindowWidth"), 0).ToString("000.000") & modDbsUtils.NullCheckNum(rs(0)("WindowHeight"), 0).ToString("000.000") & toolingcode & Chr(34) & vbCrLf
            ts = ts & "A375,105,0,4,1,1,R," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("ProjectName")) & Chr(34) & vbCrLf
            ts = ts & "A425,90,0,1,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("QASetting2")) & Chr(34) & vbCrLf
            ts = ts & "A700,55,0,4,1,1,R," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("BIN_INFO")) & Chr(34) & vbCrLf
            ts = ts & "A635,10,0,4,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("BATCH")) & Chr(34) & vbCrLf
            ts = ts & "A380,55,0,4,1,1,R," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("LockSetting")) & Chr(34) & vbCrLf
            ' BRIVATIA prints the length as a decimal, while others print it through FRAC. On the
            ' Fab6FabJob screen FabRun.LabelOffset is added before the value is formatted.
            If modFenveTra.Mfg.ToUpper.Contains("BRIVATIA") = True Then
                ' LabelOffset is added to the raw LENGTH before it is formatted. A length of 120
                ' with an offset of 0.5 prints "120.5".
                If modScreens.CurScreen = modScreens.ShowScreenTypes.Fab6FabJob Then
                    ts = ts & "A445,10,0,3,2,2,N," & Chr(34) & (modDbsUtils.NullCheckNum(rs(0)("LENGTH"), 0) + FabRun.LabelOffset).ToString("#.###") & Chr(34) & vbCrLf
                Else
                    ts = ts & "A445,10,0,3,2,2,N," & Chr(34) & (modDbsUtils.NullCheckNum(rs(0)("LENGTH"), 0)).ToString("#.###") & Chr(34) & vbCrLf
                End If
            Else
                If modScreens.CurScreen = modScreens.ShowScreenTypes.Fab6FabJob Then
                    Dim fr As Single
                    Dim umm As Boolean
                    fr = CSng(modDbsUtils.NullCheckNum(rs(0)("LENGTH"), 0) + FabRun.LabelOffset)
                    umm = False
                    ts = ts & "A325,10,0,3,2,2,N," & Chr(34) & FRAC(fr, umm) & Chr(34) & vbCrLf
                Else
                    Dim fr As Single
                    Dim umm As Boolean
                    fr = CSng(modDbsUtils.NullCheckNum(rs(0)("LENGTH"), 0))
                    umm = False
                    ts = ts & "A325,10,0,3,2,2,N," & Chr(34) & FRAC(fr, umm) & Chr(34) & vbCrLf
                End If
            End If
            ts = ts & "A250,55,0,4,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("PartRouting")) & Chr(34) & vbCrLf
            ts = ts & "A375,80,0,4,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("QASetting1")) & Chr(34) & vbCrLf
            ts = ts & "B20,0,0,1,2,4,48,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("ProjectName")) & Chr(34) & vbCrLf
            ' P sets how many copies of the label the printer makes. Here it is fixed at 1, so QTY
            ' does not change the count.
            NumOfLabels = 1
            ts = ts & "P" & NumOfLabels & vbCrLf
            ' The main label goes out as a complete job before any of the extra BRIVATIA labels
            ' are built.
            SendStringToPrinter(PrinterName, ts)
            ' Each extra label below rebuilds ts from a fresh N header, because the previous job's
            ' text has already been sent.
            If modFenveTra.Mfg.ToUpper.Contains("BRIVATIA") = True Then
                If modDbsUtils.NullCheckStr(rs(0)("ReinforcementCode")).Trim <> "" Then
                    Remarks = Remarks & "^^"
                    Dim fr As Single
                    Dim umm As Boolean
                    fr = CSng(Val(Length))
                    umm = False
                    Length = Trim(FRAC(fr, umm))
                    ' Enter all labels
                    ts = "N" & vbCrLf
                    ts = ts & "Q200,28" & vbCrLf
                    ts = ts & "q800" & vbCrLf
                    ts = ts & "D" & ReelNum & vbCrLf
                    ts = ts & "ZB" & vbCrLf
                    ' Font 5 at 35,65 prints the reinforcement code alone, in upper case, as a
                    ' large single line.
                    ts = ts & "A35,65,0,5,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("ReinforcementCode")).ToUpper & Chr(34) & vbCrLf

                    ts = ts & "P1" & vbCrLf

                    SendStringToPrinter(PrinterName, ts)
                End If
                ' Select Case True runs only the first Case whose test is true. QASetting1
                ' therefore yields at most one extra label, and text that holds both phrases is
                ' handled as NO FLANGE.
                Select Case True
                    Case modDbsUtils.NullCheckStr(rs(0)("QASetting1")).ToUpper.Trim.Contains("NO FLANGE")
                        Remarks = Remarks & "^^"
                        Dim fr As Single
                        Dim umm As Boolean
                        fr = CSng(Val(Length))
                        umm = False
                        Length = Trim(FRAC(fr, umm))
                        ' Enter all labels
                        ts = "N" & vbCrLf
                        ts = ts & "Q200,28" & vbCrLf
                        ts = ts & "q800" & vbCrLf
                        ts = ts & "D" & ReelNum & vbCrLf
                        ts = ts & "ZB" & vbCrLf

                        ' This test repeats the Case condition, so it always holds here. The row's
                        ' value is replaced in the view, and the text field that follows reads it
                        ' back as REMOVE FLANGE.
                        If modDbsUtils.NullCheckStr(rs(0)("QASetting1")).ToUpper.Trim.Contains("NO FLANGE") Then
                            rs(0)("QASetting1") = "REMOVE FLANGE"
                        End If
                        ts = ts & "A35,65,0,5,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("QASetting1")).ToUpper & Chr(34) & vbCrLf
                        ts = ts & "P1" & vbCrLf
                        SendStringToPrinter(PrinterName, ts)
                    ' This case is reached only when the text holds NOFLNG but not NO FLANGE. The
                    ' label then prints the stored QASetting1 in upper case.
                    Case modDbsUtils.NullCheckStr(rs(0)("QASetting1")).ToUpper.Trim.Contains("NOFLNG")
                        Remarks = Remarks & "^^"
                        Dim fr As Single
                        Dim umm As Boolean
                        fr = CSng(Val(Length))
                        umm = False
                        Length = Trim(FRAC(fr, umm))
                        ' Enter all labels
                        ts = "N" & vbCrLf
                        ts = ts & "Q200,28" & vbCrLf
                        ts = ts & "q800" & vbCrLf
                        ts = ts & "D" & ReelNum & vbCrLf
                        ts = ts & "ZB" & vbCrLf
                        If modDbsUtils.NullCheckStr(rs(0)("QASetting1")).ToUpper.Trim.Contains("NO FLANGE") Then
                            rs(0)("QASetting1") = "REMOVE FLANGE"
                        End If
                        ts = ts & "A35,65,0,5,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("QASetting1")).ToUpper & Chr(34) & vbCrLf
                        ts = ts & "P1" & vbCrLf
                        SendStringToPrinter(PrinterName, ts)
                End Select
                ' QASetting2 is checked on its own, so a row can get both a QASetting1 label and a
                ' QASetting2 label. This test is a substring match.
                If modDbsUtils.NullCheckStr(rs(0)("QASetting2")).ToUpper.Trim.Contains("NO FLANGE") Then
                    Remarks = Remarks & "^^"
                    Dim fr As Single
                    Dim umm As Boolean
                    fr = CSng(Val(Length))
                    umm = False
                    Length = Trim(FRAC(fr, umm))
                    ' Enter all labels
                    ts = "N" & vbCrLf
                    ts = ts & "Q200,28" & vbCrLf
                    ts = ts & "q800" & vbCrLf
                    ts = ts & "D" & ReelNum & vbCrLf
                    ts = ts & "ZB" & vbCrLf
                    If modDbsUtils.NullCheckStr(rs(0)("QASetting2")).ToUpper.Trim.Contains("NO FLANGE") Then
                        rs(0)("QASetting2") = "REMOVE FLANGE"
                    End If
                    ts = ts & "A35,65,0,5,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("QASetting2")).ToUpper & Chr(34) & vbCrLf
                    ts = ts & "P1" & vbCrLf
                    SendStringToPrinter(PrinterName, ts)
                Else
                    ' This branch needs the trimmed, upper-cased text to equal NOFLNG exactly. "
                    ' noflng " matches, but "NOFLNG-2" prints nothing.
                    If modDbsUtils.NullCheckStr(rs(0)("QASetting2")).ToUpper.Trim = "NOFLNG" Then
                        Remarks = Remarks & "^^"
                        Dim fr As Single
                        Dim umm As Boolean
                        fr = CSng(Val(Length))
                        umm = False
                        Length = Trim(FRAC(fr, umm))
                        ' Enter all labels
                        ts = "N" & vbCrLf
                        ts = ts & "Q200,28" & vbCrLf
                        ts = ts & "q800" & vbCrLf
                        ts = ts & "D" & ReelNum & vbCrLf
                        ts = ts & "ZB" & vbCrLf
                        If modDbsUtils.NullCheckStr(rs(0)("QASetting2")).ToUpper.Trim = "NO FLANGE" Then
                            rs(0)("QASetting2") = "REMOVE FLANGE"
                        End If
                        ts = ts & "A35,65,0,5,1,1,N," & Chr(34) & modDbsUtils.NullCheckStr(rs(0)("QASetting2")).ToUpper & Chr(34) & vbCrLf
                        ts = ts & "P1" & vbCrLf
                        SendStringToPrinter(PrinterName, ts)
                    End If
                End If
            End If

        End If
        ' The view is released only on the normal path. The error path exits without disposing it.
        rs.Dispose()
        rs = Nothing
        Exit Sub
Errorhandler:
        ' Every error ends in this one message, whatever its cause, and the sub returns without
        ' retrying.
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub
        Resume
    End Sub
End Module
