' Checks whether one fabrication operation can be reached by the machine's tool and provides a
' timer handler that moves to the next part after a short delay. CheckMinMax maps the row's face
' to a tool index and a limit index held in modFenveTra, works out the start, retract and stop
' positions, and compares them with the limits for that index. It returns "GOOD" or a message
' naming the stick, which it looks up in the Cutlist table. The timer handler reads
' swAutoSelectPart, so that stopwatch must be running while the timer is enabled.
Imports Microsoft.VisualBasic.FileIO
#If Not MAS200 Then
Imports System.Data.OleDb
Partial Public Class ctlFab4LoadToolsNew
    Inherits BaseUC

#Region "Variables"
    Private swAutoSelectPart As Stopwatch
    Friend WithEvents tmrAutoSelectPart As Timer

#End Region

#Region "Subs & Functions"
    ''' <summary>
    ''' Returns "GOOD" or a reason text, and also returns text on an exception. Any FabLocation not
    ''' listed leaves TC and MaxDim at 0, so the checks below use index 0.
    ''' </summary>
    Private Function CheckMinMax(ByVal drv As DataRowView) As String
        Try
            Dim TC As Integer
            Dim DimX As Double
            Dim MaxDim As Integer
            Dim StartX As Double
            Dim RetractX As Double
            Dim StopX As Double
            Dim TL As Integer
            Dim dv As DataView
            Select Case drv.Item("FabLocation").ToString
                Case "TOP"
                    TC = 1
                    DimX = drv.Item("ZLocation")
                    MaxDim = modFenveTra.mTZ
                Case "FRONT"
                    TC = 2
                    DimX = drv.Item("XLocation")
                    MaxDim = modFenveTra.mFX
                Case "BOTTOM"
                    TC = 3
                    DimX = drv.Item("ZLocation")
                    MaxDim = modFenveTra.mBZ
                Case "BACK"
                    TC = 4
                    DimX = drv.Item("XLocation")
                    MaxDim = modFenveTra.mBackX
                Case "MITER", "BEVEL"
                    Return "GOOD"
            End Select


            ' CUT rows skip the reach checks, and MITER and BEVEL rows have already returned in
            ' the switch above.
            If drv("ActionDescriptor") = "CUT" Then Return "GOOD"

            ' A limit index of -1 turns off the checks for that face.
            If MaxDim = -1 Then Return "GOOD"

            Dim depth As Double = Val(drv.Item("Depth"))
            If drv("ActionDescriptor") = "CTSK" And tool(TC).CSAngle > 0 Then
                ' For a countersink the Depth value is reduced by the drill diameter, so it acts
                ' as a diameter, and the cone angle is converted to radians. Example: StepLen 10,
                ' Depth 20, DrillDia 8, CSAngle 90 gives 10 + 6 / tan(45°) = 16.
                depth = tool(TC).StepLen + ((depth - tool(TC).DrillDia) / 2 / Math.Tan(tool(TC).CSAngle / 2 * (3.14159 / 180)))
            Else
                depth = Val(drv.Item("Depth"))
            End If
            ' need to check the diff between back and bottom
            If drv.Item("FabLocation").ToString = "BOTTOM" Or drv.Item("FabLocation").ToString = "BACK" Then
                ' On the bottom and back faces the location is added, while on the top and front
                ' faces it is subtracted.
                StartX = modFenveTra.ToolIndex(MaxDim) - tool(TC).DrillLen - modFenveTra.PreDrillOffset - chuck(TC).Dim2 + DimX
            Else
                StartX = modFenveTra.ToolIndex(MaxDim) - tool(TC).DrillLen - modFenveTra.PreDrillOffset - DimX - chuck(TC).Dim2
            End If

            ' Only the top and front retract positions subtract the part's height or depth. Bottom
            ' and back use chuck 3 and 4, which match TC for those faces.
            Select Case drv.Item("FabLocation")
                Case "TOP"
                    RetractX = modFenveTra.ToolIndex(MaxDim) - tool(TC).DrillLen - modFenveTra.PreDrillOffset - modFenveTra.FabRun.PartHeight - chuck(TC).Dim2
                Case "FRONT"
                    RetractX = modFenveTra.ToolIndex(MaxDim) - tool(TC).DrillLen - modFenveTra.PreDrillOffset - modFenveTra.FabRun.PartDepth - chuck(TC).Dim2
                Case "BOTTOM"
                    RetractX = modFenveTra.ToolIndex(MaxDim) - tool(TC).DrillLen - modFenveTra.PreDrillOffset - chuck(3).Dim2
                Case "BACK"
                    RetractX = modFenveTra.ToolIndex(MaxDim) - tool(TC).DrillLen - modFenveTra.PreDrillOffset - chuck(4).Dim2
            End Select

            ' Example: a start of 100, a PreDrillOffset of 5 and a depth of 16 give a stop of 121.
            StopX = StartX + modFenveTra.PreDrillOffset + depth

            ' The checks run in a fixed order: start, then retract, then stop. The first one that
            ' fails is reported. The Cutlist lookup only supplies the StickID for the message and
            ' reads its first row.
            If StartX < modFenveTra.MinDim(MaxDim) Then
                dv = modDbsUtils.GetDataView("SELECT * FROM Cutlist WHERE PKey = " & CLng(drv("CutlistID")), modDbsUtils.DataDB, "", True)
                Return "ID:" & dv(0)("StickID") & "- " & drv.Item("FabLocation").ToString & ": A " & drv.Item("ActionDescriptor") & " CANNOT BE REACHED. THE START POSITION IS TOO SMALL: " & NullCheckNum(StartX, 3) & ". MUST BE GREATER THAN: " & modFenveTra.MinDim(MaxDim) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A SHORTER BIT OR HAVE A SMALLER PRE DRILL OFFSET"
            End If

            If RetractX < modFenveTra.MinDim(MaxDim) Then
                dv = modDbsUtils.GetDataView("SELECT * FROM Cutlist WHERE PKey = " & CLng(drv("CutlistID")), modDbsUtils.DataDB, "", True)
                Return "ID:" & dv(0)("StickID") & "- " & drv.Item("FabLocation").ToString & ": A " & drv.Item("ActionDescriptor") & " CANNOT BE REACHED. THE RETRACT POSITION IS TOO SMALL: " & NullCheckNum(RetractX, 3) & ". MUST BE GREATER THAN: " & modFenveTra.MinDim(MaxDim) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A SHORTER BIT OR HAVE A SMALLER PRE DRILL OFFSET"
            End If

            If StopX > modFenveTra.MaxDim(MaxDim) Then
                dv = modDbsUtils.GetDataView("SELECT * FROM Cutlist WHERE PKey = " & CLng(drv("CutlistID")), modDbsUtils.DataDB, "", True)
                Return "ID:" & dv(0)("StickID") & "- " & drv.Item("FabLocation").ToString & ": A " & drv.Item("ActionDescriptor") & " CANNOT BE REACHED. THE STOP POSITION IS TOO LARGE: " & NullCheckNum(StopX, 3) & ". MUST BE LESS THAN: " & modFenveTra.MaxDim(MaxDim) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A LONGER BIT."
            End If

            Return "GOOD"

        Catch ex As Exception
            ' GetFileLineNumber gives 0 when no debug symbols are available. After the error is
            ' shown, the function returns the error text, not "GOOD".
            Dim st As New System.Diagnostics.StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim iLine As Integer = sf.GetFileLineNumber()
            modDbsUtils.SafelyDisplayError("Line: " & iLine & " - " & ex.Message, "")
            Return "Line: " & iLine & " - " & ex.Message
        End Try

    End Function
    ''' <summary>
    ''' Holds the values 0 to 3, which is one less than the TC numbers used above.
    ''' </summary>
    Private Enum FabLocation
        Top
        Front
        Bottom
        Back

    End Enum

#End Region

#Region "Timers"
    Private Sub tmrAutoSelectPart_Tick(sender As Object, e As EventArgs)
        ' The handler waits until more than half a second has passed on the stopwatch. It disables
        ' the timer before calling btnNext_Click, so each wait advances only once.
        If swAutoSelectPart.Elapsed.TotalSeconds > 0.5 Then
            tmrAutoSelectPart.Enabled = False
            swAutoSelectPart.Reset()
            swAutoSelectPart.Stop()
            btnNext_Click(Nothing, Nothing)
        End If
    End Sub
#End Region

End Class
#End If
