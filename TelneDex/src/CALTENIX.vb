Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Threading
Imports System.Runtime.InteropServices

Partial Module CALTENIX
    Public icount As Integer
    Public MBstate As String
    Public W1 As String
    Public rc9 As Double
    Public TPORT As Short
    Public II As Short
    Public GRAPH_DATA As String
    Public C7 As String 'Yaskawa position indicator
    Public C8 As String 'comparison string during error check
    Public c9 As String
    Public K1 As Short 'Length and amount of string in "c8"
    Public K2 As Short 'index place in string - start
    Public K3 As Short 'index place in string - end
    Public CTEMP As Short 'temporary counting variable

    Public TANSWER As String
    Public C6 As Object
    Public SPEED_COUNTER As Short
    Public stop_watch As Stopwatch
    Public mark As String
    Public OLD_POSx
    Public WordsList As Generic.List(Of String)

    Public MiterOffsetDelay As Single
    Public Number_of_lites As Short
    Public Position1 As Single
    Public Number_of_notches As Short
    Public Equal_spacing As Short
    Public Window_width As Single
    Public Window_height As Single
    Public Window_Name As String
    Public Old_POSITION1 As Single
    Public TEMP_POSITION As Integer
    Public OLD_POSITION As Single
    Public OLD_STATUS As Integer
    Public POS_ERROR As Short
    Public iii As Short
    Public weld_length As Single
    Public Notch_spacing As Single
    Public Notch_angle As Single
    Public msg As String
    Public Msg_title As String
    Public Shift As Short
    Public Scale_factor_x As Single
    Public Scale_factor_y As Single
    Public Max_x As Single
    Public Max_y As Single
    Public Button As Short
    Public MIN_X_TWIP As Single
    Public MAX_X_TWIP As Single
    Public MIN_Y_TWIP As Single
    Public MAX_Y_TWIP As Single

    Public dcMotionLog As DataCls
    Public dcFabLog As DataCls
    Public dcFabLogExt As DataCls
    Public dvMotionLogMain As DataView
    Public dvMotionLogTop As DataView
    Public dvMotionLogFront As DataView
    Public dvMotionLogBottom As DataView
    Public dvMotionLogBack As DataView

    Private LINDEX_ As String
    Private REAL_X_COUNT As Integer
    Private NO_OF_BYTES2 As Integer

    Public UserLanguage As String

    Private SyncObjectMotionLogDV As Object = New Object
    Public sbDiagnosticLog As New StringBuilder
    Public MotionLogWriterList As New Dictionary(Of String, clsMotionLogWriter)

    ''' <summary>
    ''' Shows inches as whole plus fraction in 32nds, or 16ths when Sixteenths is set. When Metric
    ''' is on it shows a decimal instead. Length is ByRef, so the caller's variable keeps the 0.0015
    ''' nudge away from zero made below.
    ''' </summary>
    Function FRAC(ByRef Length As Single, Optional ByRef Sixteenths As Boolean = False) As String
        Dim sFraction As String
        Dim iNumerator As Short
        Dim dTicks As Single, dReduceBy As Single
        Dim iDenominator As Short, NEG As Short
        Dim DefaultDivisor As Short

        On Error GoTo TRAP

        If Sixteenths Then
            DefaultDivisor = 16
        Else
            DefaultDivisor = 32
        End If

        If Metric = True Then
            ' Gives up to three decimals with at least one, e.g. 12.5 gives "12.5" and 0 gives
            ' "0.0".
            FRAC = Format(Length, "###0.0##")
            Exit Function
        End If

        NEG = 1
        If Length < 0 Then NEG = -1
        ' Moves a value just under a tick onto it, e.g. 2.499 becomes 2.5005 and reads as 16/32
        ' rather than 15/32.
        Length = Length + NEG * 0.0015
        ' The fraction is truncated to whole ticks, e.g. 3.40625 becomes 3.40775, and 0.40775 * 32
        ' = 13.05 gives 13, i.e. 13/32.
        dTicks = Int((Math.Abs(Length) - Int(Math.Abs(Length))) * DefaultDivisor)
        dReduceBy = 1

        ' This runs before the whole-number branch, so 0 returns "0.0" rather than " 0".
        If Math.Abs(Length) < 0.03 Then
            FRAC = "0.0"
            Exit Function
        End If

        ' With no ticks only the whole part is returned, and Str adds a leading space, e.g. 4.0
        ' gives " 4".
        If dTicks = 0 Then
            sFraction = Str(Int(Math.Abs(Length)))
            If NEG = -1 Then
                sFraction = "-" & sFraction
            End If

            FRAC = sFraction
            Exit Function
        End If


FindReduceBy:
        If dTicks Mod dReduceBy <> 2 * (dTicks Mod dReduceBy Mod 2) Or dReduceBy >= dTicks Then
            dReduceBy = dReduceBy * 2
            If dReduceBy > 10000 Then dReduceBy = 1 : GoTo NODUC
            GoTo FindReduceBy
        End If
NODUC:

        ' Under one inch sFraction stays Nothing, so the result is only the fraction, e.g. 0.25
        ' gives " 1/4".
        If Int(Math.Abs(Length)) > 0 Then
            sFraction = Str(Int(Math.Abs(Length)))
        End If
        If dTicks / dReduceBy Mod (DefaultDivisor / dReduceBy) = 0 Then
            sFraction = sFraction & " " & Str(dTicks / dReduceBy) & "/" & Str(DefaultDivisor / dReduceBy)
            GoTo CVT

        End If
        iNumerator = dTicks / dReduceBy
        iDenominator = DefaultDivisor / dReduceBy

' Halves numerator and denominator while the numerator is even, e.g. 24/32 becomes 3/4.
' iNumerator is at least 1 here, so the loop ends.
NXTRDUC2:
        If iNumerator Mod 2 = 0 Then
            iNumerator = iNumerator / 2
            iDenominator = iDenominator / 2
            GoTo NXTRDUC2
        End If
        ' Str gives the numerator its separating space, but the denominator is joined without Str,
        ' e.g. 3.75 gives " 3 3/4".
        sFraction = sFraction & Str(iNumerator) & "/" & iDenominator

CVT:
        If NEG = -1 Then sFraction = "-" & sFraction
        FRAC = sFraction
        Exit Function
' Every trap in this module shows the error and leaves with whatever result was already set. The
' Resume after Exit is never reached.
TRAP:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Val reads only the leading number, so "2.5" gives "30" and "abc" gives "0". The product is
    ''' turned into a string implicitly.
    ''' </summary>
    Function FtToIn(ByVal AmountInFt As String) As String
        On Error GoTo TRAP

        FtToIn = Val(AmountInFt) * 12

        Exit Function
Trap:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Accepts "n/d" or "w n/d", e.g. "3 13/32" is 3.40625 and rounds to even at 4 places, giving
    ''' "3.4062". Text without "/" returns "0", even a whole number like "3".
    ''' </summary>
    Function FracToDec(ByVal Fraction As String) As String
        On Error GoTo Trap

        Dim Number As Decimal
        Dim Numerator As Decimal = 0
        Dim Divisor As Decimal = 0
        Dim WholeNumber As Decimal = 0

        ' Set first so a trapped error, such as a zero divisor, still returns "0".
        FracToDec = "0"

        Fraction = Fraction.Trim
        If Not (Fraction.IndexOf("/") = -1) Then
            If Not (Fraction.IndexOf(" ") = -1) Then
                WholeNumber = CDec(Fraction.Substring(0, Fraction.IndexOf(" ")))
                ' Only the first space splits off the whole part. The remainder, space included,
                ' is parsed as the fraction.
                Fraction = Fraction.Substring(Fraction.IndexOf(" "))
            End If
            Numerator = CDec(Fraction.Substring(0, Fraction.IndexOf("/")))
            Divisor = CDec(Fraction.Substring(Fraction.IndexOf("/") + 1))
            Number = Decimal.Add(WholeNumber, Decimal.Divide(Numerator, Divisor))
            Number = Math.Round(Number, 4)
            FracToDec = Number.ToString
        End If

        Exit Function
Trap:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function


    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Short, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    <DllImport("user32.dll", EntryPoint:="VkKeyScanEx", CharSet:=CharSet.Unicode)>
    Public Function VkKeyScanEx(ByVal ch As Char, ByVal dwhkl As IntPtr) As Short
    End Function

    ' A bunch of values required by the file IO functions
    Public Const VIFF_FORCEINSTALL As Integer = &H1
    Public Const VIFF_DONTDELETEOLD As Integer = &H2

    Public Const VIF_TEMPFILE As Integer = &H1
    Public Const VIF_MISMATCH As Integer = &H2
    Public Const VIF_SRCOLD As Integer = &H4
    Public Const VIF_DIFFLANG As Integer = &H8
    Public Const VIF_DIFFCODEPG As Integer = &H10
    Public Const VIF_DIFFTYPE As Integer = &H20
    Public Const VIF_WRITEPROT As Integer = &H40
    Public Const VIF_FILEINUSE As Integer = &H80
    Public Const VIF_OUTOFSPACE As Integer = &H100
    Public Const VIF_ACCESSVIOLATION As Integer = &H200
    Public Const VIF_SHARINGVIOLATION As Integer = &H400
    Public Const VIF_CANNOTCREATE As Integer = &H800
    Public Const VIF_CANNOTDELETE As Integer = &H1000
    Public Const VIF_CANNOTRENAME As Integer = &H2000
    Public Const VIF_CANNOTDELETECUR As Integer = &H4000
    Public Const VIF_OUTOFMEMORY As Integer = &H8000&
    Public Const VIF_CANNOTREADSRC As Integer = &H10000
    Public Const VIF_CANNOTREADDST As Integer = &H20000
    Public Const VIF_BUFFTOOSMALL As Integer = &H40000

    Public Const SW_HIDE As Short = 0
    Public Const SW_SHOW As Short = 5
    Public Const SWP_HIDEWINDOW As Integer = &H80
    Public Const SWP_SHOWWINDOW As Integer = &H40
    Public Const GWL_EXSTYLE As Short = -20
    Public Const WS_EX_TOOLWINDOW As Integer = &H80

    'User-32 Constants
    Public Const EWX_LOGOFF As Short = 0
    Public Const EWX_SHUTDOWN As Short = 1
    Public Const EWX_REBOOT As Short = 2
    Public Const EWX_FORCE As Short = 4
    Public Const WM_QUIT As Integer = &H12

    Public Const WHITE As Integer = 1
    Public Const MAGENTA As Integer = 2
    Public Const CYAN As Integer = 3
    Public Const RED As Integer = 4
    Public Const BLUE As Integer = 5
    Public Const GREY As Integer = 6
    Public Const YELLOW As Integer = 7
    Public Const BROWN As Integer = 8
    Public Const HIGH_WHITE As Integer = 9
    Public Const BLACK As Integer = 10
    Public Const GREEN As Integer = 11
    Public Const LT_RED As Integer = 12
    Public Const LT_GREEN As Integer = 13
    Public Const LT_BLUE As Integer = 14

    Private Const SPI_SCREENSAVERRUNNING As Short = 97

    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_HELP_CONTEXT As Integer = &HF
    Private Const HH_CLOSE_ALL As Integer = &H12


    ''' <summary>
    ''' Counts non-overlapping matches by length difference, e.g. ("a,b,c", ",") gives 2 and
    ''' ("aaaa", "aa") gives 2.
    ''' </summary>
    Function CountOf(ByRef List As String, ByRef mark As String) As Integer
        Dim sWithoutMarks As String, iMarks As Integer

        On Error GoTo TRAP

        sWithoutMarks = Replace(List, mark, "")
        iMarks = (Len(List) - Len(sWithoutMarks)) / Len(mark)
        CountOf = iMarks
        Exit Function
TRAP:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function


    ''' <summary>
    ''' Counts overlapping matches, because each search restarts one character after the last match
    ''' start, e.g. ("aaaa", "aa") gives 3. sText is ByRef and is RTrimmed in place.
    ''' </summary>
    Public Function Vvcount_(ByRef sText As String, ByRef sMark As String) As Integer
        Dim iMatches As Integer
        Dim iPos As Integer
        Dim iLength As Integer

        On Error GoTo trap

        'ANOTHER VERSION
        sText = RTrim(sText)
        iLength = Len(sText)
        iPos = InStr(1, sText, sMark)

        iMatches = 0
        If iPos = 0 Then GoTo Done
NextMatch:
        If iPos > iLength Then GoTo Done
        iPos = InStr(iPos, sText, sMark)
        If iPos = 0 Then GoTo Done
        iMatches = iMatches + 1
        iPos = iPos + 1
        GoTo NextMatch
Done:
        Vvcount_ = iMatches
        Exit Function
Trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Returns the CTEMP-th piece of sText, where each piece ends at a mark, e.g. ("10,20,30", 2,
    ''' ",") gives "20". This CTEMP parameter hides the module-level one. With no mark given,
    ''' pieces end at "^".
    ''' </summary>
    Public Function TEXTRACT(ByRef sText As String, ByVal CTEMP As Short, Optional ByRef mark As String = "^") As String
        Dim i As Integer, Result As Integer, j As Integer, K As Integer
        Dim sOriginal As String
        Dim iMarkPos(20000) As Integer

        On Error GoTo Trap

        sOriginal = sText 'temporary variable for use in case of error

        'Provides String with termination character in it.
        sText = RTrim(sText) & " "
        K = Len(sText)

        ' Counts below 1 read the first piece.
        If CTEMP < 1 Then CTEMP = 1

        Result = 0

        For i = 1 To CTEMP

            'SAVES THE POSITION OF EACH APPEARANCE OF MARK
            Result = InStr(Result + 1, sText, mark)
            ' iMarkPos(i) keeps the position of the i-th mark, so the piece lies between
            ' iMarkPos(CTEMP-1) and iMarkPos(CTEMP).
            iMarkPos(i) = Result

            ' With fewer than CTEMP marks the whole original text comes back trimmed, e.g.
            ' ("10,20,30", 3, ",") gives "10,20,30".
            If Result = 0 Then

                'Terminates extraction process, due to error in extraction attempt.
                i = CTEMP
            End If

        Next i

        'LOOKS FOR THE INCORRECT TEXT AND REPLACES WITH THE ORIGNINAL FORMAT OF THE "sText" string.
        If Result = 0 Then sText = sOriginal

        'LEFT SIDE OF TEXT
        If Result Then

            sText = Microsoft.VisualBasic.Left(sText, Result - 1)

            'END POSITION OF THE PIECE BEING EXTRACTED
            j = iMarkPos(CTEMP) - 1

            'POSITION OF THE MARK BEFORE THE PIECE
            K = iMarkPos(CTEMP - 1)

            'FIRST PIECE ENDS AT THE FIRST MARK
            If CTEMP = 1 Then K = j

            'LEFT SIDE OF COORDINATE
            If CTEMP = 1 Then sText = Microsoft.VisualBasic.Left(sText, K)

            'SKIP LETTERS CALCULATION
            If CTEMP = 1 Then GoTo ReturnPiece

            'RIGHT SIDE OF COORDINATE
            K = j - K
            ' For "10,20", j = 5 and the previous mark is at 3, so the rightmost 2 characters give
            ' "20".
            sText = Microsoft.VisualBasic.Right(sText, K)
        End If

ReturnPiece:
        'RESETS sText (string variable) - restores its original value
        TEXTRACT = Trim(sText)
        ' sText is ByRef, so it is put back and the caller sees its original string.
        sText = sOriginal

        Exit Function
Trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ' Utility sub to pause system. 
    Public Sub Wait(ByRef SecondsDelay As Single)
        On Error GoTo trap
        Dim m_newWatch As New Stopwatch
        'Pause() pauses the current thread by sitting in an empty loop and running DoEvents.

        'starts timing the pause
        m_newWatch.Start()

        'LOOPS (RUNS) TO DESIRED TIME
        While (m_newWatch.ElapsedMilliseconds < (SecondsDelay * 1000))
            'slows down system graphics to normal
            Thread.Sleep(10)

            'Gives the operating system time to update the screen while the program is sitting in a pause loop
            My.Application.DoEvents()

        End While

        m_newWatch.Stop()
        m_newWatch = Nothing
        Exit Sub
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ' Utility sub to display the options message form in modal mode.
    Public Sub OPTMSG(ByRef strMSG As String, Optional IsError As Boolean = False)

        On Error GoTo trap

        ' Clearing the default instance makes the next access build a fresh form. Texts, fonts or
        ' flags set by an earlier prompt then do not carry over.
        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If

        With frmOPTMSG
            .Cursor = Cursors.Default
            .bIsError = IsError
            .btnNegative.Visible = False
            .btnAffirmative.Visible = True
            .lblMessageLabel.Text = strMSG
            .BringToFront()
            .TopMost = True
        End With
        ' Modal and owned by frmMain. The affirmative text is not set here, so it is the form's
        ' own.
        frmOPTMSG.ShowDialog(frmMain)

        Exit Sub
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ' Utility sub to insert the options message control to the frmMain screen.
    Public Sub OPTMSGctl(ByRef strMSG As String)

        On Error GoTo trap
        Dim ctlOptMsg As New ctlOPTMSG

        With ctlOptMsg
            .Cursor = Cursors.Default
            .btnNegative.Visible = False
            .btnAffirmative.Visible = True
            .lblMessageLabel.Text = strMSG
        End With
        ' Not modal: each call adds another control to FrmMain and returns immediately. Nothing
        ' here removes it.
        FrmMain.Controls.Add(ctlOptMsg)
        ctlOptMsg.Visible = True
        ctlOptMsg.BringToFront()

        Exit Sub
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Returns True unless the form leaves "NO" in ReturnKeyStr, and False after a trapped error.
    ''' </summary>
    Public Function OptRetry(ByRef strMSG As String, Optional IsError As Boolean = False, Optional ByVal CheckForEStop As Boolean = False, Optional ByVal NewFontSize As Single = 0) As Boolean

        On Error GoTo trap

        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If

        With frmOPTMSG
            .Cursor = Cursors.Default
            .btnAffirmative.Visible = True
            .btnAffirmative.Text = "RETRY"
            .btnNegative.Visible = True
            .btnNegative.Text = "QUIT"
            .lblMessageLabel.Text = strMSG
            If NewFontSize > 0 Then .lblMessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", NewFontSize, System.Drawing.FontStyle.Bold,
                                System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .bIsError = IsError
            .bCheckForEStop = CheckForEStop
        End With

        frmOPTMSG.ShowDialog()

        ' = treats Nothing as "", so Nothing counts as retry. The prompts below use Equals, where
        ' Nothing raises an error and returns False.
        OptRetry = (Not ReturnKeyStr = "NO")

        Exit Function
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ' OK/Cancel
    Public Function OptOK_Cancel(ByRef strMSG As String) As Boolean

        On Error GoTo trap

        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If

        With frmOPTMSG
            .Cursor = Cursors.Default
            .btnAffirmative.Visible = True
            .btnAffirmative.Text = "OK"
            .btnNegative.Visible = True
            .btnNegative.Text = "CANCEL"
            .lblMessageLabel.Text = strMSG
        End With

        frmOPTMSG.ShowDialog()

        OptOK_Cancel = (Not ReturnKeyStr.Equals("NO"))

        Exit Function
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ' Utility method to implement a modal msgbox style message form with an OK choice.
    Public Function OptOK(ByRef strMSG As String, Optional IsError As Boolean = False, Optional ByVal NewFontSize As Single = 0) As Boolean

        On Error GoTo trap

        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If

        With frmOPTMSG
            .Cursor = Cursors.Default
            .btnAffirmative.Visible = True
            .btnAffirmative.Text = "OK"
            .btnNegative.Visible = False
            If NewFontSize > 0 Then .lblMessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", NewFontSize, System.Drawing.FontStyle.Bold,
                                System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .lblMessageLabel.Text = strMSG
            .bIsError = IsError
        End With

        frmOPTMSG.ShowDialog(frmMain)

        OptOK = (Not ReturnKeyStr.Equals("NO"))

        Exit Function
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ' Utility method to implement a modal msgbox style message form with an OK choice.
    Public Function OptOKUnloader(ByRef strMSG As String, Optional IsError As Boolean = False, Optional ByVal NewFontSize As Single = 0) As Boolean

        On Error GoTo trap

        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If

        With frmOPTMSG
            .Cursor = Cursors.Default
            .btnAffirmative.Visible = True
            .btnAffirmative.Text = "OK"
            .btnNegative.Visible = False
            If NewFontSize > 0 Then .lblMessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", NewFontSize, System.Drawing.FontStyle.Bold,
                                System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .lblMessageLabel.Text = strMSG
            .bIsError = IsError
        End With

        frmOPTMSG.ShowDialog(frmMain)

        OptOKUnloader = (Not ReturnKeyStr.Equals("NO"))

        Exit Function
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function


    ' Utility method to implement a modal msgbox style message form with YES and NO choices.
    Public Function OptYesNo(ByRef strMSG As String, Optional IsError As Boolean = False, Optional ByVal NewFontSize As Single = 0) As Boolean

        On Error GoTo trap

        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If

        With frmOPTMSG
            .Cursor = Cursors.Default
            .btnAffirmative.Visible = True
            .btnAffirmative.Text = "YES"
            .btnNegative.Visible = True
            .btnNegative.Text = "NO"
            If NewFontSize > 0 Then .lblMessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", NewFontSize, System.Drawing.FontStyle.Bold,
                                System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .lblMessageLabel.Text = strMSG
            .bIsError = IsError
        End With

        frmOPTMSG.ShowDialog()

        OptYesNo = (Not ReturnKeyStr.Equals("NO"))

        Exit Function
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ' Utility method to show a cancel msgbox.
    Public Sub SetOptMsg(ByRef msg As String)

        On Error GoTo trap
        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If
        ' Preset before the form shows, so it reads "YES" until the form changes it.
        ReturnKeyStr = "YES"
        With frmOPTMSG
            .lblMessageLabel.Text = msg
            .btnNegative.Text = "CANCEL"
            .btnNegative.Enabled = True
            .btnAffirmative.Enabled = False

            .btnNegative.Visible = True
            .btnAffirmative.Visible = False

            .btnNegative.Left = .Panel1.Width / 2 - .btnNegative.Width / 2

            ' Show returns at once, and only CANCEL can be pressed.
            .Show()
            .TopMost = True

        End With


        Exit Sub
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' After the prompt closes, whichever button was pressed, it re-commands the robot and restarts
    ''' the outfeed. Only then is the answer read.
    ''' </summary>
    Public Function EstopRetry(ByRef strMSG As String) As Boolean

        On Error GoTo trap

        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If

        With frmOPTMSG
            .btnAffirmative.Visible = True
            .btnAffirmative.Text = "RETRY"
            .btnNegative.Visible = True
            .btnNegative.Text = "EXIT"
            .lblMessageLabel.Text = strMSG
            ' The match ignores case and surrounding spaces. Any other text leaves bIsEStop unset.
            If strMSG.Trim.ToUpper = "EMERGENCY STOP PRESSED!" Then .bIsEStop = True
        End With

        frmOPTMSG.ShowDialog()

        ' AndAlso keeps YAS_ESTOP from being queried when bRobot is False.
        Dim bEstopClear As Boolean = bRobot AndAlso Not (Yas1.YAS_ESTOP(mPusher))
        If bEstopClear Then
            Robot_position = Yas1.Read_robot_position(True)
            ' Only a robot already reporting position 43 is re-commanded. Any other position is
            ' left alone.
            If Robot_position = 43 Then
                Yas1.YasControlSigma7.xWriteRobotAccel(100)
                Yas1.YasControlSigma7.xWriteRobotSpeed(CSng(Robot_Speed))
                Yas1.YasControlSigma7.xWriteUseHSK(True)
                Yas1.YasControlSigma7.xWriteRobotEnableAutoHSKControls(True)
                ' The request is written false first so the true write comes from a low state. The
                ' target is selected 50 ms before the request rises.
                Yas1.YasControlSigma7.xWriteRobotMoveToPosition(False, False)

                Yas1.YasControlSigma7.xWriteRobotSelectPositionToMoveTo(43)
                Wait(0.05)
                Yas1.YasControlSigma7.xWriteRobotMoveToPosition(True, False)
                ' The request is held true about 1 s, then dropped so it is low for the next move.
                Wait(1)
                Yas1.YasControlSigma7.xWriteRobotMoveToPosition(False, False)
            End If
        End If

        ' Runs whether or not the robot branch ran. An exception in the robot steps goes to trap,
        ' skips this and returns False.
        If OffloaderSystem Then
            ' turn on auto offload to conveyor
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress,
              ConveyorFullPortAddress, -1, False)
        End If

        EstopRetry = (Not ReturnKeyStr = "NO")

        Exit Function
trap:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function


End Module
