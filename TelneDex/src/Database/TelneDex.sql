-- TelneDex core schema: the tables the program reads but never creates, in their plainest working form,
-- with the seed rows the code assumes. CALTENIX.UpdateDatabaseTables adds the later columns (and the
-- MachineNumber of SystemSettings, MotorSettings, Inputs and Outputs, set to the running machine) and
-- creates the remaining tables on the first start.

CREATE TABLE [dbo].[Orders] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [NAME] nvarchar(50) NULL, [LoadDate] datetime NULL,
    [MACHINE] nvarchar(50) NULL, [Remarks] nvarchar(MAX) NULL, [IsCustom] bit NULL)

CREATE TABLE [dbo].[Cutlist] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [OrderID] int NULL, [OrderName] nvarchar(50) NULL,
    [NAME] nvarchar(50) NULL, [FINISH] nvarchar(50) NULL, [LENGTH] real NULL, [CutLength] real NULL, [QTY] int NULL, [QTY_CUT] int NULL,
    [QtyUsed] int NULL, [BATCH] nvarchar(50) NULL, [BIN_INFO] nvarchar(50) NULL, [Barcode] nvarchar(50) NULL, [REMARKS] nvarchar(MAX) NULL,
    [STICKID] nvarchar(50) NULL, [PATTERN] nvarchar(50) NULL, [PATTERN_LENGTH] real NULL, [BlockAdd] real NULL, [PatternNumber] int NULL,
    [LeadAngle] real NULL, [TrailAngle] real NULL, [LeadTrim] real NULL, [TrailTrim] real NULL, [Orientation] nvarchar(25) NULL,
    [CutListName] nvarchar(50) NULL, [ProjectName] nvarchar(50) NULL, [FrameName] nvarchar(50) NULL, [FrameSet] nvarchar(50) NULL,
    [PartFunction] nvarchar(50) NULL, [MACHINE] nvarchar(50) NULL, [PartHeight] real NULL, [PartDepth] real NULL,
    [Miter] bit NULL, [MiterFeed] real NULL, [Oil] bit NULL, [BlowOff] bit NULL, [InfeedVerticalRoller] bit NULL,
    [FabOnly] bit NULL, [Sequence] int NULL, [Used] bit NULL, [LoadDate] datetime NULL, [FabData] nvarchar(MAX) NULL)

CREATE TABLE [dbo].[FabData] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [OrderID] int NULL, [CutListID] int NULL,
    [FabLocation] nvarchar(25) NULL, [ActionDescriptor] nvarchar(50) NULL, [FabCode] nvarchar(50) NULL, [Tool] nvarchar(50) NULL, [ToolDia] real NULL, [XLocation] real NULL,
    [YLocation] real NULL, [ZLocation] real NULL, [Depth] real NULL, [Width] real NULL, [Height] real NULL, [Diameter] real NULL,
    [MaterialWidth] real NULL, [MaterialHeight] real NULL, [CenterX] real NULL, [CenterY] real NULL, [FrontIPlane] real NULL,
    [TopIPlane] real NULL, [MaxDepth] real NULL, [UniqueFabName] nvarchar(250) NULL, [PatternData] nvarchar(250) NULL)

CREATE TABLE [dbo].[FAB_SEQ] ([PKey] int primary key IDENTITY(1,1) NOT NULL)

CREATE TABLE [dbo].[Patterns] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [OrderID] int NULL, [ORDER] nvarchar(50) NULL,
    [DateCreated] datetime NULL, [BATCH] nvarchar(50) NULL, [PatternNumber] int NULL, [PatternLength] real NULL, [MinLength] real NULL,
    [TotalYield] real NULL, [Yield] real NULL, [Trim] real NULL, [Drop] real NULL, [SawKerf] real NULL, [UsableDrop] real NULL,
    [TotalQty] int NULL)

CREATE TABLE [dbo].[PatternDetails] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [OrderID] int NULL, [PatternID] int NULL,
    [PatternNumber] int NULL, [CutlistID] int NULL, [NAME] nvarchar(50) NULL, [FINISH] nvarchar(50) NULL, [LENGTH] real NULL,
    [PATTERN_LENGTH] real NULL, [Cutlength] real NULL, [QTY] int NULL, [POSITION] real NULL, [LeadAngle] real NULL, [TrailAngle] real NULL,
    [PartFunction] nvarchar(50) NULL, [FrameName] nvarchar(50) NULL, [FrameSetName] nvarchar(50) NULL, [StickID] nvarchar(50) NULL,
    [PartDepth] real NULL, [PartHeight] real NULL, [BlockAdd] real NULL, [Barcode] nvarchar(50) NULL)

CREATE TABLE [dbo].[PullList] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [OrderID] int NULL, [NAME] nvarchar(50) NULL,
    [FINISH] nvarchar(50) NULL, [LENGTH] real NULL, [QTY] int NULL, [RACK] nvarchar(50) NULL, [RackType] nvarchar(25) NULL,
    [BinNumber] nvarchar(25) NULL, [SourceID] int NULL, [Barcode] nvarchar(50) NULL, [StickID] nvarchar(50) NULL)

CREATE TABLE [dbo].[ScanList] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [OrderID] int NULL, [Order] nvarchar(50) NULL,
    [CutlistID] int NULL, [Barcode] nvarchar(50) NULL)

CREATE TABLE [dbo].[DROPBINS] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [NAME] nvarchar(50) NULL, [PART_NAME] nvarchar(50) NULL)

CREATE TABLE [dbo].[MergeInfo] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [FileExtension] nvarchar(25) NULL,
    [F_Delimiter] nvarchar(5) NULL, [SkipLine] int NULL, [DelOldFile] bit NULL, [F_Order] int NULL, [F_Name] int NULL,
    [F_Finish] int NULL, [F_Length] int NULL, [F_Quantity] int NULL, [F_Batch] int NULL, [F_Bin] int NULL, [F_Remarks] int NULL,
    [F_Machine] int NULL, [FileType] int NULL)

CREATE TABLE [dbo].[Extrusion] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [PART_NAME] nvarchar(50) NULL,
    [FINISH] nvarchar(50) NULL, [HEIGHT] real NULL, [DEPTH] real NULL, [IPLANETOP] real NULL, [IPLANEFRONT] real NULL,
    [LEADTRIM] real NULL, [TRAILTRIM] real NULL, [SAW_KERF] real NULL, [SAWHEIGHT] real NULL, [STROKESPEED] real NULL,
    [OIL] bit NULL, [OFFSET] real NULL, [OPTIMIZE] bit NULL, [TOLERANCE] real NULL, [STOCK_SIZE] real NULL,
    [STOCK_WEIGHT] real NULL, [MAX_MULTIPLES] int NULL, [GROUPID] int NULL, [LABELNAME] nvarchar(50) NULL,
    [REMARKS] nvarchar(250) NULL, [CustomLabel] nvarchar(50) NULL, [MatchFinish] nvarchar(50) NULL, [INFO] nvarchar(MAX) NULL, [TRIM] real NULL, [Quantity] int NULL, [strTEMP] nvarchar(50) NULL,
    [BlockAdd] real NULL, [LeadAngle] real NULL, [TrailAngle] real NULL)

CREATE TABLE [dbo].[DrillLib] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [DRILLID] int NULL, [DRILLNAME] nvarchar(50) NULL,
    [DRILLTYPE] nvarchar(25) NULL, [DRILLDIA] real NULL, [DRILLLEN] real NULL, [DRILLFEED] real NULL, [DRILLRPM] real NULL,
    [STEPDIA] real NULL, [STEPLENGTH] real NULL, [STEPFEED] real NULL, [STEPRPM] real NULL, [CSANGLE] real NULL,
    [CSOFFSET] real NULL, [COLLET] nvarchar(50) NULL, [OILPPM] real NULL, [IMAGE] nvarchar(250) NULL)

CREATE TABLE [dbo].[ChuckLibrary2] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [ChuckName] nvarchar(50) NULL,
    [ChuckType] nvarchar(50) NULL, [ColletSize] nvarchar(50) NULL, [Manufacturer] nvarchar(50) NULL, [MFGPartNumber] nvarchar(50) NULL,
    [Dimension1] real NULL, [Dimension2] real NULL, [Dimension3] real NULL)

CREATE TABLE [dbo].[RobotCalibration] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [Motor_Number] smallint NULL,
    [Position] real NULL, [Date] datetime NULL, [LoadType] nvarchar(20) NULL)

-- the carousel's 20 places and the spindle/gripper assignments: the carousel library, LOAD_CAROUSEL and the
-- tool counts read them row by row (places 1 to 20; TOP, BOTTOM, FRONT, BACK, GRIPPERC1, GRIPPERC2) and only update them
CREATE TABLE [dbo].[CarouselLibrary] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [LocationNumber] int NULL, [ToolID] int NULL,
    [ToolName] nvarchar(50) NULL)

CREATE TABLE [dbo].[DrillAssignments] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [Drill] nvarchar(50) NULL,
    [ToolName] nvarchar(50) NULL, [Crossed] bit NULL DEFAULT(0), [ToolID] int NULL DEFAULT(0))

CREATE TABLE [dbo].[MotorSettings] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [motor_name] nvarchar(50) NULL,
    [motor_number] int NULL, [home_velocity] real NULL, [move_velocity] real NULL, [acceleration] real NULL,
    [torque_limit] real NULL, [home_torque] real NULL, [min_dim] real NULL, [max_dim] real NULL, [calibration] real NULL,
    [tool_index] real NULL, [motor_direction] int NULL, [Tolerance] real NULL)

CREATE TABLE [dbo].[Inputs] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [InputName] nvarchar(50) NULL, [InputNumber] int NULL,
    [State] int NULL, [HighSpeedSpindleIO] bit NOT NULL DEFAULT(0))

CREATE TABLE [dbo].[Outputs] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [OutputName] nvarchar(50) NULL, [OutputNumber] int NULL,
    [State] int NULL, [HighSpeedSpindleIO] bit NOT NULL DEFAULT(0))

CREATE TABLE [dbo].[Stock] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [PARTNAME] nvarchar(50) NULL, [FINISH] nvarchar(50) NULL,
    [LENGTH] real NULL, [QTY] int NULL, [RACKID] int NULL, [RACKNAME] nvarchar(50) NULL, [BINNO] nvarchar(25) NULL,
    [RackType] nvarchar(25) NULL, [SourceID] int NULL)

CREATE TABLE [dbo].[Drops] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [PARTNAME] nvarchar(50) NULL, [FINISH] nvarchar(50) NULL,
    [LENGTH] real NULL, [QTY] int NULL, [RACKID] int NULL, [RACKNAME] nvarchar(50) NULL, [BINNO] nvarchar(25) NULL)

CREATE TABLE [dbo].[RackNames] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [RACKID] int NULL, [RackName] nvarchar(50) NULL,
    [RACKTYPE] nvarchar(25) NULL, [DEFAULTRACK] bit NULL, [MinSize] real NULL, [MaxSize] real NULL, [NoBins] int NULL,
    [PartsPerBin] int NULL, [STOCK] bit NULL)

CREATE TABLE [dbo].[AcceptRackItems] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [RACKID] int NULL,
    [AcceptCategory] nvarchar(25) NULL, [AcceptItem] nvarchar(50) NULL)

CREATE TABLE [dbo].[SystemSettings] ([PKey] int primary key IDENTITY(1,1) NOT NULL, [Mfg_name] nvarchar(50) NULL,
    [Machine_Number] nvarchar(50) NULL, [Main_Passkey] smallint NULL, [NetAddress] nvarchar(100) NULL, [Demo] bit NULL,
    [Metric] bit NULL, [Hidden_Menu] bit NULL, [Conveyor_Enabled] bit NULL, [PulseOil] bit NULL, [Optimize] bit NULL,
    [Inventory_Control] bit NULL, [Drop_Tracking] bit NULL, [Drops_First] bit NULL, [Enable_Reporting] bit NULL,
    [Print_Tags] bit NULL, [PrintBarcode] bit NULL, [Canibalize] bit NULL, [Canibal_Max_Len] real NULL, [Canibal_Min_Yield] real NULL,
    [BackupDim] real NULL, [Tolerance] real NULL, [JigTool] real NULL, [Saw_Kerf] real NULL, [TotalTrim] real NULL,
    [LeadTrim] real NULL, [TrailTrim] real NULL, [PlungerOffset] real NULL, [PreDrillOffset] real NULL, [PreSawOffset] real NULL,
    [SawDia] real NULL, [SawRPM] real NULL, [Saw_To_Eye] real NULL, [Saw_to_Drill] real NULL, [Drill_Safe_Zone] real NULL,
    [Mid_Roller_Zone] real NULL, [Safe_Zone] real NULL, [FenceOffset] real NULL, [Saw_to_Eye_Out] real NULL,
    [MeasureStock] bit NULL, [UsePlunger] bit NULL, [FrontYOffset] real NULL, [SawExtend] real NULL, [MotionLog] bit NULL,
    [MinAutoLoad] real NULL, [TimeLogLocation] nvarchar(250) NULL, [TimeLog] bit NULL, [MergeLocation] nvarchar(250) NULL,
    [ForceLogin] bit NULL, [BevelBladeThickness] real NULL)

CREATE TABLE [dbo].[OPTIONS] ([PKey] int primary key IDENTITY(1,1) NOT NULL)

-- seed rows: one settings row (it becomes machine 0 when UpdateDatabaseTables adds MachineNumber), the options row,
-- and the motors, inputs and outputs the code's own test routine (CALTENIX.AddTest1400ToDatabase) gives a machine,
-- less the back drill's axes, which the controllers of machine 0 do not drive (YASKAWA.YasReadStatus)
INSERT INTO SystemSettings (Mfg_name, Machine_Number, Demo, Metric, Hidden_Menu, Conveyor_Enabled, PulseOil, Optimize,
    Inventory_Control, Drop_Tracking, Drops_First, Enable_Reporting, Print_Tags, PrintBarcode, Canibalize, Canibal_Max_Len,
    Canibal_Min_Yield, BackupDim, Tolerance, JigTool, Saw_Kerf, TotalTrim, LeadTrim, TrailTrim, PlungerOffset, PreDrillOffset,
    PreSawOffset, SawDia, SawRPM, Saw_To_Eye, Saw_to_Drill, Drill_Safe_Zone, Mid_Roller_Zone, Safe_Zone, FenceOffset,
    Saw_to_Eye_Out, MeasureStock, UsePlunger, FrontYOffset, SawExtend, MotionLog, MinAutoLoad, TimeLog, ForceLogin, BevelBladeThickness)
VALUES ('', '0', 0, 0, 0, 0, 0, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 47, 0.005, 0, 0.1575, 0, 0, 0, 0, 0, 0, 16, 0, 34.19466, 26.914,
    34, 16.25, 10, 0, 9, 0, 0, 0, 0, 0, 60, 0, 0, 0.1165)

INSERT INTO OPTIONS DEFAULT VALUES

INSERT INTO Inputs (InputName, InputNumber, State) VALUES ('CONTINUE',1,1),('ADVANCE',2,1),('CONVEYOR FULL',3,0),('OIL LOW',4,0),
    ('EYE FAB IN',5,0),('EYE FAB OUT',6,0),('EYE SAW IN',7,0),('EYE SAW OUT',8,0)

INSERT INTO Outputs (OutputName, OutputNumber, State) VALUES ('V-CLAMP FAB IN',1,0),('V-CLAMP FAB OUT',2,0),('V-CLAMP SAW IN',3,0),
    ('V-CLAMP SAW OUT',4,0),('H-CLAMP FAB IN',5,0),('H-CLAMP FAB OUT',6,0),('H-CLAMP SAW IN',7,0),('H-CLAMP SAW OUT',8,0),
    ('BLOW OFF',9,0),('OIL SAW',10,0),('OIL TOP',11,0),('OIL FRONT',12,0),('OIL BOTTOM',13,0),('OIL BACK',14,0),
    ('CONVEYOR LIFT',15,0),('TENSION ROLLER IN',16,0),('YELLOW LIGHT',17,0),('GREEN LIGHT',18,0),('TRAP DOOR',19,0)

INSERT INTO MotorSettings (motor_name,home_velocity,move_velocity,acceleration,torque_limit,home_torque,min_dim,max_dim,calibration,
    tool_index,motor_direction,motor_number,Tolerance) VALUES
    ('pusher',10,20,20,200,40,1.104,120,1,0,-1,3,0.005),('conveyor',10,20,20,250,50,0,60,25198,2.3622,1,4,0.015),
    ('stroke',2,20,80,100,70,0,7.41,1,14.4,-1,5,0.015),('angle',10,300,300,150,100,44,136,1,0,1,6,0.005),
    ('topx',2,15,50,70,30,0,5.9,1,0.415,-1,7,0.005),('topy',2,30,50,100,30,0,5.9,1,.198,-1,8,0.005),
    ('bottomx',2,15,50,70,50,0,5.9,1,0.432,-1,9,0.005),('bottomy',2,30,50,100,30,0,5.9,1,.197,-1,10,0.005),
    ('frontz',2,15,50,70,30,0,5.9,1,0.266,-1,11,0.005),('fronty',2,15,50,70,30,0,5.9,1,.163,-1,12,0.005),
    ('topz',2,15,50,70,30,0,5.9,1,9.365565,-1,15,0.005),('bottomz',2,15,50,70,30,0,5.9,1,8.200468,-1,16,0.005),
    ('frontx',2,15,50,70,30,0,5.9,1,9.341216,-1,17,0.005),
    ('saw_motor',0,0,0,0,0,0,0,1,0,1,30,0.015),('drill_top',0,0,0,0,0,0,0,1,0,1,31,0.015),
    ('drill_bottom',0,0,0,0,0,0,0,1,0,1,32,0.015),('drill_front',0,0,0,0,0,0,0,1,0,1,33,0.015)

INSERT INTO CarouselLibrary (LocationNumber, ToolID, ToolName) VALUES (1,0,'EMPTY'),(2,0,'EMPTY'),(3,0,'EMPTY'),(4,0,'EMPTY'),
    (5,0,'EMPTY'),(6,0,'EMPTY'),(7,0,'EMPTY'),(8,0,'EMPTY'),(9,0,'EMPTY'),(10,0,'EMPTY'),(11,0,'EMPTY'),(12,0,'EMPTY'),(13,0,'EMPTY'),
    (14,0,'EMPTY'),(15,0,'EMPTY'),(16,0,'EMPTY'),(17,0,'EMPTY'),(18,0,'EMPTY'),(19,0,'EMPTY'),(20,0,'EMPTY')

INSERT INTO DrillAssignments (Drill, ToolName, Crossed, ToolID) VALUES ('TOP','EMPTY',0,0),('BOTTOM','EMPTY',0,0),('FRONT','EMPTY',0,0),
    ('BACK','EMPTY',0,0),('GRIPPERC1','EMPTY',0,0),('GRIPPERC2','EMPTY',0,0)
