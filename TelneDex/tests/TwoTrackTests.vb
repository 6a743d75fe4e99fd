Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>
''' The two-track (245) fab flow on the started program with the simulated controllers: the job's
''' batch is chosen, each track optimised (6225 parts on track 1, 6223 parts on track 2), the two
''' pull lists shown and the patterns cut. The machine is made a 245 the way the program reads its
''' model: its settings row names the machine (SystemSettings.MachineNumber) and Load_Defaults
''' reads that machine's settings, motors and IO; the second track's pusher is added to its motors.
''' </summary>
Public Class TwoTrackTests
    Implements IDisposable

    Private Const Pusher2 As Integer = 18

    Public Sub New()
        TestHost.Start()
        TestHost.Messages.Clear()
        TestHost.UseModel(RV.v245, Motors:="pusher2 " & Pusher2)
        ' The second pusher reaches as far as the first.
        Sql("UPDATE MotorSettings SET min_dim = 1.104, max_dim = 120, motor_direction = -1 WHERE MachineNumber = @p0 AND motor_number = @p1", CInt(RV.v245), Pusher2)
        PID_TPS.Load_Defaults()
        ' A 245 is a Sigma 7 machine: only that controller drives the second pusher.
        Assert.True(bIsSigma7)
        Assert.Equal(Pusher2, mPusher2)
    End Sub

    ''' <summary>
    ''' START on make cuts, waited out until the job select screen is back (the job done), or the
    ''' screen Until (the main menu after a stop), or 25 s.
    ''' </summary>
    Private Shared Sub RunTheJob(mc As ctlFab5MakeCuts245, Optional Until As ShowScreenTypes = ShowScreenTypes.Fab1Job)
        TestHost.Click(mc.btnStart)
        Dim sw = Stopwatch.StartNew()
        Do While CurScreen <> Until AndAlso sw.ElapsedMilliseconds < 25000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>The machine is the seed's machine 0 again, and the test ends on the main menu.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestHost.Answers.Clear()
        Sql("UPDATE SystemSettings SET MultiThreading = 1")
        TestHost.UseSeedModel()
        TestSettings = New TestMode
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A job of batch 1 with its cut lines (part, length, quantity), the parts in the library and
    ''' 70" bars of each in stock (the pusher reaches 120", a load position is the bar plus the backup).
    ''' </summary>
    Private Shared Function NewJob(sName As String, ParamArray lines As Object()()) As Integer
        Sql("INSERT INTO ORDERS (NAME, LoadDate, MACHINE, IsComplete) VALUES (@p0, @p1, 0, 0)", sName, Now.ToString)
        Dim lOrder As Integer = Rows("SELECT MAX(PKey) AS M FROM ORDERS")(0)("M")
        For Each l In lines
            Sql("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, LENGTH, OPTLength, CutLength, QTY, QTY_CUT, QtyUsed, BATCH, LeadAngle, TrailAngle) " &
                "VALUES (@p0, @p1, @p2, 'WHITE', @p3, @p3, @p3, @p4, 0, 0, '1', 90, 90)", lOrder, sName, l(0), l(1), l(2))
            If Rows("SELECT * FROM EXTRUSION WHERE PART_NAME = @p0", l(0)).Count = 0 Then
                Sql("INSERT INTO EXTRUSION (PART_NAME, FINISH, HEIGHT, DEPTH, LeadTrim, TrailTrim) VALUES (@p0, 'WHITE', 2, 2, 0.5, 0.5)", l(0))
                Sql("INSERT INTO STOCK (PARTNAME, FINISH, LENGTH, QTY, RACKNAME, BINNO) VALUES (@p0, 'WHITE', 70, 10, 'R1', '1')", l(0))
            End If
        Next
        Return lOrder
    End Function

    ''' <summary>
    ''' The job as the operator reaches its batches: job select, SELECT LIST, the cut list's FAB LIST;
    ''' on a 245 the select part screen is the batch select.
    ''' </summary>
    Private Shared Function OpenBatchSelect(sJob As String) As ctlFab3SelectBatch245
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        Dim jobs As C1.Win.C1FlexGrid.C1FlexGrid = Grid(js, "fg1")
        jobs.Row = jobs.FindRow(sJob, 1, jobs.Cols.IndexOf("NAME"), False)
        Assert.True(jobs.Row > 0, sJob & " is not in the job list")
        TestHost.Click(js.btnSelectList)
        TestHost.Click(Shown(Of ctlFab2Cutlist)().btnFabList)
        Return Shown(Of ctlFab3SelectBatch245)()
    End Function

    Private Shared Function Grid(scr As Control, sName As String) As C1.Win.C1FlexGrid.C1FlexGrid
        Return scr.Controls.Find(sName, True).OfType(Of C1.Win.C1FlexGrid.C1FlexGrid).First()
    End Function

    ''' <summary>The pieces a track's trial patterns place, by part name.</summary>
    Private Shared Function Pieces(dvDetails As DataView) As List(Of String)
        dvDetails.RowFilter = ""
        Return dvDetails.Cast(Of DataRowView).Select(Function(d) d("Name").ToString).ToList()
    End Function

    <Fact>
    Public Sub SelectingABatchOptimisesEachTrackAndShowsBothPullLists()
        Dim lOrder As Integer = NewJob("TWO1", {"6225A", 40, 2}, {"6223B", 30, 3})
        Dim sb As ctlFab3SelectBatch245 = OpenBatchSelect("TWO1")
        Dim batches As C1.Win.C1FlexGrid.C1FlexGrid = Grid(sb, "fg1")
        Assert.Equal(2, batches.Rows.Count)
        Assert.Equal("1", batches(1, "BATCH").ToString)
        Assert.Equal(5, CInt(batches(1, "TotalQuantity")))

        TestHost.Click(sb.btnSelect)
        Assert.Equal("1", FabRun.Batch)
        Assert.Equal("6225A", sb.sT1PartName)
        Assert.Equal("6223B", sb.sT2PartName)
        Assert.Equal({"6225A", "6225A"}, Pieces(sb.dvTrack1PatternDetails))
        Assert.Equal({"6223B", "6223B", "6223B"}, Pieces(sb.dvTrack2PatternDetails))
        ' A trial run: nothing of the job is stored as patterns.
        Assert.Equal(0, Rows("SELECT * FROM Patterns WHERE OrderID = @p0", lOrder).Count)

        Dim pl As ctlFab4PullList245 = Shown(Of ctlFab4PullList245)()
        Assert.True(pl.fgTrack1.Rows.Count > 1, "track 1 pull list is empty")
        Assert.True(pl.fgTrack2.Rows.Count > 1, "track 2 pull list is empty")
    End Sub
    <Fact>
    Public Sub WithTwoPartsForATrackTheOperatorChoosesThePartEachTrackRuns()
        NewJob("TWO2", {"6225A", 40, 1}, {"6225C", 50, 1}, {"6223B", 30, 1})
        Dim sb As ctlFab3SelectBatch245 = OpenBatchSelect("TWO2")
        ' The parts dialog lists the batch's 6225 parts for track 1 (6225C first) and its 6223 part
        ' for track 2; the operator takes the second 6225 part.
        Dim listed As New List(Of String)
        TestHost.AnswerDialog(Of frmSelectParts245)(Sub(f)
                                                        Dim g1 As C1.Win.C1FlexGrid.C1FlexGrid = Grid(f, "fg1")
                                                        For r As Integer = 1 To g1.Rows.Count - 1
                                                            listed.Add(g1(r, "Name").ToString)
                                                        Next
                                                        g1.Row = 2
                                                        Grid(f, "fg2").Row = 1
                                                        f.btnSelectParts.PerformClick()
                                                    End Sub)
        TestHost.ClickAndAnswer(sb.btnSelect)
        Assert.Equal({"6225C", "6225A"}, listed)
        Assert.Equal("6225A", sb.sT1PartName)
        Assert.Equal("6223B", sb.sT2PartName)
        Assert.Equal({"6225A"}, Pieces(sb.dvTrack1PatternDetails))
        Assert.Equal({"6223B"}, Pieces(sb.dvTrack2PatternDetails))
        Shown(Of ctlFab4PullList245)()
    End Sub

    <Fact>
    Public Sub ABatchWithNoTrack2PartsShowsNoTrack2PullListAfterAnotherBatch()
        Dim lOrder As Integer = NewJob("TWO4", {"6225A", 40, 2}, {"6223B", 30, 3})
        ' Batch 2 of the same job holds a track 1 part only.
        Sql("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, LENGTH, OPTLength, CutLength, QTY, QTY_CUT, QtyUsed, BATCH, LeadAngle, TrailAngle) " &
            "VALUES (@p0, 'TWO4', '6225A', 'WHITE', 50, 50, 50, 1, 0, 0, '2', 90, 90)", lOrder)
        Dim sb As ctlFab3SelectBatch245 = OpenBatchSelect("TWO4")
        Dim batches As C1.Win.C1FlexGrid.C1FlexGrid = Grid(sb, "fg1")
        batches.Row = batches.FindRow("1", 1, batches.Cols.IndexOf("BATCH"), False)
        TestHost.Click(sb.btnSelect)
        Assert.True(Shown(Of ctlFab4PullList245)().fgTrack2.Rows.Count > 1, "track 2 pull list of batch 1 is empty")

        ' Back on the batch select, the operator takes batch 2: track 2 has nothing to pull.
        ShowScreen(ShowScreenTypes.Back)
        Assert.Same(sb, Shown(Of ctlFab3SelectBatch245)())
        batches.Row = batches.FindRow("2", 1, batches.Cols.IndexOf("BATCH"), False)
        TestHost.Click(sb.btnSelect)
        Assert.Equal("2", FabRun.Batch)
        Assert.Equal("", sb.sT2PartName)
        Dim pl As ctlFab4PullList245 = Shown(Of ctlFab4PullList245)()
        Assert.True(pl.fgTrack1.Rows.Count > 1, "track 1 pull list is empty")
        Assert.True(pl.fgTrack2.Rows.Count <= 1, "track 2 shows batch 1's pull list")
    End Sub

    ''' <summary>With the system setting MULTITHREADING on the two tracks' drops are handled in threads, off in turn.</summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub MakeCutsCutsBothTracksPatternsCountsThePiecesAndCompletesTheJob(MultiThreading As Boolean)
        Sql("UPDATE SystemSettings SET MultiThreading = @p0", MultiThreading)
        PID_TPS.Load_Defaults()
        Assert.Equal(MultiThreading, bMultiThreading)
        Dim sJob As String = "TWO3" & MultiThreading.ToString
        Dim lOrder As Integer = NewJob(sJob, {"6225A", 20, 2}, {"6223B", 15, 2})
        Dim sb As ctlFab3SelectBatch245 = OpenBatchSelect(sJob)
        TestHost.Click(sb.btnSelect)
        Dim pl As ctlFab4PullList245 = Shown(Of ctlFab4PullList245)()
        TestHost.Click(pl.btnNext)
        Dim mc As ctlFab5MakeCuts245 = Shown(Of ctlFab5MakeCuts245)()
        Assert.Equal("1", mc.txtCurrentPattern.Text)
        Assert.Equal("1", mc.txtTotalPatterns.Text)
        Assert.Equal("6225A", mc.txtPartNumber1.Text)
        Assert.Equal("6223B", mc.txtPartNumber2.Text)
        Assert.Equal("2", mc.txtTotalCuts.Text)

        ' The simulated machine has no saw sensors: the F3 test panel's TEST RUN makes the saw
        ' cycle pass, as on a machine run without cutting.
        Dim onKeyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onKeyDown.Invoke(TestHost.MainForm(), New Object() {New KeyEventArgs(Keys.F3)})
        Application.DoEvents()
        Global.TelneDex.My.MyProject.Forms.frmTesting.tsTestRun.Checked = True
        Global.TelneDex.My.MyProject.Forms.frmTesting.Close()
        Application.DoEvents()
        Assert.True(TestSettings.bTestRun)

        ' START: each pattern is loaded, cut piece by piece on both tracks and counted.
        ' Track 2 is loaded by the second pusher. The job runs within the click; the answerer's
        ' timer ticks in the program's waits, so pusher 2 is read there as the job runs.
        Dim p2Start As Double = Yas1.YasReadPosition(mPusher2), p2Moved As Boolean
        TestHost.Answers.Add(Function(f)
                                 p2Moved = p2Moved OrElse Yas1.YasReadPosition(mPusher2) <> p2Start
                                 Return False
                             End Function)
        RunTheJob(mc)
        Dim dvCut As DataView = Rows("SELECT * FROM CUTLIST WHERE OrderID = @p0", lOrder)
        For Each r As DataRowView In dvCut
            Assert.True(CInt(r("QTY_CUT")) = CInt(r("QTY")), r("NAME").ToString & " " & r("QTY_CUT").ToString & "/" & r("QTY").ToString & " " & Said() & " status: " & mc.lblStatus.Text)
        Next
        Assert.True(p2Moved, "pusher 2 stayed at " & p2Start)
        ' The last batch done: the job is complete and job select opens.
        Assert.Contains(sJob & " COMPLETED.", TestHost.Messages)
        Assert.True(CBool(Rows("SELECT IsComplete FROM ORDERS WHERE PKey = @p0", lOrder)(0)(0)))
        Assert.Equal(ShowScreenTypes.Fab1Job, CurScreen)
    End Sub

    <Fact>
    Public Sub APatternWithoutTrack2PiecesIsCutWhenTrack2PullsADrop()
        ' Track 1 takes two 70" bars, track 2 its one piece from a 35" drop: pattern 2 has no track 2
        ' piece while track 2's pull list holds its DROP row.
        Dim lOrder As Integer = NewJob("TWO5", {"6225A", 40, 2}, {"6223B", 30, 1})
        Sql("INSERT INTO DROPS (PARTNAME, FINISH, LENGTH, QTY, DontUseFor) VALUES ('6223B', 'WHITE', 35, 1, '')")
        Dim sb As ctlFab3SelectBatch245 = OpenBatchSelect("TWO5")
        sb.tsUseDrops.Checked = True
        TestHost.Click(sb.btnSelect)
        Assert.Equal(1, sb.dvTrack2PullList.Cast(Of DataRowView).Count(Function(r) r("RackType").ToString = "DROP"))
        TestHost.Click(Shown(Of ctlFab4PullList245)().btnNext)
        Dim mc As ctlFab5MakeCuts245 = Shown(Of ctlFab5MakeCuts245)()
        Assert.Equal("2", mc.txtTotalPatterns.Text)
        TestSettings.bTestRun = True ' the F3 test panel's TEST RUN, as in the test above
        RunTheJob(mc)
        For Each r As DataRowView In Rows("SELECT * FROM CUTLIST WHERE OrderID = @p0", lOrder)
            Assert.True(CInt(r("QTY_CUT")) = CInt(r("QTY")), r("NAME").ToString & " " & r("QTY_CUT").ToString & "/" & r("QTY").ToString & " " & Said())
        Next
        Assert.Equal(0, Rows("SELECT * FROM DROPS WHERE PARTNAME = '6223B'").Count)
        Assert.True(TestHost.Messages.Contains("TWO5 COMPLETED."), Said())
        Assert.Equal(ShowScreenTypes.Fab1Job, CurScreen)
    End Sub

    <Fact>
    Public Sub MakeCutsWithNoTrack1ViewShowsTrack2sPatternAndPart()
        NewJob("TWO6", {"6223B", 30, 2})
        Dim sb As ctlFab3SelectBatch245 = OpenBatchSelect("TWO6")
        TestHost.Click(sb.btnSelect)
        ' Track 1 has no view at all, only track 2 has its patterns.
        sb.dvTrack1PatternDetails = Nothing
        TestHost.Click(Shown(Of ctlFab4PullList245)().btnNext)
        Dim mc As ctlFab5MakeCuts245 = Shown(Of ctlFab5MakeCuts245)()
        Assert.False(TestHost.Messages.Any(Function(m) m.Contains("Error")), Said())
        Assert.Equal("1", mc.txtTotalPatterns.Text)
        Assert.Equal("6223B", mc.txtPartNumber2.Text)
    End Sub

    ''' <summary>
    ''' With REMOVE EACH PART on, a cut part still in the saw's out eye holds the run on "WAITING FOR
    ''' PART TO BE REMOVED"; the operator's stop there ends the run as every other stop does.
    ''' </summary>
    <Fact>
    Public Sub StopWhileWaitingForACutPartToBeRemovedStopsTheRun()
        NewJob("TWO7", {"6225A", 20, 1}, {"6223B", 15, 1})
        TestHost.Click(OpenBatchSelect("TWO7").btnSelect)
        TestHost.Click(Shown(Of ctlFab4PullList245)().btnNext)
        Dim mc As ctlFab5MakeCuts245 = Shown(Of ctlFab5MakeCuts245)()
        TestSettings.bTestRun = True ' the F3 test panel's TEST RUN, as above
        ' The simulated inputs read off: the saw out eye's sense inverted, it sees each cut part.
        ' Dispose's UseSeedModel reads both back from the settings.
        bRemoveEachPart = True : INPUT_DIR(EYE_SAW_OUT) = 1
        TestHost.Answers.Add(Function(f)
                                 If TypeOf f IsNot frmOPTMSG OrElse DirectCast(f, frmOPTMSG).lblMessageLabel.Text <> "WAITING FOR PART TO BE REMOVED" Then Return False
                                 Stop_Button(0) = True
                                 Return True
                             End Function)
        Try
            RunTheJob(mc, ShowScreenTypes.MainMenu)
            Assert.Empty(TestHost.Answers)
            Assert.Equal(ShowScreenTypes.MainMenu, CurScreen)
            Assert.False(Stop_Button(0))
            Assert.False(Application.OpenForms.OfType(Of frmOPTMSG).Any(Function(f) f.Visible), "the prompt is left open")
        Finally
            Stop_Button(0) = False
        End Try
    End Sub
End Class
