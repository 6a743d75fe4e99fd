' Turns a sequence of machine steps into a fabrication list, estimates tool travel for one
' fabrication, and keeps a running log of output state changes. GetFabList starts the list with a
' stick-load row, then adds one row per step. Hole-type steps take their geometry from the order's
' FabData rows, and tool diameters fill any size left at zero. Cut steps become one row, or two
' for a saw step. GetInchesTraveled reads the DrillDepth, Type, Width, Height and diameter columns
' of such a row. LogOutput appends to the module-level dvOutputLog, which persists between calls.
Imports System.Math

Partial Module modFabFunctions
    ''' <summary>
    ''' Created on the first LogOutput call and never cleared here, so it holds one row for every
    ''' call made since then.
    ''' </summary>
    Public dvOutputLog As DataView

    '________________________________________________________________________
    '  GetFabList
    '
    '  Description: Translate steps into fabrications.
    '
    Public Function GetFabList(ByVal StockSize As Single, ByVal dvFabSeq As DataView) As DataView
        ' Resume Next in the handler shows the error and continues at the next statement, so a
        ' failing assignment leaves that column unset and the row is still kept.
        On Error GoTo ErrHandler

        Dim I As Integer
        Dim temp As String, temp2 As String
        Dim NewRow As DataRowView
        Dim ID As Integer
        Dim dvFabData As DataView
        Dim xloc As Single
        Dim FabRow As Integer

        ' The two strings are matched by position, so each column name pairs with the type code at
        ' the same index. Adding a column means adding an entry to both strings at the same spot.
        Dim Fabs As DataView = CreateDataView("FabID,Pusher Position,Type,Location,Angle,XPosition,YPosition,ZPosition,YShift," & _
          "Height,Width,C-Diameter,DrillDepth,StickEnd,FabCode,IsComplete,HasCollision,StartTime,EndTime,T-Diameter,CutlistID,Steps,Pocket,Tap,2ndPass,Clockwise,SRaC,PatternData,ExtraRetract,SortOrder,UniqueFabID,DontRetract,Tool,FabLevel", _
          "I,SINGLE,S,S,S,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,S,S,B,B,S,S,SINGLE,I,I,S,B,B,B,B,T,SINGLE,S,S,B,S,I")
        ' The first row always represents loading the stick, with FabID 0. Step rows therefore
        ' number from 1.
        NewRow = Fabs.AddNew
        NewRow("FabID") = 0
        NewRow("Type") = "Load Stick"
        NewRow("StartTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")

        ' The pusher position for loading is the stock length plus Backup. For example, StockSize
        ' 240 with Backup 6 gives 246.
        xloc = Val(StockSize) + Backup
        NewRow("Pusher Position") = NullCheckSingle(xloc, 3) 'p
        NewRow("EndTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")
        NewRow.EndEdit()

        'Get an accurate fab joint ID for every step
        ID = 1
        ' FabData is sorted by PKey so that Find below can match a step's FabDataID against PKey.
        dvFabData = GetDataView("SELECT * FROM FabData WHERE OrderID = " & FabRun.OrderID, DataDB, "", True)
        dvFabData.Sort = "PKey"

        ' Starts at index 1, so row 0 of dvFabSeq never produces a fabrication.
        For I = 1 To dvFabSeq.Count - 1
            NewRow = Fabs.AddNew
            NewRow("FabID") = ID
            ID = ID + 1
            NewRow("Pusher Position") = System.Math.Round(Val(dvFabSeq(I)!LENGTH), 3) 'p

            If dvFabSeq(I)!FAB.ToString.StartsWith("FAB") Then
                ' Yshift is not declared in this method, so the value written here is still there
                ' after the call returns.
                Yshift = Val(NullCheckSingle(dvFabSeq(I)!YShift, 0))
                FabRow = dvFabData.Find(dvFabSeq(I)!FabDataID)
                ' A step whose FabDataID has no FabData row is dropped. ID is stepped back so the
                ' next kept row reuses the number and FabIDs stay consecutive.
                If FabRow = -1 Then
                    NewRow.CancelEdit()
                    ID = ID - 1
                    Continue For
                End If

                NewRow("Type") = dvFabData(FabRow)!ActionDescriptor
                NewRow("Location") = dvFabData(FabRow)!FabLocation

                NewRow("XPosition") = NullCheckSingle(dvFabData(FabRow)!XLocation, 3) 'p
                NewRow("YPosition") = NullCheckSingle(dvFabData(FabRow)!YLocation, 3) 'p
                NewRow("ZPosition") = NullCheckSingle(dvFabData(FabRow)!ZLocation, 3) 'p
                NewRow("YShift") = Yshift
                NewRow("CutlistID") = dvFabSeq(I)!CutlistID

                ' For a slot, a width or height within 0.002 of ToolDia is replaced by the tool's
                ' DrillDia, rounded to 4 places. For example, Width 0.500 with ToolDia 0.501
                ' differs by 0.001, so the tool diameter is used. Width 0.75 differs by 0.249 and
                ' is kept as stored.
                If NewRow("Type") = "SLOT" Then
                    If Abs(dvFabData(FabRow)!Width - dvFabData(FabRow)!ToolDia) < 0.002 Then
                        ' Tool slots 1 to 4 passed to GetFabData match TOP, BOTTOM, FRONT and
                        ' BACK, and tool(n) is then read from that same slot. Any other location
                        ' sets no width here.
                        Select Case dvFabData(FabRow)!FabLocation
                            Case "TOP"
                                GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 1, "")
                                NewRow("Width") = System.Math.Round(tool(1).DrillDia, 4) 'p
                            Case "BOTTOM"
                                GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 2, "")
                                NewRow("Width") = System.Math.Round(tool(2).DrillDia, 4) 'p
                            Case "FRONT"
                                GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 3, "")
                                NewRow("Width") = System.Math.Round(tool(3).DrillDia, 4) 'p
                            Case "BACK"
                                GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 4, "")
                                NewRow("Width") = System.Math.Round(tool(4).DrillDia, 4) 'p
                        End Select
                    Else
                        NewRow("Width") = NullCheckSingle(dvFabData(FabRow)!Width, 3) 'p
                    End If

                    If Abs(dvFabData(FabRow)!Height - dvFabData(FabRow)!ToolDia) < 0.002 Then
                        Select Case dvFabData(FabRow)!FabLocation
                            Case "TOP"
                                GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 1, "")
                                NewRow("Height") = System.Math.Round(tool(1).DrillDia, 4) 'p
                            Case "BOTTOM"
                                GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 2, "")
                                NewRow("Height") = System.Math.Round(tool(2).DrillDia, 4) 'p
                            Case "FRONT"
                                GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 3, "")
                                NewRow("Height") = System.Math.Round(tool(3).DrillDia, 4) 'p
                            Case "BACK"
                                GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 4, "")
                                NewRow("Height") = System.Math.Round(tool(4).DrillDia, 4) 'p
                        End Select
                    Else
                        NewRow("Height") = NullCheckSingle(dvFabData(FabRow)!Height, 3) 'p
                    End If
                Else
                    NewRow("Width") = NullCheckSingle(dvFabData(FabRow)!Width, 3) 'p
                    NewRow("Height") = NullCheckSingle(dvFabData(FabRow)!Height, 3) 'p
                End If

                NewRow("C-Diameter") = NullCheckSingle(dvFabData(FabRow)!Diameter, 3) 'p
                NewRow("DrillDepth") = NullCheckSingle(dvFabData(FabRow)!Depth, 3) 'p
                NewRow("FabCode") = dvFabData(FabRow)!FabCode
                NewRow("UniqueFabID") = dvFabData(FabRow)!UniqueFabID

                ' Any Height, Width or C-Diameter still 0 falls back to the tool's DrillDia, and
                ' T-Diameter is always the tool's DrillDia for the four known faces. A row with
                ' another location keeps its zeros and gets no T-Diameter.
                Select Case NewRow("Location")
                    Case "TOP"
                        GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 1, "")
                        If NewRow("Height") = 0 Then
                            NewRow("Height") = System.Math.Round(tool(1).DrillDia, 4) 'p
                        End If
                        If NewRow("Width") = 0 Then NewRow("Width") = System.Math.Round(tool(1).DrillDia, 4) 'p
                        If NewRow("C-Diameter") = 0 Then NewRow("C-Diameter") = System.Math.Round(tool(1).DrillDia, 4) 'p
                        NewRow("T-Diameter") = System.Math.Round(tool(1).DrillDia, 4) 'p
                    Case "BOTTOM"
                        GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 2, "")
                        If NewRow("Height") = 0 Then
                            NewRow("Height") = System.Math.Round(tool(2).DrillDia, 4) 'p
                        End If
                        If NewRow("Width") = 0 Then NewRow("Width") = System.Math.Round(tool(2).DrillDia, 4) 'p
                        If NewRow("C-Diameter") = 0 Then NewRow("C-Diameter") = System.Math.Round(tool(2).DrillDia, 4) 'p
                        NewRow("T-Diameter") = System.Math.Round(tool(2).DrillDia, 4) 'p
                    Case "FRONT"
                        GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 3, "")
                        If NewRow("Height") = 0 Then
                            NewRow("Height") = System.Math.Round(tool(3).DrillDia, 4) 'p
                        End If
                        If NewRow("Width") = 0 Then NewRow("Width") = System.Math.Round(tool(3).DrillDia, 4) 'p
                        If NewRow("C-Diameter") = 0 Then NewRow("C-Diameter") = System.Math.Round(tool(3).DrillDia, 4) 'p
                        NewRow("T-Diameter") = System.Math.Round(tool(3).DrillDia, 4) 'p
                    Case "BACK"
                        GetFabData(NullCheckStr(dvFabData(FabRow)!Tool), 4, "")
                        If NewRow("Height") = 0 Then
                            NewRow("Height") = System.Math.Round(tool(4).DrillDia, 4) 'p
                        End If
                        If NewRow("Width") = 0 Then NewRow("Width") = System.Math.Round(tool(4).DrillDia, 4) 'p
                        If NewRow("C-Diameter") = 0 Then NewRow("C-Diameter") = System.Math.Round(tool(4).DrillDia, 4) 'p
                        NewRow("T-Diameter") = System.Math.Round(tool(4).DrillDia, 4) 'p
                End Select
                NewRow("DontRetract") = False
                NewRow("Tool") = dvFabData(FabRow)!Tool
                NewRow.EndEdit()
            ElseIf dvFabSeq(I)!FAB.ToString.StartsWith("TRIM") Or dvFabSeq(I)!FAB.ToString.StartsWith("CUT") Or _
            dvFabSeq(I)!FAB.ToString.StartsWith("SAW") Then
                ' When FabOnly is set, trim, cut and saw steps that have no FabDataID are dropped,
                ' with the same ID rollback as above.
                If FabOnly And NullCheckSingle(dvFabSeq(I)!FabDataID, 0) = 0 Then
                    NewRow.CancelEdit()
                    ID = ID - 1
                    Continue For
                End If
                ' temp is built as LENGTH, FAB, 0 and StickEnd joined by commas. Its second field
                ' selects the saw path or the plain cut path.
                temp = dvFabSeq(I)!LENGTH & "," & dvFabSeq(I)!FAB & ",0," & dvFabSeq(I)!StickEnd & ","

                ' A saw step yields two CUT rows at the same pusher position. The first row is
                ' TRAIL and uses the angle before the pipe. The second row is LEAD and uses the
                ' angle after it.
                If TEXTRACT(temp, 2, ",") = "SAW" Then
                    NewRow("Type") = "CUT"
                    ' The location is the third comma-separated piece of FAB, upper-cased, so FAB
                    ' must contain at least two commas or the index fails.
                    NewRow("Location") = dvFabSeq(I)!fab.ToString.Split(",")(2).ToUpper
                    temp2 = TEXTRACT(temp & ",", 3, ",")
                    NewRow("Angle") = Val(TEXTRACT(temp2 & "|", 1, "|"))
                    NewRow("StickEnd") = "TRAIL"
                    NewRow("CutlistID") = dvFabSeq(I)!CutlistID
                    NewRow("DontRetract") = False
                    NewRow.EndEdit()

                    NewRow = Fabs.AddNew()
                    NewRow("Pusher Position") = System.Math.Round(Val(dvFabSeq(I)!LENGTH), 3) 'p
                    NewRow("Type") = "CUT"
                    NewRow("Location") = dvFabSeq(I)!fab.ToString.Split(",")(2).ToUpper
                    NewRow("Angle") = Val(TEXTRACT(temp2 & "|", 2, "|"))
                    NewRow("StickEnd") = "LEAD"
                    NewRow("FabID") = ID
                    ' The LEAD row belongs to the next piece, so its CutlistID is taken from the
                    ' following step row.
                    NewRow("CutlistID") = dvFabSeq(I + 1)!CutlistID
                    NewRow("DontRetract") = False
                    NewRow("Tool") = ""

                    ID = ID + 1
                    NewRow.EndEdit()
                Else
                    NewRow("Type") = TEXTRACT(temp, 2, ",")
                    NewRow("Location") = dvFabSeq(I)!fab.ToString.Split(",")(2).ToUpper
                    ' The angle is the third field of temp; Val turns an empty or non-numeric
                    ' field into 0.
                    NewRow("Angle") = Val(TEXTRACT(temp & ",", 3, ","))
                    NewRow("StickEnd") = NullCheckStr(dvFabSeq(I)!StickEnd)
                    NewRow("CutlistID") = dvFabSeq(I)!CutlistID
                    NewRow("DontRetract") = False
                    NewRow("Tool") = ""
                    NewRow.EndEdit()
                End If
            End If
        Next

        ' The returned view lists rows by pusher position, highest first.
        Fabs.Sort = "[Pusher Position] DESC"

        ' Each face gets its own view ordered first by pusher position. Top is then ordered by
        ' ZPosition descending and bottom by ZPosition ascending. Front is ordered by XPosition
        ' descending and back by XPosition ascending.
        Dim dvTopFabs As New DataView(Fabs.Table, "Location = 'TOP'", " [Pusher Position] DESC, ZPosition DESC, DrillDepth, YShift DESC, XPosition", DataViewRowState.CurrentRows)
        For I = 1 To dvTopFabs.Count - 1
            If dvTopFabs(I)!XPosition = dvTopFabs(I - 1)!XPosition Then
            End If
        Next

        Dim dvFrontFabs As New DataView(Fabs.Table, "Location = 'FRONT'", " [Pusher Position] DESC, XPosition DESC, DrillDepth, YShift DESC, ZPosition", DataViewRowState.CurrentRows)
        For I = 1 To dvFrontFabs.Count - 1
            If Abs(dvFrontFabs(I)!ZPosition - dvFrontFabs(I - 1)!ZPosition) < 0.1 Then
            End If
        Next

        Dim dvBottomFabs As New DataView(Fabs.Table, "Location = 'BOTTOM'", " [Pusher Position] DESC, ZPosition, DrillDepth, YShift DESC, XPosition", DataViewRowState.CurrentRows)
        For I = 1 To dvBottomFabs.Count - 1
            If dvBottomFabs(I)!XPosition = dvBottomFabs(I - 1)!XPosition Then
            End If
        Next

        Dim dvBackFabs As New DataView(Fabs.Table, "Location = 'BACK'", " [Pusher Position] DESC, XPosition, DrillDepth, YShift DESC, ZPosition", DataViewRowState.CurrentRows)
        For I = 1 To dvBackFabs.Count - 1
            If dvBackFabs(I)!ZPosition = dvBackFabs(I - 1)!ZPosition Then
            End If
        Next

        Return Fabs

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Function
    '________________________________________________________________________
    '  GetInchesTraveled
    '
    '  Description: Get total air travel distance from this fab detail.
    '
    Public Function GetInchesTraveled(ByVal drvFabData As DataRowView) As Double
        On Error GoTo ErrHandler

        ' Every type starts from DrillDepth plus PreDrillOffset. Drill, step and countersink add
        ' nothing more, and neither does any type not listed.
        Dim dblInchesTraveled As Double = drvFabData("DrillDepth") + PreDrillOffset

        Select Case drvFabData("Type").ToString.ToUpper
            Case "DRILL", "STEP", "CTSK"
            Case "RECTANGLE"
                ' A rectangle traces its perimeter, less the tool diameter on each side. For
                ' example, Width 2, Height 1 and T-Diameter 0.5 add 2×1.5 + 2×0.5 = 4.
                dblInchesTraveled += (drvFabData("Width") - drvFabData("T-Diameter")) * 2
                dblInchesTraveled += (drvFabData("Height") - drvFabData("T-Diameter")) * 2
            Case "SLOT"
                ' A slot crosses each span only once, so the same sizes add 1.5 + 0.5 = 2.
                dblInchesTraveled += (drvFabData("Width") - drvFabData("T-Diameter"))
                dblInchesTraveled += (drvFabData("Height") - drvFabData("T-Diameter"))
            Case "CIRCLE"
                ' A circle adds the circumference of the tool-centre path. For example, C-Diameter
                ' 1 and T-Diameter 0.5 add 0.5×π ≈ 1.571.
                dblInchesTraveled += (drvFabData("C-Diameter") - drvFabData("T-Diameter")) * PI
        End Select

        Return dblInchesTraveled

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Function

    Public Sub LogOutput(ByVal OutputNumber As Integer, ByVal State As Boolean)
        On Error GoTo ErrHandler

        ' The log view is created lazily, so the first call defines its columns.
        If dvOutputLog Is Nothing Then _
            dvOutputLog = CreateDataView("Number, Name, State, Time", "I,S,B,S")

        ' The sort must be set before Find, because Find searches the sort key.
        dvGlobalOutputs.Sort = "OutputNumber"
        Dim dr As DataRowView
        Dim pos As Integer = dvGlobalOutputs.Find(OutputNumber)

        dr = dvOutputLog.AddNew
        dr("Number") = OutputNumber
        ' An output number not found in dvGlobalOutputs still gets a log row, but its Name stays
        ' empty.
        If Not pos = -1 Then _
            dr("Name") = dvGlobalOutputs(pos)("OutputName")
        dr("State") = State
        ' Time uses the default culture format, unlike the fixed MM/dd/yyyy HH:mm:ss used in
        ' GetFabList.
        dr("Time") = Now.ToString
        dr.EndEdit()

        Exit Sub
ErrHandler:
        ' On any error the message is shown and execution carries on. A row already started by
        ' AddNew may therefore be committed with some fields unset.
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

End Module
