Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>
''' Screens of the one-track fab flow reached from their callers on the started program: select
''' part, and from the pull list the drop library and the pull list display of the second screen.
''' </summary>
Public Class ScreenTests
    Implements IDisposable

    Public Sub New()
        TestHost.Start()
        TestHost.Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TestHost.Answers.Clear()
        If frmPullListDisplay1 IsNot Nothing AndAlso Not frmPullListDisplay1.IsDisposed Then frmPullListDisplay1.CloseForm()
        Sql("UPDATE Options SET UseSecondScreen = 0")
        PID_TPS.Load_Defaults()
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A job of batch A with its cut lines (part, length, quantity, quantity cut), each part in the
    ''' library with 100" bars in stock, selected as job select leaves it (FabRun).
    ''' </summary>
    Private Shared Sub NewJob(sName As String, ParamArray lines As Object()())
        Sql("INSERT INTO ORDERS (NAME, LoadDate, MACHINE, IsComplete) VALUES (@p0, @p1, 0, 0)", sName, Now.ToString)
        Dim lOrder As Integer = Rows("SELECT MAX(PKey) AS M FROM ORDERS")(0)("M")
        For Each l In lines
            Sql("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, LENGTH, OPTLength, CutLength, QTY, QTY_CUT, QtyUsed, BATCH, LeadAngle, TrailAngle) " &
                "VALUES (@p0, @p1, @p2, 'WHITE', @p3, @p3, @p3, @p4, @p5, 0, 'A', 90, 90)", lOrder, sName, l(0), l(1), l(2), l(3))
            If Rows("SELECT * FROM EXTRUSION WHERE PART_NAME = @p0", l(0)).Count = 0 Then
                Sql("INSERT INTO EXTRUSION (PART_NAME, FINISH, HEIGHT, DEPTH, LeadTrim, TrailTrim) VALUES (@p0, 'WHITE', 2, 2, 0.5, 0.5)", l(0))
                Sql("INSERT INTO STOCK (PARTNAME, FINISH, LENGTH, QTY, RACKNAME, BINNO) VALUES (@p0, 'WHITE', 100, 10, 'R1', '1')", l(0))
            End If
        Next
        FabRun = New FabParams With {.OrderID = lOrder, .OrderName = sName, .lPriorityFrames = New List(Of String)}
    End Sub

    ''' <summary>Select part's SELECT on the part, then load tools' NEXT (optimise) to the pull list.</summary>
    Private Shared Function OpenPullList(sPart As String) As ctlFab5PullList
        ShowScreen(ShowScreenTypes.Fab3SelectPart, True, False, True)
        Dim sp As ctlFab3SelectPart = Shown(Of ctlFab3SelectPart)()
        sp.fg1.Select(sp.fg1.FindRow(sPart, 1, sp.fg1.Cols.IndexOf("NAME"), False), 1)
        TestHost.Click(sp.btnSelect)
        TestHost.Click(Shown(Of ctlFab4LoadToolsNew)().btnNext)
        Return Shown(Of ctlFab5PullList)()
    End Function

    <Fact>
    Public Sub SelectPartListsThePartsLeftToCutAndRunsTheOneScrolledTo()
        NewJob("SEL1", {"PARTX", 30, 3, 1}, {"PARTY", 20, 2, 0}, {"PARTZ", 25, 1, 1})
        ' The part run last stays selected.
        FabRun.PartName = "PARTY" : FabRun.Finish = "WHITE" : FabRun.Batch = "A"
        ShowScreen(ShowScreenTypes.Fab3SelectPart, True, False, True)
        Dim sp As ctlFab3SelectPart = Shown(Of ctlFab3SelectPart)()
        ' PARTZ is all cut; PARTX has 2 of its 3 left.
        Assert.Equal(3, sp.fg1.Rows.Count)
        Assert.Equal("PARTX", sp.fg1(1, "NAME").ToString)
        Assert.Equal(2, CInt(sp.fg1(1, "TotalQuantity")))
        Assert.Equal("PARTY", sp.fg1(2, "NAME").ToString)
        Assert.Equal(2, sp.fg1.Row)

        TestHost.Click(sp.btnScrollUp)
        TestHost.Click(sp.btnSelect)
        Assert.Equal("PARTX", FabRun.PartName)
        Assert.Equal("A", FabRun.Batch)
        Shown(Of ctlFab4LoadToolsNew)()
    End Sub

    <Fact>
    Public Sub DropLibraryFromThePullListAddsADropOfThePullListsPartAndBackReturnsToThePullList()
        NewJob("DROP1", {"PARTD", 30, 2, 0})
        Dim pl As ctlFab5PullList = OpenPullList("PARTD")

        TestHost.Click(pl.btnDropLibrary)
        Dim di As ctlDropInventory = Shown(Of ctlDropInventory)()
        ' From the pull list only the back button leads away.
        Assert.False(di.ctlMainMenuButton1.Visible)

        ' ADD fills in the pull list's part; a change left unsaved is asked about at BACK (not saved).
        Dim iRows As Integer = di.fg1.Rows.Count
        TestHost.Click(di.btnAdd)
        Assert.Equal(iRows + 1, di.fg1.Rows.Count)
        ' The grid's last row is its new-row line; ADD selects the row it added.
        Assert.Equal(di.fg1.Rows.Count - 2, di.fg1.Row)
        Assert.Equal("PARTD", di.fg1(di.fg1.Row, "PARTNAME").ToString)
        Assert.Equal("WHITE", di.fg1(di.fg1.Row, "FINISH").ToString)
        di.fg1(di.fg1.Row, "LENGTH") = 44.5
        TestHost.Click(di.btnUpdate)
        Dim dvDrops As DataView = Rows("SELECT * FROM DROPS WHERE PARTNAME = 'PARTD'")
        Assert.Equal(1, dvDrops.Count)
        Assert.Equal(44.5, CDbl(dvDrops(0)("LENGTH")), 3)
        Assert.Equal(1, CInt(dvDrops(0)("QTY")))

        TestHost.Click(di.btnAdd)
        TestHost.Click(di.ctlBackButton1.btnBack)
        Assert.Contains("Do you wish to save your changes?", TestHost.Messages)
        Assert.Equal(1, Rows("SELECT * FROM DROPS WHERE PARTNAME = 'PARTD'").Count)
        ' The pull list as it was left.
        Assert.Same(pl, Shown(Of ctlFab5PullList)())
    End Sub

    <Fact>
    Public Sub APullListSetToTheSecondScreenShowsItsPatternsOnThePullListDisplay()
        Sql("UPDATE Options SET UseSecondScreen = 1, AutoloadCleats = 3")
        PID_TPS.Load_Defaults()
        NewJob("PLD1", {"PARTP", 45, 2, 0})
        OpenPullList("PARTP")
        Dim sw = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < 3000
            Application.DoEvents()
        Loop
        Assert.True(frmPullListDisplay1 IsNot Nothing AndAlso frmPullListDisplay1.Visible, Said())
        Dim labels = TestHost.Find(Of Label)(frmPullListDisplay1).Where(Function(l) l.Name.StartsWith("lbl")).Select(Function(l) l.Text).ToList()
        Assert.True(labels.Any(Function(t) t.StartsWith("#1: PARTP - WHITE")), String.Join(" | ", labels) & " " & Said())
    End Sub

    <Fact>
    Public Sub APullListDisplayFillsItsCleatsWithTheNextPartsPatternsWithoutAnError()
        Sql("UPDATE Options SET UseSecondScreen = 1, AutoloadCleats = 3")
        PID_TPS.Load_Defaults()
        ' PARTR takes one bar: the next cleats get the patterns of the job's next part, PARTS.
        NewJob("PLD2", {"PARTR", 45, 1, 0}, {"PARTS", 40, 2, 0})
        OpenPullList("PARTR")
        Dim sw = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < 3000
            Application.DoEvents()
        Loop
        Dim labels = TestHost.Find(Of Label)(frmPullListDisplay1).Where(Function(l) l.Name.StartsWith("lbl")).Select(Function(l) l.Text).ToList()
        Assert.True(labels.Any(Function(t) t.StartsWith("#1: PARTS - WHITE")), String.Join(" | ", labels) & " " & Said())
        Assert.False(TestHost.Messages.Any(Function(m) m.Contains("Error")), Said())
    End Sub

    <Fact>
    Public Sub APullListDisplayFillsItsCleatsWhenTheJobsFirstPartIsNotTheOneRun()
        Sql("UPDATE Options SET UseSecondScreen = 1, AutoloadCleats = 3")
        PID_TPS.Load_Defaults()
        ' PARTV is run and takes one bar; the job's first part, PARTU, has no patterns yet.
        NewJob("PLD3", {"PARTU", 40, 2, 0}, {"PARTV", 45, 1, 0})
        OpenPullList("PARTV")
        Dim labels = TestHost.Find(Of Label)(frmPullListDisplay1).Where(Function(l) l.Name.StartsWith("lbl")).Select(Function(l) l.Text).ToList()
        Assert.True(labels.Any(Function(t) t.StartsWith("#1: PARTU - WHITE")), String.Join(" | ", labels) & " " & Said())
    End Sub
End Class
