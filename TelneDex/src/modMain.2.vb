' Holds the shell and print-spooler interop declarations and prints a miter-cut label.
' PrintMiterLabel builds a text command string from an order's cut data and hands it to
' SendStringToPrinter. SendBytesToPrinter pushes raw bytes through the spooler in the order open
' printer, start document, start page, write, then closes each stage. The module also turns oiler
' pulse rates into interval strings and maps axis motors to their drill.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports C1.C1Excel
Imports YaskawaControls
Imports System.Runtime.InteropServices
Imports System.Reflection

Module modMain

    ''' <summary>
    ''' Takes one of the NIM_ codes as dwMessage and a NotifyIconData whose uFlags combine the NIF_
    ''' bits below.
    ''' </summary>
    Public Declare Function Shell_NotifyIconA Lib "shell32" (ByVal dwMessage As Integer, ByRef lpData As NotifyIconData) As Boolean

    Public ActiveForm As String
    Public NetWorkDown As Boolean

    ''' <summary>
    ''' szTip is marshalled as an inline array of 64 characters, so the structure has a fixed size.
    ''' Handles are 32-bit Integers here.
    ''' </summary>
    Public Structure NotifyIconData
        Dim cbSize As Integer
        Dim hWnd As Integer
        Dim uId As Integer
        Dim uFlags As Integer
        Dim uCallBackMessage As Integer
        Dim hIcon As Integer

        <VBFixedString(64), MarshalAs(UnmanagedType.ByValArray, SizeConst:=64)> Dim szTip() As Char
    End Structure

    ''' <summary>
    ''' Mouse message values that a tray icon's callback message can carry.
    ''' </summary>
    Public Const WM_MOUSEMOVE = &H200
    Public Const WM_LButtonDblClk = &H203
    Public Const WM_LButtonDown = &H201
    Public Const WM_LButtonUp = &H202
    Public Const WM_RButtonDblClk = &H206
    Public Const WM_RButtonDown = &H204
    Public Const WM_RButtonUp = &H205

    Public Const NIM_ADD = &H0
    Public Const NIM_MODIFY = &H1
    Public Const NIM_DELETE = &H2

    Public Const NIF_MESSAGE = &H1
    Public Const NIF_ICON = &H2
    Public Const NIF_TIP = &H4

    ''' <summary>
    ''' Access rights meant for PRINTER_DEFAULTS.DesiredAccess.
    ''' </summary>
    Public Const PRINTER_ACCESS_ADMINISTER = &H4
    Public Const PRINTER_ACCESS_USER = &H8
    Public Const SPI_SCREENSAVERRUNNING As Short = 97

    Public Structure PRINTER_DEFAULTS
        Dim pDatatype As String
        Dim pDevMode As Integer
        Dim DesiredAccess As Integer
    End Structure

    Public Structure Stock_PART
        Dim SIZE As Single
        Dim Qty As Integer
    End Structure

    ''' <summary>
    ''' ANSI declarations that take Integer handles. The Unicode DllImport overloads below take
    ''' IntPtr. A call binds to one or the other by its argument types.
    ''' </summary>
    Public Declare Function OpenPrinter _
    Lib "Winspool.drv" Alias "OpenPrinterA" ( _
           ByVal pPrinterName As String, _
           ByRef phPrinter As Integer, _
           ByRef pDefault As PRINTER_DEFAULTS) As Integer

    Public Declare Function ClosePrinter _
    Lib "Winspool.drv" ( _
           ByVal hPrinter As Integer) As Integer


    Public Declare Function StartDocPrinter _
    Lib "winspool.drv" Alias "StartDocPrinterA" ( _
           ByVal hPrinter As Integer, _
           ByVal Level As Integer, _
           ByRef pDocInfo As DOCINFOW) As Integer


    Public Declare Function EndDocPrinter _
    Lib "Winspool.drv" ( _
           ByVal hPrinter As Integer) As Integer

    Public Declare Function StartPagePrinter _
    Lib "Winspool.drv" ( _
           ByVal hPrinter As Integer) As Integer

    Public Declare Function EndPagePrinter _
    Lib "Winspool.drv" ( _
           ByVal hPrinter As Integer) As Integer

    Public Declare Function WritePrinter _
    Lib "Winspool.drv" ( _
           ByVal hPrinter As Integer, _
           ByRef pBuf As Object, _
           ByVal cdBuf As Integer, _
           ByRef pcWritten As Integer) As Integer

    ''' <summary>
    ''' SendBytesToPrinter passes an IntPtr handle and a Long, so its calls bind to these
    ''' wide-character entry points.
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


    Public Declare Function SystemParametersInfo Lib "user32" _
    Alias "SystemParametersInfoA" _
    (ByVal uAction As Integer, _
     ByVal uParam As Integer, _
     ByRef lpvParam As Object, _
    ByVal fuWinIni As Integer) As Integer

    ''' <summary>
    ''' Builds one label for a mitered part: both end angles drawn as lines, the adjusted block
    ''' length, the fence mode with its height, and a barcode of the part number. The finished
    ''' command text goes to PrinterName.
    ''' </summary>
    Public Sub PrintMiterLabel(OrderName As String, PartName As String, BlockLen As String, BinCode As String, Remarkstr As String)
        Dim s As String
        Dim PartNbr As String
        Dim TxtPos As Integer
        Dim BL As Single
        Dim Dim1, Dim2 As Single
        Dim Limstr As String
        Dim Dim2str As String
        Dim Dim1str As String
        Dim FenceDim1 As Single
        Dim TMPSTR As String
        Dim FenceMode As String

        ' The part number is whatever follows the first "_" in BinCode. For example, "AB_123"
        ' gives position 3 and Right(…, 6 - 3) gives "123". With no "_", the barcode prints "0".
        TxtPos = InStr(1, BinCode, "_")
        If TxtPos Then PartNbr = Right(BinCode, Len(BinCode) - TxtPos) Else PartNbr = "0"
        BL = Val(BlockLen)

        ' Reads the fence offset, both end angles and the fence mode from Remarkstr with TEXTRACT,
        ' using positions 11 to 14 and the "^" separator.
        FenceDim1 = Val(TEXTRACT(Remarkstr, 11, "^"))
        Dim1 = Val(TEXTRACT(Remarkstr, 12, "^"))
        Dim2 = Val(TEXTRACT(Remarkstr, 13, "^"))
        FenceMode = UCase(TEXTRACT(Remarkstr, 14, "^"))

        ' Turns the remark angle into the angle drawn on the label. Input 0 gives 90 (square),
        ' input 60 gives 30, which is raised to 45, and input -60 gives 150, which is lowered to
        ' 135. Values from 44 to 45 and from 135 to 136 pass through unchanged.
        Dim1 = Math.Abs(Math.Round(90 - Dim1, 3))
        If Dim1 < 44 Then Dim1 = 45
        If Dim1 > 136 Then Dim1 = 135

        Dim2 = Math.Abs(Math.Round(90 - Dim2, 3))
        If Dim2 < 44 Then Dim2 = 45
        If Dim2 > 136 Then Dim2 = 135

        ' The matching is case-insensitive, so any fence mode containing "bevel" takes the height
        ' from field 15. Every other mode takes it from field 8.
        If InStr(1, FenceMode, "BEVEL", vbTextCompare) Then
            Limstr = TEXTRACT(Remarkstr, 15, "^")
        Else
            Limstr = TEXTRACT(Remarkstr, 8, "^")
        End If


        ' Header lines reset the buffer and set label size, density and orientation before any
        ' text or lines are added.
        s = "N" & vbCrLf
        s = s & "Q200,28" & vbCrLf
        s = s & "q800" & vbCrLf
        s = s & "D9" & vbCrLf
        s = s & "ZB" & vbCrLf
        s = s & "A50,160,0,3,1,1,N,""" & OrderName & """" & vbCrLf
        s = s & "A500,160,0,3,1,1,N,""" & PartName & """" & vbCrLf

        ' Each end that is not square can take FenceDim1 off the block length. With mMiter = -1 it
        ' always does. Otherwise it does only when the angle lies outside MinDim/MaxDim for that
        ' machine. Example: BL 100, FenceDim1 2, both ends at 45 with mMiter = -1 gives 96.
        If Dim1 < 90 Then
            If mMiter = -1 Then
                BL = BL - FenceDim1
            Else
                If Dim1 < MinDim(mMiter) Then BL = BL - FenceDim1
            End If
            s = s & "LS150,20,10,40,130" & vbCrLf
            s = s & "LS155,10,10,325,10" & vbCrLf
            Dim1str = Format(Dim1, "#0.0")
            s = s & "A40,20,0,3,1,1,N,""" & Dim1str & """" & vbCrLf
        End If

        If Dim1 > 90 Then
            If mMiter = -1 Then
                BL = BL - FenceDim1
            Else
                If Dim1 > MaxDim(mMiter) Then BL = BL - FenceDim1
            End If
            s = s & "LS50,20,10,140,130" & vbCrLf
            s = s & "LS50,10,10,325,10" & vbCrLf
            Dim1str = Format(Dim1, "#0.0")
            s = s & "A40,120,0,3,1,1,N,""" & Dim1str & """" & vbCrLf
        End If

        ' A square end draws a straight line only, and the length is not reduced.
        If Dim1 = 90 Then
            s = s & "LS100,20,10,100,130" & vbCrLf
            s = s & "LS100,10,10,325,10" & vbCrLf
        End If

        ' The second angle mirrors the first on the right side of the label, with the same length
        ' reduction rules.
        If Dim2 < 90 Then
            If mMiter = -1 Then
                BL = BL - FenceDim1
            Else
                If Dim2 < MinDim(mMiter) Then BL = BL - FenceDim1
            End If
            s = s & "LS760,20,10,650,130" & vbCrLf
            s = s & "LS765,10,10,475,10" & vbCrLf
            Dim2str = Format(Dim2, "#0.0")
            s = s & "A720,120,0,3,1,1,N,""" & Dim2str & """" & vbCrLf
        End If

        If Dim2 > 90 Then
            If mMiter = -1 Then
                BL = BL - FenceDim1
            Else
                If Dim2 > MaxDim(mMiter) Then BL = BL - FenceDim1
            End If
            s = s & "LS650,20,10,760,130" & vbCrLf
            s = s & "LS657,10,10,475,10" & vbCrLf
            Dim2str = Format(Dim2, "#0.0")
            s = s & "A720,20,0,3,1,1,N,""" & Dim2str & """" & vbCrLf
        End If

        If Dim2 = 90 Then
            s = s & "LS700,20,10,700,130" & vbCrLf
            s = s & "LS700,10,10,475,10" & vbCrLf
        End If
        TMPSTR = "FENCE"
        s = s & "A370,5,0,3,1,1,N,""" & TMPSTR & """" & vbCrLf

        ' The block length printed in large type is the value after any end reductions, formatted
        ' with UoMformat.
        TMPSTR = Format(BL, UoMformat)
        s = s & "A155,32,0,2,2,2,N,""" & TMPSTR & """" & vbCrLf

        s = s & "A350,32,0,4,1,1,N,""" & FenceMode & " - HEIGHT: " & Limstr & """" & vbCrLf

        ' The bar code encodes PartNbr, and "P1" then prints one copy.
        s = s & "B160,75,0,3,3,5,50,B,""" & PartNbr & """" & vbCrLf

        s = s & "P1" & vbCrLf

        SendStringToPrinter(PrinterName, s)


    End Sub
    ''' <summary>
    ''' Wide-string layout that matches the StartDocPrinterW entry point. A data type of "RAW"
    ''' passes the bytes to the printer without spooler conversion.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Public Structure DOCINFOW
        <MarshalAs(UnmanagedType.LPWStr)> Public pDocName As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pOutputFile As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pDataType As String
    End Structure

    ' DOC_INFO_1 structure
    Private Structure DOC_INFO_1
        Dim pDocName As String
        Dim pOutputFile As String
        Dim pDatatype As String
    End Structure

    ''' <summary>
    ''' Sends dwCount bytes at pBytes to the named printer as one single-page document. pBytes must
    ''' point to unmanaged memory holding at least dwCount bytes. Returns True only when the write
    ''' itself succeeds.
    ''' </summary>
    Public Function SendBytesToPrinter(ByVal szPrinterName As String, ByVal pBytes As IntPtr,
                                       ByVal dwCount As Integer) As Boolean
        Dim di As New DOCINFOW
        Dim dwWritten, dwError As Integer
        Dim hPrinter As IntPtr
        Dim pd As New PRINTER_DEFAULTS
        Dim bStatus As Boolean
        Dim ptrDocName As IntPtr

        pd.DesiredAccess = PRINTER_ACCESS_USER
        pd.pDatatype = vbNullString
        pd.pDevMode = 0
        di.pDocName = "TelneDex Label"
        di.pDataType = "RAW"

        ' Assume failure unless you specifically succeed.
        bStatus = False

        ' Each stage is closed only if it opened, in reverse order, so a failed StartDoc or
        ' StartPage still releases the printer handle.
        If OpenPrinter(szPrinterName, hPrinter, 0L) Then
            If StartDocPrinter(hPrinter, 1, di) Then
                ' Start a page.
                If StartPagePrinter(hPrinter) Then
                    ' Write your printer-specific bytes to the printer.
                    bStatus = WritePrinter(hPrinter, pBytes, dwCount, dwWritten)
                    EndPagePrinter(hPrinter)
                End If
                EndDocPrinter(hPrinter)
            End If
            ClosePrinter(hPrinter)
        End If

        ' If you did not succeed, GetLastError may give more information
        ' about why not.
        If bStatus = False Then
            ' The DllImport declarations set SetLastError, so this reads the code left by the most
            ' recent of those calls.
            dwError = Marshal.GetLastWin32Error()
        End If
        Return bStatus
    End Function


    ''' <summary>
    ''' Stores the time between pulses, 60 divided by the rate, as text for one of the four oilers.
    ''' An oiler value matching none of them changes nothing.
    ''' </summary>
    Public Sub OilPulseSetInterval(Oiler As Integer, PulsePM As Integer)
        Dim interval As Double
        Dim OilMotor As Integer

        ' The rate is kept between 1 and 200, which also prevents division by zero. For example, 0
        ' or less becomes 1 and gives "60".
        If PulsePM > 200 Then PulsePM = 200
        If PulsePM <= 0 Then PulsePM = 1

        OilMotor = Oiler

        If OilMotor = OIL_TOP Then
            ' The "#.###" format drops the leading zero and rounds to three places. A rate of 120
            ' gives 0.5, stored as ".5", and a rate of 7 gives "8.571".
            interval = 60 / PulsePM
            TopOilInterval = interval.ToString("#.###")
            Exit Sub
        End If


        If OilMotor = OIL_FNT Then
            interval = 60 / PulsePM
            FrontOilInterval = interval.ToString("#.###")
            Exit Sub
        End If

        If OilMotor = OIL_BTM Then
            interval = 60 / PulsePM
            BottomOilInterval = interval.ToString("#.###")
            Exit Sub
        End If

        If OilMotor = OIL_BACK Then
            interval = 60 / PulsePM
            BackOilInterval = interval.ToString("#.###")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Maps any X, Y or Z axis of a head, or the drill constant itself, to that head's drill
    ''' constant. An input matching no Case returns 0, the Integer default.
    ''' </summary>
    Public Function GetDrillMotor(MotorInput As Integer) As Integer
        Select Case MotorInput
            Case mTX, mTY, mTZ, DRILL_TOP
                GetDrillMotor = DRILL_TOP
                Exit Function
            Case mFX, mFY, mFZ, DRILL_FNT
                GetDrillMotor = DRILL_FNT
                Exit Function
            Case mBX, mBY, mBZ, DRILL_BTM
                GetDrillMotor = DRILL_BTM
                Exit Function
            Case mBackX, mBackY, mBackZ, DRILL_BACK
                GetDrillMotor = DRILL_BACK
                Exit Function
        End Select
    End Function


End Module
