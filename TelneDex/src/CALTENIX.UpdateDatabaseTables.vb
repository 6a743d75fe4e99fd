' Brings the machine's SQL Server database up to the layout the rest of the program reads. It
' creates missing tables and indexes, adds missing columns, renames or widens some columns, and
' fills new columns with starting values. Nearly every step first reads the live schema
' (sys.tables, sys.indexes, INFORMATION_SCHEMA, or the columns of a DataView fetched with a filter
' such as PKey = -1) and acts only when a name or size is missing, so a second call on an
' up-to-date database changes almost nothing. Steps run in a fixed order because later ones rely
' on earlier ones: rack details are built from rows just saved, indexes go on columns added
' earlier in the run, and widening reads sizes of columns that may have just been added or
' renamed. Module-level state (RhinoVersion, bRobot, bHasMiter, OffloaderSystem, Mfg) decides
' which tables are made and which values rows get.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Partial Module CALTENIX
    ''' <summary>
    ''' Takes no arguments and returns nothing; all work goes through GetDataView, ExecuteSQL and
    ''' AlterDatabaseTable against the DataDB connection. Tables such as Cutlist, FabData, Outputs,
    ''' Inputs, MotorSettings, Extrusion, SystemSettings, Orders, Patterns, PatternDetails, Options
    ''' and Drops are altered here but never created, so they must already exist. A missing one
    ''' makes the first query against it fail, and the call ends in errorhandler.
    ''' </summary>
    Sub UpdateDatabaseTables()
        ' Any runtime error from here on jumps to errorhandler, which reports it and leaves the
        ' sub. Steps after the failing one are not run in that call. Because each step checks the
        ' current schema, the next call starts again from the top and skips the steps that already
        ' succeeded.
        On Error GoTo errorhandler
        Dim FabDB As DataCls
        Dim dvTempData, dvTempData2, dvMotorSettings, dvOrders, dvFLookup, dvDTLookup, dvCMSettings, dvCWR, dvTempCutlist, dvPD,
            dvLabF, dvLabB, dvPHes, dvms, dvDrop, dvFabTick, dvKlook, dvCsv As DataView
        Dim dvSysSettings, dvCurSpindle, dvExport, dvInputs, dvPlanks, dvMatch, dvOptions As DataView
        Dim dvUsers, dvLOG, dvQCLog As DataView
        ' Both start at -1, meaning "no MotorSettings row to delete". They stay -1 unless the
        ' MotorSettings upgrade below finds the rows on a machine without a miter. The upgrade
        ' then stores row keys in them, not view positions.
        Dim nCutListRow As Integer = -1
        Dim nAngleRow As Integer = -1
        Dim nOrder, nRow As Integer

        'see if the primary defined cutlist index has been made
        dvTempData = GetDataView("select * from sys.indexes where object_id = (select object_id from sys.objects where name = 'CUTLIST')", DataDB, "", True)
        ' sys.indexes lists every index row for the CUTLIST table, including its base heap or
        ' clustered entry. Exactly two rows is taken as the state that still needs the OrderID
        ' indexes. Trace: two rows, then IX_Cutlist2 is created and the count becomes three.
        ' IX_CUTLIST, created further down, makes it four. Either count skips this block on later
        ' calls.
        If dvTempData.Count = 2 Then
            'need to make default index
            ExecuteSQL("CREATE INDEX IX_Cutlist2 ON Cutlist (OrderID)", DataDB)
            ' The FabData index rides on the same CUTLIST count. It is created only together with
            ' the Cutlist one and is never checked on its own.
            ExecuteSQL("CREATE INDEX IX_FabData2 ON FabData (OrderID)", DataDB)
        End If

        'create tables in database
        dvTempData = GetDataView("SELECT * FROM SYS.TABLES", DataDB, "", True)
        ' Sorting on name lets Find do a key lookup on the table name; Find returns -1 when no row
        ' matches. This list is a snapshot taken once. Tables created below are not added to it,
        ' and none of the checks below looks up a table made earlier in the same call.
        dvTempData.Sort = "name"

        'add offloader tables
        If OffloaderSystem = True Then
            ' The conveyor calibration table is made only on offloader systems. Machines without
            ' that flag never get it, so code reading it must be gated the same way.
            If dvTempData.Find("CalibrateConveyorUL") = -1 Then
                ExecuteSQL("CREATE TABLE [dbo].[CalibrateConveyorUL]([PKey] int primary key IDENTITY(1,1) NOT NULL, [ConveyorNumber] [int] NULL, [SawToConveyorStart] [real] NULL, [SawToConveyorEnd] [real] NULL)", DataDB)
            End If
        End If

        'add carousel tables
        If bRobot = True Then
            'carousel library
            If dvTempData.Find("CarouselLibrary") = -1 Then
                ' The four tables in this block are created only when bRobot is set. The
                ' Unavailable columns added to two of them at the end of the sub sit under the
                ' same flag, so those later queries always find their tables.
                ExecuteSQL("CREATE TABLE [dbo].[CarouselLibrary]([PKey] int primary key IDENTITY(1,1) NOT NULL, [LocationNumber] [int] NULL, [ToolID] [int] NULL, [ToolName] [nvarchar](50) NULL)", DataDB)
            End If

            'drill assignment 
            If dvTempData.Find("DrillAssignments") = -1 Then
                ' The named DEFAULT constraints give Crossed and ToolID a value of 0 on inserts
                ' that omit them. A second DrillAssignments create would clash on these constraint
                ' names, which the Find check avoids.
                ExecuteSQL("CREATE TABLE [dbo].[DrillAssignments]([PKey] int primary key IDENTITY(1,1) NOT NULL, [Drill] [nvarchar](50) NULL, [ToolName] [nvarchar](50) NULL, [Crossed] [bit] NULL CONSTRAINT [DF_DrillAssignments_Crossed]  DEFAULT ((0)), [ToolID] [int] NULL CONSTRAINT [DF_DrillAssignments_ToolID]  DEFAULT ((0)))", DataDB)
            End If

            'robot slide positions
            If dvTempData.Find("RobotSlidePositions") = -1 Then
                ExecuteSQL("CREATE TABLE [dbo].[RobotSlidePositions]([Pkey] [int] primary Key IDENTITY(1,1) NOT NULL, [Motor_Number] [smallint] NOT NULL, [Motor_Name] [nvarchar](20) NULL, [Position] [real] NOT NULL, [LoadType] [nvarchar](20) NOT NULL, [MachineNumber] [int] NULL)", DataDB)
            End If

            'create robot offset table
            If dvTempData.Find("RobotOffsets") = -1 Then
                ' MachineNumber and the X, Y and Z offsets default to 0 on insert. Location is
                ' free text with no default.
                ExecuteSQL("CREATE TABLE [dbo].[RobotOffsets]([PKey] int primary key IDENTITY(1,1) NOT NULL, [Location] [nvarchar](50) NULL, [MachineNumber] [int] NULL DEFAULT ((0)), [X] [Real] NULL DEFAULT ((0)), [Y] [Real] NULL DEFAULT ((0)), [Z] [Real] NULL DEFAULT ((0)))", DataDB)
            End If
        End If

        'create motion log table
        If dvTempData.Find("MotionLog") = -1 Then
            ' The create lists only the base columns. ToolIndex and SawToDrillOffset are added by
            ' the MotionLog checks near the end, so a freshly created table gets them in the same
            ' run.
            ExecuteSQL("CREATE TABLE MotionLog (ID int primary key IDENTITY(1,1),TimeOfMove datetime,OrderName nvarchar(50),PartName nvarchar(50),MotorName nvarchar(50),AxisName nvarchar(50),Position real,IsDual bit,ScreenName nvarchar(50))", DataDB)
        End If

        'create log table for jobs
        If dvTempData.Find("JobTimeLog") = -1 Then
            ' Finish and SecondsTaken are already in the create, so their later ADD checks skip on
            ' a new table. Complete is not, and is added in the same run by the JobTimeLog checks.
            ExecuteSQL("CREATE TABLE JobTimeLog (ID int primary key IDENTITY(1,1),OrderID int,OrderName nvarchar(50),PartName nvarchar(50),Finish nvarchar(50),StartTime datetime,EndTime datetime,TimeTaken nvarchar(50),Quantity int,SecondsTaken int,Length real)", DataDB)
        End If

        'all clearance accessibility
        If dvTempData.Find("ClearanceSettings") = -1 Then
            ExecuteSQL("CREATE TABLE ClearanceSettings (ID int primary key IDENTITY(1,1),Level nvarchar(50),Accessible nvarchar(MAX),Inaccessible nvarchar(MAX))", DataDB)
        End If

        'create for saving information on input clamp screen
        If dvTempData.Find("CalibrateDrillsSettings") = -1 Then
            ' The create already includes CutLength and SawSetting but not Quantity. On a new
            ' table the later check therefore adds Quantity and sets it to 1; the table has no
            ' rows yet, so that update touches nothing.
            ExecuteSQL("CREATE TABLE CalibrateDrillsSettings (ID int primary key IDENTITY(1,1),TopOn bit,TopTool nvarchar(25),TopChuck nvarchar(25),TopTap bit,TopX real,TopY real,TopZ real,TopDepth real,FrontOn bit,FrontTool nvarchar(25),FrontChuck nvarchar(25),FrontTap bit,FrontX real,FrontY real,FrontZ real,FrontDepth real,BottomOn bit,BottomTool nvarchar(25),BottomChuck nvarchar(25),BottomTap bit,BottomX real,BottomY real,BottomZ real,BottomDepth real,BackOn bit,BackTool nvarchar(25),BackChuck nvarchar(25),BackTap bit,BackX real,BackY real,BackZ real,BackDepth real,PartLength real,PartHeight real,PartDepth real,IPlaneTop real,IPlaneFront real,IPlaneBottom real,IPlaneBack real,CutLength real,SawSetting int,Trim real)", DataDB)
        End If

        'create users table
        If dvTempData.Find("Users") = -1 Then
            ' The table starts empty. The Users section below inserts a default user when it finds
            ' no rows and adds the name, email and photo columns, so a new table ends the run with
            ' both.
            ExecuteSQL("CREATE TABLE Users (PKey int primary key IDENTITY(1,1),UserID nvarchar(25),Password nvarchar(25),ClearanceLevel nvarchar(25))", DataDB)
        End If

        'create Fab Log table
        If dvTempData.Find("FabLog") = -1 Then
            ' FabLog's create lacks CutlistID, Batch, Barcode, Sent, DontRetract and Tool. Those
            ' come from the FabLog checks below in this same call.
            ExecuteSQL("CREATE TABLE FabLog (ID int primary key IDENTITY(1,1),[Pusher Position] real,Type nvarchar(50),Location nvarchar(25),Angle real,XPosition real,YPosition real,ZPosition real,YShift real,Height real,Width real,[C-Diameter] real,DrillDepth real,StickEnd nvarchar(25),FabCode nvarchar(25),IsComplete bit,HasCollision nvarchar(25),StartTime nvarchar(50),EndTime nvarchar(50),[T-Diameter] real,TimeTaken time(7),PartName nvarchar(250),PartFinish nvarchar(250),JobName nvarchar(250))", DataDB)
        End If

        'create color menu table
        If dvTempData.Find("ColorMenu") = -1 Then
            ExecuteSQL("CREATE TABLE ColorMenu (ID int primary key IDENTITY(1,1),PartName nvarchar(50),Finish nvarchar(50),SortOrder int,Color nvarchar(50),Caption nvarchar(50))", DataDB)
        End If

        'create label settings table
        If dvTempData.Find("Labels") = -1 Then
            ' Labels holds one row per label. The three detail tables below point back to it
            ' through LabelID, and the sample label created near the end is stored in it.
            ExecuteSQL("CREATE TABLE Labels (ID int primary key IDENTITY(1,1),LabelName nvarchar(50))", DataDB)
        End If

        ' LabelDetails, LabelFields and LabelBarcodes are each checked and created on their own,
        ' so a database missing only one of them gets just that one.
        If dvTempData.Find("LabelDetails") = -1 Then
            ExecuteSQL("CREATE TABLE LabelDetails (ID int primary key IDENTITY(1,1),LabelID int,FormWidth int,FormLength int,Speed int,Density int,Direction nvarchar(25))", DataDB)
        End If

        If dvTempData.Find("LabelFields") = -1 Then
            ' IsBarcode, FieldTable, Delimiter, FracDec and FieldGUID are not in this create. They
            ' are added by the LabelFields checks later in the run.
            ExecuteSQL("CREATE TABLE LabelFields (ID int primary key IDENTITY(1,1),LabelID int,FieldName nvarchar(50),Horizontal int,Vertical int,Rotation int,Font int,HSize int,VSize int,Image nvarchar(25),TestData nvarchar(50))", DataDB)
        End If

        If dvTempData.Find("LabelBarcodes") = -1 Then
            ' LabelFieldID and FieldGUID are added later by the LabelBarcodes checks, not here.
            ExecuteSQL("CREATE TABLE LabelBarcodes (ID int primary key IDENTITY(1,1),LabelID int,BarcodeName nvarchar(50),Horizontal int,Vertical int,Rotation int,Barcode int,Bar int,WideBar int,Height int,Text nvarchar(25),TestData nvarchar(50))", DataDB)
        End If

        'create totals log table
        If dvTempData.Find("TotalsLog") = -1 Then
            ExecuteSQL("CREATE TABLE TotalsLog (ID int primary key IDENTITY(1,1),PatternsCompleted int,TotalYield real,CutsCompleted int,PartsCreated int,ManualCuts int)", DataDB)
        End If

        If dvTempData.Find("QCLog") = -1 Then
            ' MeasuredLength, ExpectedLength and CutlistID are added later by the QCLog checks. A
            ' new table therefore gets them in the same call.
            ExecuteSQL("CREATE TABLE QCLog (ID int primary key IDENTITY(1,1),UserID nvarchar(25),JobName nvarchar(250),Batch nvarchar(100),PartName nvarchar(100),Time datetime)", DataDB)
        End If

        If dvTempData.Find("ToolIndexLog") = -1 Then
            ExecuteSQL("CREATE TABLE ToolIndexLog (ID int primary key IDENTITY(1,1),MotorNumber int,MotorName nvarchar(250),Value real,Time datetime)", DataDB)
        End If

        If dvTempData.Find("StockLog") = -1 Then
            ExecuteSQL("CREATE TABLE StockLog (ID int primary key IDENTITY(1,1),Name nvarchar(250),Finish nvarchar(250),Count int,Since datetime,CompanyName nvarchar(250),UMID nvarchar(250))", DataDB)
        End If

        'gasket sync file
        If dvTempData.Find("GasketSync") = -1 Then
            ExecuteSQL("CREATE TABLE GasketSync (ID int primary key IDENTITY(1,1),OrderName nvarchar(250),Barcode nvarchar(250),PartName nvarchar(250),FrameName nvarchar(250),FrameSet nvarchar(250),PartFunction nvarchar(250),MaterialFlow nvarchar(250),Gasket1 nvarchar(250),Gasket2 nvarchar(250),Gasket3 nvarchar(250),Length real,CutlistID int,PatternGUID uniqueidentifier)", DataDB)
        End If

        'add estop toggle table 
        If dvTempData.Find("EstopResume") = -1 Then
            ExecuteSQL("CREATE TABLE EstopResume (ID int primary key IDENTITY(1,1),PatternNumber int,PatternDetailsID int,PatternRow int,OrderID int,PartName nvarchar(250),Finish nvarchar(250),CurrentPartLength real,Patterns image,PatternDetails image,SquareFeed real,MiterFeed real,BevelFeed real,FabList image)", DataDB)
        End If

        'create merge profile profiles
        If dvTempData.Find("MergeProfiles") = -1 Then
            ' Both merge tables are created only when MergeProfiles is missing. A database that
            ' already has MergeProfiles but lacks MergeProfileDetails is left unchanged here.
            ExecuteSQL("CREATE TABLE MergeProfiles (ID int primary key IDENTITY(1,1),ProfileName nvarchar(50),FileExtension nvarchar(25),Delimiter nvarchar(25),SkipHeader bit,MachineIdentifier nvarchar(50))", DataDB)
            ExecuteSQL("CREATE TABLE MergeProfileDetails (ID int primary key IDENTITY(1,1),MergeProfileID int,ColumnName nvarchar(50),ColumnNumber nvarchar(25),Description nvarchar(100))", DataDB)

            ' Runs only after both merge tables exist, and only on the call that created them, so
            ' the starting profiles are written once.
            CreateNewMergeProfiles()
        End If

        If dvTempData.Find("UniqueFabsChangeLog") = -1 Then
            ExecuteSQL("CREATE TABLE UniqueFabsChangeLog (ID int primary key IDENTITY(1,1),OrderID int,UniqueFabID uniqueidentifier,ColumnName nvarchar(250),OldValue nvarchar(MAX),NewValue nvarchar(MAX),DateModified datetime)", DataDB)
        End If

        'load rack information
        If dvTempData.Find("Racks") = -1 Then
            ' These locals exist only for the one-time build of Racks and RackDetails. The block
            ' runs only on the call that finds the Racks table missing.
            Dim FabDB2 As DataCls
            Dim drRack1, drRack2 As DataRow
            Dim dvRacks, dvChk, dvFinish As DataView
            Dim bHasParts, bHasFinish As Boolean
            Dim prtIdx, fnIdx, partIdx, nPart, nFinish As Integer

            ' Both tables must exist before FixRacks and the two DataCls objects below, which
            ' select from Racks and RackDetails.
            ExecuteSQL("CREATE TABLE Racks (ID int primary key IDENTITY(1,1),Name nvarchar(MAX),Type nvarchar(25),Capacity nvarchar(100))", DataDB)
            ExecuteSQL("CREATE TABLE RackDetails (ID int primary key IDENTITY(1,1),RackID int,PartName nvarchar(MAX),Finish nvarchar(MAX),MinLength real,MaxLength real)", DataDB)

            ' Called after the empty tables are made and before the RackNames view is read, so any
            ' changes it makes are seen by the loop below.
            FixRacks()

            'now cycle through racks and all data onto database
            FabDB2 = New DataCls("SELECT * FROM Racks", DataDB, True, True, True)
            ' Saving a Racks row raises RowUpdated on FabDB2's adapter, which this handler
            ' receives. The details rows below copy drRack1("ID") right after AddRow, so they rely
            ' on the ID being present when AddRow returns.
            AddHandler FabDB2.DA.RowUpdated, AddressOf OnRowUpdated_ID
            ' RackDetails rows are added without a handler; nothing reads their IDs afterwards.
            FabDB = New DataCls("SELECT * FROM RackDetails", DataDB, True, True, True)

            'get full list of newly updated racks in from the view
            dvRacks = GetDataView("SELECT * FROM RackNames", DataDB, "", True)
            ' Each RackNames row becomes one Racks row plus one or more RackDetails rows. Which
            ' details are written depends on that rack's entries in AcceptRackItems.
            For prtIdx = 0 To dvRacks.Count - 1
                'make rack entry into racks
                drRack1 = FabDB2.DT.NewRow
                drRack1("Name") = dvRacks(prtIdx)("RACKNAME")
                drRack1("Type") = dvRacks(prtIdx)("RACKTYPE")
                ' Missing counts are read as 0 by NullCheckNum, so a null in either factor gives
                ' capacity 0. Example: PartsPerBin 4 and NoBins 10 store 40; PartsPerBin 4 with
                ' NoBins null stores 0.
                drRack1("Capacity") = NullCheckNum(dvRacks(prtIdx)("PartsPerBin"), 0) * NullCheckNum(dvRacks(prtIdx)("NoBins"), 0)
                ' Saved now, not at the end, so the new rack's ID exists before the details rows
                ' copy it into RackID.
                FabDB2.AddRow(drRack1)

                'get list of accept racks on briteXL rack for this row
                dvChk = GetDataView("SELECT * FROM AcceptRackItems WHERE RackID = " & dvRacks(prtIdx)("PKey"), DataDB, "", True)

                'check for accepting all parts 
                bHasParts = False
                bHasFinish = False
                ' The filter narrows the one fetched result to the part rules of this rack. It
                ' avoids a second query for the same rack.
                dvChk.RowFilter = "AcceptCategory = 'PARTS'"
                If dvChk.Count = 0 Then
                    bHasParts = True
                Else
                    ' Only the first PARTS row is compared with "ALL". When it matches, the rack
                    ' accepts every part even if more PARTS rows follow. No PARTS rows at all also
                    ' means every part.
                    If dvChk(0)("AcceptItem") = "ALL" Then bHasParts = True
                End If

                'check for accepting all finishes
                dvChk.RowFilter = "AcceptCategory = 'FINISH'"
                If dvChk.Count = 0 Then
                    bHasFinish = True
                Else
                    ' Same rule for finishes: no FINISH rows, or a first FINISH row of "ALL",
                    ' means the rack accepts any finish.
                    If dvChk(0)("AcceptItem") = "ALL" Then bHasFinish = True
                End If
                ' Clears the filter so each branch below starts from the full result and sets only
                ' the category it needs.
                dvChk.RowFilter = ""

                ' Four cases give the details rows. All parts and all finishes give one ANY/ANY
                ' row. All parts with listed finishes give one row per finish. Listed parts with
                ' all finishes give one row per part. Both listed give every part-finish pair.
                ' Every row copies the rack's MinSize and MaxSize.
                If bHasParts And bHasFinish Then
                    'add one row
                    drRack2 = FabDB.DT.NewRow
                    ' RackID links each detail row to the Racks row saved just above. The literal
                    ' "ANY" stands for any part or finish, and the OrderName column added at the
                    ' end of the sub is filled the same way.
                    drRack2("RackID") = drRack1("ID")
                    drRack2("PartName") = "ANY"
                    drRack2("Finish") = "ANY"
                    drRack2("MinLength") = dvRacks(prtIdx)("MinSize")
                    drRack2("MaxLength") = dvRacks(prtIdx)("MaxSize")
                    FabDB.AddRow(drRack2)
                ElseIf bHasParts And Not bHasFinish Then
                    'only has parts so accept any parts but that finish
                    dvChk.RowFilter = "AcceptCategory = 'FINISH'"
                    ' One detail row per accepted finish, each with part "ANY". Example: finishes
                    ' WHITE and BRONZE give two rows, ANY/WHITE and ANY/BRONZE.
                    For fnIdx = 0 To dvChk.Count - 1
                        drRack2 = FabDB.DT.NewRow
                        drRack2("RackID") = drRack1("ID")
                        drRack2("PartName") = "ANY"
                        drRack2("Finish") = dvChk(fnIdx)("AcceptItem")
                        drRack2("MinLength") = dvRacks(prtIdx)("MinSize")
                        drRack2("MaxLength") = dvRacks(prtIdx)("MaxSize")
                        FabDB.AddRow(drRack2)
                    Next
                ElseIf Not bHasParts And bHasFinish Then
                    'only has finish so accept those parts in any finish
                    dvChk.RowFilter = "AcceptCategory = 'PARTS'"
                    ' One detail row per accepted part, each with finish "ANY".
                    For partIdx = 0 To dvChk.Count - 1
                        drRack2 = FabDB.DT.NewRow
                        drRack2("RackID") = drRack1("ID")
                        drRack2("PartName") = dvChk(partIdx)("AcceptItem")
                        drRack2("Finish") = "ANY"
                        drRack2("MinLength") = dvRacks(prtIdx)("MinSize")
                        drRack2("MaxLength") = dvRacks(prtIdx)("MaxSize")
                        FabDB.AddRow(drRack2)
                    Next
                Else
                    'add one part for each combination
                    dvFinish = GetDataView("SELECT * FROM AcceptRackItems WHERE AcceptCategory = 'FINISH' AND RackID = " & dvRacks(prtIdx)("RackID"), DataDB, "", True)
                    ' The finishes come from a separate query held in dvFinish, so dvChk can stay
                    ' filtered to parts while the nested loops run. Example: 2 parts and 3
                    ' finishes give 2 × 3 = 6 detail rows for this rack.
                    dvChk.RowFilter = "AcceptCategory = 'PARTS'"
                    For nPart = 0 To dvChk.Count - 1
                        For nFinish = 0 To dvFinish.Count - 1
                            drRack2 = FabDB.DT.NewRow
                            drRack2("RackID") = drRack1("ID")
                            drRack2("PartName") = dvChk(nPart)("AcceptItem")
                            drRack2("Finish") = dvFinish(nFinish)("AcceptItem")
                            drRack2("MinLength") = dvRacks(prtIdx)("MinSize")
                            drRack2("MaxLength") = dvRacks(prtIdx)("MaxSize")
                            FabDB.AddRow(drRack2)
                        Next
                    Next
                End If
                PrintDataTable(FabDB.DT)
                PrintDataRowView(dvRacks(prtIdx))
            Next
            ' The handler is detached before FabDB2 is disposed. Both DataCls objects are then
            ' released, and FabDB is not used again in this sub.
            RemoveHandler FabDB2.DA.RowUpdated, AddressOf OnRowUpdated_ID
            FabDB2.Dispose()
            FabDB2 = Nothing
            FabDB.Dispose()
            FabDB = Nothing
        End If

        ' The table-name snapshot has no more use. The variable is reused later for the IX_CUTLIST
        ' index lookup and the manufacturer lookup.
        dvTempData.Dispose
        dvTempData = Nothing

        'make sure output column is setup correctly
        dvCWR = GetDataView("SELECT * FROM Outputs WHERE (PKey = -1)", DataDB, "", True)
        ' Older layouts named this column MachineType. The rename keeps its values. It must run
        ' before the Outputs MachineNumber check further down; otherwise that check would add a
        ' second, new MachineNumber column and fill it with the current machine number.
        If dvCWR.Table.Columns.Contains("MachineType") Then
            If Not dvCWR.Table.Columns.Contains("MachineNumber") Then
                'change the name of the column
                ExecuteSQL("EXEC sp_RENAME 'Outputs.MachineType' , 'MachineNumber', 'COLUMN'", DataDB)
            Else
            End If
        End If
        dvCWR.Dispose
        dvCWR = Nothing

        ' Same rename for Inputs. It happens before the Inputs MachineNumber check later, for the
        ' same reason.
        dvInputs = GetDataView("SELECT * FROM Inputs WHERE (PKey = -1)", DataDB, "", True)
        If dvInputs.Table.Columns.Contains("MachineType") Then
            If Not dvInputs.Table.Columns.Contains("MachineNumber") Then
                'change the name of the column
                ExecuteSQL("EXEC sp_RENAME 'Inputs.MachineType' , 'MachineNumber', 'COLUMN'", DataDB)
            Else
            End If
        End If
        dvInputs.Dispose
        dvInputs = Nothing

        'make sure FabLog table has newer rows added
        dvFabTick = GetDataView("SELECT * FROM FabLog WHERE (ID = -1)", DataDB, "", True)
        ' CutlistID stands in for the three columns added with it. A table that has CutlistID is
        ' taken to have Batch and Barcode as well.
        If Not dvFabTick.Table.Columns.Contains("CutlistID") Then
            AlterDatabaseTable("ALTER TABLE [FabLog] ADD CutlistID int, Batch nvarchar(50), Barcode nvarchar(50)", DataDB)
        End If
        If Not dvFabTick.Table.Columns.Contains("Sent") Then
            AlterDatabaseTable("ALTER TABLE [FabLog] ADD Sent bit", DataDB)
        End If
        If Not dvFabTick.Table.Columns.Contains("DontRetract") Then
            AlterDatabaseTable("ALTER TABLE [FabLog] ADD DontRetract bit", DataDB)
        End If
        If Not dvFabTick.Table.Columns.Contains("Tool") Then
            AlterDatabaseTable("ALTER TABLE [FabLog] ADD Tool nvarchar(100)", DataDB)
        End If
        dvFabTick.Dispose
        dvFabTick = Nothing

        dvKlook = GetDataView("SELECT * FROM CalibrateDrillsSettings WHERE (ID = -1)", DataDB, "", True)
        If Not dvKlook.Table.Columns.Contains("CutLength") Then
            AlterDatabaseTable("ALTER TABLE [CalibrateDrillsSettings] ADD CutLength REAL", DataDB)
        End If
        If Not dvKlook.Table.Columns.Contains("SawSetting") Then
            AlterDatabaseTable("ALTER TABLE [CalibrateDrillsSettings] ADD SawSetting int", DataDB)
        End If
        ' A nullable new column starts NULL in existing rows, so the update sets every existing
        ' row to 1.
        If Not dvKlook.Table.Columns.Contains("Quantity") Then
            AlterDatabaseTable("ALTER TABLE [CalibrateDrillsSettings] ADD Quantity int", DataDB)
            ExecuteSQL("UPDATE CalibrateDrillsSettings SET Quantity = 1", DataDB)
        End If
        dvKlook.Dispose
        dvKlook = Nothing

        'make sure pulllist table has newer columns added
        dvPlanks = GetDataView("SELECT * FROM PullList WHERE (PKey = -1)", DataDB, "", True)
        ' Only the column list is needed; PullList rows are not read.
        If Not dvPlanks.Table.Columns.Contains("CutlistID") Then
            AlterDatabaseTable("ALTER TABLE [PullList] ADD CutlistID int", DataDB)
        End If
        dvPlanks.Dispose
        dvPlanks = Nothing

        'make sure motor settings rows show correct machine number and new YOffset for buildup assembly
        dvMotorSettings = GetDataView("SELECT * FROM MotorSettings WHERE (PKey = -1)", DataDB, "", True)
        ' The MachineNumber column marks whether this older MotorSettings layout was already
        ' upgraded. On machines without a miter, the rows named stroke and angle are found first
        ' and deleted once the columns are added.
        If Not dvMotorSettings.Table.Columns.Contains("MachineNumber") Then
            If bHasMiter = False Then
                dvMotorSettings.Dispose()
                ' The schema-only view is swapped for the full table so Find can search motor
                ' names. The later Contains checks still work, because the full view has the same
                ' columns.
                dvMotorSettings = GetDataView("SELECT * FROM MotorSettings", DataDB, "", True)
                dvMotorSettings.Sort = "motor_name"
                nCutListRow = dvMotorSettings.Find("stroke")
                ' Find returns a position in the sorted view. That position is replaced by the
                ' row's PKey so the DELETE can target it by key. Example: stroke at position 3
                ' with PKey 17 leaves nCutListRow = 17.
                If nCutListRow <> -1 Then nCutListRow = dvMotorSettings(nCutListRow)("PKey")
                nAngleRow = dvMotorSettings.Find("angle")
                If nAngleRow <> -1 Then nAngleRow = dvMotorSettings(nAngleRow)("PKey")
            End If
            ' Added before the deletes and the update so that the update can write MachineNumber.
            ' When bHasMiter is True both variables are still -1 and no rows are deleted.
            AlterDatabaseTable("ALTER TABLE [MotorSettings] ADD MachineNumber REAL, YOffset REAL", DataDB)
            If nCutListRow <> -1 Then
                ExecuteSQL("DELETE FROM MotorSettings WHERE PKey = " & nCutListRow, DataDB)
            End If
            If nAngleRow <> -1 Then
                ExecuteSQL("DELETE FROM MotorSettings WHERE PKey = " & nAngleRow, DataDB)
            End If
            ' Every remaining row takes the integer value of RhinoVersion as its machine number.
            ' Other tables get the same value when their MachineNumber columns are added.
            ExecuteSQL("UPDATE MotorSettings SET MachineNumber = " & CInt(RhinoVersion), DataDB)
        End If

        If Not dvMotorSettings.Table.Columns.Contains("HasAbsoluteEncoder") Then
            AlterDatabaseTable("ALTER TABLE [MotorSettings] ADD HasAbsoluteEncoder bit", DataDB)

            ' After adding the column, every row is set to 0. For the listed RhinoVersion values,
            ' rows named angle or bevelangle are then set to 1.
            Select Case RhinoVersion
                Case RV.v1350, RV.v545_2, RV.v1650, RV.v9600, RV.v9600FS, RV.v9700, RV.v9700FS
                    ExecuteSQL("UPDATE MotorSettings SET HasAbsoluteEncoder = 0", DataDB)
                    ExecuteSQL("UPDATE MotorSettings SET HasAbsoluteEncoder = 1 WHERE motor_name = 'angle' or motor_name = 'bevelangle'", DataDB)
                Case Else
                    ExecuteSQL("UPDATE MotorSettings SET HasAbsoluteEncoder = 0", DataDB)
            End Select
        End If

        If Not dvMotorSettings.Table.Columns.Contains("CalibrationTorque") Then
            ' A DEFAULT on a nullable added column applies only to later inserts, so existing rows
            ' keep NULL here. Later columns pair the same kind of ADD with an UPDATE to fill
            ' existing rows.
            AlterDatabaseTable("ALTER TABLE [MotorSettings] ADD CalibrationTorque real DEFAULT(0)", DataDB)
        End If

        If Not dvMotorSettings.Table.Columns.Contains("AutoCalibrationPosition") Then
            AlterDatabaseTable("ALTER TABLE [MotorSettings] ADD AutoCalibrationPosition real DEFAULT(0)", DataDB)
            ' Fills existing rows, which the DEFAULT(0) on a nullable column would leave NULL.
            ExecuteSQL("UPDATE MotorSettings SET AutoCalibrationPosition = 0", DataDB)
        End If

        If Not dvMotorSettings.Table.Columns.Contains("UnloaderOutsidePos") Then
            AlterDatabaseTable("ALTER TABLE [MotorSettings] ADD UnloaderOutsidePos real", DataDB)
            ExecuteSQL("UPDATE MotorSettings SET UnloaderOutsidePos = 0", DataDB)
        End If
        ' These MotorSettings checks all read the one view fetched before any of them ran,
        ' including the possibly swapped full view.
        dvMotorSettings.Dispose
        dvMotorSettings = Nothing

        'make sure outputs rows show correct machine number
        dvCurSpindle = GetDataView("SELECT * FROM Outputs WHERE (PKey = -1)", DataDB, "", True)
        If Not dvCurSpindle.Table.Columns.Contains("MachineNumber") Then
            AlterDatabaseTable("ALTER TABLE [Outputs] ADD MachineNumber REAL", DataDB)
            ' Existing output rows take the current machine's number, as MotorSettings rows do.
            ExecuteSQL("UPDATE Outputs SET MachineNumber = " & CInt(RhinoVersion), DataDB)
        End If
        If Not dvCurSpindle.Table.Columns.Contains("OutputType") Then
            AlterDatabaseTable("ALTER TABLE [Outputs] ADD OutputType nvarchar(25), Rev3Number int", DataDB)
            ' Runs only after OutputType and Rev3Number exist, and only on the call that adds
            ' them.
            SetOutputTypes()
        End If
        If Not dvCurSpindle.Table.Columns.Contains("HighSpeedSpindleIO") Then
            ' Adding a NOT NULL column with a default fills existing rows with that default. The
            ' update then sets them to 0 again explicitly.
            AlterDatabaseTable("ALTER TABLE [Outputs] ADD HighSpeedSpindleIO BIT NOT NULL DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE Outputs SET HighSpeedSpindleIO = 0", DataDB)
        End If
        dvCurSpindle.Dispose
        dvCurSpindle = Nothing

        'make sure users table shows newer columns
        dvUsers = GetDataView("SELECT * FROM Users", DataDB, "", True)
        ' An empty Users table gets one starting user with clearance level 5.
        If dvUsers.Count = 0 Then
            ExecuteSQL("INSERT INTO Users (UserID, Password, ClearanceLevel) VALUES ('11111','11111','5')", DataDB)
        End If
        If Not dvUsers.Table.Columns.Contains("FirstName") Then
            ' FirstName marks the whole group of four columns. If it is present, LastName, Email
            ' and PhotoLocation are assumed present too.
            AlterDatabaseTable("ALTER TABLE [Users] ADD FirstName nvarchar(50), LastName nvarchar(50), Email nvarchar(50), PhotoLocation nvarchar(250)", DataDB)
        End If

        dvUsers.Dispose
        dvUsers = Nothing

        dvCsv = GetDataView("SELECT * FROM Extrusion WHERE (PKey = -1)", DataDB, "", True)

        'make sure extrusion table has been populated with newer rows
        If Not dvCsv.Table.Columns.Contains("LabelOffset") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD LabelOffset REAL, Multiplier int, LabelQuantity REAL, MatchPart nvarchar(50), Multiples REAL", DataDB)
        End If
        If Not dvCsv.Table.Columns.Contains("ALOffset") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD ALOffset REAL DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE Extrusion SET ALOffset = 0", DataDB)
        End If
        If Not dvCsv.Table.Columns.Contains("BevelFeed") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD BevelFeed REAL", DataDB)
        End If
        If Not dvCsv.Table.Columns.Contains("MiterFeed") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD MiterFeed REAL", DataDB)
            ' Each existing row copies its own StrokeSpeed. Example: a row with StrokeSpeed 20
            ' gets MiterFeed 20, and a NULL StrokeSpeed gives a NULL MiterFeed.
            ExecuteSQL("UPDATE Extrusion SET MiterFeed = StrokeSpeed", DataDB)
        End If
        If Not dvCsv.Table.Columns.Contains("SortOrder") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD SortOrder int", DataDB)
        End If
        If Not dvCsv.Table.Columns.Contains("CutSteps") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD CutSteps int", DataDB)
            ' Existing extrusions start with 1 cut step; new columns are otherwise NULL.
            ExecuteSQL("UPDATE Extrusion SET CutSteps = 1", DataDB)
        End If
        If Not dvCsv.Table.Columns.Contains("RollerTorque") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD RollerTorque real", DataDB)
            ExecuteSQL("UPDATE Extrusion SET RollerTorque = 10", DataDB)
        End If
        If Not dvCsv.Table.Columns.Contains("BottomRetract") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD BottomRetract real", DataDB)
            ExecuteSQL("UPDATE Extrusion SET BottomRetract = 0", DataDB)
        End If

        If Not dvCsv.Table.Columns.Contains("KerfAdd") Then
            ' The DEFAULT covers later inserts, and the UPDATE gives existing rows the same 0. The
            ' AccelMultiplier and DualMiterTrackOffset steps below follow the same pattern.
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD KerfAdd real DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE Extrusion SET KerfAdd = 0", DataDB)
        End If

        If Not dvCsv.Table.Columns.Contains("AccelMultiplier") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD AccelMultiplier real DEFAULT(1)", DataDB)
            ExecuteSQL("UPDATE Extrusion SET AccelMultiplier = 1", DataDB)
        End If

        If Not dvCsv.Table.Columns.Contains("DualMiterTrackOffset") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD DualMiterTrackOffset real DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE Extrusion SET DualMiterTrackOffset = 0", DataDB)
        End If

        If Not dvCsv.Table.Columns.Contains("CustomLabel") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD CustomLabel nvarchar(50)", DataDB)
        End If
        If Not dvCsv.Table.Columns.Contains("MatchFinish") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD MatchFinish nvarchar(50)", DataDB)
        End If

        If Not dvCsv.Table.Columns.Contains("IPLANEBOTTOM") Then
            ' IPLANEBOTTOM marks both columns added together.
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD IPLANEBOTTOM REAL, IPLANEBACK REAL", DataDB)
        End If

        If Not dvCsv.Table.Columns.Contains("TrimFeed") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD TrimFeed REAL", DataDB)
        End If

        If Not dvCsv.Table.Columns.Contains("UseEyeToMeasure") Then
            ' Existing rows are set to 0 because the nullable column's DEFAULT does not apply to
            ' them.
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD UseEyeToMeasure bit DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE Extrusion SET UseEyeToMeasure = 0", DataDB)
        End If

        If Not dvCsv.Table.Columns.Contains("UseUnloader") Then
            AlterDatabaseTable("ALTER TABLE [Extrusion] ADD UseUnloader bit", DataDB)
            ' Existing extrusions are set to 1. Rows inserted later without a value get NULL,
            ' since no DEFAULT is declared.
            ExecuteSQL("UPDATE Extrusion SET UseUnloader = 1", DataDB)
        End If

        dvCsv.Dispose
        dvCsv = Nothing

        'make sure labelfield table has the latest rows
        dvLabF = GetDataView("SELECT * FROM LabelFields WHERE (ID = -1)", DataDB, "", True)
        If Not dvLabF.Table.Columns.Contains("IsBarcode") Then
            AlterDatabaseTable("ALTER TABLE [LabelFields] ADD IsBarcode bit", DataDB)
        End If
        If Not dvLabF.Table.Columns.Contains("FieldTable") Then
            AlterDatabaseTable("ALTER TABLE [LabelFields] ADD FieldTable nvarchar(50)", DataDB)
        End If
        If Not dvLabF.Table.Columns.Contains("Delimiter") Then
            AlterDatabaseTable("ALTER TABLE [LabelFields] ADD Delimiter nvarchar(25)", DataDB)
        End If
        If Not dvLabF.Table.Columns.Contains("FracDec") Then
            AlterDatabaseTable("ALTER TABLE [LabelFields] ADD FracDec nvarchar(25)", DataDB)
        End If

        If Not dvLabF.Table.Columns.Contains("FieldGUID") Then
            AlterDatabaseTable("ALTER TABLE [LabelFields] ADD FieldGUID nvarchar(50)", DataDB)
        End If
        dvLabF.Dispose
        dvLabF = Nothing

        'makesure labelbarcodes table has latest rows
        dvLabB = GetDataView("SELECT * FROM LabelBarcodes WHERE (ID = -1)", DataDB, "", True)
        ' Same schema-only approach for LabelBarcodes; both columns are nullable and left empty.
        If Not dvLabB.Table.Columns.Contains("LabelFieldID") Then
            AlterDatabaseTable("ALTER TABLE [LabelBarcodes] ADD LabelFieldID int", DataDB)
        End If
        If Not dvLabB.Table.Columns.Contains("FieldGUID") Then
            AlterDatabaseTable("ALTER TABLE [LabelBarcodes] ADD FieldGUID nvarchar(50)", DataDB)
        End If
        dvLabB.Dispose
        dvLabB = Nothing

        'fix fab sequence table
        dvExport = GetDataView("SELECT * FROM FAB_SEQ WHERE (PKey = -1)", DataDB, "", True)
        ' The four FAB_SEQ columns are checked and added one at a time and stay NULL in existing
        ' rows.
        If Not dvExport.Table.Columns.Contains("CutlistID") Then
            AlterDatabaseTable("ALTER TABLE [FAB_SEQ] ADD CutlistID int", DataDB)
        End If
        If Not dvExport.Table.Columns.Contains("FabDataID") Then
            AlterDatabaseTable("ALTER TABLE [FAB_SEQ] ADD FabDataID int", DataDB)
        End If
        If Not dvExport.Table.Columns.Contains("TempID") Then
            AlterDatabaseTable("ALTER TABLE [FAB_SEQ] ADD TempID uniqueidentifier", DataDB)
        End If
        If Not dvExport.Table.Columns.Contains("CenterOffset") Then
            AlterDatabaseTable("ALTER TABLE [FAB_SEQ] ADD CenterOffset real", DataDB)
        End If
        dvExport.Dispose
        dvExport = Nothing

        'make sure merge info has some sort of barcode id
        dvMatch = GetDataView("SELECT * FROM MergeInfo WHERE (PKey = -1)", DataDB, "", True)
        If Not dvMatch.Table.Columns.Contains("F_Barcode") Then
            AlterDatabaseTable("ALTER TABLE [MergeInfo] ADD F_Barcode int", DataDB)
        End If
        If Not dvMatch.Table.Columns.Contains("F_StickID") Then
            AlterDatabaseTable("ALTER TABLE [MergeInfo] ADD F_StickID int", DataDB)
        End If
        If Not dvMatch.Table.Columns.Contains("F_FrameSet") Then
            ' F_FrameSet marks the five integer columns added together.
            AlterDatabaseTable("ALTER TABLE [MergeInfo] ADD F_FrameSet int, F_FrameName int, F_Panel int, F_Row int, F_Function int", DataDB)
        End If
        dvMatch.Dispose
        dvMatch = Nothing

        'fix pattern table
        dvPHes = GetDataView("SELECT * FROM PatternDetails WHERE (PKey = -1)", DataDB, "", True)
        If Not dvPHes.Table.Columns.Contains("Orientation") Then
            AlterDatabaseTable("ALTER TABLE [PatternDetails] ADD Orientation nvarchar(25)", DataDB)
        End If
        If Not dvPHes.Table.Columns.Contains("CutlistName") Then
            ' CutlistName is added at 50 characters. The length check near the end of the sub
            ' widens it to 100, in this same call if it was just added.
            AlterDatabaseTable("ALTER TABLE [PatternDetails] ADD CutlistName nvarchar(50), Batch nvarchar(50)", DataDB)
        End If
        If Not dvPHes.Table.Columns.Contains("LeadAngleType") Then
            ' LeadAngleType marks both angle-type columns. The other PatternDetails columns below
            ' are checked one by one.
            AlterDatabaseTable("ALTER TABLE [PatternDetails] ADD LeadAngleType nvarchar(25), TrailAngleType nvarchar(25)", DataDB)
        End If
        If Not dvPHes.Table.Columns.Contains("BIN_INFO") Then
            AlterDatabaseTable("ALTER TABLE [PatternDetails] ADD BIN_INFO nvarchar(25)", DataDB)
        End If
        If Not dvPHes.Table.Columns.Contains("ActualLAngle") Then
            AlterDatabaseTable("ALTER TABLE [PatternDetails] ADD ActualLAngle real, ActualTAngle real", DataDB)
        End If
        If Not dvPHes.Table.Columns.Contains("GripperDropoff") Then
            AlterDatabaseTable("ALTER TABLE [PatternDetails] ADD GripperDropoff real", DataDB)
        End If
        If Not dvPHes.Table.Columns.Contains("TrailingGap") Then
            AlterDatabaseTable("ALTER TABLE [PatternDetails] ADD TrailingGap real", DataDB)
        End If
        If Not dvPHes.Table.Columns.Contains("PartIDRow") Then
            AlterDatabaseTable("ALTER TABLE [PatternDetails] ADD PartIDRow int", DataDB)
        End If
        dvPHes.Dispose
        dvPHes = Nothing

        'add new fields in cutlist
        dvTempCutlist = GetDataView("SELECT * FROM Cutlist WHERE (PKey = -1)", DataDB, "", True)
        If Not dvTempCutlist.Table.Columns.Contains("ReinforcementCode") Then
            ' ReinforcementCode marks the whole group of ten columns added together. The next few
            ' Cutlist checks each guard a group, too.
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD ReinforcementCode nvarchar(50), WindowHeight nvarchar(50), WindowWidth nvarchar(50), ToolingCode nvarchar(100), ProductLine nvarchar(100), PartDescription nvarchar(50), Balance nvarchar(100), QASetting1 nvarchar(250), QASetting2 nvarchar(250), PartRouting nvarchar(100)", DataDB)
        End If
        If Not dvTempCutlist.Table.Columns.Contains("TopTool") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD TopTool nvarchar(50), FrontTool nvarchar(50), BottomTool nvarchar(50), BackTool nvarchar(50)", DataDB)
        End If
        If Not dvTempCutlist.Table.Columns.Contains("MaterialFlow") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD MaterialFlow nvarchar(50), CartNumber nvarchar(25), CartRow nvarchar(25), LeadAngleType nvarchar(25), TrailAngleType nvarchar(25)", DataDB)
        End If
        If Not dvTempCutlist.Table.Columns.Contains("IsRecut") Then
            ' A NOT NULL column with DEFAULT(0) fills existing rows with 0 as it is added, so no
            ' update follows.
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD IsRecut BIT NOT NULL DEFAULT(0)", DataDB)
        End If
        If Not dvTempCutlist.Table.Columns.Contains("TempID") Then
            ' TempID must exist before the IX_CUTLIST index is created on it later in the sub.
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD TempID uniqueidentifier", DataDB)
        End If
        If Not dvTempCutlist.Table.Columns.Contains("Skipped") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD Skipped BIT NOT NULL DEFAULT(0)", DataDB)
        End If
        If Not dvTempCutlist.Table.Columns.Contains("LockSetting") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD LockSetting nvarchar(50)", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("DrillLocation1A") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD DrillLocation1A nvarchar(50)", DataDB)
        End If
        If Not dvTempCutlist.Table.Columns.Contains("DrillLocation2A") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD DrillLocation2A nvarchar(50)", DataDB)
        End If
        If Not dvTempCutlist.Table.Columns.Contains("DrillLocation3A") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD DrillLocation3A nvarchar(50)", DataDB)
        End If
        If Not dvTempCutlist.Table.Columns.Contains("DrillLocation4A") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD DrillLocation4A nvarchar(50)", DataDB)
        End If

        If dvTempCutlist.Table.Columns.Contains("CutListName") Then
            ' Renames the old column in place, keeping its data. The widening near the end alters
            ' OrderLineWindow, so the rename must run first on databases still using the old name.
            AlterDatabaseTable("sp_rename 'Cutlist.CutListName', 'OrderLineWindow', 'COLUMN'", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("LinkID") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD LinkID int", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("OPTLength") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD OPTLength real", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("SortOrder") Then
            ' Existing rows get 0 so they match the DEFAULT applied to new inserts.
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD SortOrder int DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE Cutlist SET SortOrder = 0", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("IPlaneTop") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD IPlaneTop real, IPlaneFront real, IPlaneBottom real, IPlaneBack real", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("PartSortOrder") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD PartSortOrder int", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("Gasket1Length") Then
            ' Gasket1Length marks all six gasket columns. The length columns start at 50
            ' characters and are widened to 250 later in the same run.
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD Gasket1 nvarchar(250), Gasket2 nvarchar(250), Gasket3 nvarchar(250), Gasket1Length nvarchar(50), Gasket2Length nvarchar(50), Gasket3Length nvarchar(50)", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("DoorSide") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD DoorSide nvarchar(25)", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("StartPoint") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD StartPoint nvarchar(50)", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("DoorGUID") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD DoorGUID uniqueidentifier", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("GroupNo") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD GroupNo int", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("TempQty") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD TempQty int", DataDB)
        End If

        If Not dvTempCutlist.Table.Columns.Contains("DoorName") Then
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD DoorName nvarchar(250), Handing nvarchar(250), Locking nvarchar(250), Hinging nvarchar(250), Stile nvarchar(250)", DataDB)
        End If
        dvTempCutlist.Dispose
        dvTempCutlist = Nothing

        'make sure that the chuck library has a default flag
        dvDrop = GetDataView("SELECT * FROM ChuckLibrary2 WHERE PKey = -1", DataDB, "", True)
        If Not dvDrop.Table.Columns.Contains("IsDefault") Then
            ' NOT NULL DEFAULT(0) marks every existing chuck as not default.
            AlterDatabaseTable("ALTER TABLE [ChuckLibrary2] ADD IsDefault BIT NOT NULL DEFAULT(0)", DataDB)
        End If
        dvDrop.Dispose
        dvDrop = Nothing

        ExecuteSQL("UPDATE ChuckLibrary2 SET ChuckName = 'HSK4001' WHERE ChuckName = 'HSK4001'", DataDB)

        dvFLookup = GetDataView("SELECT * FROM FabData WHERE (PKey = -1)", DataDB, "", True)
        ' Runs on every call while the column exists. It does not check the current size, so the
        ' column is re-altered to NVARCHAR(MAX) each time.
        If dvFLookup.Table.Columns.Contains("PatternData") Then
            'pattern data column needs to accomodate more characters
            AlterDatabaseTable("ALTER TABLE [FabData] ALTER COLUMN PatternData NVARCHAR(MAX)", DataDB)
        End If

        'link fab data to the cutlist temp id
        If Not dvFLookup.Table.Columns.Contains("TempCutlistID") Then
            ' TempCutlistID must exist before the IX_FabData index is created on it later in the
            ' sub.
            AlterDatabaseTable("ALTER TABLE [FabData] ADD TempCutlistID uniqueidentifier", DataDB)
        End If

        'add column for iplane for bottom and back
        If Not dvFLookup.Table.Columns.Contains("BottomIPlane") Then
            AlterDatabaseTable("ALTER TABLE [FabData] ADD BottomIPlane real, BackIPlane real", DataDB)
        End If

        If Not dvFLookup.Table.Columns.Contains("Pocket") Then
            ' Pocket marks the group of seven columns. Steps has a nullable DEFAULT(1), so
            ' existing rows need the update that follows, while the NOT NULL bit columns are
            ' filled with 0 as they are added.
            AlterDatabaseTable("ALTER TABLE [FabData] ADD Steps int DEFAULT(1), Pocket nvarchar(25), Tap BIT NOT NULL DEFAULT(0), [2ndPass] BIT NOT NULL DEFAULT(0), UniqueFabID uniqueidentifier, Skip BIT NOT NULL DEFAULT(0), Clockwise BIT NOT NULL DEFAULT(0)", DataDB)

            ExecuteSQL("UPDATE FabData SET Steps = 1", DataDB)
            ExecuteSQL("UPDATE FabData SET Pocket = 'N/A'", DataDB)
            ' Existing fab rows with no Width, Height or Diameter get 0 so these fields hold
            ' numbers after the upgrade. Rows that already hold values are left unchanged.
            ExecuteSQL("UPDATE FabData SET Width = 0 WHERE Width IS NULL", DataDB)
            ExecuteSQL("UPDATE FabData SET Height = 0 WHERE Height IS NULL", DataDB)
            ExecuteSQL("UPDATE FabData SET Diameter = 0 WHERE Diameter IS NULL", DataDB)
        End If

        If Not dvFLookup.Table.Columns.Contains("SRaC") Then
            AlterDatabaseTable("ALTER TABLE [FabData] ADD SRaC bit NOT NULL DEFAULT(0)", DataDB)
        End If

        If Not dvFLookup.Table.Columns.Contains("SortOrder") Then
            AlterDatabaseTable("ALTER TABLE [FabData] ADD SortOrder nvarchar(25)", DataDB)
            ' Existing rows get the text N/A, the same filler used for Pocket.
            ExecuteSQL("UPDATE FabData SET SortOrder = 'N/A'", DataDB)
        End If

        If Not dvFLookup.Table.Columns.Contains("Speed") Then
            AlterDatabaseTable("ALTER TABLE [FabData] ADD Speed real", DataDB)
        End If

        If Not dvFLookup.Table.Columns.Contains("PartName") Then
            AlterDatabaseTable("ALTER TABLE [FabData] ADD PartName nvarchar(MAX), Batch nvarchar(MAX)", DataDB)
        End If

        If Not dvFLookup.Table.Columns.Contains("FlippedY") Then
            AlterDatabaseTable("ALTER TABLE [FabData] ADD FlippedY bit", DataDB)
        End If

        dvFLookup.Dispose
        dvFLookup = Nothing

        'make sure the cutlist tempid has a primary index
        dvTempData = GetDataView("SELECT * FROM sys.indexes WHERE (name='IX_CUTLIST')", DataDB, "", True)
        If dvTempData.Count = 0 Then
            ExecuteSQL("CREATE NONCLUSTERED INDEX [IX_CUTLIST] ON CUTLIST([TempID] ASC)", DataDB)
            ExecuteSQL("CREATE NONCLUSTERED INDEX [IX_FabData] ON FabData([TempCutlistID] ASC)", DataDB)
        End If
        dvTempData.Dispose
        dvTempData = Nothing

        dvDTLookup = GetDataView("SELECT * FROM Inputs WHERE PKey = -1", DataDB, "", True)
        If Not dvDTLookup.Table.Columns.Contains("MachineNumber") Then
            AlterDatabaseTable("ALTER TABLE [Inputs] ADD MachineNumber REAL", DataDB)
            ' Existing input rows take the current machine number, like Outputs and MotorSettings.
            ExecuteSQL("UPDATE Inputs SET MachineNumber = " & CInt(RhinoVersion), DataDB)
        End If

        If Not dvDTLookup.Table.Columns.Contains("InputType") Then
            AlterDatabaseTable("ALTER TABLE [Inputs] ADD InputType nvarchar(25), Rev3Number int", DataDB)
            ' Runs only after InputType and Rev3Number exist, and only on the call that adds them.
            SetInputTypes()
        End If
        If Not dvDTLookup.Table.Columns.Contains("HighSpeedSpindleIO") Then
            AlterDatabaseTable("ALTER TABLE [Inputs] ADD HighSpeedSpindleIO BIT NOT NULL DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE Inputs SET HighSpeedSpindleIO = 0", DataDB)
        End If

        dvDTLookup.Dispose
        dvDTLookup = Nothing

        'system settings table
        dvSysSettings = GetDataView("SELECT * FROM SystemSettings WHERE PKey = -1", DataDB, "", True)
        If Not dvSysSettings.Table.Columns.Contains("MachineNumber") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD MachineNumber REAL", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET MachineNumber = " & CInt(RhinoVersion), DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("DataSource") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD DataSource nvarchar(MAX)", DataDB)
            ' Existing rows point at the local computer's SQLEXPRESS named instance, built from
            ' the machine name at run time.
            ExecuteSQL("UPDATE SystemSettings SET DataSource = '" & My.Computer.Name & "\SQLEXPRESS'", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("QCType") Then
            ' QCType marks the three QC columns. QCEnabled already gets 0 from its NOT NULL
            ' default, and the update sets it again.
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD QCEnabled BIT NOT NULL DEFAULT(0), QCType nvarchar(50), QCAmount REAL", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET QCEnabled = 0", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("AskedEULA") Then
            ' AskedEULA marks both bit columns; the NOT NULL defaults fill existing rows with 0.
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD AskedEULA BIT NOT NULL DEFAULT(0), SendData BIT NOT NULL DEFAULT(0)", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("UMID") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UMID nvarchar(100)", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("LastVersion") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD LastVersion nvarchar(25)", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("CheckForUpdate") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD CheckForUpdate BIT NOT NULL DEFAULT(0)", DataDB)
            ' The NOT NULL default writes 0 during the ADD, and the update then switches existing
            ' rows to 1. New rows inserted later without a value still get 0.
            ExecuteSQL("UPDATE SystemSettings SET CheckForUpdate = 1", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("DefaultStockLength") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD DefaultStockLength real", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET DefaultStockLength = 289", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("DustSawTime") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD DustSawTime REAL, DustFabTime REAL", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET DustSawTime = 0", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET DustFabTime = 0", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("BackupVelocity") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BackupVelocity REAL", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET BackupVelocity = 35", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("BackCut") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BackCut BIT NOT NULL DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET BackCut = 0", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("PrintFabOnlyLabels") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PrintFabOnlyLabels BIT NOT NULL DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET PrintFabOnlyLabels = 0", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("UnlimitedStock") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UnlimitedStock BIT NOT NULL DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET UnlimitedStock = 0", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("AutoExport") Then
            ' AutoExport marks the three export columns. Existing rows get the mode None, a 12:00
            ' export time, and the upgrade moment as the last export.
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD AutoExport nvarchar(50), AutoExportTime time(7), LastAutoExport datetime", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET AutoExport = 'None'", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET AutoExportTime = '12:00:00'", DataDB)
            ' The time is written as yyyy-MM-ddTHH:mm:ss text for SQL Server to convert. Existing
            ' rows start with the time of the upgrade.
            ExecuteSQL("UPDATE SystemSettings SET LastAutoExport = '" & Now.ToString("yyyy-MM-dd'T'HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("FirstPassDeduction") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD FirstPassDeduction REAL", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET FirstPassDeduction = .01", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("MultiThreading") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD MultiThreading bit", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET MultiThreading = 1", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("RoundRectangles") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD RoundRectangles BIT NOT NULL DEFAULT(0)", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("TurnOffDrillsWhenCutting") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD TurnOffDrillsWhenCutting BIT NOT NULL DEFAULT(0)", DataDB)

            ' Only these four RhinoVersion values set the flag on. Every other machine keeps the 0
            ' written by the column default.
            If RhinoVersion = RV.v900_2 Or RhinoVersion = RV.v900_3 Or RhinoVersion = RV.v900_2_5 Or RhinoVersion = RV.v600_3 Then
                ExecuteSQL("UPDATE SystemSettings SET TurnOffDrillsWhenCutting = 1", DataDB)
            End If
        End If
        If Not dvSysSettings.Table.Columns.Contains("FabRulesDBLocation") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD FabRulesDBLocation nvarchar(MAX)", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("OutfeedTableLength") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD OutfeedTableLength REAL", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET OutfeedTableLength = 24", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("PrideLixServer") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PrideLixServer nvarchar(100)", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("MeasureVelocity") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD MeasureVelocity REAL", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET MeasureVelocity = 2", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("SawToHFabIn") Then
            'update the clamp database if needed
            ClampPositions()

            'these definitions are only when both miter and chopsaws present
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD SawToHFabIn REAL, SawToHFabOut REAL, SawToVFabIn REAL, SawToVFabOut REAL, SawToHSawIn REAL, SawToBlackSawIn REAL, SawToVSawIn REAL, SawToVSawOut REAL, SawToBlackSawOut REAL, SawToHSawOut REAL, SawHClampAngle REAL", DataDB)
            ' Each of the eleven values is written from the module-level variable of the same name
            ' into every settings row. They run only when SawToHFabIn is missing, so later calls
            ' never rewrite them.
            ExecuteSQL("UPDATE SystemSettings SET SawToHFabIn = " & SawToHFabIn, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToVFabIn = " & SawToVFabIn, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToVFabOut = " & SawToVFabOut, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToHFabOut = " & SawToHFabOut, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToBlackSawIn = " & SawToBlackSawIn, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToVSawIn = " & SawToVSawIn, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToVSawOut = " & SawToVSawOut, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToBlackSawOut = " & SawToBlackSawOut, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToHSawIn = " & SawToHSawIn, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToHSawOut = " & SawToHSawOut, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawHClampAngle = " & SawHClampAngle, DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("PrintInformationLabels") Then
            ' PrintInformationLabels marks both flags; each is then set to 0 in existing rows.
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PrintInformationLabels BIT, TrimFlag BIT", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET PrintInformationLabels = 0", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET TrimFlag = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("IsRSNetwork") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD IsRSNetwork BIT", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("RemoveEachPart") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD RemoveEachPart BIT NOT NULL DEFAULT(1)", DataDB)
            ' The NOT NULL DEFAULT(1) already fills existing rows with 1; the update sets the same
            ' value.
            ExecuteSQL("UPDATE SystemSettings SET RemoveEachPart = 1", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("DoubleLabels") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD DoubleLabels BIT NOT NULL DEFAULT(1)", DataDB)
            ' The default fills existing rows with 1 as the column is added, and the update then
            ' sets them to 0. New rows inserted later without a value get 1.
            ExecuteSQL("UPDATE SystemSettings SET DoubleLabels = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("SawToTensionRollerIn") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD SawToTensionRollerIn real, SawToTensionRollerOut real", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToTensionRollerIn = 0", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToTensionRollerOut = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("ColorMenu") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD ColorMenu BIT NOT NULL DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET ColorMenu = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("PrintMiterLabel") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PrintMiterLabel BIT NOT NULL DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET PrintMiterLabel = 0", DataDB)
            ' All rows are set to 0 first; then rows whose MachineNumber is 6, 7, 8 or 9 are set
            ' to 1.
            ExecuteSQL("UPDATE SystemSettings SET PrintMiterLabel = 1 WHERE MachineNumber = 6 OR MachineNumber = 7 OR MachineNumber = 8 or MachineNumber = 9", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("UseCustomMerge") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UseCustomMerge BIT NOT NULL DEFAULT(0)", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("StartRAatCorner") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD StartRAatCorner BIT NOT NULL DEFAULT(0)", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("ShowCompletedOrders") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD ShowCompletedOrders BIT NOT NULL DEFAULT(0)", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("RawDataOnly") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD RawDataOnly BIT NOT NULL DEFAULT(0)", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("PursuitAccountNumber") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PursuitAccountNumber int", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("BevelRPM") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BevelRPM real", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("BevelZOffset") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BevelZOffset real", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("BevelKerf") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BevelKerf real", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("BevelDia") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BevelDia real", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("MachineID") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD MachineID nvarchar(250)", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("BrokenSlides") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BrokenSlides bit", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET BrokenSlides = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("PrinterName") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PrinterName nvarchar(250)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET PrinterName = 'TPS1'", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("ShowSawInfo") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD ShowSawInfo bit", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET ShowSawInfo = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("DisableWindowsUpdate") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD DisableWindowsUpdate bit", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET DisableWindowsUpdate = 1", DataDB)
        End If

        ' Two layouts are handled. When the older FabClampsImmobile column exists and
        ' ClampOnlyFurthest does not, the old column is renamed and keeps its values. When neither
        ' exists, ClampOnlyFurthest is added and set from the machine version. When both exist,
        ' nothing changes.
        If Not dvSysSettings.Table.Columns.Contains("FabClampsImmobile") Then
            If Not dvSysSettings.Table.Columns.Contains("ClampOnlyFurthest") Then
                AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD ClampOnlyFurthest bit", DataDB)
                ' Only a RhinoVersion of v1400 with bIs3_0 False gets 1; every other case writes
                ' 0.
                If RhinoVersion = RV.v1400 And Not bIs3_0 Then
                    ExecuteSQL("UPDATE SystemSettings SET ClampOnlyFurthest = 1", DataDB)
                Else
                    ExecuteSQL("UPDATE SystemSettings SET ClampOnlyFurthest = 0", DataDB)
                End If
            End If
        Else
            If Not dvSysSettings.Table.Columns.Contains("ClampOnlyFurthest") Then
                ExecuteSQL("EXEC sp_RENAME 'SystemSettings.FabClampsImmobile' , 'ClampOnlyFurthest', 'COLUMN'", DataDB)
            End If
        End If

        If Not dvSysSettings.Table.Columns.Contains("MiterAbsEncoder") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD MiterAbsEncoder bit", DataDB)
            ' The listed RhinoVersion values get 1 and all others 0. The list matches the one used
            ' for the MotorSettings absolute-encoder upgrade, plus v345.
            Select Case RhinoVersion
                Case RV.v1350, RV.v545_2, RV.v1650, RV.v9600, RV.v9600FS, RV.v9700, RV.v9700FS, RV.v345
                    ExecuteSQL("UPDATE SystemSettings SET MiterAbsEncoder = 1", DataDB)
                Case Else
                    ExecuteSQL("UPDATE SystemSettings SET MiterAbsEncoder = 0", DataDB)
            End Select
        End If

        If Not dvSysSettings.Table.Columns.Contains("ExtServerName") Then
            ' ExtServerName marks the four external-server columns, which stay NULL.
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD ExtServerName nvarchar(100), ExtDatabaseName nvarchar(100), ExtServerUserID nvarchar(100), ExtServerPass nvarchar(100)", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("QCEnterMeasured") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD QCEnterMeasured bit, QCTolerance real", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("AskToEjectDrop") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD AskToEjectDrop bit", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("PPServerName") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PPServerName nvarchar(250)", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("DepletePPInventory") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD DepletePPInventory bit", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("GasketSync") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD GasketSync bit", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("UsePrideLix") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UsePrideLix bit", DataDB)
            ' Reads the settings row for this machine number and keeps its manufacturer name in
            ' the module-level Mfg. The Orders and Options upgrades below reuse Mfg and skip their
            ' own lookup when it is already filled. Row 0 is read directly, so an empty result
            ' sends control to errorhandler.
            dvTempData = GetDataView("SELECT * FROM SystemSettings WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, "", True)
            Mfg = NullCheckStr(dvTempData(0)("Mfg_Name"))
            ' Upper-casing first makes the substring tests ignore case. A match anywhere in the
            ' name counts.
            If Mfg.ToUpper.Contains("BRIVATIA") Or Mfg.ToUpper.Contains("EVLETIA") Or Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                ' SQL Server converts the string 'True' to bit 1. The update has no WHERE clause,
                ' so it applies to every settings row, not only this machine's.
                ExecuteSQL("UPDATE SystemSettings SET UsePrideLix = 'True'", DataDB)
            End If
            dvTempData.Dispose()
            dvTempData = Nothing
        End If

        If Not dvSysSettings.Table.Columns.Contains("UseCoils") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UseCoils bit", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET UseCoils = 'False'", DataDB)
            ' All rows are set False first; then the listed machine numbers are set True.
            ExecuteSQL("UPDATE SystemSettings SET UseCoils = 'True' WHERE MachineNumber IN (6,8,9,10,11,12,18,20,21)", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("PreClampOffset") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PreClampOffset real", DataDB)
            ' Only machine numbers 25 and 41 get 1; other rows stay NULL.
            ExecuteSQL("UPDATE SystemSettings SET PreClampOffset = 1 WHERE MachineNumber = " & 25, DataDB)
            ExecuteSQL("UPDATE SystemSettings SET PreClampOffset = 1 WHERE MachineNumber = " & 41, DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("TurnOffDrillsBetweenSets") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD TurnOffDrillsBetweenSets bit", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("SawToVRollerIn") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD SawToVRollerIn real", DataDB)
            ' Only machine number 26 gets a value; other rows stay NULL.
            ExecuteSQL("UPDATE SystemSettings SET SawToVRollerIn = 16 WHERE MachineNumber = 26", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("MiterOffsetDelay") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD MiterOffsetDelay real", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET MiterOffsetDelay = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("SkipLoadToolsScreen") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD SkipLoadToolsScreen bit", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SkipLoadToolsScreen = 0", DataDB)
            ' All rows are set to 0; then rows whose manufacturer name matches any of the LIKE
            ' patterns are set to 1.
            ExecuteSQL("UPDATE SystemSettings SET SkipLoadToolsScreen = 1 WHERE (Mfg_name LIKE '%CUSTOM WINDOW%' OR Mfg_name LIKE '%ELVOVIO%' OR Mfg_name LIKE '%Brivatia%' OR Mfg_name LIKE '%EVLETIA%') OR Mfg_name LIKE '%SILVER LINE%'", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("PlaceFenceOnLeft") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PlaceFenceOnLeft bit", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET PlaceFenceOnLeft = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("UseNewOptimization") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UseNewOptimization bit", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET UseNewOptimization = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("UseInfeedLiftForDoors") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UseInfeedLiftForDoors bit", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET UseInfeedLiftForDoors = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("BevelBladeThickness") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BevelBladeThickness real", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET BevelBladeThickness = 0.1165", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("MiterBladeThickness") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD MiterBladeThickness real", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET MiterBladeThickness = 0.135", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("BevelLeftSideAdjust") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BevelLeftSideAdjust real", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET BevelLeftSideAdjust = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("BevelRightSideAdjust") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD BevelRightSideAdjust real", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET BevelRightSideAdjust = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("SawToMeasureCylinder") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD SawToMeasureCylinder REAL DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SawToMeasureCylinder = 0", DataDB)

            ' Every row starts at 0. When the running RhinoVersion is one of the four listed, the
            ' rows for machine numbers 33, 34, 37 and 40 are then set to 48.2834.
            Select Case RhinoVersion
                Case RV.v9600, RV.v9600FS, RV.v9700, RV.v9700FS
                    ExecuteSQL("UPDATE SystemSettings SET SawToMeasureCylinder = 48.2834 WHERE MachineNumber = " & 33, DataDB)
                    ExecuteSQL("UPDATE SystemSettings SET SawToMeasureCylinder = 48.2834 WHERE MachineNumber = " & 34, DataDB)
                    ExecuteSQL("UPDATE SystemSettings SET SawToMeasureCylinder = 48.2834 WHERE MachineNumber = " & 37, DataDB)
                    ExecuteSQL("UPDATE SystemSettings SET SawToMeasureCylinder = 48.2834 WHERE MachineNumber = " & 40, DataDB)
            End Select
        End If

        If Not dvSysSettings.Table.Columns.Contains("LastSpindleWarmUp") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD LastSpindleWarmUp datetime", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("SerialVFDCount") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD SerialVFDCount smallint DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET SerialVFDCount = 0", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("OptimalDropSize") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD OptimalDropSize real", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET OptimalDropSize = 24", DataDB)
        End If
        If Not dvSysSettings.Table.Columns.Contains("PrioritizeDrops") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD PrioritizeDrops bit DEFAULT(0)", DataDB)
            ' Existing rows get 1, while later inserts without a value get the column default of
            ' 0.
            ExecuteSQL("UPDATE SystemSettings SET PrioritizeDrops = 1", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("RecessedDrillLength") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD RecessedDrillLength real DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET RecessedDrillLength = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("RobotSpeed") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD RobotSpeed int DEFAULT(0)", DataDB)
            ' Existing rows start at 10, while later inserts without a value get the default 0.
            ExecuteSQL("UPDATE SystemSettings SET RobotSpeed = 10", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("UseRobot") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UseRobot int DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET UseRobot = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("StopBevelBeforeRetract") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD StopBevelBeforeRetract bit DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET StopBevelBeforeRetract = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("SawToConveyorUL") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD SawToConveyorUL real", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("SawToGripperOut") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD SawToGripperOut real", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("UnloaderScrapLocation") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UnloaderScrapLocation real", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("UseUnloader") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD UseUnloader int DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE SystemSettings SET UseUnloader = 0", DataDB)
        End If

        If Not dvSysSettings.Table.Columns.Contains("MinimumUnloaderPart") Then
            AlterDatabaseTable("ALTER TABLE [SystemSettings] ADD MinimumUnloaderPart real", DataDB)
            ' Existing rows get 11.25 when the machine has a miter and 7 otherwise.
            If bHasMiter = True Then
                ExecuteSQL("UPDATE SystemSettings SET MinimumUnloaderPart = 11.25", DataDB)
            Else
                ExecuteSQL("UPDATE SystemSettings SET MinimumUnloaderPart = 7", DataDB)
            End If
        End If

        ' The settings snapshot is released; settings upgrades end here.
        dvSysSettings.Dispose
        dvSysSettings = Nothing

        'make sure motionlog table contains newer values
        dvMS = GetDataView("SELECT * FROM MotionLog WHERE (ID = -1)", DataDB, "", True)
        ' dvms, declared above, and dvMS are the same variable, because Visual Basic names ignore
        ' case.
        If Not dvMS.Table.Columns.Contains("ToolIndex") Then
            AlterDatabaseTable("ALTER TABLE [MotionLog] ADD ToolIndex REAL", DataDB)
        End If
        ' Guards against an unset view before the second check; both checks otherwise share the
        ' one snapshot.
        If dvMS Is Nothing Then dvMS = GetDataView("SELECT * FROM MotionLog WHERE ID = -1", DataDB, "", True)
        If Not dvMS.Table.Columns.Contains("SawToDrillOffset") Then
            AlterDatabaseTable("ALTER TABLE [MotionLog] ADD SawToDrillOffset REAL", DataDB)
        End If
        If Not dvMS Is Nothing Then
            dvMS.Dispose
            dvMS = Nothing
        End If

        dvLOG = GetDataView("SELECT * from JobTimeLog WHERE (ID = -1)", DataDB, "", True)
        ' The JobTimeLog checks run only when a view was returned, and the later dispose is
        ' guarded the same way.
        If Not dvLOG Is Nothing Then
            If Not dvLOG.Table.Columns.Contains("Finish") Then
                AlterDatabaseTable("ALTER TABLE [JobTimeLog] ADD Finish nvarchar(50)", DataDB)
            End If

            If Not dvLOG.Table.Columns.Contains("SecondsTaken") Then
                AlterDatabaseTable("ALTER TABLE [JobTimeLog] ADD SecondsTaken int", DataDB)
            End If

            If Not dvLOG.Table.Columns.Contains("Complete") Then
                ' The NOT NULL default marks all existing job log rows as not complete.
                AlterDatabaseTable("ALTER TABLE [JobTimeLog] ADD Complete BIT NOT NULL DEFAULT(0)", DataDB)
            End If
        End If
        If Not dvLOG Is Nothing Then
            dvLOG.Dispose
            dvLOG = Nothing
        End If

        dvOrders = GetDataView("SELECT * FROM Orders WHERE (PKey = -1)", DataDB, "", True)

        ' IsComplete marks the one-time pass that sets each order's completion state. The schema
        ' view is released first, and the full Orders table is loaded again after the column is
        ' added.
        If Not dvOrders.Table.Columns.Contains("IsComplete") Then
            dvOrders.Dispose
            dvOrders = Nothing

            AlterDatabaseTable("ALTER TABLE [Orders] ADD IsComplete BIT NOT NULL DEFAULT(0)", DataDB)

            'need now to go through and update current orders in database as to whether they are complete - if all cutlist items have status of complete
            dvOrders = GetDataView("SELECT * FROM Orders", DataDB, "", True)
            For nOrder = 0 To dvOrders.Count - 1
                ' Fetches this order's cutlist lines that still have fewer cut than ordered. In
                ' SQL a NULL QTY_CUT or QTY makes the comparison unknown, so such lines do not
                ' count as remaining.
                dvTempCutlist = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & dvOrders(nOrder)("PKey").ToString & " AND QTY_CUT < QTY", DataDB, "", True)
                ' No remaining lines marks the order complete, which includes orders with no
                ' cutlist lines at all. Example: lines with QTY 3/QTY_CUT 3 and QTY 2/QTY_CUT 1
                ' return one row, so the order stays 0.
                If dvTempCutlist.Count = 0 Then
                    ExecuteSQL("UPDATE Orders SET IsComplete = 1 WHERE PKey = " & dvOrders(nOrder)("PKey").ToString, DataDB)
                Else
                    ExecuteSQL("UPDATE Orders SET IsComplete = 0 WHERE PKey = " & dvOrders(nOrder)("PKey").ToString, DataDB)
                End If
                dvTempCutlist.Dispose
                dvTempCutlist = Nothing
            Next
        End If

        ' Reloads Orders only when no view is held. After the IsComplete pass the full table is
        ' already loaded and reused.
        If dvOrders Is Nothing Then dvOrders = GetDataView("SELECT * FROM Orders", DataDB, "", True)
        If Not dvOrders.Table.Columns.Contains("EstimatedRunTime") Then
            AlterDatabaseTable("ALTER TABLE [Orders] ADD EstimatedRunTime nvarchar(50)", DataDB)
        End If

        If Not dvOrders.Table.Columns.Contains("IsFrameJob") Then
            ' Existing orders are set to not be frame jobs.
            AlterDatabaseTable("ALTER TABLE [Orders] ADD IsFrameJob bit", DataDB)
            ExecuteSQL("UPDATE Orders Set IsFrameJob = 0", DataDB)
        End If

        If dvOrders Is Nothing Then dvOrders = GetDataView("SELECT * FROM Orders", DataDB, "", True)
        If Not dvOrders.Table.Columns.Contains("GUID") Then
            dvOrders.Dispose
            dvOrders = Nothing

            ' Orders.GUID and Cutlist.OrderGUID are added together, keyed only on the Orders
            ' column.
            AlterDatabaseTable("ALTER TABLE [Orders] ADD GUID nvarchar(100)", DataDB)
            AlterDatabaseTable("ALTER TABLE [Cutlist] ADD OrderGUID nvarchar(100)", DataDB)

            ' Orders is reloaded after the ALTER so the loop sees the new column. Each order gets
            ' one fresh GUID, written both to the order and to every Cutlist row with that
            ' OrderID, which links the two tables by GUID as well as by key.
            dvOrders = GetDataView("SELECT * FROM Orders", DataDB, "", True)
            Dim gtID As Guid
            For nRow = 0 To dvOrders.Count - 1
                gtID = Guid.NewGuid
                ExecuteSQL("UPDATE Orders Set GUID = '" & gtID.ToString & "' WHERE PKey = " & dvOrders(nRow)("PKey"), DataDB)
                ExecuteSQL("UPDATE Cutlist Set OrderGUID = '" & gtID.ToString & "' WHERE OrderID = " & dvOrders(nRow)("PKey"), DataDB)
            Next
        End If

        If dvOrders Is Nothing Then dvOrders = GetDataView("SELECT * FROM Orders", DataDB, "", True)
        If Not dvOrders.Table.Columns.Contains("PriorityFrame") Then
            AlterDatabaseTable("ALTER TABLE [Orders] ADD PriorityFrame nvarchar(MAX)", DataDB)
        End If

        'add special merge
        If Not dvOrders.Table.Columns.Contains("IsSpecialMerge") Then
            AlterDatabaseTable("ALTER TABLE [Orders] ADD IsSpecialMerge bit", DataDB)

            'if we are mfg specific then we may need to add some defaults for merge profile information in the options table
            If Mfg = "" Then
                ' Runs only when the manufacturer lookup above did not fill Mfg during this call.
                ' Unlike that lookup, it checks the row count first, so a missing settings row
                ' leaves Mfg empty.
                dvTempData2 = GetDataView("SELECT * FROM SystemSettings WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, "", True)
                If dvTempData2.Count > 0 Then Mfg = NullCheckStr(dvTempData2(0)("Mfg_Name"))
                dvTempData2.Dispose
                dvTempData2 = Nothing
            End If

            ' Orders already in the database become special-merge orders only when the
            ' manufacturer name contains one of two names.
            If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                ExecuteSQL("UPDATE Orders SET IsSpecialMerge = 1", DataDB)
            End If
        End If

        If dvOrders Is Nothing Then dvOrders = GetDataView("SELECT * FROM Orders WHERE (PKey = -1)", DataDB, "", True)
        If Not dvOrders.Table.Columns.Contains("IsDoor") Then
            ' Existing orders are set to 0, matching the default for new ones.
            AlterDatabaseTable("ALTER TABLE [Orders] ADD IsDoor bit DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE Orders SET IsDoor = 0", DataDB)
        End If

        If dvOrders Is Nothing Then dvOrders = GetDataView("SELECT * FROM Orders", DataDB, "", True)
        If Not dvOrders.Table.Columns.Contains("UseRobot") Then
            ' Existing orders are set to not use the robot, matching the column default.
            AlterDatabaseTable("ALTER TABLE [Orders] ADD UseRobot bit DEFAULT(0)", DataDB)
            ExecuteSQL("UPDATE Orders SET UseRobot = 0", DataDB)
        End If
        ' All Orders checks share one view; it is released here after the last of them.
        dvOrders.Dispose
        dvOrders = Nothing

        dvPD = GetDataView("SELECT * FROM Patterns WHERE (PKey = -1)", DataDB, "", True)
        ' Each Patterns column is checked and added on its own; only IsPriority gets a default.
        If Not dvPD.Table.Columns.Contains("PartName") Then
            AlterDatabaseTable("ALTER TABLE [Patterns] ADD PartName nvarchar(MAX)", DataDB)
        End If
        If Not dvPD.Table.Columns.Contains("Finish") Then
            AlterDatabaseTable("ALTER TABLE [Patterns] ADD Finish nvarchar(MAX)", DataDB)
        End If

        If Not dvPD.Table.Columns.Contains("GUID") Then
            AlterDatabaseTable("ALTER TABLE [Patterns] ADD GUID uniqueidentifier", DataDB)
        End If

        If Not dvPD.Table.Columns.Contains("LeadTrim") Then
            AlterDatabaseTable("ALTER TABLE [Patterns] ADD LeadTrim real", DataDB)
        End If

        If Not dvPD.Table.Columns.Contains("IsPriority") Then
            AlterDatabaseTable("ALTER TABLE [Patterns] ADD IsPriority bit DEFAULT(0)", DataDB)
        End If

        If Not dvPD.Table.Columns.Contains("UnloaderOptimizer") Then
            AlterDatabaseTable("ALTER TABLE [Patterns] ADD UnloaderOptimizer nvarchar(50)", DataDB)
        End If

        If Not dvPD.Table.Columns.Contains("UsableDropoffLocation") Then
            AlterDatabaseTable("ALTER TABLE [Patterns] ADD UsableDropoffLocation real", DataDB)
        End If

        dvPD.Dispose
        dvPD = Nothing

        'check labels table for required default table and fields
        Dim DBLbl As DataCls = New DataCls("SELECT * FROM Labels WHERE LabelName = 'Sample Label'", DataDB, True, True, True)
        ' The handler is attached before CreateSampleLabel runs, so label rows that
        ' CreateSampleLabel saves through DBLbl raise RowUpdated into OnRowUpdated_ID.
        AddHandler DBLbl.DA.RowUpdated, AddressOf OnRowUpdated_ID
        ' The sample label is matched by its exact name. If the label is renamed or deleted, the
        ' next call creates it again.
        If DBLbl.DT.Rows.Count = 0 Then
            'label is missing - create it
            CreateSampleLabel(DBLbl)
        End If
        If DBLbl IsNot Nothing Then
            DBLbl.Dispose()
            DBLbl = Nothing
        End If

        dvQCLog = GetDataView("SELECT * FROM QCLog WHERE (ID = -1)", DataDB, "", True)
        If Not dvQCLog.Table.Columns.Contains("MeasuredLength") Then
            ' MeasuredLength marks both length columns added together.
            AlterDatabaseTable("ALTER TABLE [QCLog] ADD MeasuredLength real, ExpectedLength real", DataDB)
        End If
        If Not dvQCLog.Table.Columns.Contains("CutlistID") Then
            AlterDatabaseTable("ALTER TABLE [QCLog] ADD CutlistID int", DataDB)
        End If
        dvQCLog.Dispose
        dvQCLog = Nothing

        'options table
        dvOptions = GetDataView("SELECT * FROM OPTIONS WHERE (PKey = -1)", DataDB, "", True)
        If Not dvOptions.Table.Columns.Contains("MergeLJamb") Then
            ' MergeLJamb marks the four merge flags, which stay NULL in existing rows.
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD MergeLJamb bit, MergeRJamb bit, MergeHead bit, MergeSill bit", DataDB)
        End If
        If Not dvOptions.Table.Columns.Contains("LJambLabel") Then
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD LJambLabel nvarchar(25), RJambLabel nvarchar(25), HeadLabel nvarchar(25), SillLabel nvarchar(25), AutoloadCleats int", DataDB)
            ' LJambLabel marks the five columns added together. All existing option rows get the
            ' same label texts and an AutoLoadCleats value of 6.
            ExecuteSQL("UPDATE Options SET LJambLabel = 'PART|WELDER', RJambLabel = 'PART', HeadLabel = '', SillLabel = 'PART', AutoLoadCleats = 6", DataDB)
        End If

        If Not dvOptions.Table.Columns.Contains("DecimalOnLabel") Then
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD DecimalOnLabel bit", DataDB)
        End If

        If Not dvOptions.Table.Columns.Contains("AddPartsOnMerge") Then
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD AddPartsOnMerge bit", DataDB)
            ExecuteSQL("UPDATE Options SET AddPartsOnMerge = 1", DataDB)
        End If

        If Not dvOptions.Table.Columns.Contains("UseSecondScreen") Then
            ' Existing option rows get 1 only when the manufacturer name matches. Otherwise they
            ' stay NULL.
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD UseSecondScreen bit", DataDB)

            'if we are mfg specific then we may need to add some defaults for merge profile information in the options table
            If Mfg = "" Then
                ' Used only when Mfg is still empty. Row 0 is read directly, so no settings row
                ' for this machine sends control to errorhandler.
                dvCMSettings = GetDataView("SELECT * FROM SystemSettings WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, "", True)
                Mfg = NullCheckStr(dvCMSettings(0)("Mfg_Name"))
            End If

            If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                ExecuteSQL("UPDATE Options SET UseSecondScreen = 1", DataDB)
            End If
        End If

        If Not dvOptions.Table.Columns.Contains("PasscodeLockFabs") Then
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD PasscodeLockFabs bit", DataDB)
            ExecuteSQL("UPDATE Options SET PasscodeLockFabs = 0", DataDB)
        End If

        If Not dvOptions.Table.Columns.Contains("MergeProfile") Then
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD MergeProfile nvarchar(100)", DataDB)
            ' Existing option rows get the merge profile name DEFAULT.
            ExecuteSQL("UPDATE Options SET MergeProfile = 'DEFAULT'", DataDB)
        End If

        If Not dvOptions.Table.Columns.Contains("MeasureTolerance") Then
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD MeasureTolerance real", DataDB)
            ExecuteSQL("UPDATE Options SET MeasureTolerance = 0", DataDB)
        End If

        If Not dvOptions.Table.Columns.Contains("PLDLocation") Then
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD PLDLocation nvarchar(25)", DataDB)
        End If

        If Not dvOptions.Table.Columns.Contains("GroupFlimsyFabs") Then
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD GroupFlimsyFabs bit", DataDB)
            ExecuteSQL("UPDATE Options SET GroupFlimsyFabs = 1", DataDB)
        End If

        If Not dvOptions.Table.Columns.Contains("SkipDoorMoveFabs") Then
            AlterDatabaseTable("ALTER TABLE [OPTIONS] ADD SkipDoorMoveFabs bit", DataDB)
            ExecuteSQL("UPDATE Options SET SkipDoorMoveFabs = 0", DataDB)
        End If
        dvOptions.Dispose
        dvOptions = Nothing

        'drop offs table
        dvDrop = GetDataView("SELECT * FROM DROPS WHERE (PKey = -1)", DataDB, "", True)
        ' Only the column list is read. The view is fetched again for the next check, and the
        ' second view is the one disposed at the end.
        If Not dvDrop.Table.Columns.Contains("DontUseFor") Then
            AlterDatabaseTable("ALTER TABLE [DROPS] ADD DontUseFor nvarchar(MAX)", DataDB)
        End If
        dvDrop = GetDataView("SELECT * FROM DROPS WHERE PKey = -1", DataDB, "", True)
        If Not dvDrop.Table.Columns.Contains("QtyReserved") Then
            ' QtyReserved is added with no default, so existing drops get NULL.
            AlterDatabaseTable("ALTER TABLE [DROPS] ADD QtyReserved int", DataDB)
        End If
        dvDrop.Dispose
        dvDrop = Nothing

        'add order name to rack details
        dvMatch = GetDataView("SELECT * FROM RackDetails WHERE ID = -1", DataDB, "", True)
        ' Racks built earlier in this sub, and any older ones, get OrderName 'ANY', the same
        ' wildcard used for PartName and Finish in rack details.
        If Not dvMatch.Table.Columns.Contains("OrderName") Then
            AlterDatabaseTable("ALTER TABLE [RackDetails] ADD OrderName nvarchar(MAX)", DataDB)
            ExecuteSQL("UPDATE RackDetails SET OrderName = 'ANY'", DataDB)
        End If

        'increase column lengths in cutlist
        Dim cutListValue As DataView = GetDataView("SELECT CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Cutlist' AND COLUMN_NAME = 'ProjectName'", DataDB, "", True)
        ' ProjectName's declared length is the marker for the whole group: only a length of
        ' exactly 50 widens the columns to 100. Once widened it reads 100 and the block is
        ' skipped; an nvarchar(MAX) column reports -1 and is skipped as well.
        If cutListValue(0)(0) = 50 Then
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN Name nvarchar(100)", DataDB)
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN Finish nvarchar(100)", DataDB)
            ' OrderLineWindow exists here because the Cutlist rename ran earlier in this call.
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN OrderLineWindow nvarchar(100)", DataDB)
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN ProjectName nvarchar(100)", DataDB)
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN FrameSet nvarchar(100)", DataDB)
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN FrameName nvarchar(100)", DataDB)
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN PartFunction nvarchar(100)", DataDB)
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN ProjectName nvarchar(100)", DataDB)
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN ProjectName nvarchar(100)", DataDB)
        End If

        cutListValue = GetDataView("SELECT CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Cutlist' AND COLUMN_NAME = 'Gasket1Length'", DataDB, "", True)
        ' Gasket1Length was added at 50 characters earlier in the sub, so a database that just got
        ' the gasket columns has all three widened to 250 in the same call.
        If cutListValue(0)(0) = 50 Then
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN Gasket1Length nvarchar(250)", DataDB)
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN Gasket2Length nvarchar(250)", DataDB)
            ExecuteSQL("ALTER TABLE Cutlist ALTER COLUMN Gasket3Length nvarchar(250)", DataDB)
        End If

        cutListValue.Dispose()
        cutListValue = Nothing

        'Pattern Details - CutListName
        Dim patternData As DataView = GetDataView("SELECT CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PatternDetails' AND COLUMN_NAME = 'CutlistName'", DataDB, "", True)

        ' CutlistName starts at 50 when it is added to PatternDetails earlier in the sub. Exactly
        ' 50 widens it to 100; any other length leaves it alone.
        If patternData(0)(0) = 50 Then
            ExecuteSQL("ALTER TABLE PatternDetails ALTER COLUMN CutlistName nvarchar(100)", DataDB)
        End If

        patternData.Dispose()
        patternData = Nothing


        ' Both tables touched here are created under the same bRobot flag at the start of the sub,
        ' so they exist whenever this block runs.
        If bRobot = True Then
            'add unavailable field for assignments and calibration tools
            Dim DrillAssign As DataView = GetDataView("SELECT * FROM DrillAssignments", DataDB, "", True)
            ' Unlike most checks, this one loads the whole table to read its columns. Existing
            ' rows are then set to 0 because the nullable DEFAULT(0) does not reach them.
            If Not DrillAssign.Table.Columns.Contains("Unavailable") Then
                AlterDatabaseTable("ALTER TABLE [DrillAssignments] ADD Unavailable bit DEFAULT(0)", DataDB)
                ExecuteSQL("UPDATE DrillAssignments SET Unavailable = 0", DataDB)
            End If
            DrillAssign.Dispose
            DrillAssign = Nothing

            Dim CTLibrary As DataView = GetDataView("SELECT * FROM CarouselLibrary", DataDB, "", True)
            ' Same pattern for CarouselLibrary: add the Unavailable flag and mark every existing
            ' tool location available.
            If Not CTLibrary.Table.Columns.Contains("Unavailable") Then
                AlterDatabaseTable("ALTER TABLE [CarouselLibrary] ADD Unavailable bit DEFAULT(0)", DataDB)
                ExecuteSQL("UPDATE CarouselLibrary SET Unavailable = 0", DataDB)
            End If
            CTLibrary.Dispose
            CTLibrary = Nothing
        End If

        ' Leaves on success before the handler label; without it, normal flow would fall into
        ' errorhandler and show an error.
        Exit Sub

errorhandler:
        ' Shows the description of the error that stopped the upgrade. Nothing that already ran is
        ' undone, and nothing after the failing step runs.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next
    End Sub
End Module
