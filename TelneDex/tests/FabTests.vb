' These xUnit tests drive the fab and manual cutting screens through the same calls the menus
' make. ShowScreen opens a screen, Shown(Of T) gives the displayed screen as that control type,
' TestHost.Click presses its buttons, and TestHost.AnswerDialog queues the reply for the next
' dialog before the click that raises it. Each test seeds the data database with its own orders,
' cut list lines, stock, extrusions or drills. It then checks the database, the shared FabRun
' state, CurScreen and the messages TestHost collects. Work that outlasts a click is waited out by
' pumping Application.DoEvents in a loop with a time limit, and Said() supplies failure text.
Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>The fab workflow through the program's own screens: merge, cut list, select part, load tools, pull list, fab job.</summary>
Public Class FabTests
    ''' <summary>
    ''' xUnit builds a new FabTests for every test, so this runs before each one. The host is
    ''' started each time, and the messages of earlier tests are cleared so that assertions on
    ''' TestHost.Messages see only this test's messages.
    ''' </summary>
    Public Sub New()
        TestHost.Start()
        TestHost.Messages.Clear()
    End Sub

    ''' <summary>
    ''' Find with True searches every child control below the screen by name. First throws when no
    ''' FlexGrid of that name exists, so a missing grid fails the test rather than returning
    ''' Nothing.
    ''' </summary>
    Private Shared Function Grid(screen As Control, sName As String) As C1.Win.C1FlexGrid.C1FlexGrid
        Return screen.Controls.Find(sName, True).OfType(Of C1.Win.C1FlexGrid.C1FlexGrid).First()
    End Function

    ''' <summary>A merge profile: comma separated, header row, five CUTLIST columns (NAME, FINISH, QTY, LENGTH, BATCH).</summary>
    Private Shared Sub UseTestMergeProfile()
        ' Both profile tables are emptied, details before their profiles, so TEST becomes the only
        ' profile. The ID lookup below relies on that when it takes the first row of an unfiltered
        ' query.
        modDbsUtils.ExecuteSQL("DELETE FROM MergeProfileDetails", modDbsUtils.DataDB)
        modDbsUtils.ExecuteSQL("DELETE FROM MergeProfiles", modDbsUtils.DataDB)
        modDbsUtils.ExecuteSQL("INSERT INTO MergeProfiles (ProfileName, FileExtension, Delimiter, SkipHeader, MachineIdentifier) VALUES ('TEST', '.csv', ',', 1, '')", modDbsUtils.DataDB)
        ' With one profile in the table, row 0 is TEST, and its ID links the column details to it.
        Dim id = modDbsUtils.GetDataView("SELECT * FROM MergeProfiles", modDbsUtils.DataDB, "", True)(0)("ID")
        Dim cols() As String = {"NAME", "FINISH", "QTY", "LENGTH", "BATCH"}
        For i As Integer = 0 To cols.Length - 1
            ' Column numbers are one-based and follow the array order, so NAME is 1 and BATCH is
            ' 5. This matches the header order of the job files the tests write. The number goes
            ' into the SQL quoted as text.
            modDbsUtils.ExecuteSQL("INSERT INTO MergeProfileDetails (MergeProfileID, ColumnName, ColumnNumber) VALUES (" & id & ", '" & cols(i) & "', '" & (i + 1) & "')", modDbsUtils.DataDB)
        Next
        ' Makes TEST the profile in Options; the job select screen is expected to come up showing
        ' it.
        modDbsUtils.ExecuteSQL("UPDATE Options SET MergeProfile = 'TEST'", modDbsUtils.DataDB)
    End Sub

    Private Shared Sub UseNewMergeFolder()
        ' A GUID in "N" format (32 hex digits, no hyphens) gives each call a new empty folder
        ' under the temp path, so files from other tests are never in it.
        MergeLocation = IO.Path.Combine(IO.Path.GetTempPath(), "TelneDexMerge" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(MergeLocation)
        ' Called only after MergeLocation is set and the folder exists.
        PID_TPS.Update_defaults()
    End Sub

    <Fact>
    Public Sub AJobFileMergesAndRunsFromCutListToTheFabJob()
        UseTestMergeProfile()
        ' Stock of the part to cut from: three 72" lengths (the pusher backs up to stock + 47" and reaches 120").
        modDbsUtils.ExecuteSQL("INSERT INTO STOCK (PARTNAME, FINISH, LENGTH, QTY) VALUES ('PARTA', 'WHITE', 72, 3)", modDbsUtils.DataDB)
        ' The part in the parts library.
        modDbsUtils.ExecuteSQL("INSERT INTO EXTRUSION (PART_NAME, FINISH, HEIGHT, DEPTH) VALUES ('PARTA', 'WHITE', 2, 2)", modDbsUtils.DataDB)
        ' The job file is dropped in the merge folder.
        UseNewMergeFolder()
        Dim sFile As String = IO.Path.Combine(MergeLocation, "JOB1.csv")
        ' Header plus two PARTA/WHITE lines in batch A: 2 pieces at 40.5 and 1 at 30. That is
        ' three pieces in all, the total the fab list and the cut loop count later.
        IO.File.WriteAllText(sFile, "NAME,FINISH,QTY,LENGTH,BATCH" & vbCrLf & "PARTA,WHITE,2,40.5,A" & vbCrLf & "PARTA,WHITE,1,30,A" & vbCrLf)

        ' The main menu's FAB JOB button makes this call.
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        ' The profile box must show TEST, put into Options by UseTestMergeProfile.
        Assert.Equal("TEST", js.cboMergeProfiles.Text)
        ' The path is queued before the click, because MERGE LIST asks for the file through an
        ' Open dialog.
        TestHost.AnswerDialog("Open", sFile)
        TestHost.Click(js.btnMergeList)
        ' After the merge the job file is gone from the merge folder and sits in its MergeBak
        ' subfolder under the same name.
        Assert.False(IO.File.Exists(sFile), Said())
        Assert.True(IO.File.Exists(IO.Path.Combine(MergeLocation, "MergeBak", "JOB1.csv")), MergeLocation)

        ' The order is looked up by the file's name without its extension.
        Dim dvOrder As DataView = modDbsUtils.GetDataView("SELECT * FROM ORDERS WHERE NAME = 'JOB1'", modDbsUtils.DataDB, "", True)
        Assert.Equal(1, dvOrder.Count)
        Dim lOrder As Long = dvOrder(0)("PKey")
        ' Sorting by LENGTH DESC puts the 40.5 line first, so row 0 must hold QTY 2. The two file
        ' lines stay two cut list lines.
        Dim dvLines As DataView = modDbsUtils.GetDataView("SELECT * FROM CUTLIST WHERE OrderID = " & lOrder & " ORDER BY LENGTH DESC", modDbsUtils.DataDB, "", True)
        Assert.Equal(2, dvLines.Count)
        Assert.Equal(2, CInt(dvLines(0)("QTY")))
        ' The last argument of Assert.Equal here is a precision of 3 decimal places.
        Assert.Equal(40.5, CDbl(dvLines(0)("LENGTH")), 3)

        ' The job list shows it; SELECT LIST opens its cut list.
        Dim jobs As C1.Win.C1FlexGrid.C1FlexGrid = Grid(js, "fg1")
        ' FindRow starts at row 1, skipping the header row, and searches the NAME column without
        ' case sensitivity. A job that is not listed gives a negative row, which the assertion
        ' below rejects.
        Dim r As Integer = jobs.FindRow("JOB1", 1, jobs.Cols.IndexOf("NAME"), False)
        Assert.True(r > 0, "JOB1 is not in the job list")
        jobs.Row = r
        TestHost.Click(js.btnSelectList)
        ' SELECT LIST puts the chosen order's PKey into the shared FabRun state that the later
        ' screens work from.
        Assert.Equal(lOrder, FabRun.OrderID)
        Dim cl As ctlFab2Cutlist = Shown(Of ctlFab2Cutlist)()

        ' FAB LIST -> select part lists PARTA/WHITE/A with its three pieces; SELECT opens load tools.
        TestHost.Click(cl.btnFabList)
        Dim sp As ctlFab3SelectPart = Shown(Of ctlFab3SelectPart)()
        ' Header row plus one part row. Both file lines share part, finish and batch, so they show
        ' as one PARTA row whose TotalQuantity is 2 + 1 = 3.
        Assert.Equal(2, sp.fg1.Rows.Count)
        Assert.Equal("PARTA", sp.fg1(1, "NAME").ToString)
        Assert.Equal(3, CInt(sp.fg1(1, "TotalQuantity")))
        TestHost.Click(sp.btnSelect)
        ' SELECT records the part, finish and batch of the chosen row in FabRun.
        Assert.Equal("PARTA", FabRun.PartName)
        Assert.Equal("WHITE", FabRun.Finish)
        Assert.Equal("A", FabRun.Batch)
        Dim lt As ctlFab4LoadToolsNew = Shown(Of ctlFab4LoadToolsNew)()

        ' NEXT optimises the part into stock and shows the pull list.
        TestHost.Click(lt.btnNext)
        Dim pl As ctlFab5PullList = Shown(Of ctlFab5PullList)()
        ' After NEXT the Patterns table must hold at least one row for this part.
        Dim dvPatterns As DataView = modDbsUtils.GetDataView("SELECT * FROM Patterns", modDbsUtils.DataDB, "", True)
        Assert.True(dvPatterns.Count > 0, "no patterns: " & Said())

        ' NEXT opens the fab job; START runs the patterns and marks the cuts done.
        TestHost.Click(pl.btnNext)
        Dim fj As ctlFab6FabJob = Shown(Of ctlFab6FabJob)()
        ' The operator switches the saw readings on: the miter angle shows with the pusher position.
        fj.tsSawInfo.Checked = True
        Assert.True(fj.txtAngle.Visible)
        ' After START the test polls the cut count rather than assuming the run is over when the
        ' click returns.
        TestHost.Click(fj.btnStart)
        Dim sw = Stopwatch.StartNew()
        ' The message queue is pumped and the cut total polled every 50 ms, for up to 20 seconds.
        ' The target of 3 is the file's 2 + 1 pieces.
        Do While sw.ElapsedMilliseconds < 20000
            Application.DoEvents()
            Dim dvCut As DataView = modDbsUtils.GetDataView("SELECT SUM(QTY_CUT) AS N FROM CUTLIST WHERE OrderID = " & lOrder, modDbsUtils.DataDB, "", True)
            ' SUM gives NULL while no line matches, and NullCheckNum with 0 turns that into a
            ' number that can be compared.
            If modDbsUtils.NullCheckNum(dvCut(0)("N"), 0) >= 3 Then Exit Do
            Threading.Thread.Sleep(50)
        Loop
        ' Each line is checked after the wait, so a timeout shows up here as a line whose QTY_CUT
        ' falls short of QTY.
        Dim dvDone As DataView = modDbsUtils.GetDataView("SELECT * FROM CUTLIST WHERE OrderID = " & lOrder, modDbsUtils.DataDB, "", True)
        For Each row As DataRowView In dvDone
            Assert.True(CInt(row("QTY")) = CInt(row("QTY_CUT")), Said())
        Next
        ' No collected message may mention an error or the saw motor during the run.
        Assert.DoesNotContain(TestHost.Messages, Function(m) m.Contains("Error") OrElse m.Contains("SAW MOTOR"))
        ' The pause and pump let the screen's own timer refresh the readouts before they are
        ' compared.
        Threading.Thread.Sleep(300)
        Application.DoEvents()
        ' The pusher readout is compared to three decimals against SMPosition read now with its
        ' second argument True, and the miter angle to two decimals.
        Assert.Equal(Format(Yas1.SMPosition(mPusher, True), "0.000"), fj.txtPusherPosition.Text)
        Assert.Equal(Format(Yas1.SMPosition(mMiter), "0.00"), fj.txtAngle.Text)
    End Sub

    <Fact>
    Public Sub AJobFilesTwoBatchesOfOnePartStayTwoBatches()
        UseTestMergeProfile()
        UseNewMergeFolder()
        ' One part and finish in two customer batches, "1" and "A": the batch check relabels them
        ' A and B, and they must stay two batches.
        Dim sFile As String = IO.Path.Combine(MergeLocation, "JOB22.csv")
        ' The same part and finish appear in batches "1" and "A", with the same header and profile
        ' columns as the full workflow test.
        IO.File.WriteAllText(sFile, "NAME,FINISH,QTY,LENGTH,BATCH" & vbCrLf & "PARTB,WHITE,2,40.5,1" & vbCrLf & "PARTB,WHITE,1,30,A" & vbCrLf)

        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        TestHost.AnswerDialog("Open", sFile)
        TestHost.Click(js.btnMergeList)

        Dim dvOrder As DataView = modDbsUtils.GetDataView("SELECT * FROM ORDERS WHERE NAME = 'JOB22'", modDbsUtils.DataDB, "", True)
        Assert.Equal(1, dvOrder.Count)
        Dim dvLines As DataView = modDbsUtils.GetDataView("SELECT * FROM CUTLIST WHERE OrderID = " & dvOrder(0)("PKey") & " ORDER BY LENGTH DESC", modDbsUtils.DataDB, "", True)
        Assert.Equal(2, dvLines.Count)
        ' Any two different labels pass; the test does not fix which line gets which letter.
        Assert.NotEqual(dvLines(0)("BATCH").ToString, dvLines(1)("BATCH").ToString)
    End Sub

    <Fact>
    Public Sub ACutListThatFailsToLoadStillDrawsItsGrid()
        ' A cut list table without its FrameSet column: the cut list's load stops on that column.
        TestHost.Sql("INSERT INTO ORDERS (NAME, LoadDate, MACHINE, IsComplete) VALUES ('JOBF', @p0, 0, 0)", Now.ToString)
        Dim lOrder As Long = TestHost.Rows("SELECT * FROM ORDERS WHERE NAME = 'JOBF'")(0)("PKey")
        TestHost.Sql("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, QTY, QTY_CUT, LENGTH, BATCH) VALUES (@p0, 'JOBF', 'PARTF', 'WHITE', 1, 0, 20, 'A')", lOrder)
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        Dim jobs As C1.Win.C1FlexGrid.C1FlexGrid = Grid(js, "fg1")
        jobs.Row = jobs.FindRow("JOBF", 1, jobs.Cols.IndexOf("NAME"), False)
        ' The column is renamed only after the job list has loaded and the job row is chosen, so
        ' the job select screen itself loads normally. sp_rename is SQL Server's procedure for
        ' renaming a column.
        TestHost.Sql("EXEC sp_rename 'Cutlist.FrameSet', 'FrameSetGone', 'COLUMN'")
        ' The Finally renames the column back even if the click throws, so later tests find the
        ' table as before.
        Try
            TestHost.Click(js.btnSelectList)
        Finally
            TestHost.Sql("EXEC sp_rename 'Cutlist.FrameSetGone', 'FrameSet', 'COLUMN'")
        End Try
        Dim cutList As C1.Win.C1FlexGrid.C1FlexGrid = Grid(Shown(Of ctlFab2Cutlist)(), "fgCutList")
        ' The failed load must reach the messages, not pass in silence.
        Assert.NotEmpty(TestHost.Messages)
        ' The error is said, and the grid still paints its piece: more than its bare background.
        Using bmp As New System.Drawing.Bitmap(cutList.Width, cutList.Height)
            ' The grid is drawn into a bitmap of its own size, whether or not it is on screen.
            cutList.DrawToBitmap(bmp, New System.Drawing.Rectangle(0, 0, bmp.Width, bmp.Height))
            Dim colours As New HashSet(Of Integer)
            ' Every fourth pixel in each direction is sampled. One colour across all samples would
            ' mean only the bare background was painted.
            For x As Integer = 0 To bmp.Width - 1 Step 4
                For y As Integer = 0 To bmp.Height - 1 Step 4
                    colours.Add(bmp.GetPixel(x, y).ToArgb)
                Next
            Next
            Assert.True(colours.Count > 1, "the cut list grid does not paint")
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllRemovesEveryOpenJobWithItsCutList()
        Dim lOrders As New List(Of Long)
        For Each sName As String In {"JOBD1", "JOBD2"}
            ' Each order is inserted with parameters for its name and load date, then read back by
            ' name to get its PKey.
            Dim cmd As New SqlClient.SqlCommand("INSERT INTO ORDERS (NAME, LoadDate, MACHINE, IsComplete) VALUES (@n, @d, 0, 0)", modDbsUtils.DataDB)
            cmd.Parameters.AddWithValue("@n", sName)
            cmd.Parameters.AddWithValue("@d", Now.ToString)
            cmd.ExecuteNonQuery()
            lOrders.Add(modDbsUtils.GetDataView("SELECT * FROM ORDERS WHERE NAME = '" & sName & "'", modDbsUtils.DataDB, "", True)(0)("PKey"))
            ' One cut line per order, so the check below can prove each order's lines are removed
            ' with it.
            modDbsUtils.ExecuteSQL("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, QTY, QTY_CUT, LENGTH, BATCH) VALUES (" & lOrders.Last & ", '" & sName & "', 'PARTD', 'WHITE', 1, 0, 20, 'A')", modDbsUtils.DataDB)
        Next
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        Dim jobs As C1.Win.C1FlexGrid.C1FlexGrid = Grid(js, "fg1")
        ' CANCEL ORDER is offered only to some makers (see LoadOrders); this one has DELETE ALL.
        Assert.False(js.btnCancelOrder.Visible)
        ' More than header plus one row: both new jobs, and any other open jobs, are listed.
        Assert.True(jobs.Rows.Count > 2)
        jobs.Row = 1
        ' Yes is queued for the confirmation that DELETE ALL asks.
        TestHost.AnswerDialog("Yes")
        TestHost.Click(js.btnDeleteAll)
        ' Only the header row is left after DELETE ALL.
        Assert.Equal(1, jobs.Rows.Count)
        ' Each order, and every cut line tied to it, is gone from the database, not only from the
        ' grid.
        For Each lOrder As Long In lOrders
            Assert.Equal(0, modDbsUtils.GetDataView("SELECT * FROM ORDERS WHERE PKey = " & lOrder, modDbsUtils.DataDB, "", True).Count)
            Assert.Equal(0, modDbsUtils.GetDataView("SELECT * FROM CUTLIST WHERE OrderID = " & lOrder, modDbsUtils.DataDB, "", True).Count)
        Next
    End Sub
    <Fact>
    Public Sub AJobIsRenamedMarkedCompleteAndDeletedFromTheJobList()
        Dim cmd As New SqlClient.SqlCommand("INSERT INTO ORDERS (NAME, LoadDate, MACHINE, IsComplete) VALUES ('JOBR', @d, 0, 0)", modDbsUtils.DataDB)
        cmd.Parameters.AddWithValue("@d", Now.ToString)
        cmd.ExecuteNonQuery()
        Dim lOrder As Long = modDbsUtils.GetDataView("SELECT * FROM ORDERS WHERE NAME = 'JOBR'", modDbsUtils.DataDB, "", True)(0)("PKey")
        modDbsUtils.ExecuteSQL("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, QTY, QTY_CUT, LENGTH, BATCH) VALUES (" & lOrder & ", 'JOBR', 'PARTR', 'WHITE', 1, 0, 20, 'A')", modDbsUtils.DataDB)
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        Dim jobs As C1.Win.C1FlexGrid.C1FlexGrid = Grid(js, "fg1")
        ' Gives the grid row of the named job, or a negative number when the job is not listed.
        Dim FindJob = Function(sName As String) jobs.FindRow(sName, 1, jobs.Cols.IndexOf("NAME"), False)

        ' The operator types part of the name in the filter; Enter selects the first job left.
        js.txtFilter.Focus()
        js.txtFilter.Text = "JOBR"
        ' OnKeyDown is protected, so reflection calls it on the filter box to deliver Enter as a
        ' key press would.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(js.txtFilter, New Object() {New KeyEventArgs(Keys.Enter)})
        ' Header plus the single job that matches JOBR.
        Assert.Equal(2, jobs.Rows.Count)
        Assert.Equal(FindJob("JOBR"), jobs.Row)
        ' The filter is cleared so the later lookups see the whole list.
        js.txtFilter.Text = ""

        ' RENAME: the order and its cut lines take the name typed.
        jobs.Row = FindJob("JOBR")
        jobs.Select(jobs.Row, jobs.Cols.IndexOf("NAME"))
        ' OK and the new name are queued for the prompt that RENAME raises.
        TestHost.AnswerDialog("OK", "JOBR2")
        TestHost.Click(js.btnRename)
        Assert.Equal("JOBR2", modDbsUtils.GetDataView("SELECT * FROM ORDERS WHERE PKey = " & lOrder, modDbsUtils.DataDB, "", True)(0)("NAME").ToString)
        ' The rename carries to the OrderName of the job's cut lines as well as to the order.
        Assert.Equal("JOBR2", modDbsUtils.GetDataView("SELECT * FROM CUTLIST WHERE OrderID = " & lOrder, modDbsUtils.DataDB, "", True)(0)("OrderName").ToString)

        ' MARK COMPLETE (confirmed): stored, and the job leaves the list of open jobs.
        jobs.Row = FindJob("JOBR2")
        TestHost.Click(js.btnMarkComplete)
        Assert.True(CBool(modDbsUtils.GetDataView("SELECT * FROM ORDERS WHERE PKey = " & lOrder, modDbsUtils.DataDB, "", True)(0)("IsComplete")), Said())
        ' A negative row means the completed job is no longer among the open jobs listed.
        Assert.True(FindJob("JOBR2") < 0)

        ' DELETE (answered Yes) removes the order and its cut list.
        js.chkShowComplete.Checked = True
        ' With Show Complete checked, completed jobs are listed again, so the job can be chosen
        ' for DELETE.
        jobs.Row = FindJob("JOBR2")
        Assert.True(jobs.Row > 0)
        TestHost.AnswerDialog("Yes")
        TestHost.Click(js.btnDelete)
        Assert.Equal(0, modDbsUtils.GetDataView("SELECT * FROM ORDERS WHERE PKey = " & lOrder, modDbsUtils.DataDB, "", True).Count)
        Assert.Equal(0, modDbsUtils.GetDataView("SELECT * FROM CUTLIST WHERE OrderID = " & lOrder, modDbsUtils.DataDB, "", True).Count)
        ' Restores the list to open jobs only.
        js.chkShowComplete.Checked = False
    End Sub

    ''' <summary>
    ''' A job of one line of Part, 2 of 2 cut, selected in SELECT JOB and RECUT pressed; returns the job's order.
    ''' </summary>
    Private Shared Function RecutOfANewJob(Job As String, Part As String) As Long
        TestHost.Sql("INSERT INTO ORDERS (NAME, LoadDate, MACHINE, IsComplete) VALUES (@p0, @p1, 0, 0)", Job, Now.ToString)
        Dim lOrder As Long = TestHost.Rows("SELECT * FROM ORDERS WHERE NAME = @p0", Job)(0)("PKey")
        ' One line, fully cut (QTY and QTY_CUT both 2) and not a recut. Its OrderLineWindow is the
        ' job name with ".1.1" added, for example JOBC.1.1.
        TestHost.Sql("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, QTY, QTY_CUT, LENGTH, BATCH, OrderLineWindow, IsRecut) VALUES (@p0, @p1, @p2, 'WHITE', 2, 2, 33.5, 'A', @p3, 0)", lOrder, Job, Part, Job & ".1.1")
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        Dim jobs As C1.Win.C1FlexGrid.C1FlexGrid = Grid(js, "fg1")
        jobs.Row = jobs.FindRow(Job, 1, jobs.Cols.IndexOf("NAME"), False)
        ' Leaves the recut screen showing; callers fetch it with Shown(Of ctlRecut).
        TestHost.Click(js.btnRecut)
        Return lOrder
    End Function

    <Fact>
    Public Sub ARecutOfAJobsLinesMakesARecutOrderWithNothingCut()
        ' RECUT lists the job's lines; REDO ALL and DONE make the recut order and open its cut list.
        Dim lOrder As Long = RecutOfANewJob("JOBC", "PARTC")
        Dim rc As ctlRecut = Shown(Of ctlRecut)()
        ' Header plus the job's single line.
        Assert.Equal(2, Grid(rc, "fg1").Rows.Count)
        TestHost.Click(rc.btnRedoAll)
        TestHost.Click(rc.btnDone)
        ' After DONE, FabRun is in recut mode and the cut list screen is the current screen.
        Assert.True(FabRun.IsRecut)
        Assert.Equal(ShowScreenTypes.Fab2CutList, CurScreen)
        Dim dvRecut As DataView = modDbsUtils.GetDataView("SELECT * FROM CUTLIST WHERE OrderID = " & FabRun.OrderID, modDbsUtils.DataDB, "", True)
        ' The recut is a new order, not the job's own, and its name starts with RECUT-.
        Assert.NotEqual(lOrder, FabRun.OrderID)
        Assert.StartsWith("RECUT-", FabRun.OrderName)
        Assert.Equal(1, dvRecut.Count)
        Assert.Equal("PARTC", dvRecut(0)("NAME").ToString)
        ' The copy keeps the part and its QTY of 2, but starts with nothing cut and with IsRecut
        ' set.
        Assert.Equal(2, CInt(dvRecut(0)("QTY")))
        Assert.Equal(0, CInt(dvRecut(0)("QTY_CUT")))
        Assert.True(CBool(dvRecut(0)("IsRecut")))
    End Sub

    <Fact>
    Public Sub ARecutDoneWithNoLineMarkedMakesNothingAndOneMarkedLineMakesOneCopy()
        RecutOfANewJob("JOBD", "PARTD")
        Dim rc As ctlRecut = Shown(Of ctlRecut)()
        ' Counts taken before any DONE, so additions are measured as differences from them.
        Dim iOrders As Integer = modDbsUtils.GetDataView("SELECT * FROM ORDERS", modDbsUtils.DataDB, "", True).Count
        Dim iLines As Integer = modDbsUtils.GetDataView("SELECT * FROM CUTLIST", modDbsUtils.DataDB, "", True).Count

        ' DONE with no line marked makes no order and stays on the recut screen.
        TestHost.Click(rc.btnDone)
        ' With nothing marked, DONE leaves the recut screen current and adds no order.
        Assert.Equal(ShowScreenTypes.Recut, CurScreen)
        Assert.Equal(iOrders, modDbsUtils.GetDataView("SELECT * FROM ORDERS", modDbsUtils.DataDB, "", True).Count)

        ' REDO ONE and DONE add exactly one cut-list line, the copy.
        Grid(rc, "fg1").Row = 1
        TestHost.Click(rc.btnRedoOne)
        TestHost.Click(rc.btnDone)
        Assert.Equal(ShowScreenTypes.Fab2CutList, CurScreen)
        ' Exactly one cut line more than before: the copy of the one marked line.
        Assert.Equal(iLines + 1, modDbsUtils.GetDataView("SELECT * FROM CUTLIST", modDbsUtils.DataDB, "", True).Count)
    End Sub

    <Fact>
    Public Sub MergeWithAnUnknownProfileSaysSoAndMakesNoJob()
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        Dim iOrders As Integer = modDbsUtils.GetDataView("SELECT * FROM ORDERS", modDbsUtils.DataDB, "", True).Count
        ' The name is typed straight into the profile box; no profile by that name exists.
        js.cboMergeProfiles.Text = "NO SUCH PROFILE"
        TestHost.Click(js.btnMergeList)
        ' The message must match in full, with the typed name inside it.
        Assert.Contains("MERGE PROFILE NO SUCH PROFILE NOT FOUND", TestHost.Messages)
        Assert.Equal(iOrders, modDbsUtils.GetDataView("SELECT * FROM ORDERS", modDbsUtils.DataDB, "", True).Count)
        ' MERGE LIST stays enabled after the refusal.
        Assert.True(js.btnMergeList.Enabled)
    End Sub

    Private Shared Function OpenManualCutting() As ctlManualCutting
        ' The main menu's MANUAL button makes this call.
        ShowScreen(ShowScreenTypes.Manual, True, True, True)
        Return Shown(Of ctlManualCutting)()
    End Function

    ''' <summary>
    ''' Sets the text directly, without raising any field's Leave the way Type does, so the values
    ''' reach START as given. The one trim goes to both lead and trail, both angles are square (90),
    ''' and depth, height and square feed are fixed.
    ''' </summary>
    Private Shared Sub Fill(mc As ctlManualCutting, sStock As String, sCut As String, sRepeat As String, sTrim As String)
        mc.txtStkLen.Text = sStock
        mc.txtCutLength.Text = sCut
        mc.txtRepeat.Text = sRepeat
        mc.txtLTrim.Text = sTrim
        mc.txtTTrim.Text = sTrim
        mc.txtLAngle.Text = "90"
        mc.txtTAngle.Text = "90"
        mc.txtDepth.Text = "2"
        mc.txtHeight.Text = "2"
        mc.txtSquareFeed.Text = "1"
    End Sub

    ''' <summary>Types sText in box as an operator does and moves on to the next field.</summary>
    Private Shared Sub Type(box As TextBox, sText As String)
        box.Text = sText
        ' Leaving the field (Tab, or a touch on the next one) raises its Leave.
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, New Object() {EventArgs.Empty})
        ' Pumps the message queue so whatever the Leave handler sets on the screen is done before
        ' the next field.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ManualCuttingCutsATypedLengthFromTheStock()
        Dim mc As ctlManualCutting = OpenManualCutting()
        ' Each value goes through Type so each field's Leave handler runs, as it would for an
        ' operator.
        Type(mc.txtStkLen, "100")
        Type(mc.txtCutLength, "20")
        Type(mc.txtRepeat, "1")
        Type(mc.txtHeight, "2")
        Type(mc.txtDepth, "2")
        Type(mc.txtSquareFeed, "1")
        ' The stroke's deepest point while the saw runs.
        Dim dDeepest As Single = 0
        ' A Windows Forms timer ticks on the UI thread, so it takes readings only while the cut
        ' pumps messages. Every 20 ms it keeps the deepest stroke position seen so far.
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub() dDeepest = Math.Max(dDeepest, Yas1.SMPosition(mStroke))
        t.Start()
        TestHost.Click(mc.btnStart)
        t.Stop()
        Assert.Equal("CUT COMPLETED", mc.lblStatusBar.Text)
        Assert.True(mc.btnStart.Enabled)
        ' Lead trim 0.5 (the screen's), then the piece and the saw kerf: the pusher ends 20.5 + kerf in.
        Assert.Equal(100 - 0.5 - 20 - Saw_Kerf, Yas1.SMPosition(mPusher), 2)
        ' A deepest stroke above 1 shows the saw really moved through the cut.
        Assert.True(dDeepest > 1, "the saw did not stroke: " & dDeepest & " " & Said())
        ' The measured length shown matches the 20 typed.
        Assert.Equal(20, Val(mc.txtMeasuredLength.Text), 3)
        ' The screen's timer shows where the pusher is.
        Threading.Thread.Sleep(300)
        Application.DoEvents()
        Assert.Equal(Format(Yas1.SMPosition(mPusher, True), "0.000"), mc.txtPosition.Text)
        ' A good cut leaves no message at all.
        Assert.Empty(TestHost.Messages)
    End Sub

    <Fact>
    Public Sub ManualCuttingRefusesACutLongerThanTheStockOrWithoutTrims()
        Dim mc As ctlManualCutting = OpenManualCutting()
        ' Each case holds the stock, cut, repeat and trim for Fill, keyed by the message it must
        ' raise: a 50 cut from 50 stock, 25 stock for a 10 cut, and a trim of 0.
        Dim cases As New Dictionary(Of String, String()) From {
            {"CUT LENGTH CANNOT EXCEED STOCK LENGTH!", {"50", "50", "1", "1"}},
            {"STOCK LENGTH IS TOO SMALL!", {"25", "10", "1", "1"}},
            {"TRIM MUST BE GREATER THAN 0", {"100", "20", "1", "0"}}}
        For Each kv In cases
            TestHost.Messages.Clear()
            ' The status bar is emptied so a refused START can be shown not to write to it.
            mc.lblStatusBar.Text = ""
            Fill(mc, kv.Value(0), kv.Value(1), kv.Value(2), kv.Value(3))
            TestHost.Click(mc.btnStart)
            Dim sw = Stopwatch.StartNew()
            ' Pumps messages for up to 3 seconds, until the first message arrives.
            Do While TestHost.Messages.Count = 0 AndAlso sw.ElapsedMilliseconds < 3000
                Application.DoEvents()
            Loop
            ' StartsWith lets the message carry more text after the expected words.
            Assert.True(TestHost.Messages.Any(Function(m) m.StartsWith(kv.Key)), kv.Key & " not said: " & Said())
            ' The status bar stays empty, so the refused cut never started.
            Assert.Equal("", mc.lblStatusBar.Text)
        Next
        ' A stock length of 0 typed and left is refused there, and the last one comes back.
        Type(mc.txtStkLen, "120")
        TestHost.Messages.Clear()
        Type(mc.txtStkLen, "0")
        Assert.Contains(TestHost.Messages, Function(m) m.StartsWith("STOCK LENGTH IS TOO SMALL!"))
        ' Val reads the box as the earlier 120 after the 0 is refused.
        Assert.Equal(120, Val(mc.txtStkLen.Text))
    End Sub

    <Fact>
    Public Sub AScannedBarcodeSelectsItsPartInManualCutting()
        ' The line is found by its barcode 778899. Its LENGTH of 48.25 and BlockAdd of 0.125 give
        ' the stock and cut lengths checked below, and both angles are 90.
        modDbsUtils.ExecuteSQL("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, QTY, QTY_CUT, LENGTH, BlockAdd, LeadAngle, TrailAngle, Barcode) VALUES (0, 'SCAN', 'SCANPART', 'WHITE', 1, 0, 48.25, 0.125, 90, 90, '778899')", modDbsUtils.DataDB)
        Dim mc As ctlManualCutting = OpenManualCutting()
        ' OnKeyPress is protected, so reflection delivers each scanned character, then a carriage
        ' return, to the main form rather than to a field.
        Dim keyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each ch As Char In "778899" & vbCr
            keyPress.Invoke(TestHost.MainForm(), New Object() {New KeyPressEventArgs(ch)})
        Next
        Dim sw = Stopwatch.StartNew()
        ' Waits up to 3 seconds, pumping messages, for the barcode box to show the scan.
        Do While mc.txtBarcode.Text <> "778899" AndAlso sw.ElapsedMilliseconds < 3000
            Application.DoEvents()
        Loop
        Assert.Equal("778899", mc.txtBarcode.Text)
        Assert.Equal("SCANPART", SelectedPart)
        ' The stock box takes the line's LENGTH of 48.25, and the cut length below is 48.25 −
        ' 0.125 = 48.125.
        Assert.Equal(48.25, Val(mc.txtStkLen.Text), 3)
        ' Square ends: the blade allowance is taken once.
        Assert.Equal(48.125, Val(mc.txtCutLength.Text), 3)
    End Sub

    ''' <summary>The job select screen's RUN TIME on the job named, waited out until its estimate is done.</summary>
    Private Shared Sub PressRunTime(job As String)
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        Dim jobs As C1.Win.C1FlexGrid.C1FlexGrid = Grid(js, "fg1")
        ' The row found is used without a check, so callers must first insert an open job by that
        ' name.
        jobs.Row = jobs.FindRow(job, 1, jobs.Cols.IndexOf("NAME"), False)
        TestHost.Click(js.btnRunTime)
        Dim sw = Stopwatch.StartNew()
        ' While tmrEstimate stays enabled the estimate is still running. The loop waits up to 20
        ' seconds, pumping messages and sleeping 20 ms between pumps.
        Do While js.tmrEstimate.Enabled AndAlso sw.ElapsedMilliseconds < 20000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub RunTimeOfAJobWithNothingLeftToCutIsStoredAsNoTime()
        ' Every line of the job is cut: RUN TIME finds nothing to add, and no time is a valid estimate.
        TestHost.Sql("INSERT INTO ORDERS (NAME, LoadDate, MACHINE, IsComplete) VALUES (@p0, @p1, 0, 0)", "JOBE", Now.ToString)
        Dim lOrder As Long = TestHost.Rows("SELECT * FROM ORDERS WHERE NAME = @p0", "JOBE")(0)("PKey")
        TestHost.Sql("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, QTY, QTY_CUT, LENGTH, BATCH) VALUES (@p0, 'JOBE', 'PARTE', 'WHITE', 2, 2, 30, 'A')", lOrder)
        PressRunTime("JOBE")
        ' EstimatedRunTime is read back as text; nothing left to cut must read 00:00:00, not stay
        ' empty.
        Assert.Equal("00:00:00", TestHost.Rows("SELECT EstimatedRunTime FROM ORDERS WHERE PKey = @p0", lOrder)(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub RunTimeStoresTheUniqueFabIDOfAHoleWithNoHeight()
        ' A hole has a width and no height; RUN TIME names each distinct fab of the job in FabData.
        TestHost.Sql("INSERT INTO ORDERS (NAME, LoadDate, MACHINE, IsComplete) VALUES (@p0, @p1, 0, 0)", "JOBU", Now.ToString)
        Dim lOrder As Long = TestHost.Rows("SELECT * FROM ORDERS WHERE NAME = @p0", "JOBU")(0)("PKey")
        ' QTY_CUT of 0 leaves one piece to cut, with its lengths and square angles set, so the
        ' estimate has a line to work through.
        TestHost.Sql("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, QTY, QTY_CUT, QtyUsed, LENGTH, OPTLength, CutLength, BATCH, LeadAngle, TrailAngle) VALUES (@p0, 'JOBU', 'PARTU', 'WHITE', 1, 0, 0, 30, 30, 30, 'A', 90, 90)", lOrder)
        Dim lLine As Long = TestHost.Rows("SELECT * FROM CUTLIST WHERE OrderID = @p0", lOrder)(0)("PKey")
        ' The hole sits on TOP at X 5, Y 1, with width and diameter 0.25 and depth 0.5; no Height
        ' value is given.
        TestHost.Sql("INSERT INTO FabData (OrderID, CutListID, FabLocation, ActionDescriptor, XLocation, YLocation, Depth, Width, Diameter) VALUES (@p0, @p1, 'TOP', 'HOLE', 5, 1, 0.5, 0.25, 0.25)", lOrder, lLine)
        TestHost.Sql("INSERT INTO EXTRUSION (PART_NAME, FINISH, HEIGHT, DEPTH) VALUES ('PARTU', 'WHITE', 2, 2)")
        ' Part and stock, with a rack and bin, so the estimate has the part's size and stock to
        ' cut from.
        TestHost.Sql("INSERT INTO STOCK (PARTNAME, FINISH, LENGTH, QTY, RACKNAME, BINNO) VALUES ('PARTU', 'WHITE', 72, 1, 'R1', '1')")
        PressRunTime("JOBU")
        ' Exactly one FabData row of the line must get a UniqueFabID. sEstimateStatus is added to
        ' the failure text.
        Assert.True(TestHost.Rows("SELECT * FROM FabData WHERE CutListID = @p0 AND UniqueFabID IS NOT NULL", lLine).Count = 1, Said() & " " & sEstimateStatus)
    End Sub

    ''' <summary>
    ''' A slot on top and one below it, drilled together at one position (RunTopAndBottomFabs)
    ''' in Steps steps: the deepest top and bottom Z reached.
    ''' </summary>
    Private Shared Function DeepestSlotsInSteps(Steps As Integer) As Single()
        ' As the fab job does: the tools loaded and both spindles running before the pair is drilled.
        PID_TPS.GetFabData("SLOT DRILL", 1)
        ' Tools 1 and 2 both take the SLOT DRILL library entry.
        PID_TPS.GetFabData("SLOT DRILL", 2)
        ' Each spindle is started at its own tool's DrillRPM.
        Yas1.Drill_ON(1, tool(1).DrillRPM)
        Yas1.Drill_ON(2, tool(2).DrillRPM)
        ' Names and types pair up by position, for example FabID is I, Type is S, XPosition is
        ' SINGLE, Steps is I, and Tap to SRaC are B.
        Dim dv As DataView = modDbsUtils.CreateDataView("FabID,Type,Location,XPosition,YShift,ZPosition,Height,Width,C-Diameter,DrillDepth,FabCode,Steps,Pocket,Tap,2ndPass,Clockwise,SRaC", "I,S,S,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,S,I,S,B,B,B,B")
        ' Two rows: the TOP slot at Z 2 and the BOTTOM slot at Z 0, each 1 wide and 0.25 high at X
        ' 1.
        For Each face In {("TOP", 2), ("BOTTOM", 0)}
            Dim row As DataRowView = dv.AddNew
            ' DataView.Count already includes the row just added, so the two rows get FabID 1 and
            ' 2.
            For Each kv In New Dictionary(Of String, Object) From {{"FabID", dv.Count}, {"Type", "SLOT"}, {"Location", face.Item1}, {"XPosition", 1}, {"YShift", 0}, {"ZPosition", face.Item2},
                    {"Height", 0.25}, {"Width", 1}, {"C-Diameter", 0.25}, {"DrillDepth", 1}, {"FabCode", ""}, {"Steps", Steps}, {"Pocket", ""}, {"Tap", False},
                    {"2ndPass", False}, {"Clockwise", False}, {"SRaC", False}}
                row(kv.Key) = kv.Value
            Next
            ' EndEdit commits the new row into the view before the next AddNew and before the run
            ' reads it.
            row.EndEdit()
        Next
        ' Starting at Single.MinValue lets the first reading replace each entry; index 0 is the
        ' top Z and index 1 the bottom Z.
        Dim deepest() As Single = {Single.MinValue, Single.MinValue}
        Dim t As New Timer With {.Interval = 10}
        AddHandler t.Tick, Sub()
                               deepest(0) = Math.Max(deepest(0), Yas1.SMPosition(mTZ))
                               deepest(1) = Math.Max(deepest(1), Yas1.SMPosition(mBZ))
                           End Sub
        t.Start()
        ' dv(0) is the TOP row and dv(1) the BOTTOM row, in the order they were added.
        modFabFunctions.RunTopAndBottomFabs(dv(0), dv(1))
        t.Stop()
        ' Both drills are stopped before returning, so each call starts from spindles off.
        Yas1.AllDrillsOff()
        Return deepest
    End Function

    <Fact>
    Public Sub SlotsDrilledTopAndBottomInTwoStepsReachTheDepthOfOneStep()
        ' A 0.25 drill 4 long, fed at 10 and run at 8000 rpm, stepped the same way.
        modDbsUtils.ExecuteSQL("INSERT INTO DrillLib (DRILLNAME, DRILLTYPE, DRILLDIA, DRILLLEN, DRILLFEED, DRILLRPM, STEPFEED, STEPRPM, COLLET) VALUES ('SLOT DRILL', 'DRILL', 0.25, 4, 10, 8000, 10, 8000, 'ER16')", modDbsUtils.DataDB)
        Try
            ' The same slot pair is run in one step and then in two.
            Dim one() As Single = DeepestSlotsInSteps(1)
            Dim two() As Single = DeepestSlotsInSteps(2)
            Assert.Empty(TestHost.Messages)
            ' Each head's deepest Z must agree to two decimals between the two runs, so stepping
            ' does not stop the slots short.
            Assert.Equal(one(0), two(0), 2)
            Assert.Equal(one(1), two(1), 2)
        Finally
            ' The drill row is removed even when an assertion fails, so later tests do not see it.
            modDbsUtils.ExecuteSQL("DELETE FROM DrillLib WHERE DRILLNAME = 'SLOT DRILL'", modDbsUtils.DataDB)
        End Try
    End Sub

    ''' <summary>
    ''' A 1" by 1" front rectangle whose pocket column reads "Height" (one of the FAB TEST screen's
    ''' pocket choices) is routed as a pocket with a 0.25" drill: the front face axes sweep it.
    ''' </summary>
    <Fact>
    Public Sub AFrontRectangleWithAPocketIsRoutedAsAPocket()
        modDbsUtils.ExecuteSQL("INSERT INTO DrillLib (DRILLNAME, DRILLTYPE, DRILLDIA, DRILLLEN, DRILLFEED, DRILLRPM, STEPFEED, STEPRPM, COLLET) VALUES ('POCKET DRILL', 'DRILL', 0.25, 3, 10, 8000, 10, 8000, 'ER16')", modDbsUtils.DataDB)
        Try
            ' Tool 3 takes the POCKET DRILL entry and its spindle is started at that tool's
            ' DrillRPM.
            PID_TPS.GetFabData("POCKET DRILL", 3)
            Yas1.Drill_ON(3, tool(3).DrillRPM)
            ' The same columns as the slot test, plus ExtraRetract as SINGLE and IsComplete as B.
            Dim dv As DataView = modDbsUtils.CreateDataView("FabID,Type,Location,XPosition,YShift,ZPosition,Height,Width,C-Diameter,DrillDepth,FabCode,Steps,Pocket,Tap,2ndPass,Clockwise,SRaC,ExtraRetract,IsComplete", "I,S,S,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,SINGLE,S,I,S,B,B,B,B,SINGLE,B")
            Dim row As DataRowView = dv.AddNew
            For Each kv In New Dictionary(Of String, Object) From {{"FabID", 1}, {"Type", "RECTANGLE"}, {"Location", "FRONT"}, {"XPosition", 1}, {"YShift", 0}, {"ZPosition", 1},
                    {"Height", 1}, {"Width", 1}, {"C-Diameter", 0.25}, {"DrillDepth", 0.5}, {"FabCode", ""}, {"Steps", 1}, {"Pocket", "Height"}, {"Tap", False},
                    {"2ndPass", False}, {"Clockwise", False}, {"SRaC", False}, {"ExtraRetract", 0}, {"IsComplete", False}}
                row(kv.Key) = kv.Value
            Next
            row.EndEdit()
            ' lo starts at Single.MaxValue and hi at Single.MinValue, so the first reading sets
            ' both.
            Dim lo() As Single = {Single.MaxValue, Single.MaxValue}, hi() As Single = {Single.MinValue, Single.MinValue}
            Dim t As New Timer With {.Interval = 10}
            AddHandler t.Tick, Sub()
                                   ' Index 0 follows the front Y axis (mFY) and index 1 the front
                                   ' Z axis (mFZ).
                                   For Each a In {(0, mFY), (1, mFZ)}
                                       lo(a.Item1) = Math.Min(lo(a.Item1), Yas1.SMPosition(a.Item2))
                                       hi(a.Item1) = Math.Max(hi(a.Item1), Yas1.SMPosition(a.Item2))
                                   Next
                               End Sub
            t.Start()
            Yas1.RunFrontFabs(dv)
            t.Stop()
            ' No collected message may mention a conversion while the "Height" pocket value is
            ' read.
            Assert.False(TestHost.Messages.Any(Function(m) m.Contains("Conversion")), Said())
            ' A 0.25 drill inside a 1 by 1 rectangle has 1 − 0.25 = 0.75 of travel each way. At
            ' least 0.7 on both axes shows the whole face was swept.
            Assert.True(hi(0) - lo(0) >= 0.7 AndAlso hi(1) - lo(1) >= 0.7, "swept " & (hi(0) - lo(0)) & " by " & (hi(1) - lo(1)) & ": " & Said())
        Finally
            ' The drill is stopped and its library row removed whether or not the run passed.
            Yas1.AllDrillsOff()
            modDbsUtils.ExecuteSQL("DELETE FROM DrillLib WHERE DRILLNAME = 'POCKET DRILL'", modDbsUtils.DataDB)
        End Try
    End Sub

    <Fact>
    Public Sub PrintTagOfAPieceWhoseCutListLineIsGoneStillPrintsItsLabel()
        TestHost.Sql("INSERT INTO ORDERS (NAME, LoadDate, MACHINE, IsComplete) VALUES (@p0, @p1, 0, 0)", "JOBT", Now.ToString)
        Dim lOrder As Long = TestHost.Rows("SELECT * FROM ORDERS WHERE NAME = @p0", "JOBT")(0)("PKey")
        TestHost.Sql("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, QTY, QTY_CUT, LENGTH, BATCH) VALUES (@p0, 'JOBT', 'PARTT', 'WHITE', 1, 0, 30, 'A')", lOrder)
        TestHost.Sql("INSERT INTO EXTRUSION (PART_NAME, FINISH, HEIGHT, DEPTH) VALUES ('PARTT', 'WHITE', 2, 2)")
        ' Part and stock so the job can be optimised and reach the fab job screen.
        TestHost.Sql("INSERT INTO STOCK (PARTNAME, FINISH, LENGTH, QTY) VALUES ('PARTT', 'WHITE', 72, 1)")
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        Dim jobs As C1.Win.C1FlexGrid.C1FlexGrid = Grid(js, "fg1")
        jobs.Row = jobs.FindRow("JOBT", 1, jobs.Cols.IndexOf("NAME"), False)
        ' Each screen is passed with its default choice: the one part, then NEXT twice.
        TestHost.Click(js.btnSelectList)
        TestHost.Click(Shown(Of ctlFab2Cutlist)().btnFabList)
        TestHost.Click(Shown(Of ctlFab3SelectPart)().btnSelect)
        TestHost.Click(Shown(Of ctlFab4LoadToolsNew)().btnNext)
        TestHost.Click(Shown(Of ctlFab5PullList)().btnNext)
        Dim fj As ctlFab6FabJob = Shown(Of ctlFab6FabJob)()
        ' The piece's cut list line is taken out of the job while the fab job shows it.
        TestHost.Sql("DELETE FROM CUTLIST WHERE OrderID = @p0", lOrder)
        ' Cleared so only the messages raised by PRINT TAG are checked.
        TestHost.Messages.Clear()
        TestHost.Click(fj.btnPrintTag)
        ' The pause and pump let the print attempt finish and report before the check.
        Threading.Thread.Sleep(300)
        Application.DoEvents()
        ' The label is sent to the printer, which this machine does not have.
        Assert.True(TestHost.Messages.Exists(Function(m) m.Contains("winspool")), Said())
    End Sub
End Class
