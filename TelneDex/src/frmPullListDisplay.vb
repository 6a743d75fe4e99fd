' Shows the pattern being run and the patterns queued for the auto loader as rows of panels, die
' pictures and check marks, and ticks off each loaded cleat as the part-loaded input count rises.
' UpdatePattern stores the order, part, batch and pattern number, then GetPLDControls clears both
' group boxes, looks the patterns up in the shared dvGlobalPatterns cache and rebuilds the rows.
' The cache is filled from the local database or, for later parts, by running OPTIMIZE on the next
' cut-list entries. Timer1_Tick polls YasPLD and turns each check picture green whose row index is
' below the input count minus iPatternsCompleted. bUpdatingControls makes UpdatePattern wait while
' a rebuild is running, and PLD_DB is this form's own connection, opened on load or show and
' released by CloseForm.
#Region "Imports statements"

Imports System.Math
Imports System.ComponentModel

#End Region

Public Class frmPullListDisplay
    ''' <summary>
    ''' Patterns rows read from PLD_DB; they are only a source for copying into dvGlobalPatterns,
    ''' which all drawing reads from.
    ''' </summary>
    Public dvCurPatterns As DataView
    Public dvCurPatternDetails As DataView
    ''' <summary>
    ''' Pattern number drawn as row 0; each later row looks up iCurPatternNumber plus its row index.
    ''' </summary>
    Public iCurPatternNumber As Integer
    Dim dvNextPatterns As DataView
    ''' <summary>
    ''' Vertical step between auto-load rows: gbAutoLoad height less 60, divided by iAutoloadCleats.
    ''' A 460-pixel box with 4 cleats gives 100, so each panel is 90 tall with a 10-pixel gap.
    ''' </summary>
    Dim iPnlSpacing As Integer
    Public lCutlistIDs As List(Of Integer)
    ''' <summary>
    ''' When True, row 0 goes into gbRunning and GetPLDControls draws one extra row, so the
    ''' auto-load box still gets iAutoloadCleats rows.
    ''' </summary>
    Public bStarted As Boolean = False
    ''' <summary>
    ''' Checked by FindPLDButton twice per pass; it is the only way out of that loop.
    ''' </summary>
    Public bClose As Boolean
    ''' <summary>
    ''' OrderID, PartName and Batch build the cache filter for the current pattern; UpdatePattern
    ''' sets them before each rebuild.
    ''' </summary>
    Dim OrderID As Integer
    Dim PartName As String
    Dim Batch As String
    ''' <summary>
    ''' True for the whole of a GetPLDControls rebuild; UpdatePattern waits on it before changing
    ''' the stored pattern.
    ''' </summary>
    Dim bUpdatingControls As Boolean = False
    ''' <summary>
    ''' In Timer1_Tick this ends up as the input count minus iPatternsCompleted, the number of rows
    ''' on screen already loaded.
    ''' </summary>
    Dim iPLDButtonsHit As Integer
    ''' <summary>
    ''' Count of patterns finished before the current row 0, passed in by UpdatePattern and
    ''' subtracted from the running input count.
    ''' </summary>
    Dim iPatternsCompleted As Integer
    Dim PLD_DB As SqlClient.SqlConnection
    Dim SyncObjectGetDataview As New Object 'Object used to prevent parallel access to the database

#Region "Form Events"

    ''' <summary>
    ''' Maximizes the form and opens PLD_DB. For the manufacturer string tested here the polling
    ''' timer stays off, so no check mark is ever set automatically; otherwise YasPLD is prepared
    ''' and polled.
    ''' </summary>
    Private Sub frmPullListDisplay_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized

        'Open DB for PLD
        OpenDatabaseLocal(PLD_DB, "")
        'New yasnac method
        If Mfg.ToUpper.Contains("ELVOVIO") Then
            Timer1.Enabled = False
            bResetPLD = False
            iPatternsCompleted = 0
            iPLDButtonsHit = 0
            Exit Sub
        End If
        ' YasPLD is created only once and kept for later loads; InitializeYaskawa still runs on
        ' every load.
        If YasPLD Is Nothing Then YasPLD = New YASKAWA
        YasPLD.InitializeYaskawa()
        Timer1.Enabled = True
        Timer1.Start()
        'Reset IO COunt
        If bResetPLD Then YasPLD.YasWriteIOCountResetCount()
        ' Cleared on both paths so a later load does not reset the count again unless bResetPLD is
        ' set anew.
        bResetPLD = False
        ' Both counters start at zero so the first tick compares the raw input count with row
        ' indexes.
        iPatternsCompleted = 0
        iPLDButtonsHit = 0
    End Sub
#End Region

#Region "Control Creation Functions"
    ''' <summary>
    ''' Rebuilds both group boxes. Row 0 is the current pattern; rows 1 up to iAutoloadCleats +
    ''' iCounter - 1 look up the following pattern numbers of the same order, part and batch. On the
    ''' first miss it walks the cut list in SortOrder, optimizing each next part that has no cached
    ''' patterns, and draws those patterns until every cleat row is filled or the cut list runs out.
    ''' Every exit path clears bUpdatingControls.
    ''' </summary>
    Sub GetPLDControls()
        On Error GoTo Handler

        ' Set before the screen is cleared so UpdatePattern cannot change OrderID, PartName or
        ' Batch mid-build.
        bUpdatingControls = True
        Dim iPatternIndex As Integer
        Dim thisPattern As System.Windows.Forms.Panel
        Dim picDie As PictureBox
        Dim lblPatternDescription As Label
        Dim picCheck As PictureBox
        Dim InitialLocation1 As Integer = -1
        Dim pnlWidth As Integer
        Dim iCounter As Integer
        Dim iControlIndex As Integer = 0
        Dim sName As String

        'CONTROLS REPRESENTING THE RUNNING PATTERN AND THE FIRST PATTERN TO BE LOADED
        If bStarted Then
            ' With 4 cleats and bStarted True the loop bound is 5: row 0 sits in gbRunning and
            ' rows 1 to 4 in gbAutoLoad. With bStarted False rows 0 to 3 all go into gbAutoLoad.
            iCounter = 1
        Else
            iCounter = 0
        End If

        ' Old controls must go first: names are reused per row index and Timer1_Tick reads the row
        ' index back from the check picture name.
        ClearScreen()

        'CONTROLS REPRESENTING NEXT PATTERNS TO BE LOADED
        iPnlSpacing = (gbAutoLoad.Height - 60) / iAutoloadCleats

        ' When the cache holds nothing, the full Patterns and PatternDetails tables are copied in,
        ' row by row and column by column by ordinal.
        If dvGlobalPatterns Is Nothing OrElse dvGlobalPatterns.Count = 0 Then

            dvCurPatterns = GetDataViewLocal("SELECT * FROM Patterns", PLD_DB)

            ' Sorting here makes the rows enter the cache in PatternNumber order.
            dvCurPatterns.Sort = "PatternNumber"

            dvCurPatternDetails = GetDataViewLocal("SELECT * FROM PatternDetails", PLD_DB)

            ' InitializeGlobalPatterns is called when the cache views do not exist yet.
            If dvGlobalPatterns Is Nothing Then InitializeGlobalPatterns()

            If dvGlobalPatterns.Count = 0 Then
                For i = 0 To dvCurPatterns.Count - 1
                    Dim drvGlobal = dvGlobalPatterns.AddNew
                    For j = 0 To dvCurPatterns.Table.Columns.Count - 1
                        ' Copying by ordinal requires the cache tables to have the same columns in
                        ' the same order as the database tables.
                        drvGlobal.Item(j) = dvCurPatterns.Item(i).Item(j)
                    Next


                    ' EndEdit commits the new row to the cache table so later Find and Count calls
                    ' see it.
                    drvGlobal.EndEdit()
                Next

                For i = 0 To dvCurPatternDetails.Count - 1
                    Dim drvGlobal = dvGlobalPatternDetails.AddNew
                    For j = 0 To dvCurPatternDetails.Table.Columns.Count - 1
                        drvGlobal.Item(j) = dvCurPatternDetails.Item(i).Item(j)
                    Next

                    drvGlobal.EndEdit()
                Next

            End If

        End If

        ' Apostrophes are doubled so names stay valid filter literals: a part named AB'C becomes
        ' 'AB''C' in the filter.
        dvGlobalPatterns.RowFilter = "OrderID = " & Me.OrderID & "AND PartName = '" & Replace(Me.PartName, "'", "''") & "' AND BATCH = '" & Replace(Me.Batch, "'", "''") & "'"
        ' DataView.Find searches the Sort key, so the sort must be PatternNumber for Find(pattern
        ' number) to work.
        dvGlobalPatterns.Sort = "PatternNumber"

        ' Find returns the row's index within the filtered, sorted view, or -1 when no row has
        ' that number.
        iPatternIndex = dvGlobalPatterns.Find(iCurPatternNumber)

        ' On a miss the cache is refilled only when the filtered view is empty. If the retry still
        ' misses, Item(-1) raises and the handler shows the error with the screen already cleared.
        If iPatternIndex = -1 Then
            'this handles some refresh problems
            dvCurPatterns = GetDataViewLocal("SELECT * FROM Patterns", PLD_DB)
            ' Only this order, part and batch are copied: none of their rows is cached, while rows
            ' of other runs may be.
            dvCurPatterns.RowFilter = dvGlobalPatterns.RowFilter
            dvCurPatterns.Sort = "PatternNumber"
            dvCurPatternDetails = GetDataViewLocal("SELECT * FROM PatternDetails", PLD_DB)
            ' Details are matched on the NAME column, while patterns are matched on PartName.
            dvCurPatternDetails.RowFilter = "OrderID = " & Me.OrderID & " AND NAME = '" & Replace(Me.PartName, "'", "''") & "' AND BATCH = '" & Replace(Me.Batch, "'", "''") & "'"

            If dvGlobalPatterns.Count = 0 Then

                For i = 0 To dvCurPatterns.Count - 1
                    Dim drvGlobal = dvGlobalPatterns.AddNew
                    For j = 0 To dvCurPatterns.Table.Columns.Count - 1
                        drvGlobal.Item(j) = dvCurPatterns.Item(i).Item(j)
                    Next

                    drvGlobal.EndEdit()
                Next

                For i = 0 To dvCurPatternDetails.Count - 1
                    Dim drvGlobal = dvGlobalPatternDetails.AddNew
                    For j = 0 To dvCurPatternDetails.Table.Columns.Count - 1
                        drvGlobal.Item(j) = dvCurPatternDetails.Item(i).Item(j)
                    Next

                    drvGlobal.EndEdit()
                Next
            End If

            ' Second lookup after the possible refill; a repeat miss leaves -1 for the code below.
            iPatternIndex = dvGlobalPatterns.Find(iCurPatternNumber)
        End If

        thisPattern = New System.Windows.Forms.Panel
        picDie = New PictureBox
        picCheck = New PictureBox
        thisPattern = New System.Windows.Forms.Panel
        ' Row 0 always starts 25 pixels from the top of whichever group box holds it.
        thisPattern.Top = 25
        ' Width scales with pattern length: gbRunning width 1000, length 120 and stock length 240
        ' give 1000 x 0.85 x 0.5 = 425 pixels. Every row uses gbRunning's width, so both boxes
        ' share one scale.
        pnlWidth = gbRunning.Width * 0.85 * (dvGlobalPatterns.Item(iPatternIndex).Item("PatternLength") / dDefaultStockLength)
        thisPattern.BackColor = Color.Silver
        ' Each row's controls share the suffix iControlIndex, which Timer1_Tick parses back from
        ' the check picture name.
        thisPattern.Name = "pnl" & iControlIndex

        thisPattern.BorderStyle = BorderStyle.FixedSingle
        ' The running panel fills the group height less 35; an auto-load panel takes one spacing
        ' step less a 10-pixel gap.
        If bStarted Then
            gbRunning.Controls.Add(thisPattern)
            thisPattern.Size = New Size(pnlWidth, gbRunning.Height - 35)
        Else
            gbAutoLoad.Controls.Add(thisPattern)
            thisPattern.Size = New Size(pnlWidth, iPnlSpacing - 10)
        End If


        ' Anchored to the right as well, so the panel stretches when the group box is resized.
        thisPattern.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

        'Add Pattern Name and Detail Label
        lblPatternDescription = New Label

        lblPatternDescription = New Label
        lblPatternDescription.Font = New Font("Microsoft Sans Serif", 16)
        lblPatternDescription.Name = "lbl" & iControlIndex
        ' Label text has the form #number: part - finish - length, with NullCheckStr applied to
        ' each field for this first row.
        sName = "#" & dvGlobalPatterns.Item(iPatternIndex).Item("PatternNumber") & ": " & NullCheckStr(dvGlobalPatterns.Item(iPatternIndex).Item("PartName")) & " - " & NullCheckStr(dvGlobalPatterns.Item(iPatternIndex).Item("Finish")) & " - " & NullCheckStr(dvGlobalPatterns.Item(iPatternIndex).Item("PatternLength"))
        lblPatternDescription.Text = sName
        lblPatternDescription.TextAlign = ContentAlignment.MiddleLeft
        thisPattern.Controls.Add(lblPatternDescription)
        ' Docked to fill, so the label covers the whole panel.
        lblPatternDescription.Dock = DockStyle.Fill

        ' Add Dye picturebox
        picDie = New PictureBox
        picDie.Left = 20
        ' The die picture is added to the group box, not the panel, so it shares the panel's
        ' coordinates and lines up with it.
        picDie.Top = thisPattern.Top
        ' Square, with sides equal to the panel height.
        picDie.Size = New Size(thisPattern.Height, thisPattern.Height)
        picDie.SizeMode = PictureBoxSizeMode.Zoom


        ' The die picture is read from DIES\<PartName>.jpg under the application path; with no
        ' such file the picture stays empty.
        If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & dvGlobalPatterns.Item(iPatternIndex).Item("PartName") & ".jpg") Then
            Using fs = IO.File.OpenRead(GetAppPath(True) & "\DIES\" & dvGlobalPatterns.Item(iPatternIndex).Item("PartName") & ".jpg")
                Dim oImage As Image
                ' The image is assigned before the Using block disposes the stream;
                ' DisposeControls disposes the image on the next rebuild.
                oImage = ImageFromStreamCopy(fs)
                fs.Close()
                picDie.Image = oImage
            End Using
        Else
            picDie.Image = Nothing
        End If

        picDie.Name = "picDie" & iControlIndex
        If bStarted Then
            gbRunning.Controls.Add(picDie)
        Else
            gbAutoLoad.Controls.Add(picDie)
        End If

        ' Add check picturebox
        picCheck = New PictureBox
        ' Half the die size and centred on it: a 90-pixel die gives a 45-pixel check placed 22
        ' pixels lower, since 22.5 rounds to even.
        picCheck.Size = New Size(picDie.Height / 2, picDie.Width / 2)
        ' Every check starts with the cancel image; Timer1_Tick swaps it for the green flag once
        ' the row is loaded.
        picCheck.Image = My.Resources.cancel
        picCheck.SizeMode = PictureBoxSizeMode.Zoom
        picCheck.Left = picDie.Right + 5
        picCheck.Top = picDie.Top + (picDie.Height / 4)
        picCheck.Name = "picCheck" & iControlIndex

        ' Hidden for the same manufacturer string that keeps Timer1 off in Load.
        If (Mfg.ToUpper.Contains("ELVOVIO")) Then picCheck.Visible = False

        picCheck.Refresh()
        If bStarted Then
            gbRunning.Controls.Add(picCheck)
            ' InitialLocation1 is the top for the next auto-load row: 25 when row 0 sits in
            ' gbRunning, otherwise one spacing step below row 0.
            InitialLocation1 = 25
        Else
            gbAutoLoad.Controls.Add(picCheck)
            InitialLocation1 = thisPattern.Top + iPnlSpacing
        End If

        ' Die at left 20 and 90 wide ends at 110, the check spans 115 to 160, so the panel starts
        ' at 165.
        thisPattern.Left = (picCheck.Right + 5)
        iControlIndex += 1

        'WHILE IN THE RANGE OF AUTO LOADER PATTERNS
        While iControlIndex < iAutoloadCleats + iCounter

            ' Looks for the next pattern number of the same order, part and batch in the
            ' still-filtered cache.
            iPatternIndex = dvGlobalPatterns.Find(iCurPatternNumber + iControlIndex)

            ' A miss means the current part's cached patterns are used up. This branch fills every
            ' remaining row, or leaves through CleanExit, so the outer loop does not run again
            ' after it.
            If iPatternIndex = -1 Then

                Dim dvOptimizationPatterns As DataView
                Dim dvOptimizationDetails As DataView
                Dim dvOptimizationCutlist As DataView
                Dim iOrderRow As Integer = -1
                Dim iCutlistSortOrderNumber As Integer
                Dim iRowIndex As Integer

                ' These queries only supply the Patterns and PatternDetails column layouts for
                ' OPTIMIZE to fill.
                dvOptimizationPatterns = GetDataViewLocal("SELECT * FROM Patterns WHERE PKey = -1", PLD_DB)
                ' Added columns are appended last; the copy loops below stop before them by
                ' counting columns from the end.
                AddDataViewColumnsLocal(dvOptimizationPatterns, "TempID", "I")
                dvOptimizationDetails = GetDataViewLocal("SELECT * FROM PatternDetails WHERE PKey = -1", PLD_DB)
                AddDataViewColumnsLocal(dvOptimizationDetails, "TempID,TempPatternID", "I,I")
                ' One row per part, finish, batch, recut flag and sort order with quantity still
                ' left to cut, so finished parts are skipped. It filters on FabRun.OrderID, not on
                ' the form's OrderID.
                dvOptimizationCutlist = GetDataViewLocal("SELECT SortOrder, NAME, FINISH, SUM(QTY - QTY_CUT) AS TotalQuantity, BATCH, IsRecut FROM CUTLIST WHERE OrderID = " & FabRun.OrderID.ToString & " GROUP BY IsRecut, NAME, SortOrder, FINISH, Batch HAVING SUM(QTY - QTY_CUT) > 0", PLD_DB)
                ' Sorted so Find can look up a SortOrder value.
                dvOptimizationCutlist.Sort = "SortOrder"

                ' The walk starts at FabRun's current sort order and moves forward one step per
                ' pass.
                iCutlistSortOrderNumber = FabRun.SortOrderNumber
                While iControlIndex < iAutoloadCleats + iCounter

                    ' Each pass finds the cut-list row at the current sort order and works on the
                    ' row after it, the next part in SortOrder. Sort orders are stepped by 1, so a
                    ' missing number gives -1, and row 0 is then read.
                    iOrderRow = dvOptimizationCutlist.Find(iCutlistSortOrderNumber)
                    ' When the found row is the last one there is no next part: with 3 rows and
                    ' the current order found at index 2, 3 = 3 and the build ends. An empty cut
                    ' list also ends here, since -1 + 1 = 0.
                    If dvOptimizationCutlist.Count = iOrderRow + 1 Then GoTo CleanExit
                    ' The cache is filtered to the next part and batch; finish is not part of this
                    ' filter.
                    dvGlobalPatterns.RowFilter = "OrderID = " & FabRun.OrderID & "AND PartName = '" & Replace(NullCheckStr(dvOptimizationCutlist.Item(iOrderRow + 1).Item("NAME")), "'", "''") & "' AND BATCH = '" & Replace(NullCheckStr(dvOptimizationCutlist.Item(iOrderRow + 1).Item("BATCH")), "'", "''") & "'"
                    iCutlistSortOrderNumber += 1
                    ' Only a part with no cached patterns is optimized. While OPTIMIZE fails and
                    ' TrickOptimizer.RetryOptimization is set, it waits 50 ms and retries into
                    ' freshly read empty views.
                    If dvGlobalPatterns.Count = 0 Then

                        While (Not OPTIMIZE(0, "", True, dvOptimizationPatterns, dvOptimizationDetails, dvOptimizationCutlist.Item(iOrderRow + 1).Item("NAME"), dvOptimizationCutlist.Item(iOrderRow + 1).Item("FINISH"), dvOptimizationCutlist.Item(iOrderRow + 1).Item("BATCH"))) AndAlso TrickOptimizer.RetryOptimization
                            Wait(0.05)
                            dvOptimizationPatterns = GetDataViewLocal("SELECT * FROM Patterns WHERE PKey = -1", PLD_DB)
                            AddDataViewColumnsLocal(dvOptimizationPatterns, "TempID", "I")
                            dvOptimizationDetails = GetDataViewLocal("SELECT * FROM PatternDetails WHERE PKey = -1", PLD_DB)
                            AddDataViewColumnsLocal(dvOptimizationDetails, "TempID,TempPatternID", "I,I")
                        End While

                    End If

                    ' Filters are cleared so all optimizer output is copied. For a part already
                    ' cached the views are empty, since each pass deletes its rows at the end.
                    dvOptimizationPatterns.RowFilter = ""

                    For i = 0 To dvOptimizationPatterns.Count - 1
                        Dim drvGlobal = dvGlobalPatterns.AddNew

                        ' Stops at Count - 2, leaving out TempID, the one column added last.
                        For j = 0 To dvOptimizationPatterns.Table.Columns.Count - 2

                            drvGlobal.Item(j) = dvOptimizationPatterns.Item(i).Item(j)
                        Next

                        drvGlobal.EndEdit()
                    Next

                    dvOptimizationDetails.RowFilter = ""

                    For i = 0 To dvOptimizationDetails.Count - 1
                        Dim drvGlobal = dvGlobalPatternDetails.AddNew

                        ' Stops at Count - 3, leaving out TempID and TempPatternID, the two
                        ' columns added last.
                        For j = 0 To dvOptimizationDetails.Table.Columns.Count - 3

                            drvGlobal.Item(j) = dvOptimizationDetails.Item(i).Item(j)
                        Next

                        drvGlobal.EndEdit()
                    Next

                    ' Draws the next part's patterns from its first row until the cleats are full
                    ' or the part runs out; the next pass then moves on to the following part.
                    ' With 4 cleats, row 0 drawn and a miss at row 1, a part with two patterns
                    ' fills rows 1 and 2 and the following part fills row 3.
                    iRowIndex = 0
                    While iControlIndex < iAutoloadCleats + iCounter
                        If iRowIndex = dvGlobalPatterns.Count Then Exit While

                        thisPattern = New System.Windows.Forms.Panel
                        pnlWidth = gbRunning.Width * 0.85 * (dvGlobalPatterns.Item(iRowIndex).Item("PatternLength") / dDefaultStockLength)
                        thisPattern.BorderStyle = BorderStyle.FixedSingle
                        thisPattern.BackColor = Color.Silver
                        ' Each row takes the running top and advances it by one spacing step for
                        ' the next row.
                        thisPattern.Top = InitialLocation1
                        thisPattern.Name = "pnl" & iControlIndex
                        thisPattern.Size = New Size(pnlWidth, iPnlSpacing - 10)
                        InitialLocation1 = InitialLocation1 + iPnlSpacing
                        gbAutoLoad.Controls.Add(thisPattern)
                        thisPattern.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

                        lblPatternDescription = New Label
                        lblPatternDescription.Font = New Font("Microsoft Sans Serif", 16)
                        lblPatternDescription.Name = "lbl" & iControlIndex
                        sName = "#" & dvGlobalPatterns.Item(iRowIndex).Item("PatternNumber") & ": " & dvGlobalPatterns.Item(iRowIndex).Item("PartName") & " - " & dvGlobalPatterns.Item(iRowIndex).Item("Finish") & " - " & dvGlobalPatterns.Item(iRowIndex).Item("PatternLength")
                        lblPatternDescription.Text = sName
                        lblPatternDescription.TextAlign = ContentAlignment.MiddleLeft
                        thisPattern.Controls.Add(lblPatternDescription)
                        lblPatternDescription.Dock = DockStyle.Fill

                        ' Add Dye picturebox
                        picDie = New PictureBox
                        picDie.Left = 20
                        picDie.Top = thisPattern.Top
                        ' Square, with sides equal to the panel height, as for row 0.
                        picDie.Size = New Size(thisPattern.Height, thisPattern.Height)
                        picDie.SizeMode = PictureBoxSizeMode.Zoom

                        If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & dvGlobalPatterns.Item(iRowIndex).Item("PartName") & ".jpg") Then
                            Using fs = IO.File.OpenRead(GetAppPath(True) & "\DIES\" & dvGlobalPatterns.Item(iRowIndex).Item("PartName") & ".jpg")
                                Dim oImage As Image
                                oImage = ImageFromStreamCopy(fs)
                                fs.Close()
                                picDie.Image = oImage
                            End Using
                        Else
                            picDie.Image = Nothing
                        End If

                        picDie.Name = "picDie" & iControlIndex
                        gbAutoLoad.Controls.Add(picDie)

                        ' Add check picturebox
                        picCheck = New PictureBox
                        picCheck.Size = New Size(picDie.Height / 2, picDie.Width / 2)
                        picCheck.Image = My.Resources.cancel
                        picCheck.SizeMode = PictureBoxSizeMode.Zoom
                        picCheck.Left = picDie.Right + 5
                        picCheck.Top = picDie.Top + (picDie.Height / 4)
                        picCheck.Name = "picCheck" & iControlIndex
                        If (Mfg.ToUpper.Contains("ELVOVIO")) Then picCheck.Visible = False

                        picCheck.Refresh()
                        gbAutoLoad.Controls.Add(picCheck)
                        thisPattern.Left = (picCheck.Right + 5)

                        iControlIndex += 1
                        iRowIndex += 1
                    End While

                    ' Emptying the temporary views makes the next pass start clean, so an
                    ' already-cached part copies nothing.
                    While dvOptimizationPatterns.Count > 0
                        dvOptimizationPatterns.Delete(0)
                    End While

                    While dvOptimizationDetails.Count > 0
                        dvOptimizationDetails.Delete(0)
                    End While

                End While
            Else
                ' The next pattern number is cached for this part, so it is drawn with the same
                ' layout as the other auto-load rows.
                thisPattern = New System.Windows.Forms.Panel
                pnlWidth = gbRunning.Width * 0.85 * (dvGlobalPatterns.Item(iPatternIndex).Item("PatternLength") / dDefaultStockLength)
                thisPattern.BackColor = Color.Silver
                thisPattern.BorderStyle = BorderStyle.FixedSingle
                thisPattern.Size = New Size(pnlWidth, iPnlSpacing - 10)
                thisPattern.Top = InitialLocation1
                InitialLocation1 = InitialLocation1 + iPnlSpacing
                thisPattern.Name = "pnl" & iControlIndex
                gbAutoLoad.Controls.Add(thisPattern)
                thisPattern.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

                lblPatternDescription = New Label
                lblPatternDescription.Font = New Font("Microsoft Sans Serif", 16)
                lblPatternDescription.Name = "lbl" & iControlIndex
                sName = "#" & dvGlobalPatterns.Item(iPatternIndex).Item("PatternNumber") & ": " & dvGlobalPatterns.Item(iPatternIndex).Item("PartName") & " - " & dvGlobalPatterns.Item(iPatternIndex).Item("Finish") & " - " & dvGlobalPatterns.Item(iPatternIndex).Item("PatternLength")
                lblPatternDescription.Text = sName
                lblPatternDescription.TextAlign = ContentAlignment.MiddleLeft
                thisPattern.Controls.Add(lblPatternDescription)
                lblPatternDescription.Dock = DockStyle.Fill

                ' Add Dye picturebox
                picDie = New PictureBox
                picDie.Left = 20
                picDie.Top = thisPattern.Top
                ' iPnlSpacing - 10 equals this panel's height, keeping the die square and level
                ' with the panel.
                picDie.Size = New Size(iPnlSpacing - 10, iPnlSpacing - 10)
                picDie.SizeMode = PictureBoxSizeMode.Zoom

                If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & dvGlobalPatterns.Item(iPatternIndex).Item("PartName") & ".jpg") Then
                    Using fs = IO.File.OpenRead(GetAppPath(True) & "\DIES\" & dvGlobalPatterns.Item(iPatternIndex).Item("PartName") & ".jpg")
                        Dim oImage As Image
                        oImage = ImageFromStreamCopy(fs)
                        fs.Close()
                        picDie.Image = oImage
                    End Using
                Else
                    picDie.Image = Nothing
                End If

                picDie.Name = "picDie" & iControlIndex
                gbAutoLoad.Controls.Add(picDie)

                ' Add check picturebox
                picCheck = New PictureBox
                picCheck.Size = New Size(picDie.Height / 2, picDie.Width / 2)
                picCheck.Image = My.Resources.cancel
                picCheck.SizeMode = PictureBoxSizeMode.Zoom
                picCheck.Left = picDie.Right + 5
                picCheck.Top = picDie.Top + (picDie.Height / 4)
                picCheck.Name = "picCheck" & iControlIndex
                If (Mfg.ToUpper.Contains("ELVOVIO")) Then picCheck.Visible = False

                picCheck.Refresh()
                gbAutoLoad.Controls.Add(picCheck)
                thisPattern.Left = (picCheck.Right + 5)

                iControlIndex += 1
            End If


        End While

        ' On the normal path both cache filters are cleared so other readers see every cached row.
        bUpdatingControls = False
        dvGlobalPatterns.RowFilter = ""
        dvGlobalPatternDetails.RowFilter = ""
        Exit Sub
' Reached when the cut list has no part after the current sort order; the rows drawn so far stay
' on screen.
CleanExit:
        bUpdatingControls = False
        Exit Sub
' Any run-time error, including reading a row at index -1, lands here; the error is shown and the
' flag cleared.
Handler:
        bUpdatingControls = False
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Frees every control in both group boxes, then lets pending window messages run so the empty
    ''' boxes repaint before the rebuild. Errors are swallowed by the empty handler.
    ''' </summary>
    Sub ClearScreen()
        On Error GoTo Handler

        ' Clear Current Pattern from Top Screen
        'Clear the Bottom Screen
        DisposeControls(gbRunning)
        DisposeControls(gbAutoLoad)
        ' DisposeControls has already emptied both collections; Clear only finishes the job if a
        ' dispose stopped early.
        gbRunning.Controls.Clear()
        gbAutoLoad.Controls.Clear()
        My.Application.DoEvents()

        Exit Sub
Handler:

    End Sub

    ''' <summary>
    ''' Recursive teardown: a control's children go first, then its picture (detached before
    ''' disposal), then a label font that is its own rather than the parent's, then the control.
    ''' </summary>
    Private Sub DisposeControls(ByVal parent As Control)
        ' The loop always takes index 0 and relies on Dispose removing the control from its
        ' parent's collection; otherwise it would never end.
        While parent.Controls.Count > 0
            Dim ctrl As Control = parent.Controls(0)
            DisposeControls(ctrl)
            If TypeOf ctrl Is PictureBox Then
                Dim img As Image = CType(ctrl, PictureBox).Image
                CType(ctrl, PictureBox).Image = Nothing
                If img IsNot Nothing Then img.Dispose()
            End If
            ' Labels here each get their own new Font, so disposing it cannot affect another
            ' control; a font shared with the parent is left alone.
            If TypeOf ctrl Is Label AndAlso ctrl.Font IsNot parent.Font Then ctrl.Font.Dispose()
            ctrl.Dispose()
        End While
    End Sub
#End Region

    ''' <summary>
    ''' Counts one button hit each time FindPartLoaded returns, beeping and pausing 500 ms between
    ''' passes. It blocks its thread until bClose is set.
    ''' </summary>
    Private Sub FindPLDButton()
        'This function is meant to loop indefinately until the form is closed

        While True
            FindPartLoaded()
            If bClose Then Exit Sub
            iPLDButtonsHit += 1
            Beep()
            Threading.Thread.Sleep(500)
            If bClose Then Exit Sub
        End While

    End Sub

#Region "Picturebox Update"

    ''' <summary>
    ''' Polls the part-loaded input count and marks each loaded row's check picture with the green
    ''' flag. The timer is off for the duration of the tick and is restarted on every path,
    ''' including errors, so ticks never overlap.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error GoTo Handler
        Timer1.Enabled = False
        ' Cumulative count of PART_LOADED inputs since the last reset of the counter.
        iPLDButtonsHit = YasPLD.YasReadIOCountInputOnQty(PART_LOADED)
        ' In demo mode the count is fixed at 6.
        If Demo Then iPLDButtonsHit = 6
        ' Nothing is loaded yet, so no check mark is due.
        If iPLDButtonsHit < 1 Then
            Timer1.Enabled = True
            Timer1.Start()
            Exit Sub
        End If

        Dim iPatternLoadNumber As Integer
        ' A count of 5 with 3 patterns completed gives 2, so picCheck0 and picCheck1 turn green.
        iPLDButtonsHit -= iPatternsCompleted
        Dim thisImage As Image = My.Resources.cancel
        Dim myTag As New Object
        myTag = "CHECKED"

        ' Update Running Screen Controls
        For Each ctrlObj In gbRunning.Controls
            ' Exact type match; only PictureBox instances are examined.
            If ctrlObj.GetType() Is GetType(PictureBox) Then
                Dim ctrl = CType(ctrlObj, PictureBox)
                If ctrl.Name.Contains("Check") Then
                    ' Substring(8) drops the 8 characters of picCheck: picCheck12 gives 12. Only
                    ' check pictures contain Check in their names.
                    iPatternLoadNumber = CType(ctrl.Name.Substring(8), Integer)
                    'only process the picture box for completed cleats
                    If iPatternLoadNumber < iPLDButtonsHit Then
                        'Only process this one time
                        If ctrl.Tag Is Nothing OrElse ctrl.Tag.ToString <> "CHECKED" Then
                            ' The CHECKED tag stops later ticks from repainting a row already
                            ' marked.
                            ctrl.Image = My.Resources.flag_green
                            ctrl.Tag = myTag
                            ctrl.Refresh()
                            ' Lets the repaint show at once, before the next control is processed.
                            My.Application.DoEvents()
                        End If
                    End If
                End If
            End If
        Next

        ' Update AutoLoad Screen Controls
        For Each ctrlObj In gbAutoLoad.Controls
            If ctrlObj.GetType() Is GetType(PictureBox) Then
                Dim ctrl = CType(ctrlObj, PictureBox)
                If ctrl.Name.Contains("Check") Then
                    ' Same parsing and test as for gbRunning, applied to the auto-load rows.
                    iPatternLoadNumber = CType(ctrl.Name.Substring(8), Integer)
                    'only process the picture box for completed cleats
                    If iPatternLoadNumber < iPLDButtonsHit Then
                        If ctrl.Tag Is Nothing OrElse ctrl.Tag.ToString <> "CHECKED" Then
                            ctrl.Image = My.Resources.flag_green
                            ctrl.Tag = myTag
                            ctrl.Refresh()
                            My.Application.DoEvents()
                        End If

                    End If

                End If
            End If
        Next

        Timer1.Enabled = True
        Timer1.Start()
        Exit Sub
Handler:
        'note not managing any error - should be capturing everything
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

#End Region

#Region "Form Methods"

    ''' <summary>
    ''' Errors are skipped by On Error Resume Next. It waits up to 51 pauses of 500 ms, about 25.5
    ''' seconds, for a running rebuild, then gives up without storing the new values. Otherwise it
    ''' stores them and rebuilds at once if the form is visible; a hidden form builds in its Shown
    ''' handler.
    ''' </summary>
    Public Sub UpdatePattern(NewOrderID As Integer, NewPartName As String, NewBatch As String, NewbStart As Boolean, NewCurPatternNumber As Integer, NewiPatternsCompleted As Integer)
        'STORES THE CURRENT PART RUNNING
        'AND THE CURRENT FILTER, THEN REBUILDS THE
        'CURRENT SET OF AutoLoader Cleats/Patterns

        On Error Resume Next
        Dim iAttempts As Integer

        If PLD_DB Is Nothing Then OpenDatabaseLocal(PLD_DB, "")
        ' The connection may have been released by CloseForm, so it is reopened here before any
        ' query.
        If PLD_DB.State = ConnectionState.Closed Then PLD_DB.Open()

        While bUpdatingControls
            iAttempts += 1
            Threading.Thread.Sleep(500)
            If iAttempts > 50 Then Exit Sub
        End While

        OrderID = NewOrderID
        PartName = NewPartName
        Batch = NewBatch
        iCurPatternNumber = NewCurPatternNumber
        bStarted = NewbStart
        iPatternsCompleted = NewiPatternsCompleted
        ' A hidden form only stores the values; Shown draws them once OrderID is set.
        If Me.Visible Then GetPLDControls()
    End Sub

    ''' <summary>
    ''' Stops the timer first so no tick polls YasPLD during teardown, then closes and drops the
    ''' connection so the next open starts a fresh one.
    ''' </summary>
    Public Sub CloseForm()
        Timer1.Stop()
        Timer1.Enabled = False
        If PLD_DB IsNot Nothing Then
            PLD_DB.Close()
            PLD_DB.Dispose()
            PLD_DB = Nothing
        End If
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' CloseForm leaves PLD_DB Nothing, so a reshown form reopens it before building.
    ''' </summary>
    Private Sub frmPullListDisplay_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If PLD_DB Is Nothing Then OpenDatabaseLocal(PLD_DB, "")
        If PLD_DB.State = ConnectionState.Closed Then PLD_DB.Open()
        ' Shown before the first UpdatePattern has no pattern to build yet.
        If OrderID <> 0 Then GetPLDControls()

    End Sub

    ''' <summary>
    ''' Fills a new DataTable under SyncObjectGetDataview and returns a DataView over it. Two known
    ''' invalid-column errors and any other error return without a view, the other errors after
    ''' showing a message; an open-DataReader error retries the failing statement with no limit.
    ''' </summary>
    Private Function GetDataViewLocal(ByVal sQuery As String, DBase As SqlClient.SqlConnection, Optional ByVal OrderBy As String = "", Optional ByVal AllowChanges As Boolean = True) As DataView
        On Error GoTo Handler

        'PURPOSE:   overloaded dataview function that accepts a query and returns a dataview
        '           sOrderBy is optional and will always sort on the first field specified
        '           dv.columns.item(0).ColumnName

        'RECEIVES:  sQuery      - string containing a valid SQL statement
        '           DBase       - an open SqlConnection
        '           sOrderBy    - string containing proper dataview formated sort syntax
        'RETURNS :  a DataView object

        SyncLock SyncObjectGetDataview

            Dim oDataAdapter As New SqlClient.SqlDataAdapter(sQuery, DBase)
            Dim oDataTable As New DataTable
            ' Invariant culture keeps sorting and filter comparisons independent of the machine's
            ' culture settings.
            oDataTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            oDataAdapter.Fill(oDataTable)
            GetDataViewLocal = New DataView(oDataTable)

            If AllowChanges = False Then
                GetDataViewLocal.AllowNew = False
                GetDataViewLocal.AllowEdit = False
                GetDataViewLocal.AllowDelete = False
            End If

            ' Only a single existing column name is applied: SortOrder sorts, while SortOrder DESC
            ' matches no column and is ignored.
            If OrderBy <> "" AndAlso GetDataViewLocal.Table.Columns.Contains(OrderBy) Then
                GetDataViewLocal.Sort = OrderBy
            End If

            oDataTable.Dispose()
            oDataAdapter.Dispose()
            oDataTable = Nothing
            oDataAdapter = Nothing
        End SyncLock
HandlerExit:
        Exit Function
Handler:

        If Err.Description.ToUpper = "Invalid column name 'VertListCount'.".ToUpper Then Resume HandlerExit
        'This is necessary for the group by to work
        If Err.Description = "Invalid column name 'G1'." Then Resume HandlerExit
        ' Resume re-runs the statement that raised, repeating until it succeeds or raises a
        ' different error.
        If Err.Description.Contains("open DataReader associated") Then Resume
        SafelyDisplayError(Err.Description, "")
        Resume HandlerExit
        Resume
    End Function

    Private Function AddDataViewColumnsLocal(ByRef dv As DataView, ByVal FieldNames As String, ByVal DataTypes As String, Optional ByVal Ordinals As String = "", Optional ByVal DefaultValues As String = "") As DataView
        On Error GoTo Handler
        'Purpose:   to build a string of column names, datatypes and
        '           ordinal positions separated by commas and add this to a dataview

        Dim aNames() As String
        Dim aTypes() As String
        Dim aOrdinals() As String
        Dim aDefaultValues() As String
        Dim dc As DataColumn
        Dim dt As DataTable
        Dim iCount As Integer
        Dim eUniquePrimaryKey(0) As DataColumn ' as column
        ' The type list needs an entry for every name; a shorter list raises, and the handler
        ' reports it after the earlier columns are already added.
        aNames = FieldNames.Split(",")
        aTypes = DataTypes.Split(",") 'split the string of datatypes into an array
        If Ordinals <> "" Then aOrdinals = Ordinals.Split(",") 'split the ordinals into an array
        If DefaultValues <> "" Then aDefaultValues = DefaultValues.Split(",") 'split the deafult values into an array

        'create a new table columns
        dt = New DataTable
        For iCount = 0 To aNames.Count - 1
            dc = New DataColumn(aNames(iCount).Trim())

            Select Case aTypes(iCount)

                Case "I" 'integer
                    dc.DataType = GetType(Integer)
                    ' A default is set only when a default list was passed and that entry is not
                    ' empty.
                    If DefaultValues <> "" AndAlso aDefaultValues(iCount) <> "" Then
                        dc.DefaultValue = CInt(aDefaultValues(iCount))
                    End If

                Case "S"
                    dc.DataType = GetType(String)
                    dc.MaxLength = 500
                    If DefaultValues <> "" AndAlso aDefaultValues(iCount) <> "" Then
                        dc.DefaultValue = aDefaultValues(iCount)
                    End If

                Case "D"
                    dc.DataType = GetType(Double)
                    If DefaultValues <> "" AndAlso aDefaultValues(iCount) <> "" Then
                        dc.DefaultValue = Val(aDefaultValues(iCount))
                    End If

                Case "T"
                    dc.DataType = GetType(String)
                    dc.MaxLength = -1
                    If DefaultValues <> "" AndAlso aDefaultValues(iCount) <> "" Then
                        dc.DefaultValue = aDefaultValues(iCount)
                    End If

                Case "B"
                    dc.DataType = GetType(Boolean)
                    If DefaultValues <> "" AndAlso aDefaultValues(iCount) <> "" Then
                        ' B defaults come from CInt and become False for 0; with no default given
                        ' the column defaults to False.
                        dc.DefaultValue = CInt(aDefaultValues(iCount))
                    Else
                        dc.DefaultValue = 0
                    End If

                Case "DATETIME"
                    dc.DataType = GetType(DateTime)
                    If DefaultValues <> "" AndAlso aDefaultValues(iCount) <> "" Then
                        dc.DefaultValue = CDate(aDefaultValues(iCount))
                    End If

                Case "DATE"
                    dc.DataType = GetType(DateTime)
                    If DefaultValues <> "" AndAlso aDefaultValues(iCount) <> "" Then
                        dc.DefaultValue = CDate(aDefaultValues(iCount))
                    End If

                Case "GUID"
                    dc.DataType = GetType(Guid)

            End Select

            ' A column named O4 is made unique; every other column allows duplicates.
            If aNames(iCount).Trim = "O4" Then 'make this the primary key and set unique to "yes"

                eUniquePrimaryKey(0) = dc
                dc.Unique = True

            Else

                dc.Unique = False

            End If

            dc.AllowDBNull = True
            dc.Caption = aNames(iCount).Trim
            dv.Table.Columns.Add(dc)

            ' SetOrdinal moves the column after it is added; without ordinals columns are appended
            ' last, which the copy loops in GetPLDControls depend on.
            If Ordinals <> "" Then dc.SetOrdinal(CInt(aOrdinals(iCount)))

        Next iCount

        AddDataViewColumnsLocal = dv
        Exit Function
Handler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' The ConnectionString argument is always overwritten by the machine-name selection. Listed
    ''' machines attach the local .mdf through a user instance; any other machine uses the
    ''' TelneDex database the DataDBConnection setting names.
    ''' </summary>
    Function OpenDatabaseLocal(ByRef DataBaseObject As SqlClient.SqlConnection, ConnectionString As String) As Boolean
        On Error GoTo Handler
        'Purpose:   To create a SqlConnection shared objects that
        '           all of the program level objects use

        Select Case My.Computer.Name.ToUpper
            ' The listed machines differ only in the SQL Express instance named in Data Source.
            Case "DEV-WS01.EXAMPLE", "DEV-WS02.EXAMPLE"
                ConnectionString = "Data Source=.\SQLEXPRESS2014;" & "AttachDbFilename=" & GetAppPath(True) & "\TelneDex.mdf;" & "Integrated Security=True;Connect Timeout=30;User Instance=True"

            Case "DEV-WS03.EXAMPLE"
                ConnectionString = "Data Source=.\SQLEXPRESS;" & "AttachDbFilename=" & GetAppPath(True) & "\TelneDex.mdf;" & "Integrated Security=True;Connect Timeout=30;User Instance=True"

            Case "DEV-WS04.EXAMPLE", "DEV-WS05.EXAMPLE", "DEV-WS06.EXAMPLE", "DEV-WS07.EXAMPLE"
                ConnectionString = "Data Source=.\SQLEXPRESS;" & "AttachDbFilename=" & GetAppPath(True) & "\TelneDex.mdf;" & "Integrated Security=True;Connect Timeout=30;User Instance=True"

            Case "DEV-WS08.EXAMPLE", "DEV-WS09.EXAMPLE"
                ConnectionString = "Data Source=.\SQLEXPRESS2014;" & "AttachDbFilename=" & GetAppPath(True) & "\TelneDex.mdf;" & "Integrated Security=True;Connect Timeout=30;User Instance=True"

            Case "DEV-WS10.EXAMPLE", "DEV-WS11.EXAMPLE"
                ConnectionString = "Data Source=.\SQLEXPRESS2014;" & "AttachDbFilename=" & GetAppPath(True) & "\TelneDex.mdf;" & "Integrated Security=True;Connect Timeout=30;User Instance=True"

            Case "DEV-WS12.EXAMPLE"
                ConnectionString = "Data Source=.\SQLEXPRESS;" & "AttachDbFilename=" & GetAppPath(True) & "\TelneDex.mdf;" & "Integrated Security=True;Connect Timeout=30;User Instance=True"

            Case "DEV-WS13.EXAMPLE"
                ConnectionString = "Data Source=.\SQLEXPRESS;" & "AttachDbFilename=" & GetAppPath(True) & "\TelneDex.mdf;" & "Integrated Security=True;Connect Timeout=30;User Instance=True"

            Case Else
                ' The program's own TelneDex database on this machine, as the DataDBConnection
                ' setting names it for the main connection.
                ConnectionString = My.Settings.DataDBConnection
        End Select

        ' An existing connection is reused only when it is already open with this exact string;
        ' otherwise it is closed and replaced by a new one.
        If Not DataBaseObject Is Nothing Then
            If DataBaseObject.ConnectionString = ConnectionString AndAlso
                DataBaseObject.State = ConnectionState.Open Then
                Return True
            Else
                If DataBaseObject.State <> ConnectionState.Closed Then
                    DataBaseObject.Close()
                End If

                DataBaseObject = Nothing
            End If
        End If

        DataBaseObject = New SqlClient.SqlConnection(ConnectionString)
        ' If Open fails, DataBaseObject still holds the new, unopened connection and the function
        ' returns False after showing the error.
        DataBaseObject.Open()
        Return True

Handler:
        SafelyDisplayError(Err.Description, "")
        Return False
        Resume
    End Function

End Class
