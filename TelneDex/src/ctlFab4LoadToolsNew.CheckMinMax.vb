' Checks whether a fabrication row's drilling operation fits within the reach limits of the
' machine tool that would perform it, and also holds two small UI handlers. CheckMinMax maps the
' row's location to a chuck, a position axis and a tool index. It takes drill geometry either from
' the global drill library (robot mode) or from the per-chuck tool entry. From these it derives
' start, retract and stop positions and compares them with MinDim and MaxDim for that tool. It
' returns "GOOD" or a readable message that includes the stick ID, which it looks up from Cutlist.
' The timer handler defers a btnNext_Click until a stopwatch passes half a second.
Imports System.Data
Imports System.Data.OleDb
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports System.ServiceModel.Dispatcher
Imports YaskawaControls
Imports System.Diagnostics
Imports YaskawaControlsInterpolated
Imports YaskawaControlsInterpolated.PID_TPS

Partial Public Class ctlFab4LoadToolsNew
    Inherits TelneDex.BaseUC


#Region "Form Control"

    ''' <summary>
    ''' Returns "GOOD" when the row is skipped or every limit holds, "TOOL NOT FOUND" when robot
    ''' mode has no matching drill, or an error text. Limits are tested in order: start, then
    ''' retract, then stop. Only the first failure is reported, and any exception becomes a "Line: n
    ''' - message" string instead of being thrown.
    ''' </summary>
    Private Function CheckMinMax(ByVal drv As DataRowView) As String

        Try
            Dim ActiveChuck As Integer
            Dim ActiveTool As Integer
            Dim ActivePos As Double
            Dim Depth As Double
            Dim StartPos As Double
            Dim MaxD As Double
            Dim MinD As Double
            Dim ErrorMsg As String = ""

            Dim dt As DataView
            Dim dv As DataView
            Dim dvt As DataView

            Dim Angle As Single
            Dim StepLength As Single
            Dim Length As Single
            Dim Diameter As Single
            Dim iDrillRow As Integer

            ' Each location picks a chuck index from 1 to 4, uses Z for top and bottom or X for
            ' front and back as the hole position, and selects the matching tool index.
            Select Case drv("FabLocation").ToString
                Case "TOP"
                    ActiveChuck = 1
                    ActivePos = drv("ZLocation")
                    ActiveTool = mTZ
                Case "BOTTOM"
                    ActiveChuck = 2
                    ActivePos = drv("ZLocation")
                    ActiveTool = mBZ
                Case "FRONT"
                    ActiveChuck = 3
                    ActivePos = drv("XLocation")
                    ActiveTool = mFX
                Case "BACK"
                    ActiveChuck = 4
                    ActivePos = drv("XLocation")
                    ActiveTool = mBackX
                ' Miter and bevel rows return before any geometry or limit checks are done.
                Case "MITER", "BEVEL"
                    Return "GOOD"
            End Select

            'We don't need to do this error checking for Cut locations
            If drv("ActionDescriptor") = "CUT" Then
                Return "GOOD"
            End If

            ' When the selected tool index is -1, the row is reported as reachable without
            ' checking any limits.
            If ActiveTool = -1 Then
                Return "GOOD"
            End If

            ' The drill library is used only when both robot flags are true. Otherwise the
            ' geometry comes from tool(ActiveChuck), so the chuck index chosen above must be valid
            ' there.
            If bRobot = True AndAlso bUseRobot = True Then
                If dvGlobalDrillLib Is Nothing Then
                    OpenGlobalDrillLibrary()
                End If

                If Not dvGlobalDrillLib.Sort.ToUpper = "DrillName" Then
                    dvGlobalDrillLib.Sort = "DrillName"
                End If

                ' Find gives -1 when no drill has this name.
                iDrillRow = dvGlobalDrillLib.Find(NullCheckStr(drv("Tool")))

                If iDrillRow = -1 Then
                    Return "TOOL NOT FOUND"
                End If

                ' Null library fields become 0. An Angle of 0 later sends a CTSK row down the
                ' plain-depth branch.
                Angle = NullCheckSingle(dvGlobalDrillLib(iDrillRow)("CSAngle"), 0)
                StepLength = NullCheckSingle(dvGlobalDrillLib(iDrillRow)("StepLength"), 0)
                Diameter = NullCheckSingle(dvGlobalDrillLib(iDrillRow)("DrillDia"), 0)
                Length = NullCheckSingle(dvGlobalDrillLib(iDrillRow)("DrillLen"), 0)
            Else
                Angle = tool(ActiveChuck).CSAngle
                StepLength = tool(ActiveChuck).StepLen 'Step size before retraction
                Diameter = tool(ActiveChuck).DrillDia
                Length = tool(ActiveChuck).DrillLen
            End If

            ' Val reads the leading number of the text, so a Depth that does not start with digits
            ' becomes 0.
            Depth = Val(drv("Depth"))

            ' The Angle > 0 guard keeps Tan from being zero, so the division stays finite.
            ' Example: Depth 10, Diameter 4, Angle 90, StepLength 1 gives 1 + 3 / tan(45°) = 4.
            If drv("ActionDescriptor") = "CTSK" And Angle > 0 Then
                Depth = StepLength + ((Depth - Diameter) / 2) / Math.Tan((Angle / 2) * (3.14159 / 180))
            Else
                Depth = Val(drv("Depth"))
            End If

            ' Bottom and back add the hole position, a shared front drill flips every sign, and
            ' the rest subtract. Example: ToolIndex 500, Length 100, PreDrillOffset 10, Dim2 20,
            ' ActivePos 30 gives 400 for bottom and 340 for top.
            If drv("FabLocation").ToString = "BOTTOM" Or drv("FabLocation").ToString = "BACK" Then
                StartPos = ToolIndex(ActiveTool) - Length - PreDrillOffset - chuck(ActiveChuck).Dim2 + ActivePos
            ElseIf bHasSharedFrontDrill AndAlso ActiveTool = mFX Then
                StartPos = ToolIndex(ActiveTool) + Length + PreDrillOffset + ActivePos + chuck(ActiveChuck).Dim2
            Else
                StartPos = ToolIndex(ActiveTool) - Length - PreDrillOffset - ActivePos - chuck(ActiveChuck).Dim2
            End If

            ' MaxD is the retract position. Top and front also subtract the part height or depth,
            ' while bottom and back do not. With the numbers above and PartHeight 50, top gives
            ' 500 - 100 - 10 - 50 - 20 = 320.
            Select Case drv("FabLocation")
                Case "TOP"
                    MaxD = ToolIndex(ActiveTool) - Length - PreDrillOffset - FabRun.PartHeight - chuck(ActiveChuck).Dim2
                Case "FRONT"
                    If bHasSharedFrontDrill AndAlso ActiveTool = mFX Then
                        MaxD = ToolIndex(ActiveTool) + Length + PreDrillOffset + FabRun.PartDepth + chuck(ActiveChuck).Dim2
                    Else
                        MaxD = ToolIndex(ActiveTool) - Length - PreDrillOffset - FabRun.PartDepth - chuck(ActiveChuck).Dim2
                    End If
                Case "BOTTOM"
                    MaxD = ToolIndex(ActiveTool) - Length - PreDrillOffset - chuck(ActiveChuck).Dim2
                Case "BACK"
                    MaxD = ToolIndex(ActiveTool) - Length - PreDrillOffset - chuck(ActiveChuck).Dim2
            End Select

            ' The stop position is the start plus the pre-drill travel plus the hole depth.
            ' Continuing the top example with Depth 4, it is 340 + 10 + 4 = 354, which is then
            ' compared with MaxDim.
            MinD = StartPos + PreDrillOffset + Depth

            ' Each failure branch reads the Cutlist row only to get StickID for the message. Val
            ' turns a missing or non-numeric CutlistID into 0, and dt(0) needs at least one row to
            ' come back.
            If StartPos < MinDim(ActiveTool) Then
                dt = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & Val(NullCheckStr(drv("CutlistID"))), DataDB, "", True)

                ' With a shared front drill the position formulas are mirrored, so the advice
                ' names a longer bit where the other locations suggest a shorter bit or a smaller
                ' offset.
                If bHasSharedFrontDrill AndAlso NullCheckStr(drv("FabLocation")) = "FRONT" Then
                    ErrorMsg = "ID:" & dt(0)("StickID") & "- " & drv("FabLocation").ToString & ": A " & drv("ActionDescriptor") & " CANNOT BE REACHED. THE START POSITION IS TOO SMALL: " & NullCheckNum(StartPos, 3) & ". MUST BE GREATER THAN: " & MinDim(ActiveTool) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A LONGER BIT"
                Else
                    ErrorMsg = "ID:" & dt(0)("StickID") & "- " & drv("FabLocation").ToString & ": A " & drv("ActionDescriptor") & " CANNOT BE REACHED. THE START POSITION IS TOO SMALL: " & NullCheckNum(StartPos, 3) & ". MUST BE GREATER THAN: " & MinDim(ActiveTool) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A SHORTER BIT OR HAVE A SMALLER PRE DRILL OFFSET"
                End If
                dt.Dispose()
                dt = Nothing
                Return ErrorMsg
            ElseIf MaxD < MinDim(ActiveTool) Then
                dv = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & Val(NullCheckStr(drv("CutlistID"))), DataDB, "", True)
                If bHasSharedFrontDrill AndAlso NullCheckStr(drv("FabLocation")) = "FRONT" Then
                    ErrorMsg = "ID:" & dv(0)("StickID") & "- " & drv("FabLocation").ToString & ": A " & drv("ActionDescriptor") & " CANNOT BE REACHED. THE RETRACT POSITION IS TOO SMALL: " & NullCheckNum(MaxD, 3) & ". MUST BE GREATER THAN: " & MinDim(ActiveTool) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A LONGER BIT"
                Else
                    ErrorMsg = "ID:" & dv(0)("StickID") & "- " & drv("FabLocation").ToString & ": A " & drv("ActionDescriptor") & " CANNOT BE REACHED. THE RETRACT POSITION IS TOO SMALL: " & NullCheckNum(MaxD, 3) & ". MUST BE GREATER THAN: " & MinDim(ActiveTool) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A SHORTER BIT OR HAVE A SMALLER PRE DRILL OFFSET"
                End If

                dv.Dispose()
                dv = Nothing
                Return ErrorMsg
            ElseIf MinD > MaxDim(ActiveTool) Then
                dvt = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & Val(NullCheckStr(drv("CutlistID"))), DataDB, "", True)
                If bHasSharedFrontDrill AndAlso NullCheckStr(drv("FabLocation")) = "FRONT" Then
                    ErrorMsg = "ID:" & dvt(0)("StickID") & "- " & drv("FabLocation").ToString & ": A " & drv("ActionDescriptor") & " CANNOT BE REACHED. THE STOP POSITION IS TOO LARGE: " & NullCheckNum(MinD, 3) & ". MUST BE LESS THAN: " & MaxDim(ActiveTool) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A SHORTER BIT."
                Else
                    ErrorMsg = "ID:" & dvt(0)("StickID") & "- " & drv("FabLocation").ToString & ": A " & drv("ActionDescriptor") & " CANNOT BE REACHED. THE STOP POSITION IS TOO LARGE: " & NullCheckNum(MinD, 3) & ". MUST BE LESS THAN: " & MaxDim(ActiveTool) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A LONGER BIT."
                End If
                dvt.Dispose()
                dvt = Nothing
                Return ErrorMsg
            Else
                Return "GOOD"
            End If
        Catch ex As Exception
            ' Frame 0 is where the exception was thrown. GetFileLineNumber returns 0 when no debug
            ' symbols are available, so the reported line can be 0.
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim intLine As Integer = sf.GetFileLineNumber()
            ' The error is both shown and returned, so a caller testing for "GOOD" treats the row
            ' as failed.
            SafelyDisplayError("Line: " & intLine & " - " & ex.Message, "")
            Return "Line: " & intLine & " - " & ex.Message
        End Try

    End Function

    ''' <summary>
    ''' The tick only acts once the stopwatch has run past 0.5 seconds. It then disables the timer
    ''' and resets the stopwatch before advancing, so a single elapsed interval triggers
    ''' btnNext_Click only once.
    ''' </summary>
    Private Sub tmrAutoSelectPart_Tick(sender As Object, e As EventArgs) Handles tmrAutoSelectPart.Tick

        If swAutoSelectPart.Elapsed.TotalSeconds > 0.5 Then
            tmrAutoSelectPart.Enabled = False
            swAutoSelectPart.Reset()
            swAutoSelectPart.Stop()
            ' The click handler is called directly with Nothing for sender and event args.
            btnNext_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnCarousel_Click(sender As Object, e As EventArgs) Handles btnCarousel.Click
        ShowScreen(ShowScreenTypes.CarouselLibrary, True, False, True)

    End Sub

#End Region


End Class
