' Moves the machine's configuration between the database and module globals, and drives a few
' motor routines that use those globals. Load_Defaults reads the first SystemSettings row and the
' OPTIONS row into globals. Unless told to stop after the settings, it also maps this machine's
' inputs, outputs and motors by name into index globals and per-motor arrays, and opens the shared
' library views. Update_defaults writes the same globals back through PutSetting, which skips any
' column the table lacks. GetFabData fills one tool slot and one chuck slot from the libraries.
' HaltAllMotors, LOAD_MACHINE and MeasureStock command motors through Yas1, using the motor
' numbers Load_Defaults assigns.
Imports YaskawaControlsInterpolated
Imports YaskawaControls
Imports ClsVelocityProfileInterpolated

Partial Module PID_TPS
    ''' <summary>
    ''' Win32 INI reader. It copies the value of lpKeyName in section lpAppName into the
    ''' StringBuilder, or copies lpDefault when the key is absent. It returns the number of
    ''' characters copied, not counting the terminator. Auto selects the Unicode entry point on
    ''' .NET.
    ''' </summary>
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, _
      ByVal lpKeyName As String, ByVal lpDefault As String, _
      ByVal lpReturnedString As System.Text.StringBuilder, _
      ByVal nSize As Int32, _
      ByVal lpFileName As String) As Int32
    ''' <summary>
    ''' Declared without Private, so inside a Module it is Public and other modules can use it to
    ''' write an INI key; it returns nonzero on success.
    ''' </summary>
    Declare Auto Function WritePrivateProfileString Lib "kernel32" (ByVal lpAppName As String, _
      ByVal lpKeyName As String, ByVal lpString As String, _
      ByVal lpFileName As String) As Int32
    ''' <summary>
    ''' Lock object used only by OpenGlobalDrillLibrary. The lock goes on this separate object
    ''' because the view it guards is replaced on each call.
    ''' </summary>
    Private SyncObjectOpenDrillLibrary As New Object

    ''' <summary>
    ''' Re-reads the whole DrillLib table into the shared dvGlobalDrillLib view, sorted by
    ''' DrillName. Load_Defaults calls it as its last library step, and because it is Public it can
    ''' also be called again to refresh the view.
    ''' </summary>
    Public Sub OpenGlobalDrillLibrary()
        ' Concurrent callers must not swap the view while another is setting its sort.
        SyncLock SyncObjectOpenDrillLibrary
            dvGlobalDrillLib = GetDataView("SELECT * FROM DrillLib", DataDB, "", True)
            dvGlobalDrillLib.Sort = "DrillName"
        End SyncLock
    End Sub

    ''' <summary>
    ''' Fills the global settings from this machine's SystemSettings row and the OPTIONS row; the
    ''' machine (RhinoVersion) is the one the first SystemSettings row names. Unless bSettingsOnly,
    ''' also sets the motor and I/O globals and the per-motor arrays, and opens the global views of
    ''' this machine's inputs, outputs and motors, the drill and chuck libraries and the clearance
    ''' settings (tables UpdateDatabaseTables completes: before it has run on a new database, only
    ''' bSettingsOnly works). A column the table does not have leaves its global as it was.
    ''' </summary>
    Public Sub Load_Defaults(Optional ByVal bSettingsOnly As Boolean = False)
        ' A failing line is skipped and execution goes on with the next one. When a column is
        ' missing, the DataRowView indexer throws and only that one assignment is lost, which is
        ' how a missing column leaves its global unchanged. The same rule applies to every later
        ' statement in this method.
        On Error Resume Next

        Dim dvSettings As DataView
        ' A 256-character buffer for the INI read; the API cuts a longer value to fit the buffer.
        Dim sbValue As New System.Text.StringBuilder(256)

        ' Before UpdateDatabaseTables has added MachineNumber, the first row is this machine's.
        dvSettings = GetDataView("SELECT * FROM SystemSettings ORDER BY PKey", DataDB, "", True)
        ' With no SystemSettings rows, nothing at all is loaded: no settings, and no I/O, motors
        ' or views, even when bSettingsOnly is False.
        If dvSettings Is Nothing OrElse dvSettings.Count = 0 Then Exit Sub
        If dvSettings.Table.Columns.Contains("MachineNumber") Then
            ' The machine number comes from the lowest-PKey row. A database that holds rows for
            ' several machines therefore runs as whichever machine that row names.
            RhinoVersion = CInt(NullCheckNum(dvSettings(0)("MachineNumber")))
            ' Narrows the view to rows of that machine. The row read below is still the
            ' lowest-PKey row, the one that named the machine, so the filter never empties the
            ' view here.
            dvSettings.RowFilter = "MachineNumber = " & CInt(RhinoVersion)
        End If
        ' The model flags: Sigma 7 for the models FindYasMotors drives itself (it hands the others to
        ' FindYasMotorsSigma5), the 600 machines, and the 1400 before 3.0.
        Select Case RhinoVersion
            Case RV.v214, RV.v245, RV.v1350, RV.v545_2, RV.v1650, RV.v9600, RV.v9600FS, RV.v9700, RV.v9700FS,
                 RV.v900_Sigma7, RV.v1100_Sigma7, RV.v1400, RV.v1400_30, RV.v1150, RV.v950, RV.v1250, RV.v1450,
                 RV.vDoorMachine, RV.vDoorMachineFS
                bIsSigma7 = True
            Case Else
                bIsSigma7 = False
        End Select
        ' Is600 is set from RhinoVersion alone; no settings column affects it.
        Is600 = (RhinoVersion = RV.v600_1 OrElse RhinoVersion = RV.v600_2 OrElse RhinoVersion = RV.v600_3)
        ' bIs3_0 is read here but not set here. Its value at the time of the call decides this
        ' flag, so whatever sets bIs3_0 has to run before Load_Defaults.
        bIsOld1400 = (RhinoVersion = RV.v1400 AndAlso Not bIs3_0)
        If dvSettings.Count > 0 Then
            ' Each line below reads one column into one global. Under Resume Next, a column that
            ' is absent or fails to convert skips only its own line.
            Dim drSettings As DataRowView = dvSettings(0)
            bAskedEULA = NullCheckBool(drSettings("AskedEULA"))
            bAskToEjectDrop = NullCheckBool(drSettings("AskToEjectDrop"))
            AutoExport = NullCheckStr(drSettings("AutoExport"))
            AutoExportTime = NullCheckStr(drSettings("AutoExportTime"))
            bBackcut = NullCheckBool(drSettings("BackCut"))
            ' Backup is also the start point of the MeasureStock timeout, which computes the time
            ' to travel from Backup to PhotoEYE_to_SAW.
            Backup = NullCheckNum(drSettings("BackupDim"))
            dBackupVelocity = NullCheckNum(drSettings("BackupVelocity"))
            BevelBladeThickness = NullCheckNum(drSettings("BevelBladeThickness"))
            BevelDia = NullCheckNum(drSettings("BevelDia"))
            BevelKerf = NullCheckNum(drSettings("BevelKerf"))
            BevelLeftSideAdjust = NullCheckNum(drSettings("BevelLeftSideAdjust"))
            BevelRightSideAdjust = NullCheckNum(drSettings("BevelRightSideAdjust"))
            BevelRPM = NullCheckNum(drSettings("BevelRPM"))
            dBevelZOffset = NullCheckNum(drSettings("BevelZOffset"))
            bDepleteDrops_Cannibalize = NullCheckBool(drSettings("Canibalize"))
            Cannibal_Max_Len = NullCheckNum(drSettings("Canibal_Max_Len"))
            Cannibal_Min_Yield = NullCheckNum(drSettings("Canibal_Min_Yield"))
            bCheckForUpdate = NullCheckBool(drSettings("CheckForUpdate"))
            bClampOnlyFurthest = NullCheckBool(drSettings("ClampOnlyFurthest"))
            bUseColorMenu = NullCheckBool(drSettings("ColorMenu"))
            CONVEYOR_ENABLED = NullCheckBool(drSettings("Conveyor_Enabled"))
            DBDataSource = NullCheckStr(drSettings("DataSource"))
            dDefaultStockLength = NullCheckNum(drSettings("DefaultStockLength"))
            Demo = NullCheckBool(drSettings("Demo"))
            bDepletePPInventory = NullCheckBool(drSettings("DepletePPInventory"))
            bDisableWindowsUpdate = NullCheckBool(drSettings("DisableWindowsUpdate"))
            DoubleLabels = NullCheckBool(drSettings("DoubleLabels"))
            DRILL_SAFE_ZONE1 = NullCheckNum(drSettings("Drill_Safe_Zone"))
            Drops_First = NullCheckBool(drSettings("Drops_First"))
            Drop_Tracking = NullCheckBool(drSettings("Drop_Tracking"))
            dDustFabTime = NullCheckNum(drSettings("DustFabTime"))
            dDustSawTime = NullCheckNum(drSettings("DustSawTime"))
            bolEnable_Reporting = NullCheckBool(drSettings("Enable_Reporting"))
            sExtDatabaseName = NullCheckStr(drSettings("ExtDatabaseName"))
            sExtServerName = NullCheckStr(drSettings("ExtServerName"))
            sExtServerPass = NullCheckStr(drSettings("ExtServerPass"))
            sExtServerUserID = NullCheckStr(drSettings("ExtServerUserID"))
            RSMultiDBLocation = NullCheckStr(drSettings("FabRulesDBLocation"))
            FenceOffset = NullCheckNum(drSettings("FenceOffset"))
            FirstPassDeduction = NullCheckNum(drSettings("FirstPassDeduction"))
            bForceLogin = NullCheckBool(drSettings("ForceLogin"))
            FrontYOffset = NullCheckNum(drSettings("FrontYOffset"))
            bGasketSync = NullCheckBool(drSettings("GasketSync"))
            Hidden_Menu = NullCheckBool(drSettings("Hidden_Menu"))
            Inventory_Control = NullCheckBool(drSettings("Inventory_Control"))
            bRSNetwork = NullCheckBool(drSettings("IsRSNetwork"))
            Jigtool = NullCheckNum(drSettings("JigTool"))
            LastAutoExport = NullCheckStr(drSettings("LastAutoExport"))
            ' The only date column in the load. It is read here, but Update_defaults does not list
            ' it.
            LastSpindleWarmUp = NullCheckDateTime(drSettings("LastSpindleWarmUp"))
            LeadTrim = NullCheckNum(drSettings("LeadTrim"))
            MachineIdentifier = NullCheckStr(drSettings("MachineID"))
            Machine_Number = NullCheckNum(drSettings("Machine_Number"))
            MainPasscode = NullCheckNum(drSettings("Main_Passkey"))
            bMeasureStock = NullCheckBool(drSettings("MeasureStock"))
            ' MeasureStock clamps this global in place to the range above 0 up to 3. If
            ' Update_defaults runs after a measurement, the clamped value is the one saved.
            MeasureVelocity = NullCheckNum(drSettings("MeasureVelocity"))
            MergeLocation = NullCheckStr(drSettings("MergeLocation"))
            Metric = NullCheckBool(drSettings("Metric"))
            Mfg = NullCheckStr(drSettings("MFG_name"))
            MinAutoloadLength = NullCheckNum(drSettings("MinAutoLoad"))
            MinUnloaderPart = NullCheckNum(drSettings("MinimumUnloaderPart"))
            bMiterAbsEncoder = NullCheckBool(drSettings("MiterAbsEncoder"))
            MiterBladeThickness = NullCheckNum(drSettings("MiterBladeThickness"))
            MiterOffsetDelay = NullCheckNum(drSettings("MiterOffsetDelay"))
            bMotionLog = NullCheckBool(drSettings("MotionLog"))
            bMultiThreading = NullCheckBool(drSettings("MultiThreading"))
            NetworkComputerName = NullCheckStr(drSettings("NetAddress"))
            OptimalDropSize = NullCheckNum(drSettings("OptimalDropSize"))
            bOptimize = NullCheckBool(drSettings("Optimize"))
            OutfeedTableLength = NullCheckNum(drSettings("OutfeedTableLength"))
            bPlaceFenceOnLeft = NullCheckBool(drSettings("PlaceFenceOnLeft"))
            PlungerOffset = NullCheckNum(drSettings("PlungerOffset"))
            sPPServerName = NullCheckStr(drSettings("PPServerName"))
            PreDrillOffset = NullCheckNum(drSettings("PreDrillOffset"))
            PreSawOffset = NullCheckNum(drSettings("PreSawOffset"))
            sPrideLixServer = NullCheckStr(drSettings("PrideLixServer"))
            bPrintBarcode = NullCheckBool(drSettings("PrintBarcode"))
            PrinterName = NullCheckStr(drSettings("PrinterName"))
            bPrintFabOnlyLabels = NullCheckBool(drSettings("PrintFabOnlyLabels"))
            bPrintInformationLabels = NullCheckBool(drSettings("PrintInformationLabels"))
            bPrintMiterLabel = NullCheckBool(drSettings("PrintMiterLabel"))
            Print_Tags = NullCheckBool(drSettings("Print_Tags"))
            bPrioritizeDrops = NullCheckBool(drSettings("PrioritizeDrops"))
            bPulseOil = NullCheckBool(drSettings("PulseOil"))
            PursuitAccountNumber = NullCheckNum(drSettings("PursuitAccountNumber"))
            QCAmount = NullCheckNum(drSettings("QCAmount"))
            bQCEnabled = NullCheckBool(drSettings("QCEnabled"))
            bQCEnterMeasured = NullCheckBool(drSettings("QCEnterMeasured"))
            dQCTolerance = NullCheckNum(drSettings("QCTolerance"))
            QCType = NullCheckStr(drSettings("QCType"))
            bRawDataOnly = NullCheckBool(drSettings("RawDataOnly"))
            RecessedDrillLength = NullCheckNum(drSettings("RecessedDrillLength"))
            bRemoveEachPart = NullCheckBool(drSettings("RemoveEachPart"))
            Robot_Speed = NullCheckNum(drSettings("RobotSpeed"))
            SAFE_ZONE = NullCheckNum(drSettings("Safe_Zone"))
            SawDia = NullCheckNum(drSettings("SawDia"))
            SawExtend = NullCheckNum(drSettings("SawExtend"))
            SawHClampAngle = NullCheckNum(drSettings("SawHClampAngle"))
            SawRPM = NullCheckNum(drSettings("SawRPM"))
            SawToBlackSawIn = NullCheckNum(drSettings("SawToBlackSawIn"))
            SawToBlackSawOut = NullCheckNum(drSettings("SawToBlackSawOut"))
            SawtoConveyorULOffset = NullCheckNum(drSettings("SawToConveyorUL"))
            SawtoGripperOutOffset = NullCheckNum(drSettings("SawToGripperOut"))
            SawToHFabIn = NullCheckNum(drSettings("SawToHFabIn"))
            SawToHFabOut = NullCheckNum(drSettings("SawToHFabOut"))
            SawToHSawIn = NullCheckNum(drSettings("SawToHSawIn"))
            SawToHSawOut = NullCheckNum(drSettings("SawToHSawOut"))
            SawToMeasureCylinder = NullCheckNum(drSettings("SawToMeasureCylinder"))
            SawToTensionRollerIn = NullCheckNum(drSettings("SawToTensionRollerIn"))
            SawToTensionRollerOut = NullCheckNum(drSettings("SawToTensionRollerOut"))
            SawToVFabIn = NullCheckNum(drSettings("SawToVFabIn"))
            SawToVFabOut = NullCheckNum(drSettings("SawToVFabOut"))
            SawToVRollIn = NullCheckNum(drSettings("SawToVRollerIn"))
            SawToVSawIn = NullCheckNum(drSettings("SawToVSawIn"))
            SawToVSawOut = NullCheckNum(drSettings("SawToVSawOut"))
            Saw_Kerf = NullCheckNum(drSettings("Saw_Kerf"))
            SAW_TO_DRILL_OFFSET = NullCheckNum(drSettings("Saw_to_Drill"))
            ' MeasureStock subtracts this eye offset from the pusher position to get the stock
            ' length.
            PhotoEYE_to_SAW = NullCheckNum(drSettings("Saw_To_Eye"))
            Saw_to_EyeOUT = NullCheckNum(drSettings("Saw_to_Eye_Out"))
            bSendData = NullCheckBool(drSettings("SendData"))
            VFDCount = NullCheckNum(drSettings("SerialVFDCount"))
            bShowCompletedOrders = NullCheckBool(drSettings("ShowCompletedOrders"))
            bShowSawinfo = NullCheckBool(drSettings("ShowSawInfo"))
            bSkipLoadToolsScreen = NullCheckBool(drSettings("SkipLoadToolsScreen"))
            bStopBevelBeforeRetract = NullCheckBool(drSettings("StopBevelBeforeRetract"))
            bTimeLog = NullCheckBool(drSettings("TimeLog"))
            FabLogLocation = NullCheckStr(drSettings("TimeLogLocation"))
            Tolerance = NullCheckNum(drSettings("Tolerance"))
            STrim = NullCheckNum(drSettings("TotalTrim"))
            TrailTrim = NullCheckNum(drSettings("TrailTrim"))
            bTrimFlag = NullCheckBool(drSettings("TrimFlag"))
            bTurnOffDrillsBetweenSets = NullCheckBool(drSettings("TurnOffDrillsBetweenSets"))
            bTurnOffDrillsWhenCutting = NullCheckBool(drSettings("TurnOffDrillsWhenCutting"))
            UMID = NullCheckStr(drSettings("UMID"))
            bUnlimitedStock = NullCheckBool(drSettings("UnlimitedStock"))
            GripperScrapPos = NullCheckNum(drSettings("UnloaderScrapLocation"))
            bUseCoils = NullCheckBool(drSettings("UseCoils"))
            bUseCustomMerge = NullCheckBool(drSettings("UseCustomMerge"))
            bUseInfeedLiftForDoors = NullCheckBool(drSettings("UseInfeedLiftForDoors"))
            bUseNewOptimization = NullCheckBool(drSettings("UseNewOptimization"))
            bUsePlunger = NullCheckBool(drSettings("UsePlunger"))
            bUsePrideLix = NullCheckBool(drSettings("UsePrideLix"))
            bUseRobot = NullCheckBool(drSettings("UseRobot"))
            bUseUnloader = NullCheckBool(drSettings("UseUnloader"))
            ' The view is disposed before the variable is reused for the OPTIONS query.
            dvSettings.Dispose()
        End If

        ' OPTIONS is not filtered by machine, so every machine reads and writes the same first
        ' row.
        dvSettings = GetDataView("SELECT * FROM [OPTIONS]", DataDB, "", True)
        If dvSettings IsNot Nothing AndAlso dvSettings.Count > 0 Then
            Dim drOptions As DataRowView = dvSettings(0)
            iAutoloadCleats = NullCheckNum(drOptions("AutoloadCleats"))
            bGroupFlimsyFabs = NullCheckBool(drOptions("GroupFlimsyFabs"))
            dMeasureTolerance = NullCheckNum(drOptions("MeasureTolerance"))
            bUseSecondScreen = NullCheckBool(drOptions("UseSecondScreen"))
            dvSettings.Dispose()
        End If

        ' [MachineSettings] WriteParameters in MachineSettings.ini (written by YASKAWA after the
        ' drive parameters are written).
        If GetPrivateProfileString("MachineSettings", "WriteParameters", "False", sbValue, sbValue.Capacity, GetAppPath(True) & "\MachineSettings.ini") > 0 Then
            bWriteParameters = NullCheckBool(sbValue.ToString)
        End If

        ' With bSettingsOnly set, the I/O and motor globals, the per-motor arrays and the shared
        ' views all keep what they held before.
        If bSettingsOnly Then Exit Sub

        dvGlobalInputs = GetDataView("SELECT * FROM Inputs WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, "InputNumber", True)
        dvGlobalOutputs = GetDataView("SELECT * FROM Outputs WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, "OutputNumber", True)
        ' These are row counts, not the highest numbers. If the inputs are numbered 1, 2 and 5,
        ' Max_Inputs is 3 while index 4 is in use.
        Max_Inputs = dvGlobalInputs.Count
        Max_Outputs = dvGlobalOutputs.Count

        ' The I/O point globals hold the index (number - 1) of this machine's input or output of
        ' that name, the index Input_Array and TurnOnOutput use; the names go into INPUT_NAME and
        ' OUTPUT_NAME at that index, and an input's State (1 = inverted sense) into INPUT_DIR.
        For i As Integer = 0 To dvGlobalInputs.Count - 1
            ' Table numbers start at 1 and array indexes start at 0, so InputNumber 1 becomes
            ' index 0. A number of 0 gives index -1, and the array writes on the next lines then
            ' fail and are skipped.
            Dim iInput As Integer = NullCheckLong(dvGlobalInputs(i)("InputNumber")) - 1
            INPUT_NAME(iInput) = NullCheckStr(dvGlobalInputs(i)("InputName"))
            INPUT_DIR(iInput) = NullCheckShort(dvGlobalInputs(i)("State"))
            ' Names are matched without regard to case through ToUpper. A name that matches no
            ' Case only fills the name and direction arrays. If two rows share a name, the later
            ' row in the view wins.
            Select Case NullCheckStr(dvGlobalInputs(i)("InputName")).ToUpper
                Case "CONTINUE" : CONTINU = iInput
                Case "ADVANCE" : ADVANCE = iInput
                Case "CONVEYOR FULL" : CONVEYOR = iInput
                Case "OIL LOW" : OIL_LOW = iInput
                Case "EYE FAB IN" : EYE_FAB_IN = iInput
                Case "EYE FAB OUT" : EYE_FAB_OUT = iInput
                Case "EYE SAW IN" : EYE_SAW_IN = iInput
                Case "EYE SAW OUT" : EYE_SAW_OUT = iInput
            End Select
        Next
        For i As Integer = 0 To dvGlobalOutputs.Count - 1
            ' Outputs use the same number-minus-one indexing as inputs. Outputs have no direction
            ' array, so only the name is stored.
            Dim iOutput As Integer = NullCheckLong(dvGlobalOutputs(i)("OutputNumber")) - 1
            OUTPUT_NAME(iOutput) = NullCheckStr(dvGlobalOutputs(i)("OutputName"))
            Select Case NullCheckStr(dvGlobalOutputs(i)("OutputName")).ToUpper
                Case "OIL SAW" : OIL_SAW = iOutput
                Case "OIL TOP" : OIL_TOP = iOutput
                Case "OIL FRONT" : OIL_FNT = iOutput
                Case "OIL BOTTOM" : OIL_BTM = iOutput
                Case "OIL BACK" : OIL_BACK = iOutput
                Case "CONVEYOR LIFT" : CONV_LIFT = iOutput
                Case "TENSION ROLLER IN" : TENSION_ROLLER_IN = iOutput
                Case "TENSION ROLLER OUT" : TENSION_ROLLER_OUT = iOutput
                Case "YELLOW LIGHT" : YELLOW_LIGHT = iOutput
                Case "GREEN LIGHT" : GREEN_LIGHT = iOutput
                Case "TRAP DOOR" : TRAP_DOOR = iOutput
            End Select
        Next
        dvGlobalMotorSettings = GetDataView("SELECT * FROM MotorSettings WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, "motor_number", True)

        ' Each motor's number goes into the global of its name, and its settings into the per-motor
        ' arrays at that number.
        For i As Integer = 0 To dvGlobalMotorSettings.Count - 1
            ' Unlike the I/O numbers, motor_number is used as the array index as it stands, with
            ' no minus one.
            Dim iMotor As Integer = NullCheckLong(dvGlobalMotorSettings(i)("motor_number"))
            Dim sMotorName As String = NullCheckStr(dvGlobalMotorSettings(i)("motor_name"))
            ' Matching is on the lowercased name. "angle" sets mMiter and "bevelangle" sets
            ' mBevel. A motor whose global has no matching row keeps its previous value, and a row
            ' with an unknown name still fills the per-motor arrays below.
            Select Case sMotorName.ToLower
                Case "pusher" : mPusher = iMotor
                Case "pusher2" : mPusher2 = iMotor
                Case "conveyor" : mConveyor = iMotor
                Case "stroke" : mStroke = iMotor
                Case "stroke2" : mStroke2 = iMotor
                Case "angle" : mMiter = iMotor
                Case "bevelangle" : mBevel = iMotor
                Case "bevelstroke" : mBevelStroke = iMotor
                Case "beveldrive" : mBevelDrive = iMotor
                Case "topx" : mTX = iMotor
                Case "topy" : mTY = iMotor
                Case "topz" : mTZ = iMotor
                Case "frontx" : mFX = iMotor
                Case "fronty" : mFY = iMotor
                Case "frontz" : mFZ = iMotor
                Case "bottomx" : mBX = iMotor
                Case "bottomy" : mBY = iMotor
                Case "bottomz" : mBZ = iMotor
                Case "backx" : mBackX = iMotor
                Case "backy" : mBackY = iMotor
                Case "backz" : mBackZ = iMotor
                Case "drill_top" : DRILL_TOP = iMotor
                Case "drill_front" : DRILL_FNT = iMotor
                Case "drill_bottom" : DRILL_BTM = iMotor
                Case "drill_back" : DRILL_BACK = iMotor
                Case "saw_motor" : SAW_MOTOR = iMotor
                Case "saw_motor2" : SAW_MOTOR2 = iMotor
                Case "roller1" : mRoller1 = iMotor
                Case "roller2" : mRoller2 = iMotor
                Case "roller3" : mRoller3 = iMotor
                Case "roller4" : mRoller4 = iMotor
                Case "gripper" : mGripper = iMotor
                Case "conveyorul" : mConveyorUL = iMotor
                Case "carousel" : mCarousel = iMotor
            End Select
            ' AXIS_NAME stores what GetMotorName returns for the stored name, not the raw
            ' motor_name text.
            AXIS_NAME(iMotor) = GetMotorName(sMotorName)
            Home_Velocity(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("home_velocity"))
            Vel(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("move_velocity"))
            accel(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("acceleration"))
            Move_Strength(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("torque_limit"))
            Home_Strength(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("home_torque"))
            MinDim(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("min_dim"))
            MaxDim(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("max_dim"))
            ' The calibration value is read as a Long, while the other per-motor values are read
            ' as Single.
            YasCalibration(iMotor) = NullCheckLong(dvGlobalMotorSettings(i)("calibration"))
            ToolIndex(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("tool_index"))
            AXIS_DIR(iMotor) = NullCheckShort(dvGlobalMotorSettings(i)("motor_direction"))
            Tol(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("Tolerance"))
            YOffset(iMotor) = NullCheckSingle(dvGlobalMotorSettings(i)("YOffset"))
            CalibrationTorque(iMotor) = NullCheckNum(dvGlobalMotorSettings(i)("CalibrationTorque"))
            HasAbsoluteEncoder(iMotor) = NullCheckBool(dvGlobalMotorSettings(i)("HasAbsoluteEncoder"))
        Next
        ' A drill counts as absent only when its global holds -1. A drill motor missing from this
        ' table therefore counts as present unless its global already held -1 before the load.
        bHasDrills = (DRILL_TOP <> -1 OrElse DRILL_FNT <> -1 OrElse DRILL_BTM <> -1 OrElse DRILL_BACK <> -1)
        ' Goes through the lock, the same as any other caller that refreshes the drill library.
        OpenGlobalDrillLibrary()
        ' The chuck view is opened on ChuckLibrary2, the same table GetFabData queries directly.
        dvGlobalChuckLib = GetDataView("SELECT * FROM ChuckLibrary2", DataDB, "ChuckName", True)
        dvGlobalClearanceSettings = GetDataView("SELECT * FROM ClearanceSettings", DataDB, "Level", True)

    End Sub

    ''' <summary>
    ''' Writes the global settings back to this machine's SystemSettings row, its MotorSettings rows
    ''' (the per-motor arrays) and the OPTIONS row (the pair of Load_Defaults), through the command
    ''' builder of a DataCls.
    ''' </summary>
    Public Sub Update_defaults()
        ' Any error jumps to ErrHandler and skips everything after the failing step. For example,
        ' a failure while saving SystemSettings means the MotorSettings and OPTIONS rows are not
        ' written in this call.
        On Error GoTo ErrHandler

        Dim dcSettings As DataCls
        Dim drSettings As DataRow

        ' Selects the row by MachineNumber = RhinoVersion, the machine Load_Defaults picked.
        ' Load_Defaults instead falls back to the first row when that column is missing.
        dcSettings = New DataCls("SELECT * FROM SystemSettings WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, True, False, False)
        ' When no row matches, nothing is written for SystemSettings, and no row is inserted.
        If dcSettings.DT.Rows.Count > 0 Then
            drSettings = dcSettings.DT.Rows(0)
            ' Each PutSetting call skips a column this table lacks, so this list can name columns
            ' that an older database does not yet have.
            PutSetting(drSettings, "AskedEULA", bAskedEULA)
            PutSetting(drSettings, "AskToEjectDrop", bAskToEjectDrop)
            PutSetting(drSettings, "AutoExport", AutoExport)
            PutSetting(drSettings, "AutoExportTime", AutoExportTime)
            PutSetting(drSettings, "BackCut", bBackcut)
            PutSetting(drSettings, "BackupDim", Backup)
            PutSetting(drSettings, "BackupVelocity", dBackupVelocity)
            PutSetting(drSettings, "BevelBladeThickness", BevelBladeThickness)
            PutSetting(drSettings, "BevelDia", BevelDia)
            PutSetting(drSettings, "BevelKerf", BevelKerf)
            PutSetting(drSettings, "BevelLeftSideAdjust", BevelLeftSideAdjust)
            PutSetting(drSettings, "BevelRightSideAdjust", BevelRightSideAdjust)
            PutSetting(drSettings, "BevelRPM", BevelRPM)
            PutSetting(drSettings, "BevelZOffset", dBevelZOffset)
            PutSetting(drSettings, "Canibalize", bDepleteDrops_Cannibalize)
            PutSetting(drSettings, "Canibal_Max_Len", Cannibal_Max_Len)
            PutSetting(drSettings, "Canibal_Min_Yield", Cannibal_Min_Yield)
            PutSetting(drSettings, "CheckForUpdate", bCheckForUpdate)
            PutSetting(drSettings, "ClampOnlyFurthest", bClampOnlyFurthest)
            PutSetting(drSettings, "ColorMenu", bUseColorMenu)
            PutSetting(drSettings, "Conveyor_Enabled", CONVEYOR_ENABLED)
            PutSetting(drSettings, "DataSource", DBDataSource)
            PutSetting(drSettings, "DefaultStockLength", dDefaultStockLength)
            PutSetting(drSettings, "Demo", Demo)
            PutSetting(drSettings, "DepletePPInventory", bDepletePPInventory)
            PutSetting(drSettings, "DisableWindowsUpdate", bDisableWindowsUpdate)
            PutSetting(drSettings, "DoubleLabels", DoubleLabels)
            PutSetting(drSettings, "Drill_Safe_Zone", DRILL_SAFE_ZONE1)
            PutSetting(drSettings, "Drops_First", Drops_First)
            PutSetting(drSettings, "Drop_Tracking", Drop_Tracking)
            PutSetting(drSettings, "DustFabTime", dDustFabTime)
            PutSetting(drSettings, "DustSawTime", dDustSawTime)
            PutSetting(drSettings, "Enable_Reporting", bolEnable_Reporting)
            PutSetting(drSettings, "ExtDatabaseName", sExtDatabaseName)
            PutSetting(drSettings, "ExtServerName", sExtServerName)
            PutSetting(drSettings, "ExtServerPass", sExtServerPass)
            PutSetting(drSettings, "ExtServerUserID", sExtServerUserID)
            PutSetting(drSettings, "FabRulesDBLocation", RSMultiDBLocation)
            PutSetting(drSettings, "FenceOffset", FenceOffset)
            PutSetting(drSettings, "FirstPassDeduction", FirstPassDeduction)
            PutSetting(drSettings, "ForceLogin", bForceLogin)
            PutSetting(drSettings, "FrontYOffset", FrontYOffset)
            PutSetting(drSettings, "GasketSync", bGasketSync)
            PutSetting(drSettings, "Hidden_Menu", Hidden_Menu)
            PutSetting(drSettings, "Inventory_Control", Inventory_Control)
            PutSetting(drSettings, "IsRSNetwork", bRSNetwork)
            PutSetting(drSettings, "JigTool", Jigtool)
            PutSetting(drSettings, "LastAutoExport", LastAutoExport)
            PutSetting(drSettings, "LeadTrim", LeadTrim)
            PutSetting(drSettings, "MachineID", MachineIdentifier)
            PutSetting(drSettings, "Machine_Number", Machine_Number)
            PutSetting(drSettings, "Main_Passkey", MainPasscode)
            PutSetting(drSettings, "MeasureStock", bMeasureStock)
            PutSetting(drSettings, "MeasureVelocity", MeasureVelocity)
            PutSetting(drSettings, "MergeLocation", MergeLocation)
            PutSetting(drSettings, "Metric", Metric)
            PutSetting(drSettings, "MFG_name", Mfg)
            PutSetting(drSettings, "MinAutoLoad", MinAutoloadLength)
            PutSetting(drSettings, "MinimumUnloaderPart", MinUnloaderPart)
            PutSetting(drSettings, "MiterAbsEncoder", bMiterAbsEncoder)
            PutSetting(drSettings, "MiterBladeThickness", MiterBladeThickness)
            PutSetting(drSettings, "MiterOffsetDelay", MiterOffsetDelay)
            PutSetting(drSettings, "MotionLog", bMotionLog)
            PutSetting(drSettings, "MultiThreading", bMultiThreading)
            PutSetting(drSettings, "NetAddress", NetworkComputerName)
            PutSetting(drSettings, "OptimalDropSize", OptimalDropSize)
            PutSetting(drSettings, "Optimize", bOptimize)
            PutSetting(drSettings, "OutfeedTableLength", OutfeedTableLength)
            PutSetting(drSettings, "PlaceFenceOnLeft", bPlaceFenceOnLeft)
            PutSetting(drSettings, "PlungerOffset", PlungerOffset)
            PutSetting(drSettings, "PPServerName", sPPServerName)
            PutSetting(drSettings, "PreDrillOffset", PreDrillOffset)
            PutSetting(drSettings, "PreSawOffset", PreSawOffset)
            PutSetting(drSettings, "PrideLixServer", sPrideLixServer)
            PutSetting(drSettings, "PrintBarcode", bPrintBarcode)
            PutSetting(drSettings, "PrinterName", PrinterName)
            PutSetting(drSettings, "PrintFabOnlyLabels", bPrintFabOnlyLabels)
            PutSetting(drSettings, "PrintInformationLabels", bPrintInformationLabels)
            PutSetting(drSettings, "PrintMiterLabel", bPrintMiterLabel)
            PutSetting(drSettings, "Print_Tags", Print_Tags)
            PutSetting(drSettings, "PrioritizeDrops", bPrioritizeDrops)
            PutSetting(drSettings, "PulseOil", bPulseOil)
            PutSetting(drSettings, "PursuitAccountNumber", PursuitAccountNumber)
            PutSetting(drSettings, "QCAmount", QCAmount)
            PutSetting(drSettings, "QCEnabled", bQCEnabled)
            PutSetting(drSettings, "QCEnterMeasured", bQCEnterMeasured)
            PutSetting(drSettings, "QCTolerance", dQCTolerance)
            PutSetting(drSettings, "QCType", QCType)
            PutSetting(drSettings, "RawDataOnly", bRawDataOnly)
            PutSetting(drSettings, "RecessedDrillLength", RecessedDrillLength)
            PutSetting(drSettings, "RemoveEachPart", bRemoveEachPart)
            PutSetting(drSettings, "RobotSpeed", Robot_Speed)
            PutSetting(drSettings, "Safe_Zone", SAFE_ZONE)
            PutSetting(drSettings, "SawDia", SawDia)
            PutSetting(drSettings, "SawExtend", SawExtend)
            PutSetting(drSettings, "SawHClampAngle", SawHClampAngle)
            PutSetting(drSettings, "SawRPM", SawRPM)
            PutSetting(drSettings, "SawToBlackSawIn", SawToBlackSawIn)
            PutSetting(drSettings, "SawToBlackSawOut", SawToBlackSawOut)
            PutSetting(drSettings, "SawToConveyorUL", SawtoConveyorULOffset)
            PutSetting(drSettings, "SawToGripperOut", SawtoGripperOutOffset)
            PutSetting(drSettings, "SawToHFabIn", SawToHFabIn)
            PutSetting(drSettings, "SawToHFabOut", SawToHFabOut)
            PutSetting(drSettings, "SawToHSawIn", SawToHSawIn)
            PutSetting(drSettings, "SawToHSawOut", SawToHSawOut)
            PutSetting(drSettings, "SawToMeasureCylinder", SawToMeasureCylinder)
            PutSetting(drSettings, "SawToTensionRollerIn", SawToTensionRollerIn)
            PutSetting(drSettings, "SawToTensionRollerOut", SawToTensionRollerOut)
            PutSetting(drSettings, "SawToVFabIn", SawToVFabIn)
            PutSetting(drSettings, "SawToVFabOut", SawToVFabOut)
            PutSetting(drSettings, "SawToVRollerIn", SawToVRollIn)
            PutSetting(drSettings, "SawToVSawIn", SawToVSawIn)
            PutSetting(drSettings, "SawToVSawOut", SawToVSawOut)
            PutSetting(drSettings, "Saw_Kerf", Saw_Kerf)
            PutSetting(drSettings, "Saw_to_Drill", SAW_TO_DRILL_OFFSET)
            PutSetting(drSettings, "Saw_To_Eye", PhotoEYE_to_SAW)
            PutSetting(drSettings, "Saw_to_Eye_Out", Saw_to_EyeOUT)
            PutSetting(drSettings, "SendData", bSendData)
            PutSetting(drSettings, "SerialVFDCount", VFDCount)
            PutSetting(drSettings, "ShowCompletedOrders", bShowCompletedOrders)
            PutSetting(drSettings, "ShowSawInfo", bShowSawinfo)
            PutSetting(drSettings, "SkipLoadToolsScreen", bSkipLoadToolsScreen)
            PutSetting(drSettings, "StopBevelBeforeRetract", bStopBevelBeforeRetract)
            PutSetting(drSettings, "TimeLog", bTimeLog)
            PutSetting(drSettings, "TimeLogLocation", FabLogLocation)
            PutSetting(drSettings, "Tolerance", Tolerance)
            PutSetting(drSettings, "TotalTrim", STrim)
            PutSetting(drSettings, "TrailTrim", TrailTrim)
            PutSetting(drSettings, "TrimFlag", bTrimFlag)
            PutSetting(drSettings, "TurnOffDrillsBetweenSets", bTurnOffDrillsBetweenSets)
            PutSetting(drSettings, "TurnOffDrillsWhenCutting", bTurnOffDrillsWhenCutting)
            PutSetting(drSettings, "UMID", UMID)
            PutSetting(drSettings, "UnlimitedStock", bUnlimitedStock)
            PutSetting(drSettings, "UnloaderScrapLocation", GripperScrapPos)
            PutSetting(drSettings, "UseCoils", bUseCoils)
            PutSetting(drSettings, "UseCustomMerge", bUseCustomMerge)
            PutSetting(drSettings, "UseInfeedLiftForDoors", bUseInfeedLiftForDoors)
            PutSetting(drSettings, "UseNewOptimization", bUseNewOptimization)
            PutSetting(drSettings, "UsePlunger", bUsePlunger)
            PutSetting(drSettings, "UsePrideLix", bUsePrideLix)
            PutSetting(drSettings, "UseRobot", bUseRobot)
            PutSetting(drSettings, "UseUnloader", bUseUnloader)
            ' Runs only when a row was found and changed, through the DataCls command builder.
            dcSettings.UpdateTable()
        End If
        dcSettings.Dispose()

        dcSettings = New DataCls("SELECT * FROM MotorSettings WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, True, False, False)
        For Each drMotor As DataRow In dcSettings.DT.Rows
            Dim iMotor As Integer = NullCheckLong(drMotor("motor_number"))
            ' Only Vel's upper bound is checked, and the other per-motor arrays are indexed with
            ' the same number. A row outside that range is left as stored instead of raising an
            ' error that would end the whole save.
            If iMotor < 0 OrElse iMotor > Vel.GetUpperBound(0) Then Continue For
            PutSetting(drMotor, "home_velocity", Home_Velocity(iMotor))
            PutSetting(drMotor, "move_velocity", Vel(iMotor))
            PutSetting(drMotor, "acceleration", accel(iMotor))
            PutSetting(drMotor, "torque_limit", Move_Strength(iMotor))
            PutSetting(drMotor, "home_torque", Home_Strength(iMotor))
            PutSetting(drMotor, "min_dim", MinDim(iMotor))
            PutSetting(drMotor, "max_dim", MaxDim(iMotor))
            PutSetting(drMotor, "calibration", YasCalibration(iMotor))
            PutSetting(drMotor, "tool_index", ToolIndex(iMotor))
            PutSetting(drMotor, "motor_direction", AXIS_DIR(iMotor))
            PutSetting(drMotor, "Tolerance", Tol(iMotor))
            PutSetting(drMotor, "YOffset", YOffset(iMotor))
            PutSetting(drMotor, "CalibrationTorque", CalibrationTorque(iMotor))
            PutSetting(drMotor, "HasAbsoluteEncoder", HasAbsoluteEncoder(iMotor))
        Next
        ' One UpdateTable call after the loop saves all motor rows together.
        dcSettings.UpdateTable()
        dcSettings.Dispose()

        ' Same shared first OPTIONS row that Load_Defaults reads, with no machine filter.
        dcSettings = New DataCls("SELECT * FROM [OPTIONS]", DataDB, True, False, False)
        If dcSettings.DT.Rows.Count > 0 Then
            drSettings = dcSettings.DT.Rows(0)
            PutSetting(drSettings, "AutoloadCleats", iAutoloadCleats)
            PutSetting(drSettings, "GroupFlimsyFabs", bGroupFlimsyFabs)
            PutSetting(drSettings, "MeasureTolerance", dMeasureTolerance)
            PutSetting(drSettings, "UseSecondScreen", bUseSecondScreen)
            dcSettings.UpdateTable()
        End If
        dcSettings.Dispose()
        dcSettings = Nothing
        Exit Sub

ErrHandler:
        ' The error is shown and the method ends normally, so a caller cannot tell that the save
        ' stopped partway.
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Sets one settings column when the table has it and the column can hold the value (an empty
    ''' text for a date column, for example, is left out).
    ''' </summary>
    Private Sub PutSetting(ByVal drSettings As DataRow, ByVal ColumnName As String, ByVal Value As Object)
        ' A column the table does not have is ignored without any error.
        If Not drSettings.Table.Columns.Contains(ColumnName) Then Exit Sub
        ' Nothing is passed on as DBNull, the value a DataRow uses for a database null.
        If Value Is Nothing Then Value = DBNull.Value
        Try
            ' A value the column cannot hold raises an error here, which is swallowed, so the
            ' column keeps its old value. An example is non-numeric text going into a numeric
            ' column.
            drSettings(ColumnName) = Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills tool(Location) from the DrillLib row of ToolName and chuck(Location) from the
    ''' ChuckLibrary2 row of ChuckName (the default chuck when no name is given). Location is 1
    ''' top, 2 bottom, 3 front, 4 back. Returns False when the tool is not in the library; then
    ''' only its name is in tool(Location).
    ''' </summary>
    Public Function GetFabData(ByVal ToolName As String, ByVal Location As Integer, Optional ByVal ChuckName As String = "") As Boolean
        On Error GoTo ErrHandler

        Dim dvTool As DataView
        Dim dvChuck As DataView

        ' A new FabTool is created on every call, so no field from the previous tool in this slot
        ' survives. Location is not range-checked before this point, so an out-of-range value
        ' fails here and lands in ErrHandler with a result of False.
        tool(Location) = New FabTool
        tool(Location).FabAxis = Location
        tool(Location).DrillName = ToolName

        ' Doubling each apostrophe keeps a name that contains one inside the SQL string literal.
        dvTool = GetDataView("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(ToolName, "'", "''") & "'", DataDB, "", True)
        If dvTool IsNot Nothing AndAlso dvTool.Count > 0 Then
            ' The result is set to True before the fields are copied. If a later step raises an
            ' error, ErrHandler runs but the function still returns True.
            GetFabData = True
            With dvTool(0)
                tool(Location).DrillLen = NullCheckSingle(.Item("DrillLen"))
                tool(Location).DrillDia = NullCheckSingle(.Item("DrillDia"))
                tool(Location).DrillFeed = NullCheckSingle(.Item("DrillFeed"))
                tool(Location).DrillRPM = NullCheckSingle(.Item("DrillRPM"))
                tool(Location).StepLen = NullCheckSingle(.Item("StepLength"))
                tool(Location).StepDia = NullCheckSingle(.Item("StepDia"))
                tool(Location).StepFeed = NullCheckSingle(.Item("StepFeed"))
                tool(Location).StepRPM = NullCheckSingle(.Item("StepRPM"))
                tool(Location).CSAngle = NullCheckSingle(.Item("CSAngle"))
                tool(Location).CSOffset = NullCheckSingle(.Item("CSOffset"))
                tool(Location).OilPPM = NullCheckLong(.Item("OilPPM"))
                tool(Location).ColletType = NullCheckStr(.Item("Collet"))
                tool(Location).ImageName = NullCheckStr(.Item("Image"))
            End With
        End If
        If dvTool IsNot Nothing Then dvTool.Dispose()

        ' A Location outside the chuck array leaves the chuck untouched. The function still
        ' returns the tool result, True when the tool was found.
        If Location < 0 OrElse Location > chuck.GetUpperBound(0) Then Exit Function
        chuck(Location) = New ChuckTool
        chuck(Location).FabAxis = Location
        ' With no chuck name given, the row with IsDefault = 1 is used; if several rows qualify,
        ' the first one returned is used. When no row matches, chuck(Location) stays a blank
        ' ChuckTool with only FabAxis set.
        If ChuckName = "" Then
            dvChuck = GetDataView("SELECT * FROM ChuckLibrary2 WHERE IsDefault = 1", DataDB, "", True)
        Else
            dvChuck = GetDataView("SELECT * FROM ChuckLibrary2 WHERE ChuckName = '" & Replace(ChuckName, "'", "''") & "'", DataDB, "", True)
        End If
        If dvChuck IsNot Nothing AndAlso dvChuck.Count > 0 Then
            With dvChuck(0)
                chuck(Location).ChuckName = NullCheckStr(.Item("ChuckName"))
                chuck(Location).Dim1 = NullCheckSingle(.Item("Dimension1"))
                chuck(Location).Dim2 = NullCheckSingle(.Item("Dimension2"))
                chuck(Location).Dim3 = NullCheckSingle(.Item("Dimension3"))
                chuck(Location).ChuckType = NullCheckStr(.Item("ChuckType"))
                chuck(Location).ColletSize = NullCheckStr(.Item("ColletSize"))
            End With
        End If
        If dvChuck IsNot Nothing Then dvChuck.Dispose()
        Exit Function

ErrHandler:
        ' The error is shown and not rethrown. The result is whatever it held when the error
        ' occurred: False before the tool was found, True after.
        SafelyDisplayError(Err.Description, "")
    End Function

    ''' <summary>
    ''' Stops every motor the machine has (a motor number of -1 is skipped by SMHalt).
    ''' </summary>
    Public Sub HaltAllMotors()
        On Error GoTo ErrHandler

        ' The drill, saw and carousel motor numbers are not in this list, so this routine does not
        ' halt them. If one SMHalt call raises an error, the loop ends and the motors after it are
        ' not halted.
        For Each Motor As Integer In New Integer() {mPusher, mPusher2, mConveyor, mStroke, mStroke2, mMiter, mBevel, mBevelStroke, mBevelDrive,
                                                    mTX, mTY, mTZ, mFX, mFY, mFZ, mBX, mBY, mBZ, mBackX, mBackY, mBackZ,
                                                    mRoller1, mRoller2, mRoller3, mRoller4, mGripper, mConveyorUL}
            Yas1.SMHalt(Motor)
        Next
        Exit Sub

ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
    End Sub

    ''' <summary>
    ''' Moves the pusher back to Position (stock length plus the backup distance) so a stick can be
    ''' put on the rail, then has the operator load it, unless the autoloader has already loaded one.
    ''' </summary>
    Public Sub LOAD_MACHINE(ByVal Position As Single, ByVal StockLength As Single, Optional ByVal bSkipPrompt As Boolean = False)
        On Error GoTo ErrHandler

        ' A pusher number of -1 skips the move and goes straight to the load handling.
        If mPusher <> -1 Then
            Yas1.SMMove(Position, mPusher)
            ' When a stop or halt is flagged after the move call, the routine returns before
            ' clearing AUTO_LOADER_LOADED and before prompting.
            If Stop_Button(0) Or SystemHalt Then Exit Sub
        End If
        ' The autoloader flag is used up once: the next call prompts again unless the flag has
        ' been set again in between.
        If AUTO_LOADER_LOADED Then
            AUTO_LOADER_LOADED = False
        ElseIf Not bSkipPrompt Then
            OptOK("LOAD STOCK " & Format(StockLength, UoMformat))
        End If
        Exit Sub

ErrHandler:
        SafelyDisplayYasError(Err.Description, mPusher)
    End Sub

    ''' <summary>
    ''' Returns the measured stock length. The door machine returns MeasureDoorDepth, Demo returns
    ''' 0, and a stop, halt or timeout returns -1. Callers must treat -1 as no measurement, not as a
    ''' length.
    ''' </summary>
    Public Function MeasureStock() As Single
        Dim sw As New Stopwatch()
        Dim dDistance As Single
        ' Only vDoorMachine takes this branch; vDoorMachineFS measures with the pusher and eye
        ' like the other machines.
        If RhinoVersion = RV.vDoorMachine Then
            MeasureStock = Yas1.MeasureDoorDepth()
            Exit Function
        End If
        MeasureStock = 0.0
        If Demo = False Then
            'Make sure infeed eye is clear before moving the pusher
            Do Until Yas1.FabEyeIn = False
                Beep()
                MsgBox("CLEAR INFEED EYE TO CONTINUE", MsgBoxStyle.Critical, "CAUTION")
                Wait(0.15)
            Loop
            ' Limit the measuring speed to at most 3. Zero or negative becomes 1, which also keeps
            ' the timeout below from dividing by zero.
            If MeasureVelocity > 3.0 Then
                MeasureVelocity = 3.0
            ElseIf MeasureVelocity <= 0.0 Then
                MeasureVelocity = 1.0
            End If
            ' The stopwatch starts before the jogs begin, so the time taken to issue the jog
            ' commands counts toward the timeout.
            sw.Start()
            'Operator needs to remove all actuators prior to measuring stock. 
            Yas1.SMJog(mPusher, 0, 0)
            ' The sign is forced negative, so the pusher always jogs the same way whatever sign
            ' MeasureVelocity holds.
            Yas1.SMJog(mPusher, -1 * Math.Abs(MeasureVelocity), 0)
            Dim timer As Double
            Dim bStopped As Boolean = False
            ' Timeout in seconds is the travel from Backup to the eye plus a 5 second margin, e.g.
            ' |120 - 20| / 2 + 5 = 55 seconds.
            timer = (((Math.Abs(Backup - PhotoEYE_to_SAW)) / MeasureVelocity) + 5)
            Do Until Yas1.FabEyeIn 'Wait for the eye to see something
                ' Or rather than OrElse, so SMStop(mPusher, False) is called on every pass even
                ' when the stop button is already pressed.
                If Stop_Button(0) Or Yas1.SMStop(mPusher, False) Or SystemHalt Then
                    Yas1.SMHalt(mPusher, True)
                    bStopped = True
                    Exit Do
                End If
                ' timer is in seconds and ElapsedMilliseconds is in milliseconds, hence the
                ' multiplication by 1000.
                If sw.ElapsedMilliseconds > ((timer) * 1000) Then
                    Yas1.SMHalt(mPusher, True)
                    OPTMSG("NO PART SEEN AT INFEED EYE, CHECK RAIL FOR OBSTRUCTIONS", True)
                    ' -1 means no part was seen. Demo mode returns 0.
                    MeasureStock = -1
                    Exit Function
                End If
            Loop
            ' Stock length is the pusher position when the eye trips, minus the eye-to-saw offset.
            MeasureStock = Yas1.SMPosition(mPusher, False) - PhotoEYE_to_SAW
            Dim result As Boolean = Yas1.YasTriggerJog(mPusher, False)
            ' A stop during the jog, or a stop or halt flagged after the eye tripped, replaces the
            ' measured length with -1.
            If bStopped Or Stop_Button(0) Or SystemHalt Then
                MeasureStock = -1
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns at once unless bIs3_0 is set.
    ''' </summary>
    Public Sub Setup3_0()
        Try
            If bIs3_0 = False Then
                Exit Sub
            End If
        Catch ex As Exception
            ' Reports the line number of the exception's top stack frame. GetFileLineNumber gives
            ' 0 when no debug symbols are present, so the message can read "Line: 0".
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim LineNumber As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & LineNumber & " - " & ex.Message, "")
        End Try
    End Sub

End Module
