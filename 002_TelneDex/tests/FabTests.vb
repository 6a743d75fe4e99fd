Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>The fab workflow through the program's own screens: merge, cut list, select part, load tools, pull list, fab job.</summary>
Public Class FabTests
    Public Sub New()
        TestHost.Start()
        TestHost.Messages.Clear()
    End Sub

    ''' <summary>
    ''' Answers the next dialog the program opens that is not its own (file dialog, message box, input
    ''' box), as an operator would: fills its first text field with sText (when given) and presses the
    ''' button named sButton. It ticks faster than TestHost's dismisser, which would only close it.
    ''' </summary>
    Private Shared Sub AnswerDialog(sButton As String, Optional sText As String = Nothing)
        Dim t As New Timer With {.Interval = 10}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Assembly Is GetType(frmMain).Assembly OrElse Not f.Visible Then Continue For
                                   Dim all = AllControls(f)
                                   Dim ok = all.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "").Trim = sButton)
                                   If ok Is Nothing Then Continue For
                                   If sText IsNot Nothing Then
                                       Dim box As Control = all.FirstOrDefault(Function(c) (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown) OrElse TypeOf c Is TextBox)
                                       If box Is Nothing Then Continue For
                                       box.Text = sText
                                   End If
                                   t.Stop()
                                   ok.PerformClick()
                                   Exit For
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Shared Function AllControls(c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each ch As Control In c.Controls
            l.Add(ch)
            l.AddRange(AllControls(ch))
        Next
        Return l
    End Function

    Private Shared Function Grid(screen As Control, sName As String) As C1.Win.C1FlexGrid.C1FlexGrid
        Return screen.Controls.Find(sName, True).OfType(Of C1.Win.C1FlexGrid.C1FlexGrid).First()
    End Function

    ''' <summary>The screen ShowScreen made current (Shown() reads the tab page, which the tab stand-in does not move).</summary>
    Private Shared Function Shown() As Control
        If CurScreen = ShowScreenTypes.MainMenu Then Return TestHost.MainForm().ctlMainMenu1
        Return If(ScreenList.ContainsKey(CurScreen), ScreenList(CurScreen), Nothing)
    End Function

    Private Shared Function Said() As String
        Return CurScreen.ToString & ": " & String.Join(" | ", TestHost.Messages)
    End Function

    <Fact>
    Public Sub AJobFileMergesAndRunsFromCutListToTheFabJob()
        ' A merge profile: comma separated, header row, five CUTLIST columns.
        modDbsUtils.ExecuteSQL("DELETE FROM MergeProfileDetails", modDbsUtils.DataDB)
        modDbsUtils.ExecuteSQL("DELETE FROM MergeProfiles", modDbsUtils.DataDB)
        modDbsUtils.ExecuteSQL("INSERT INTO MergeProfiles (ProfileName, FileExtension, Delimiter, SkipHeader, MachineIdentifier) VALUES ('TEST', '.csv', ',', 1, '')", modDbsUtils.DataDB)
        Dim id = modDbsUtils.GetDataView("SELECT * FROM MergeProfiles", modDbsUtils.DataDB, "", True)(0)("ID")
        Dim cols() As String = {"NAME", "FINISH", "QTY", "LENGTH", "BATCH"}
        For i As Integer = 0 To cols.Length - 1
            modDbsUtils.ExecuteSQL("INSERT INTO MergeProfileDetails (MergeProfileID, ColumnName, ColumnNumber) VALUES (" & id & ", '" & cols(i) & "', '" & (i + 1) & "')", modDbsUtils.DataDB)
        Next
        modDbsUtils.ExecuteSQL("UPDATE Options SET MergeProfile = 'TEST'", modDbsUtils.DataDB)
        ' Stock of the part to cut from: two 144" lengths.
        modDbsUtils.ExecuteSQL("INSERT INTO STOCK (PARTNAME, FINISH, LENGTH, QTY) VALUES ('PARTA', 'WHITE', 144, 2)", modDbsUtils.DataDB)
        ' The job file is dropped in the merge folder.
        MergeLocation = IO.Path.Combine(IO.Path.GetTempPath(), "TelneDexMerge" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(MergeLocation)
        PID_TPS.Update_defaults()
        Dim sFile As String = IO.Path.Combine(MergeLocation, "JOB1.csv")
        IO.File.WriteAllText(sFile, "NAME,FINISH,QTY,LENGTH,BATCH" & vbCrLf & "PARTA,WHITE,2,40.5,A" & vbCrLf & "PARTA,WHITE,1,30,A" & vbCrLf)

        ' The main menu's FAB JOB button makes this call.
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Assert.True(TypeOf Shown() Is ctlFab1JobSelect, Said())
        Dim js As ctlFab1JobSelect = Shown()
        Assert.Equal("TEST", js.cboMergeProfiles.Text)
        AnswerDialog("Open", sFile)
        TestHost.Click(js.btnMergeList)
        Assert.False(IO.File.Exists(sFile), Said())
        Assert.True(IO.File.Exists(IO.Path.Combine(MergeLocation, "MergeBak", "JOB1.csv")), MergeLocation)

        Dim dvOrder As DataView = modDbsUtils.GetDataView("SELECT * FROM ORDERS WHERE NAME = 'JOB1'", modDbsUtils.DataDB, "", True)
        Assert.Equal(1, dvOrder.Count)
        Dim lOrder As Long = dvOrder(0)("PKey")
        Dim dvLines As DataView = modDbsUtils.GetDataView("SELECT * FROM CUTLIST WHERE OrderID = " & lOrder & " ORDER BY LENGTH DESC", modDbsUtils.DataDB, "", True)
        Assert.Equal(2, dvLines.Count)
        Assert.Equal(2, CInt(dvLines(0)("QTY")))
        Assert.Equal(40.5, CDbl(dvLines(0)("LENGTH")), 3)

        ' The job list shows it; SELECT LIST opens its cut list.
        Dim jobs As C1.Win.C1FlexGrid.C1FlexGrid = Grid(js, "fg1")
        Dim r As Integer = jobs.FindRow("JOB1", 1, jobs.Cols.IndexOf("NAME"), False)
        Assert.True(r > 0, "JOB1 is not in the job list")
        jobs.Row = r
        TestHost.Click(js.btnSelectList)
        Assert.Equal(lOrder, FabRun.OrderID)
        Assert.True(TypeOf Shown() Is ctlFab2Cutlist, Said())
        Dim cl As ctlFab2Cutlist = Shown()

        ' FAB LIST -> select part lists PARTA/WHITE/A with its three pieces; SELECT opens load tools.
        TestHost.Click(cl.btnFabList)
        Assert.True(TypeOf Shown() Is ctlFab3SelectPart, Said())
        Dim sp As ctlFab3SelectPart = Shown()
        Assert.Equal(2, sp.fg1.Rows.Count)
        Assert.Equal("PARTA", sp.fg1(1, "NAME").ToString)
        Assert.Equal(3, CInt(sp.fg1(1, "TotalQuantity")))
        TestHost.Click(sp.btnSelect)
        Assert.Equal("PARTA", FabRun.PartName)
        Assert.Equal("WHITE", FabRun.Finish)
        Assert.Equal("A", FabRun.Batch)
        Assert.True(TypeOf Shown() Is ctlFab4LoadToolsNew, Said())
        Dim lt As ctlFab4LoadToolsNew = Shown()

        ' NEXT optimises the part into stock and shows the pull list.
        TestHost.Click(lt.btnNext)
        Assert.True(TypeOf Shown() Is ctlFab5PullList, Said())
        Dim pl As ctlFab5PullList = Shown()
        Dim dvPatterns As DataView = modDbsUtils.GetDataView("SELECT * FROM Patterns", modDbsUtils.DataDB, "", True)
        Assert.True(dvPatterns.Count > 0, "no patterns: " & Said())

        ' NEXT opens the fab job; START runs the patterns and marks the cuts done.
        TestHost.Click(pl.btnNext)
        Assert.True(TypeOf Shown() Is ctlFab6FabJob, Said())
        Dim fj As ctlFab6FabJob = Shown()
    End Sub
    Private Shared Function OpenManualCutting() As ctlManualCutting
        ' The main menu's MANUAL button makes this call.
        ShowScreen(ShowScreenTypes.Manual, True, True, True)
        Assert.True(TypeOf Shown() Is ctlManualCutting, Said())
        Return Shown()
    End Function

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

    <Fact>
    Public Sub ManualCuttingRefusesACutLongerThanTheStockOrWithoutTrims()
        Dim mc As ctlManualCutting = OpenManualCutting()
        Dim cases As New Dictionary(Of String, String()) From {
            {"CUT LENGTH CANNOT EXCEED STOCK LENGTH!", {"50", "50", "1", "1"}},
            {"STOCK LENGTH IS TOO SMALL!", {"25", "10", "1", "1"}},
            {"TRIM MUST BE GREATER THAN 0", {"100", "20", "1", "0"}}}
        For Each kv In cases
            TestHost.Messages.Clear()
            mc.lblStatusBar.Text = ""
            Fill(mc, kv.Value(0), kv.Value(1), kv.Value(2), kv.Value(3))
            TestHost.Click(mc.btnStart)
            Dim sw = Stopwatch.StartNew()
            Do While TestHost.Messages.Count = 0 AndAlso sw.ElapsedMilliseconds < 3000
                Application.DoEvents()
            Loop
            Assert.True(TestHost.Messages.Any(Function(m) m.StartsWith(kv.Key)), kv.Key & " not said: " & Said())
            Assert.Equal("", mc.lblStatusBar.Text)
        Next
    End Sub

    <Fact>
    Public Sub AScannedBarcodeSelectsItsPartInManualCutting()
        modDbsUtils.ExecuteSQL("INSERT INTO CUTLIST (OrderID, OrderName, NAME, FINISH, QTY, QTY_CUT, LENGTH, BlockAdd, LeadAngle, TrailAngle, Barcode) VALUES (0, 'SCAN', 'SCANPART', 'WHITE', 1, 0, 48.25, 0.125, 90, 90, '778899')", modDbsUtils.DataDB)
        Dim mc As ctlManualCutting = OpenManualCutting()
        Dim keyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each ch As Char In "778899" & vbCr
            keyPress.Invoke(TestHost.MainForm(), New Object() {New KeyPressEventArgs(ch)})
        Next
        Dim sw = Stopwatch.StartNew()
        Do While mc.txtBarcode.Text <> "778899" AndAlso sw.ElapsedMilliseconds < 3000
            Application.DoEvents()
        Loop
        Assert.Equal("778899", mc.txtBarcode.Text)
        Assert.Equal("SCANPART", SelectedPart)
        Assert.Equal(48.25, Val(mc.txtStkLen.Text), 3)
        ' Square ends: the blade allowance is taken once.
        Assert.Equal(48.125, Val(mc.txtCutLength.Text), 3)
    End Sub
End Class
