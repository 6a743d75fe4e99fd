Imports TelneDex
Imports TelneDex.modFenveTra
Imports TelneDex.modDbsUtils

''' <summary>
''' Optimising a job's cut list into stock lengths (modOptimize through pp_optimize), the fab
''' sequence built on a stored pattern, TEXTRACT and the database update the start runs.
''' </summary>
Public Class OptimiseTests
    Public Sub New()
        TestHost.Start()
    End Sub

    ''' <summary>
    ''' A new order with cut lines of one part (length, quantity), the job set up as the job select
    ''' and load tools screens leave FabRun.
    ''' </summary>
    Private Function NewJob(part As String, ParamArray lines()() As Single) As Integer
        Sql("INSERT INTO Orders (NAME) VALUES (@p0)", part)
        Dim OrderID As Integer = Rows("SELECT MAX(PKey) AS M FROM Orders")(0)("M")
        For Each l In lines
            Sql("INSERT INTO Cutlist (OrderID, OrderName, NAME, FINISH, LENGTH, OPTLength, CutLength, QTY, QTY_CUT, QtyUsed, BATCH, BIN_INFO, LeadAngle, TrailAngle) " &
                "VALUES (@p0, @p1, @p1, 'WHITE', @p2, @p2, @p2, @p3, 0, 0, 'A', '1', 90, 90)", OrderID, part, l(0), CInt(l(1)))
        Next
        FabRun = New FabParams With {.OrderID = OrderID, .OrderName = part, .PartName = part, .Finish = "WHITE", .Batch = "A",
            .LeadTrim = 0.5, .TrailTrim = 0.5, .lPriorityFrames = New List(Of String)}
        bOptimize = True
        Return OrderID
    End Function

    Private Sub AddStock(table As String, part As String, length As Single, qty As Integer, rack As String)
        ' A drop is stored as StoreDropNewRacks stores one: nothing reserved, no part it may not be used for.
        Sql("INSERT INTO " & table & " (PARTNAME, FINISH, LENGTH, QTY, RACKNAME, BINNO" & If(table = "Drops", ", QtyReserved, DontUseFor", "") &
            ") VALUES (@p0, 'WHITE', @p1, @p2, @p3, '1'" & If(table = "Drops", ", 0, ''", "") & ")", part, length, qty, rack)
    End Sub

    <Fact>
    Public Sub OptimisingACutListStoresPatternsThatPlaceEveryPieceWithinItsStockAndAPullList()
        Dim OrderID As Integer = NewJob("OPT-A", {60.5, 4}, {48, 2}, {12.25, 6})
        AddStock("Stock", "OPT-A", 288, 5, "R1")
        Dim nMessages As Integer = TestHost.Messages.Count

        modOptimize.RunOptimization()

        Assert.False(modOptimize.bOptimizationFailed)
        Assert.Empty(TestHost.Messages.Skip(nMessages))
        Dim dvPatterns As DataView = Rows("SELECT * FROM Patterns WHERE OrderID = @p0 ORDER BY PatternNumber", OrderID)
        Assert.True(dvPatterns.Count > 0)
        Dim pieces As New List(Of Single)
        ' Taken off each bar before the optimiser sees it: the lead trim and the pusher's reach.
        Dim deduction As Single = FabRun.LeadTrim + Math.Max(MinDim(mPusher) - Jigtool, FabRun.TrailTrim)
        For i As Integer = 0 To dvPatterns.Count - 1
            Assert.Equal(i + 1, CInt(dvPatterns(i)("PatternNumber")))
            Assert.Equal(288.0F, CSng(dvPatterns(i)("PatternLength")))
            Dim dv As DataView = Rows("SELECT * FROM PatternDetails WHERE PatternID = @p0 ORDER BY PKey", dvPatterns(i)("PKey"))
            Dim used As Single = 0
            For Each d As DataRowView In dv
                pieces.Add(d("LENGTH"))
                used += CSng(d("LENGTH")) + Saw_Kerf
                ' Each cut leaves the stock less the pieces and kerfs so far (as POSITION, with its fraction).
                Assert.Equal(CDbl(288 - deduction - used), CDbl(d("POSITION")), 2)
                Assert.Equal(CSng(d("LENGTH")), CSng(Rows("SELECT LENGTH FROM Cutlist WHERE PKey = @p0", d("CutlistID"))(0)(0)))
            Next
            Assert.True(used - Saw_Kerf <= 288 - deduction + 0.001, "pattern " & (i + 1) & " holds more than its bar")
        Next
        pieces.Sort()
        Assert.Equal({12.25F, 12.25F, 12.25F, 12.25F, 12.25F, 12.25F, 48.0F, 48.0F, 60.5F, 60.5F, 60.5F, 60.5F}, pieces.ToArray())
        Assert.Equal(0, Rows("SELECT * FROM Cutlist WHERE OrderID = @p0 AND QtyUsed <> QTY", OrderID).Count)
        ' The pull list takes one bar a pattern from the stock rack.
        Dim dvPull As DataView = Rows("SELECT * FROM PullList WHERE OrderID = @p0", OrderID)
        Assert.Equal(1, dvPull.Count)
        Assert.Equal(dvPatterns.Count, CInt(dvPull(0)("QTY")))
        Assert.Equal("STOCK", dvPull(0)("RackType"))
        Assert.Equal("R1", dvPull(0)("RACK"))
    End Sub

    <Fact>
    Public Sub OptimisingWithTooLittleStockReportsOutOfStockAndKeepsNoPatterns()
        Dim OrderID As Integer = NewJob("OPT-B", {100, 5})
        AddStock("Stock", "OPT-B", 288, 1, "R1")

        modOptimize.RunOptimization()

        Assert.True(modOptimize.bOptimizationFailed)
        Assert.Contains(TestHost.Messages, Function(m) m.StartsWith("There is not enough stock to optimize this run."))
        Assert.Equal(0, Rows("SELECT * FROM Patterns WHERE OrderID = @p0", OrderID).Count)
        Assert.Equal(0, Rows("SELECT * FROM PullList WHERE OrderID = @p0", OrderID).Count)
    End Sub

    <Fact>
    Public Sub DropsShorterThanThePushersReachAreUsedAsBarsAndPulledFromTheirRack()
        ' The 288 bar takes two 100s; the third fits the 110 drop. The 130 drop is beyond the
        ' pusher's reach (MaxDim) and is never offered.
        Dim OrderID As Integer = NewJob("OPT-C", {100, 3})
        FabRun.UseDrops = True
        AddStock("Stock", "OPT-C", 288, 1, "R1")
        AddStock("Drops", "OPT-C", 130, 1, "D9")
        AddStock("Drops", "OPT-C", 110, 1, "D1")
        Assert.True(MaxDim(mPusher) > 110 AndAlso MaxDim(mPusher) <= 130)

        modOptimize.RunOptimization()

        Assert.False(modOptimize.bOptimizationFailed)
        Dim dvPatterns As DataView = Rows("SELECT * FROM Patterns WHERE OrderID = @p0 ORDER BY PatternNumber", OrderID)
        Assert.Equal({288.0F, 110.0F}, dvPatterns.Cast(Of DataRowView).Select(Function(r) CSng(r("PatternLength"))).ToArray())
        Assert.Equal(3, Rows("SELECT * FROM PatternDetails WHERE OrderID = @p0", OrderID).Count)
        Dim dvPull As DataView = Rows("SELECT * FROM PullList WHERE OrderID = @p0 ORDER BY LENGTH", OrderID)
        Assert.Equal(2, dvPull.Count)
        Assert.Equal("DROP", dvPull(0)("RackType"))
        Assert.Equal("D1", dvPull(0)("RACK"))
        Assert.Equal("STOCK", dvPull(1)("RackType"))

        ' With drops first set, the patterns are numbered shortest bar first.
        Drops_First = True
        Try
            modOptimize.RunOptimization()
        Finally
            Drops_First = False
        End Try
        dvPatterns = Rows("SELECT * FROM Patterns WHERE OrderID = @p0 ORDER BY PatternNumber", OrderID)
        Assert.Equal({110.0F, 288.0F}, dvPatterns.Cast(Of DataRowView).Select(Function(r) CSng(r("PatternLength"))).ToArray())
    End Sub

    <Fact>
    Public Sub DepletingDropsCutsFromTheDropsBeforeAnyStock()
        ' Four 48s fill the two 100 drops (two each); the stock bars stay in the rack.
        Dim OrderID As Integer = NewJob("OPT-D", {48, 4})
        FabRun.UseDrops = True
        FabRun.DepleteDrops = True
        AddStock("Drops", "OPT-D", 100, 2, "D3")
        AddStock("Stock", "OPT-D", 288, 2, "R1")
        Dim MaxLen As Single = Cannibal_Max_Len
        Cannibal_Max_Len = 150
        Try
            modOptimize.RunOptimization()
        Finally
            Cannibal_Max_Len = MaxLen
        End Try

        Assert.False(modOptimize.bOptimizationFailed)
        Dim dvPatterns As DataView = Rows("SELECT * FROM Patterns WHERE OrderID = @p0", OrderID)
        Assert.Equal({100.0F, 100.0F}, dvPatterns.Cast(Of DataRowView).Select(Function(r) CSng(r("PatternLength"))).ToArray())
        For Each p As DataRowView In dvPatterns
            Assert.Equal(2, Rows("SELECT * FROM PatternDetails WHERE PatternID = @p0", p("PKey")).Count)
        Next
        Assert.Equal(4, CInt(Rows("SELECT QtyUsed FROM Cutlist WHERE OrderID = @p0", OrderID)(0)(0)))
        Dim dvPull As DataView = Rows("SELECT * FROM PullList WHERE OrderID = @p0", OrderID)
        Assert.Equal(1, dvPull.Count)
        Assert.Equal("DROP", dvPull(0)("RackType"))
        Assert.Equal(2, CInt(dvPull(0)("QTY")))
    End Sub

    <Fact>
    Public Sub ATrialOptimisationFillsTheCallersViewsAndLeavesTheStoredPatterns()
        ' As the two-track batch select does: empty views of the pattern tables with the trial keys.
        Dim OrderID As Integer = NewJob("OPT-E", {60.5, 3}, {30, 2})
        AddStock("Stock", "OPT-E", 144, 5, "R1")
        Sql("INSERT INTO Patterns (OrderID, PatternNumber, PatternLength) VALUES (-5, 1, 99)")
        Dim dvP As DataView = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
        AddDataViewColumns(dvP, "TempID", "I", "", "")
        Dim dvD As DataView = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
        AddDataViewColumns(dvD, "TempID,TempPatternID", "I,I", "", "")

        Assert.True(modOptimize.OPTIMIZE(0, "", True, dvP, dvD, "OPT-E", "WHITE", "A"))

        ' The caller clears the filter the check for short miter drops leaves on the details.
        dvD.RowFilter = ""
        Assert.True(dvP.Count >= 2)
        Assert.Equal(5, dvD.Count)
        For Each p As DataRowView In dvP
            Assert.Equal(144.0F, CSng(p("PatternLength")))
            Dim pieces = dvD.Cast(Of DataRowView).Where(Function(d) CInt(d("TempPatternID")) = CInt(p("TempID"))).ToList()
            Assert.True(pieces.Count > 0)
            Assert.True(pieces.All(Function(d) CInt(d("PatternNumber")) = CInt(p("PatternNumber"))))
        Next
        ' Nothing stored is touched: the earlier pattern stays, none of this order is saved.
        Assert.Equal(1, Rows("SELECT * FROM Patterns WHERE OrderID = -5").Count)
        Assert.Equal(0, Rows("SELECT * FROM Patterns WHERE OrderID = @p0", OrderID).Count)
    End Sub

    <Fact>
    Public Sub ABarWhoseLastCutLeavesLessThanThePusherHoldsIsOptimisedAgainWithShorterBars()
        ' Two 143.1s fit one bar by the optimiser's sum, but the last cut would leave less than the
        ' pusher's minimum: the run is repeated with the bars shortened, one piece a bar.
        Dim OrderID As Integer = NewJob("OPT-G", {143.1, 2})
        AddStock("Stock", "OPT-G", 288, 5, "R1")

        modOptimize.RunOptimization()

        Assert.False(modOptimize.bOptimizationFailed)
        Dim dvPatterns As DataView = Rows("SELECT * FROM Patterns WHERE OrderID = @p0", OrderID)
        Assert.Equal(2, dvPatterns.Count)
        For Each p As DataRowView In dvPatterns
            Assert.Equal(288.0F, CSng(p("PatternLength")))
            Assert.Equal(1, Rows("SELECT * FROM PatternDetails WHERE PatternID = @p0", p("PKey")).Count)
        Next
        Assert.Equal(2, CInt(Rows("SELECT QTY FROM PullList WHERE OrderID = @p0", OrderID)(0)(0)))

        ' With one bar only, the repeat runs out of stock: the optimisation fails, nothing is kept.
        OrderID = NewJob("OPT-G2", {143.1, 2})
        AddStock("Stock", "OPT-G2", 288, 1, "R1")
        modOptimize.RunOptimization()
        Assert.True(modOptimize.bOptimizationFailed)
        Assert.Equal("OPTIMIZATION FAILED", TestHost.Messages.Last())
        Assert.Equal(0, Rows("SELECT * FROM Patterns").Count)
        Assert.False(TrickOptimizer.RetryOptimization)
    End Sub

    <Fact>
    Public Sub PatternsHoldingAPriorityFrameAreNumberedFirst()
        ' The 250 (frame F2) is the longer bar and comes first, until frame F1 has priority.
        Dim OrderID As Integer = NewJob("OPT-H", {200, 1}, {250, 1})
        AddStock("Stock", "OPT-H", 288, 5, "R1")
        Sql("UPDATE Cutlist SET FrameName = CASE WHEN LENGTH = 200 THEN 'F1' ELSE 'F2' END WHERE OrderID = @p0", OrderID)
        Dim firstFrame = Function() Rows("SELECT FrameName FROM PatternDetails WHERE OrderID = @p0 AND PatternNumber = 1", OrderID)(0)(0).ToString

        modOptimize.RunOptimization()
        Assert.Equal("F2", firstFrame())

        FabRun.lPriorityFrames.Add("F1")
        modOptimize.RunOptimization()
        Assert.Equal("F1", firstFrame())
        Assert.True(CBool(Rows("SELECT IsPriority FROM Patterns WHERE OrderID = @p0 AND PatternNumber = 1", OrderID)(0)(0)))
        ' Details follow their pattern's new number.
        Assert.Equal(0, Rows("SELECT * FROM PatternDetails d INNER JOIN Patterns p ON d.PatternID = p.PKey WHERE d.PatternNumber <> p.PatternNumber").Count)
    End Sub

    <Fact>
    Public Sub WithoutOptimisingTheCutLinesFillBarsInListOrder()
        ' The machine's Optimize setting off: lines are taken as listed, a new bar when the next
        ' would not fit (100 + 150 fit 288, the next 100 does not).
        Dim OrderID As Integer = NewJob("OPT-I", {100, 1}, {150, 1}, {100, 1})
        AddStock("Stock", "OPT-I", 288, 5, "R1")
        bOptimize = False
        Try
            modOptimize.RunOptimization()
        Finally
            bOptimize = True
        End Try
        Dim bars = Rows("SELECT PatternNumber, LENGTH FROM PatternDetails WHERE OrderID = @p0 ORDER BY PKey", OrderID).Cast(Of DataRowView).Select(Function(r) r(0).ToString & ":" & CSng(r(1)).ToString).ToArray()
        Assert.Equal({"1:100", "1:150", "2:100"}, bars)
        Assert.Equal({288.0F, 288.0F}, Rows("SELECT PatternLength FROM Patterns WHERE OrderID = @p0", OrderID).Cast(Of DataRowView).Select(Function(r) CSng(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub AFabOnlyRunMakesOneBarForEachPieceStillToFabricate()
        ' Pieces already cut to length: each uncut one of the fab-only lines with fab data is its own bar.
        Dim OrderID As Integer = NewJob("OPT-J", {40, 2}, {30, 1}, {20, 1})
        Sql("UPDATE Cutlist SET FabOnly = 1, FabData = 'TOP' WHERE OrderID = @p0 AND LENGTH <> 20", OrderID)
        Sql("UPDATE Cutlist SET QTY_CUT = 1 WHERE OrderID = @p0 AND LENGTH = 30", OrderID)

        modOptimize.CreateFabOnlyPatterns("")

        Dim cl40 As Integer = Rows("SELECT PKey FROM Cutlist WHERE OrderID = @p0 AND LENGTH = 40", OrderID)(0)(0)
        Dim dvPatterns As DataView = Rows("SELECT * FROM Patterns WHERE OrderID = @p0 ORDER BY PatternNumber", OrderID)
        Assert.Equal({1, 2}, dvPatterns.Cast(Of DataRowView).Select(Function(r) CInt(r("PatternNumber"))).ToArray())
        Assert.True(dvPatterns.Cast(Of DataRowView).All(Function(r) CSng(r("PatternLength")) = 40))
        Assert.True(Rows("SELECT * FROM PatternDetails WHERE OrderID = @p0", OrderID).Cast(Of DataRowView).All(Function(r) CInt(r("CutlistID")) = cl40))
        Dim dvPull As DataView = Rows("SELECT * FROM PullList WHERE OrderID = @p0", OrderID)
        Assert.Equal(2, dvPull.Count)
        Assert.True(dvPull.Cast(Of DataRowView).All(Function(r) r("RackType").ToString = "FAB ONLY" AndAlso CInt(r("CutlistID")) = cl40))
    End Sub

    <Fact>
    Public Sub TheFabRunOfAStoredPatternLoadsTrimsAndCutsEachPieceAKerfApart()
        ' The fab job's sequence for the first bar, as it loads the pattern's pieces.
        Dim OrderID As Integer = NewJob("OPT-F", {60.5, 2}, {48, 1})
        AddStock("Stock", "OPT-F", 288, 5, "R1")
        modOptimize.RunOptimization()
        Dim dvDetails As DataView = Rows("SELECT PatternDetails.*, CUTLIST.REMARKS FROM PatternDetails INNER JOIN CUTLIST ON PatternDetails.CutlistID = CUTLIST.PKey " &
                                         "WHERE PatternDetails.OrderID = @p0 AND PatternDetails.PatternNumber = 1 ORDER BY PatternDetails.PKey", OrderID)
        Assert.Equal(3, dvDetails.Count)

        Dim dvSeq As DataView = modOptimize.CalculateFabRun(dvDetails, 288, "OPT-F")
        Dim dvFabList As DataView = modFabFunctions.GetFabList(288, dvSeq)

        ' Loaded at the bar plus the backup, the lead trimmed, then each piece cut off a kerf past the last.
        Dim cut1 As Single = 288 - FabRun.LeadTrim - 60.5 - Saw_Kerf
        Dim cut2 As Single = cut1 - 60.5 - Saw_Kerf
        Dim expected = {("Load Stick", 288 + Backup), ("TRIM", 288 - FabRun.LeadTrim), ("CUT", cut1), ("CUT", cut2), ("CUT", cut2 - 48 - Saw_Kerf)}
        Assert.Equal(expected.Select(Function(x) x.Item1).ToArray(), dvFabList.Cast(Of DataRowView).Select(Function(r) r("Type").ToString).ToArray())
        For i As Integer = 0 To expected.Length - 1
            Assert.Equal(CDbl(expected(i).Item2), CDbl(dvFabList(i)("Pusher Position")), 2)
        Next
        Assert.Equal(dvDetails(2)("CutlistID"), dvFabList(4)("CutlistID"))
    End Sub

    <Fact>
    Public Sub SortingIntoBatchesGroupsTheLinesByTheirToolsAndGivesUntooledLinesTheFirst()
        ' After a merge: two lines need top tool T1, one T2, one none (its tools left empty).
        Dim OrderID As Integer = NewJob("OPT-K", {50, 1}, {60, 1}, {70, 1}, {80, 1})
        Sql("UPDATE Cutlist SET BATCH = 'X', TopTool = CASE WHEN LENGTH < 70 THEN 'T1' ELSE 'T2' END WHERE OrderID = @p0 AND LENGTH < 80", OrderID)
        Sql("UPDATE Cutlist SET BATCH = 'X' WHERE OrderID = @p0 AND LENGTH = 80", OrderID)
        Dim nMessages As Integer = TestHost.Messages.Count

        CALTENIX.SortIntoBatches(OrderID)

        Assert.Empty(TestHost.Messages.Skip(nMessages))
        Dim batch = Rows("SELECT LENGTH, BATCH FROM Cutlist WHERE OrderID = @p0", OrderID).Cast(Of DataRowView).ToDictionary(Function(r) CSng(r(0)), Function(r) r(1).ToString)
        Assert.Equal(batch(50), batch(60))
        Assert.NotEqual(batch(50), batch(70))
        Assert.Equal({"A", "B"}, {batch(50), batch(70)}.OrderBy(Function(b) b).ToArray())
        Assert.Equal("A", batch(80))
    End Sub

    <Fact>
    Public Sub TextractReadsTheFieldEndedByTheNthMark()
        Dim line As String = ".851\1\288\3\1\2\ 41.6\"
        Assert.Equal(".851", CALTENIX.TEXTRACT(line, 1, "\"))
        Assert.Equal("288", CALTENIX.TEXTRACT(line, 3, "\"))
        Assert.Equal("41.6", CALTENIX.TEXTRACT(line, 7, "\"))
        ' The caller's text is left as it was.
        Assert.Equal(".851\1\288\3\1\2\ 41.6\", line)
        ' The mark is "^" unless named; a field past the last mark gives the whole text.
        Assert.Equal("FRAME 2", CALTENIX.TEXTRACT("SET A^FRAME 2^", 2))
        Assert.Equal("10,20,30", CALTENIX.TEXTRACT("10,20,30", 4, ","))
    End Sub

    <Fact>
    Public Sub Dec2FracEndsOnADecimalWithARoundingErrorAndGivesItsFraction()
        ' 0.1 + 0.2 is 0.30000000000000004, no fraction of a small denominator exactly.
        Dim t = Threading.Tasks.Task.Run(Function() CALTENIX.Dec2Frac(0.1 + 0.2))
        Assert.True(t.Wait(10000), "Dec2Frac did not end")
        Assert.Equal("3/10", t.Result)
        Assert.Equal("3/4", CALTENIX.Dec2Frac(0.75))
    End Sub

    <Fact>
    Public Sub UpdatingTheTablesAgainFindsEveryColumnInPlaceAndReportsNothing()
        ' The start has brought the new database up to date; a second pass must find it so.
        Dim nMessages As Integer = TestHost.Messages.Count
        Dim nUsers As Integer = Rows("SELECT * FROM Users").Count
        CALTENIX.UpdateDatabaseTables()
        Assert.Empty(TestHost.Messages.Skip(nMessages))
        Assert.Equal(nUsers, Rows("SELECT * FROM Users").Count)
    End Sub

    <Fact>
    Public Sub AddingTheUnloaderColumnKeepsTheMotorsSavedAutoCalibrationPositions()
        ' A database from before UnloaderOutsidePos: the update adds that column and leaves the
        ' auto-calibration positions the motors have saved as they were.
        Sql("UPDATE MotorSettings SET AutoCalibrationPosition = @p0 WHERE motor_name = @p1", 12.5, "pusher")
        Sql("ALTER TABLE MotorSettings DROP COLUMN UnloaderOutsidePos")
        CALTENIX.UpdateDatabaseTables()
        Dim pusher As DataRowView = Rows("SELECT AutoCalibrationPosition, UnloaderOutsidePos FROM MotorSettings WHERE motor_name = @p0", "pusher")(0)
        Assert.Equal(12.5, CDbl(pusher("AutoCalibrationPosition")))
        Assert.Equal(0.0, CDbl(pusher("UnloaderOutsidePos")))
    End Sub

    <Fact>
    Public Sub AFailedRunOfAPartCutInMultiplesLeavesItsCutQuantitiesAsTheyWere()
        ' A TorroLio 145 on Sigma 7 halves the quantities of a part cut two at a time while it
        ' optimises: ten 100s are five pieces, three bars' worth, and one bar is in stock.
        Dim oldMfg As String = Mfg
        Try
            TestHost.UseModel(RV.v145_Sigma7)
            Mfg = "TORROLIO"
            Dim OrderID As Integer = NewJob("OPT-M", {100, 10})
            AddStock("Stock", "OPT-M", 288, 1, "R1")
            Sql("INSERT INTO Extrusion (PART_NAME, Multiplier) VALUES (@p0, 2)", "OPT-M")

            modOptimize.RunOptimization()

            Assert.True(modOptimize.bOptimizationFailed)
            Assert.Equal(10, CInt(Rows("SELECT QTY FROM Cutlist WHERE OrderID = @p0", OrderID)(0)(0)))
        Finally
            Mfg = oldMfg
            TestHost.UseSeedModel()
        End Try
    End Sub

    <Fact>
    Public Sub TheFabRunOfOneBarStoresItsLeadTrimOnThatBarsPatternOnly()
        ' Three 200s make three bars; the first bar's fab run is worked out with a lead trim of 1.
        Dim OrderID As Integer = NewJob("OPT-L", {200, 3})
        AddStock("Stock", "OPT-L", 288, 5, "R1")
        modOptimize.RunOptimization()
        Dim dvDetails As DataView = Rows("SELECT * FROM PatternDetails WHERE OrderID = @p0 AND PatternNumber = 1", OrderID)
        Dim trims = Function() Rows("SELECT LeadTrim FROM Patterns WHERE OrderID = @p0 ORDER BY PatternNumber", OrderID).Cast(Of DataRowView).Select(Function(r) NullCheckSingle(r(0), 0)).ToArray()
        Dim before() As Single = trims()
        FabRun.LeadTrim = 1

        Assert.NotNull(modOptimize.CalculateFabRun(dvDetails, 288, "OPT-L"))

        ' The other bars keep the lead trim they were stored with.
        Assert.Equal({1.0F, before(1), before(2)}, trims())
    End Sub
End Class
