' Holds the program's shared Win32 declarations and helpers for label printing and machine setup.
' PrintMiterLabel turns an order, part, length, bin code and a '^'-delimited remark string into a
' block of printer command lines. It hands that block to SendStringToPrinter, which converts it to
' ANSI bytes, and SendBytesToPrinter spools them as one RAW document. WriteToPrntr is a separate
' path that spools a string through the Int32-handle declarations. OilPulseSetInterval and
' GetDrillMotor convert rates and motor ids using constants and interval fields held outside this
' module.
Imports System.Runtime.InteropServices

Module modMain
    Public ActiveForm As String
    Public NetWorkDown As Boolean
    ''' <summary>
    ''' These values are the standard Win32 mouse message ids, from 0x200 up to 0x206.
    ''' </summary>
    Public Const WM_MOUSEMOVE As Integer = 512

    Public Const WM_LButtonDblClk As Integer = 515
    Public Const WM_LButtonDown As Integer = 513
    Public Const WM_LButtonUp As Integer = 514

    Public Const WM_RButtonDblClk As Integer = 518
    Public Const WM_RButtonDown As Integer = 516
    Public Const WM_RButtonUp As Integer = 517

    ''' <summary>
    ''' NIM_ values choose the Shell_NotifyIconA action, while NIF_ values are bit flags that are
    ''' Or'd into uFlags to mark which NotifyIconData fields are filled in.
    ''' </summary>
    Public Const NIM_ADD As Integer = &H0
    Public Const NIM_MODIFY As Integer = &H1
    Public Const NIM_DELETE As Integer = &H2

    Public Const NIF_MESSAGE As Integer = &H1
    Public Const NIF_ICON As Integer = &H2
    Public Const NIF_TIP As Integer = &H4

    Public Declare Function Shell_NotifyIconA Lib "shell32" (ByVal dwMessage As Integer, ByRef lpData As NotifyIconData) As Boolean

    ''' <summary>
    ''' Sequential layout makes this marshal as the shell's notify-icon record. cbSize must hold the
    ''' record size, and szTip must be exactly 64 chars, because ByValArray copies a fixed
    ''' 64-element block.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Structure NotifyIconData
        Public cbSize As Integer
        Public hWnd As Integer
        Public uId As Integer
        Public uFlags As Integer
        Public uCallBackMessage As Integer
        Public hIcon As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=64), VBFixedString(64)> Public szTip() As Char
    End Structure

    ''' <summary>
    ''' These Declare forms take Int32 handles, so VB overload resolution picks them when the handle
    ''' argument is an Integer, as in WriteToPrntr. The DllImport forms below take IntPtr and serve
    ''' SendBytesToPrinter.
    ''' </summary>
    Public Declare Function OpenPrinter Lib "Winspool.drv" Alias "OpenPrinterA" (ByVal pPrinterName As String, ByRef phPrinter As Int32, ByRef pDefault As PRINTER_DEFAULTS) As Int32
    Public Const PRINTER_ACCESS_ADMINISTER As Integer = &H4
    Public Const PRINTER_ACCESS_USER As Integer = &H8
    Public Declare Function ClosePrinter Lib "Winspool.drv" (ByVal hPrinter As Int32) As Int32
    Public Declare Function StartDocPrinter Lib "winspool.drv" Alias "StartDocPrinterW" (ByVal hPrinter As Int32, ByVal Level As Int32, ByRef pDocInfo As DOCINFOW) As Int32
    Public Declare Function EndDocPrinter Lib "Winspool.drv" (ByVal hPrinter As Int32) As Int32
    Public Declare Function StartPagePrinter Lib "Winspool.drv" (ByVal hPrinter As Int32) As Int32
    Public Declare Function EndPagePrinter Lib "Winspool.drv" (ByVal hPrinter As Int32) As Int32
    Public Declare Function WritePrinter Lib "Winspool.drv" (ByVal hPrinter As Int32, ByRef pBuf As Object, ByVal cdBuf As Int32, ByRef pcWritten As Int32) As Int32

    ''' <summary>
    ''' SetLastError:=True on these imports is what lets Marshal.GetLastWin32Error report the reason
    ''' for a failed call.
    ''' </summary>
    <DllImport("winspool.Drv", EntryPoint:="OpenPrinterW", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Function OpenPrinter(ByVal src As String, ByRef hPrinter As IntPtr, ByVal pd As Long) As Boolean
    End Function

    <DllImport("winspool.Drv", EntryPoint:="ClosePrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.Drv", EntryPoint:="StartDocPrinterW", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Function StartDocPrinter(ByVal hPrinter As IntPtr, ByVal level As Integer, ByRef pDI As DOCINFOW) As Boolean
    End Function

    <DllImport("winspool.Drv", EntryPoint:="EndDocPrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Function EndDocPrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.Drv", EntryPoint:="StartPagePrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Function StartPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.Drv", EntryPoint:="EndPagePrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Function EndPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.Drv", EntryPoint:="WritePrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Function WritePrinter(ByVal hPrinter As IntPtr, ByVal pBytes As IntPtr, ByVal dwCount As Integer, ByRef dwWritten As Integer) As Boolean
    End Function

    Public Structure PRINTER_DEFAULTS
        Public pDatatype As String
        Public pDevMode As Int32
        Public DesiredAccess As Int32
    End Structure

    Private Structure DOC_INFO_1
        Public pDocName As String
        Public pOutputFile As String
        Public pDatatype As String
    End Structure
    ''' <summary>
    ''' Shaped like the spooler's level-1 document info, so StartDocPrinter is called with level 1.
    ''' A pDataType of "RAW" passes bytes through untranslated, while Nothing leaves the printer's
    ''' default.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Public Structure DOCINFOW
        <MarshalAs(UnmanagedType.LPWStr)> Public pDocName As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pOutputFile As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pDataType As String
    End Structure

    Public Structure Stock_PART
        Public SIZE As Single
        Public Qty As Integer
    End Structure

    ''' <summary>
    ''' Builds one label in which each end of the stick gets a drawn angle and its degree text, with
    ''' the deducted cut length, cut type and height, and a barcode of the bin code suffix. It then
    ''' prints the label at once to PrinterName.
    ''' </summary>
    Public Sub PrintMiterLabel(OrderName As String, PartName As String, BlockLen As String, BinCode As String, Remarkstr As String)

        Dim BarCodeString As String
        Dim TP1Ang As Single
        Dim TP2Ang As Single
        Dim TP1Adj As Single
        Dim TP1 As String
        Dim TP2 As String
        Dim PrintLen As Single
        Dim PrintStr As String
        Dim cutType As String
        Dim Cp As Integer
        Dim AngStr As String
        Dim Height As String

        ' InStr is 1-based and returns 0 when absent. For "A12_345", Cp=4 and Right takes 7-4=3
        ' chars, giving "345"; with no underscore the barcode prints "0".
        Cp = InStr(1, BinCode, "_")
        If Cp Then
            BarCodeString = Right(BinCode, Len(BinCode) - Cp)
        Else
            BarCodeString = "0"
        End If
        ' Val reads only a leading number, so a non-numeric BlockLen or remark field becomes 0
        ' rather than raising an error.
        PrintLen = Val(BlockLen)
        TP1Adj = Val(CALTENIX.TEXTRACT(Remarkstr, 11, "^"))
        TP1Ang = Val(CALTENIX.TEXTRACT(Remarkstr, 12, "^"))
        TP2Ang = Val(CALTENIX.TEXTRACT(Remarkstr, 13, "^"))
        cutType = UCase(CALTENIX.TEXTRACT(Remarkstr, 14, "^"))

        ' The remark angle is turned into the angle from the stick's axis and then held within
        ' 45–135. For example, 45 stays 45, -30 gives 120, and 50 gives 40, which becomes 45. A
        ' value from 44 up to 45 is kept as is.
        TP1Ang = Math.Abs(Math.Round(90 - TP1Ang, 3))
        If TP1Ang < 44 Then TP1Ang = 45 'limit angles that will fit on stick
        If TP1Ang > 136 Then TP1Ang = 135
        TP2Ang = Math.Abs(Math.Round(90 - TP2Ang, 3))
        If TP2Ang < 44 Then TP2Ang = 45
        If TP2Ang > 136 Then TP2Ang = 135
        ' Bevel cuts take their height from remark position 15; all other cuts use position 8.
        If InStr(1, cutType, "BEVEL", CompareMethod.Text) Then
            Height = CALTENIX.TEXTRACT(Remarkstr, 15, "^")
        Else
            Height = CALTENIX.TEXTRACT(Remarkstr, 8, "^")
        End If

        ' These header lines start every label. The coordinates in the A, LS and B lines below are
        ' positions on the label, and the quoted text is inserted without escaping.
        PrintStr = "N" & vbCrLf
        PrintStr = PrintStr & "Q200,28" & vbCrLf
        PrintStr = PrintStr & "q800" & vbCrLf
        PrintStr = PrintStr & "D9" & vbCrLf
        PrintStr = PrintStr & "ZB" & vbCrLf
        PrintStr = PrintStr & "A50,160,0,3,1,1,N," & Chr(34) & OrderName & Chr(34) & vbCrLf 'quote "
        PrintStr = PrintStr & "A500,160,0,3,1,1,N," & Chr(34) & PartName & Chr(34) & vbCrLf 'quote "

        ' For each end, exactly one of the <90, >90 or =90 branches runs, because the angle was
        ' rounded to 3 decimals. Each branch draws the matching corner shape in its own place.
        If TP1Ang < 90 Then
            ' When mMiter is -1, the TP1Adj deduction is always taken for an acute end. Otherwise
            ' it is taken only when the angle falls below MinDim(mMiter); the >90 case compares
            ' against MaxDim instead.
            If mMiter = -1 Then
                PrintLen = PrintLen - TP1Adj
            Else
                If TP1Ang < MinDim(mMiter) Then
                    PrintLen = PrintLen - TP1Adj
                End If
            End If

            PrintStr = PrintStr & "LS150,20,10,40,130" & vbCrLf 'draw along thin
            PrintStr = PrintStr & "LS155,10,10,325,10" & vbCrLf 'draw across thick (perpendicular to thin
            TP1 = Format(TP1Ang, "#0.0")
            PrintStr = PrintStr & "A40,20,0,3,1,1,N," & Chr(34) & TP1 & Chr(34) & vbCrLf
        End If

        If TP1Ang > 90 Then
            If mMiter = -1 Then
                PrintLen = PrintLen - TP1Adj
            Else
                If TP1Ang > MaxDim(mMiter) Then
                    PrintLen = PrintLen - TP1Adj
                End If
            End If

            PrintStr = PrintStr & "LS50,20,10,140,130" & vbCrLf
            PrintStr = PrintStr & "LS50,10,10,325,10" & vbCrLf
            TP1 = Format(TP1Ang, "#0.0")
            PrintStr = PrintStr & "A40,120,0,3,1,1,N," & Chr(34) & TP1 & Chr(34) & vbCrLf
        End If
        If TP1Ang = 90 Then
            PrintStr = PrintStr & "LS100,20,10,100,130" & vbCrLf
            PrintStr = PrintStr & "LS100,10,10,325,10" & vbCrLf
        End If

        ' The right end follows the same rules and also deducts TP1Adj, so the length can lose
        ' that amount up to twice.
        If TP2Ang < 90 Then
            If mMiter = -1 Then
                PrintLen = PrintLen - TP1Adj
            Else
                If TP2Ang < MinDim(mMiter) Then
                    PrintLen = PrintLen - TP1Adj
                End If
            End If

            PrintStr = PrintStr & "LS760,20,10,650,130" & vbCrLf 'draw long side of angle
            PrintStr = PrintStr & "LS765,10,10,475,10" & vbCrLf 'draw short side of angle
            TP2 = Format(TP2Ang, "#0.0")
            PrintStr = PrintStr & "A720,120,0,3,1,1,N," & Chr(34) & TP2 & Chr(34) & vbCrLf
        End If

        If TP2Ang > 90 Then
            If mMiter = -1 Then
                PrintLen = PrintLen - TP1Adj
            Else
                If TP2Ang > MaxDim(mMiter) Then
                    PrintLen = PrintLen - TP1Adj
                End If
            End If
            PrintStr = PrintStr & "LS650,20,10,760,130" & vbCrLf 'draw long line
            PrintStr = PrintStr & "LS657,10,10,475,10" & vbCrLf 'draw perpendicular angled line
            TP2 = Format(TP2Ang, "#0.0")
            PrintStr = PrintStr & "A720,20,0,3,1,1,N," & Chr(34) & TP2 & Chr(34) & vbCrLf
        End If

        If TP2Ang = 90 Then
            PrintStr = PrintStr & "LS700,20,10,700,130" & vbCrLf
            PrintStr = PrintStr & "LS700,10,10,475,10" & vbCrLf
        End If

        PrintStr = PrintStr & "A370,5,0,3,1,1,N," & Chr(34) & "FENCE" & Chr(34) & vbCrLf

        ' For example, BlockLen "100" with TP1Adj 0.5, both ends at 45 and mMiter -1 gives 99,
        ' printed in the UoMformat pattern.
        AngStr = Format(PrintLen, UoMformat)

        PrintStr = PrintStr & "A155,32,0,2,2,2,N," & Chr(34) & AngStr & Chr(34) & vbCrLf 'center of Tube
        PrintStr = PrintStr & "A350,32,0,4,1,1,N," & Chr(34) & cutType & " - HEIGHT: " & Height & Chr(34) & vbCrLf
        ' This line prints a barcode of the digits taken from after the bin code's underscore.
        PrintStr = PrintStr & "B160,75,0,3,3,5,50,B," & Chr(34) & BarCodeString & Chr(34) & vbCrLf
        PrintStr = PrintStr & "P1" & vbCrLf

        ' The label goes to the module-level PrinterName, so that name must be set before any
        ' label is printed.
        SendStringToPrinter(PrinterName, PrintStr)
    End Sub
    ''' <summary>
    ''' This method spools Prntstr as one document named JobName on PrinterPort, using the
    ''' Integer-handle API overloads. Apart from a failed open, the return codes are not checked.
    ''' </summary>
    Public Sub WriteToPrntr(ByRef Prntstr As String, ByRef JobName As String, ByRef PrinterPort As String)
        Dim lngRet As Integer
        Dim lngWrote As Integer
        Dim pDefault As PRINTER_DEFAULTS
        Dim objDocInfo1 As DOCINFOW
        Dim lngPrinterHandle As Integer
        Dim strPrinter As String
        Dim lngJobId As Integer

        On Error GoTo OpenErr

        pDefault.DesiredAccess = PRINTER_ACCESS_USER
        pDefault.pDatatype = Nothing
        pDefault.pDevMode = 0
        objDocInfo1.pDocName = JobName
        objDocInfo1.pDataType = Nothing
        objDocInfo1.pOutputFile = Nothing
        strPrinter = PrinterPort
        lngRet = OpenPrinter(strPrinter, lngPrinterHandle, pDefault)
        ' A zero from OpenPrinter means the printer could not be opened, so the user is told and
        ' nothing is spooled.
        If lngRet = 0 Then
            MsgBox("Cannot open printer " & strPrinter)
        Else
            lngJobId = StartDocPrinter(lngPrinterHandle, 1, objDocInfo1)
            lngRet = StartPagePrinter(lngPrinterHandle)
            ' The string is copied into unmanaged ANSI memory, so Len(Prntstr) equals the byte
            ' count only when every char maps to a single byte.
            Dim pBuf As IntPtr = Marshal.StringToCoTaskMemAnsi(Prntstr)
            lngRet = CInt(WritePrinter(New IntPtr(lngPrinterHandle), pBuf, Len(Prntstr), lngWrote))
            Marshal.FreeCoTaskMem(pBuf)
            lngRet = EndPagePrinter(lngPrinterHandle)
            lngRet = EndDocPrinter(lngPrinterHandle)
            lngRet = ClosePrinter(lngPrinterHandle)
        End If
        Exit Sub

OpenErr:
        ' Any runtime error in the calls above lands here and is shown through SafelyDisplayError
        ' instead of being raised to the caller.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Converts text to ANSI bytes and prints them raw. A failed send is reported to the user
    ''' rather than returned, and errors are shown through SafelyDisplayError.
    ''' </summary>
    Public Sub SendStringToPrinter(szPrinterName As String, szString As String)
        On Error GoTo OpenErr
        ' How many characters are in the string?
        Dim dwCount As Integer = szString.Length()

        ' Assume that the printer is expecting ANSI text, and then convert
        ' the string to ANSI text.
        Dim pBytes As IntPtr = Marshal.StringToCoTaskMemAnsi(szString)

        ' Send the converted ANSI string to the printer.
        If Not SendBytesToPrinter(szPrinterName, pBytes, dwCount) Then
            SafelyDisplayError("Cannot print to printer " & szPrinterName, "")
        End If
        ' SendBytesToPrinter does not free the buffer, so the owner frees it here once the send
        ' has finished.
        Marshal.FreeCoTaskMem(pBytes)
        Exit Sub

OpenErr:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Returns True only when WritePrinter succeeds. Each Start call has its matching End or Close
    ''' run only if that Start succeeded, so a failed step leaves no document or page open. The
    ''' caller keeps ownership of pBytes.
    ''' </summary>
    Public Function SendBytesToPrinter(szPrinterName As String, pBytes As IntPtr, dwCount As Integer) As Boolean
        Dim pd As PRINTER_DEFAULTS
        ' Our printer handle
        Dim hPrinter As IntPtr
        ' Structure for the document name
        Dim di As DOCINFOW
        ' Number of bytes written
        Dim dwWritten As Integer

        pd.DesiredAccess = PRINTER_ACCESS_USER
        pd.pDatatype = Nothing
        pd.pDevMode = 0

        ' With RAW, the spooler passes the command bytes to the printer unchanged.
        di.pDocName = "TelneDex Label"
        di.pDataType = "RAW"
        ' Assume failure unless you specifically succeed.
        SendBytesToPrinter = False

        ' Open a handle to the printer.
        If OpenPrinter(szPrinterName, hPrinter, 0L) Then
            ' Start a document.
            If StartDocPrinter(hPrinter, 1, di) Then
                ' Start a page.
                If StartPagePrinter(hPrinter) Then
                    ' Write your printer-specific bytes to the printer.
                    SendBytesToPrinter = WritePrinter(hPrinter, pBytes, dwCount, dwWritten)
                    ' The page and document are closed even if the write failed, so the spooler
                    ' still finishes the job.
                    EndPagePrinter(hPrinter)
                End If
                ' Inform the spooler the document is ending.
                EndDocPrinter(hPrinter)
            End If
            ' Close the printer handle.
            ClosePrinter(hPrinter)
        End If

        ' If you did not succeed, GetLastError may give more information
        ' about why not.
        If SendBytesToPrinter = False Then
            Dim iError As Integer
            ' The error code is read straight after the failure, before any other API call can
            ' overwrite it.
            iError = Marshal.GetLastWin32Error
        End If
        ' Function returns TRUE on success or FALSE on failure.
    End Function
    ''' <summary>
    ''' SPI_SCREENSAVERRUNNING is the uAction value that queries or sets the screen saver's running
    ''' state.
    ''' </summary>
    Public Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Int32, ByVal uParam As Int32, ByRef lpvParam As Object, ByVal fuWinIni As Int32) As Int32
    Public Const SPI_SCREENSAVERRUNNING As Short = 97

    ''' <summary>
    ''' Stores 60 divided by the pulse rate, as text, in the interval field of the chosen oiler. An
    ''' unknown Oiler leaves every interval unchanged.
    ''' </summary>
    Public Sub OilPulseSetInterval(Oiler As Integer, PulsePM As Integer)
        Dim n As Double

        ' The rate is held to 1–200 so the division can never be by zero. A rate of 0 or below
        ' becomes 1, which gives an interval of "60".
        If PulsePM > 200 Then PulsePM = 200
        If PulsePM <= 0 Then PulsePM = 1

        Select Case Oiler
            Case OIL_TOP
                ' For example, 30 gives "2", 7 gives 8.5714… which is formatted as "8.571", and
                ' 200 gives 0.3, which the "#.###" format writes as ".3" with no leading zero.
                n = 60 / PulsePM
                TopOilInterval = n.ToString("#.###")
            Case OIL_BTM
                n = 60 / PulsePM
                BottomOilInterval = n.ToString("#.###")
            Case OIL_FNT
                n = 60 / PulsePM
                FrontOilInterval = n.ToString("#.###")
            Case OIL_BACK
                n = 60 / PulsePM
                BackOilInterval = n.ToString("#.###")
        End Select

    End Sub
    ''' <summary>
    ''' Maps an axis motor id, or a drill id itself, to the drill on the same side. An input that
    ''' matches no case returns 0, the Integer default.
    ''' </summary>
    Public Function GetDrillMotor(MotorInput As Integer) As Integer
        Select Case MotorInput
            Case mTX, mTY, mTZ, DRILL_TOP
                GetDrillMotor = DRILL_TOP
            Case mFX, mFY, mFZ, DRILL_FNT
                GetDrillMotor = DRILL_FNT
            Case mBX, mBY, mBZ, DRILL_BTM
                GetDrillMotor = DRILL_BTM
            Case mBackX, mBackY, mBackZ, DRILL_BACK
                GetDrillMotor = DRILL_BACK
        End Select

    End Function

End Module
