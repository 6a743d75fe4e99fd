''' <summary>
''' Holds the program's shared state as Public module fields, so every form and routine reads and
''' writes one copy without passing it around. Most fields are settings, flags and per-axis arrays
''' that start at their type's default. A few are seeded inline: the motor and I/O numbers start at
''' -1, some options start True, and some lists and stopwatches are created at once. The structures
''' group related values such as the current fab job, homing flags, miter and bevel geometry and
''' tool data. Because structures are value types, a local copy of one of these globals is detached
''' from the module's copy.
''' </summary>
Module modFenveTra
    Public DualMiterTrackOffset As Single
    Public GlobalKerf_add As Single
    ''' <summary>
    ''' This and the other DataView fields start as Nothing, so any member access before a view is
    ''' assigned throws NullReferenceException.
    ''' </summary>
    Public dvGlobalOutputs As System.Data.DataView
    Public dvGlobalInputs As System.Data.DataView
    Public FabOnly As Boolean
    ''' <summary>
    ''' Declared with no bounds, so it is Nothing until ReDim or assignment; UBound or indexing on
    ''' it before then throws, and the same holds for LoadList.
    ''' </summary>
    Public aryRemarks() As String
    Public Testing As Boolean
    Public OptFailed As Boolean
    Public SystemHalt As Boolean
    Public Selected_Batch As String
    Public Saw_Hertz As Integer
    Public Bevel_Hertz As Integer
    Public Saw_RPM As Integer
    Public bPulseOil As Boolean
    Public TopOilInterval As Single
    Public BottomOilInterval As Single
    Public FrontOilInterval As Single
    Public BackOilInterval As Single
    Public DRILL_SAFE_ZONE1 As Single
    Public DRILL_SAFE_ZONE2 As Single
    Public FRONT_DIE_LOCATION As Single
    Public CSOffset As Single
    Public LOADER_TURNED_ON As Boolean
    Public RETRY_AUTOLOADER_SECTION As Boolean
    Public AxesToTrigger As String
    Public FEED_LEFT_TO_RIGHT As Boolean
    Public CONVEYOR_ENABLED As Boolean
    Public NEXT_MOVE_SLOW As Boolean
    Public TrimPosition As Single
    Public LoadList() As String
    Public FabWindowWidth As Single
    Public TestTopAxis As Boolean
    Public TestBottomAxis As Boolean
    Public TestFrontAxis As Boolean
    Public TopStartPosition As Single
    Public BottomStartPosition As Single
    Public FrontStartPosition As Single
    ''' <summary>
    ''' Skip and tap flags come in two sets, suffixed 1 and 2, each with a fab and a tap flag for
    ''' the top, bottom, front and back faces; all start False.
    ''' </summary>
    Public SkipTopFab1 As Boolean
    Public SkipBottomFab1 As Boolean
    Public SkipFrontFab1 As Boolean
    Public SkipTopTap1 As Boolean
    Public SkipBottomTap1 As Boolean
    Public SkipFrontTap1 As Boolean
    Public SkipBackTap1 As Boolean
    Public SkipBackFab1 As Boolean
    Public SkipTopFab2 As Boolean
    Public SkipBottomFab2 As Boolean
    Public SkipFrontFab2 As Boolean
    Public SkipTopTap2 As Boolean
    Public SkipBottomTap2 As Boolean
    Public SkipFrontTap2 As Boolean
    Public SkipBackTap2 As Boolean
    Public SkipBackFab2 As Boolean
    Public OutfeedTableLength As Single
    '********************************************************************
    Public CONTINU As Integer '= 4
    ''' <summary>
    ''' As with CONTINU above, the trailing '= n' is a comment, not an initializer, so these fields
    ''' start at 0 like any unassigned Integer and hold other values only if assigned elsewhere.
    ''' </summary>
    Public ADVANCE As Integer '= 5
    Public CONVEYOR As Integer '= 6
    Public OIL_LOW As Integer '= 7

    ''' <summary>
    ''' Sixteen YASKAWA references, each set explicitly to Nothing; a call through one that has not
    ''' been assigned throws NullReferenceException, so callers must test for Nothing first.
    ''' </summary>
    Public Yas1 As YASKAWA = Nothing
    Public YasSawDLL As YASKAWA = Nothing
    Public YasSaw2DLL As YASKAWA = Nothing
    Public YasTopDLL As YASKAWA = Nothing
    Public YasBottomDLL As YASKAWA = Nothing
    Public YasBackDLL As YASKAWA = Nothing
    Public YasFrontDLL As YASKAWA = Nothing
    Public YasBevelDLL As YASKAWA = Nothing
    Public YasPusherDLL As YASKAWA = Nothing
    Public YasConveyorDLL As YASKAWA = Nothing
    Public YasDustDLL As YASKAWA = Nothing
    Public YasRoller1DLL As YASKAWA = Nothing
    Public YasRoller2DLL As YASKAWA = Nothing
    Public YasRoller3DLL As YASKAWA = Nothing
    Public YasRoller4DLL As YASKAWA = Nothing
    Public YasPLD As YASKAWA = Nothing

    '**************************************************************************
    Public EYE_FAB_IN As Integer '= 26
    ''' <summary>
    ''' Same as the group before: the '= n' texts are comments, and each of these Integers starts at
    ''' 0.
    ''' </summary>
    Public EYE_FAB_OUT As Integer '= 27
    Public EYE_SAW_IN As Integer '= 28
    Public EYE_SAW_OUT As Integer '= 29
    Public SAW_DOWN As Integer '= 31
    Public SAW_LOW As Integer '= 32
    Public SAW_MID As Integer '= 33
    Public SAW_UP As Integer '= 34
    Public SAW_AT_SPEED As Integer '= 35
    Public MOTOR_ON As Integer '= 36
    Public database_part_height As Single
    Public database_part_depth As Single
    Public database_part_oil As Boolean
    Public SawIndex As Single
    Public AUTO_LOADER_LOADED As Boolean
    Public LoadingPart As Boolean
    Public bMeasureStock As Boolean
    Public bTimeLog As Boolean
    Public bMotionLog As Boolean
    '********************************************************************
    'GLobal ComPorts
    Public mTX As Integer = -1
    ''' <summary>
    ''' Like mTX, every motor and drill number in this block starts at -1 rather than Integer's
    ''' default of 0, so an unassigned number stays distinct from a real 0.
    ''' </summary>
    Public mTY As Integer = -1
    Public mTZ As Integer = -1
    Public mFX As Integer = -1
    Public mFY As Integer = -1
    Public mFZ As Integer = -1
    Public mBX As Integer = -1
    Public mBY As Integer = -1
    Public mBZ As Integer = -1
    Public mBackY As Integer = -1
    Public mBackX As Integer = -1
    Public mBackZ As Integer = -1
    Public mPusher As Integer = -1
    Public mPusher2 As Integer = -1
    Public mConveyor As Integer = -1
    Public DRILL_TOP As Integer = -1
    Public DRILL_FNT As Integer = -1
    Public DRILL_BTM As Integer = -1
    Public SAW_MOTOR As Integer = -1
    Public SAW_MOTOR2 As Integer = -1
    Public DRILL_BACK As Integer = -1
    Public mStroke As Integer = -1
    Public mStroke2 As Integer = -1
    Public mMiter As Integer = -1
    Public mBevelStroke As Integer = -1
    Public mBevel As Integer = -1
    Public mBevelDrive As Integer = -1
    Public mRoller1 As Integer = -1
    Public mRoller2 As Integer = -1
    Public mRoller3 As Integer = -1
    Public mRoller4 As Integer = -1
    '***************************************************************************
    Public PC_CONTINUE As Integer = -1
    Public CONVEYOR_CURTAIN As Integer = -1
    Public PART_LOADED As Integer = -1
    Public SAW_EXTEND As Integer = -1
    Public CLAMP_F_IN As Integer = -1
    Public CLAMP_F_IN_L As Integer = -1
    Public CLAMP_F_IN_S As Integer = -1
    Public CLAMP_F_OUT As Integer = -1
    Public CLAMP_F_OUT_L As Integer = -1
    Public CLAMP_F_OUT_S As Integer = -1
    Public CLAMP_SAW As Integer = -1
    Public CLAMP_SAW_IN As Integer = -1
    Public CLAMP_SAW_OUT As Integer = -1
    Public ROLL_F_IN As Integer = -1
    Public ROLL_F_OUT As Integer = -1
    Public ROLL_S_IN As Integer = -1
    Public ROLL_S_OUT As Integer = -1
    Public DUST As Integer = -1
    Public DUST_FAB As Integer = -1
    Public DUST_MITER As Integer = -1
    Public DUST_BEVEL As Integer = -1
    Public OIL_SAW As Integer = -1
    Public OIL_SAW2 As Integer = -1
    Public OIL_Bevel As Integer = -1
    Public OIL_TOP As Integer = -1
    Public OIL_FNT As Integer = -1
    Public OIL_BTM As Integer = -1
    Public OIL_BACK As Integer = -1
    Public PLUNGER As Integer = -1
    Public CONV_LIFT As Integer = -1
    Public YELLOW_LIGHT As Integer = -1
    Public GREEN_LIGHT As Integer = -1
    Public TENSION_ROLLER_IN As Integer = -1
    Public TENSION_ROLLER_OUT As Integer = -1
    Public TRAP_DOOR As Integer = -1
    Public SAW_MOTOR_OUTPUT As Integer = -1
    Public EXTEND_545 As Integer = -1
    Public MEASURE_CYLINDER As Integer = -1 ' not done like other drivers for backward compatibility
    Public COOL_TOP As Integer = -1
    Public COOL_FRONT As Integer = -1
    Public COOL_BOTTOM As Integer = -1
    Public COOL_BACK As Integer = -1
    Public AIR_KNIFE As Integer = -1
    Public V_ROLL_SAW_IN As Integer = -1
    Public bCoilsReset As Boolean = False
    Public bMotorsFound As Boolean = False
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds three Doubles, indexed 0 through 2, all 0.0
    ''' at start.
    ''' </summary>
    Public d1250BottomParkPos(2) As Double
    Public EncoderNumerator As Integer = 1
    Public bIs1400 As Boolean = False
    Public bIsSigma7 As Boolean = False
    Public Is600 As Boolean = False
    ''' <summary>
    ''' Defaults to True, unlike the neighbouring machine-variant flags, so a miter is assumed
    ''' present until this is set False.
    ''' </summary>
    Public bHasMiter As Boolean = True
    Public bNoSaw As Boolean = False
    Public bIs3_0 As Boolean = False
    '*************************************************************************
    Public DRILL_TOOLS(7) As String
    Public DrillHoles(3) As Single
    Public drill_home(3) As Single
    ''' <summary>
    ''' Created when the module initializes, so it is an empty list rather than Nothing until
    ''' reassigned; List(Of Integer) accepts duplicate entries, and InputBlocks behaves the same
    ''' way.
    ''' </summary>
    Public FabsToSkip As New List(Of Integer)
    Public bMultiThreading As Boolean = True

    Public bCheckForUpdate As Boolean
    Public bSendData As Boolean
    Public bAskedEULA As Boolean
    Public VersionAvailable As String
    Public UpdateUrgency As String
    Public UMID As String
    Public PursuitAccountNumber As Integer
    Public bOptimize As Boolean
    Public Oiler As Boolean
    Public AutoLoad As Boolean
    Public Yshift As Single

    '*******************************************************************
    Public TOP_FAB_LIST As String
    Public FRONT_FAB_LIST As String
    Public BOTTOM_FAB_LIST As String

    Public LastALOffset As Single = 0.0F

    Public SecondPassRoutTOP1 As Boolean
    Public SecondPassRoutFRONT1 As Boolean
    Public SecondPassRoutBOTTOM1 As Boolean
    Public SecondPassRoutBACK1 As Boolean
    Public SecondPassRoutTOP2 As Boolean
    Public SecondPassRoutFRONT2 As Boolean
    Public SecondPassRoutBOTTOM2 As Boolean
    Public SecondPassRoutBACK2 As Boolean
    Public DepthTopCheckbox As Integer
    Public DepthFrontCheckbox As Integer
    Public DepthBottomCheckbox As Integer
    Public dDustSawTime As Double
    Public dDustFabTime As Double
    Public dBackupVelocity As Double
    Public dDefaultStockLength As Double
    ''' <summary>
    ''' A new Stopwatch is stopped, with zero elapsed time, so Elapsed reads 0 until Start is
    ''' called; swDustSaw, swDustFab and swQuality start the same way.
    ''' </summary>
    Public swCheckPusherTimeOut As New Stopwatch
    Public bEstimateMsgShown As Boolean = False
    Public dvGlobalMotorSettings As System.Data.DataView
    Public sPrideLixServer As String
    Public bRSNetwork As Boolean
    Public bUseCoils As Boolean = True
    Public bQCEnterMeasured As Boolean = True

    ''' <summary>
    ''' Five flags, indexed 0 to 4, all False at start.
    ''' </summary>
    Public HasCollision(4) As Boolean

    Public InputBlocks As New List(Of Integer)

    Public bFirstTimeJogAxis As Boolean = True
    Public bCutting As Boolean = False
    ''' <summary>
    ''' A bare Object with no data of its own; only its identity is useful, as for a SyncLock target
    ''' shared by every thread that touches the module.
    ''' </summary>
    Public SyncObjectPlunger As Object = New Object
    '********************************************************************
    Public SkipHomeToggles As Boolean = True
    Public ClockwiseTop As Boolean = False
    Public ClockwiseFront As Boolean = False
    Public ClockwiseBottom As Boolean = False
    Public ClockwiseBack As Boolean = False
    Public bForceLogin As Boolean = False
    Public bJustBackedUp As Boolean = False
    Public ServerName As String
    Public dvBevelStroke As DataView
    Public PrinterName As String
    Public dvGlobalDrillLib As System.Data.DataView
    Public dvGlobalChuckLib As System.Data.DataView
    Public dvGlobalClearanceSettings As System.Data.DataView
    Public DBDataSource As String
    Public bDisableWindowsUpdate As Boolean
    Public bShowSawinfo As Boolean
    Public SLServerName As String
    Public SLServerPass As String

    Public swDustSaw As New Stopwatch
    Public swDustFab As New Stopwatch
    Public bRSAttemptConnect As Boolean = True
    Public MainThreadID As Integer
    Public dQCTolerance As Double
    Public sPLDStatus As String
    Public bPLDUpdating As Boolean
    Public bUsePrideLix As Boolean
    Public iAutoloadCleats As Integer
    Public VFDCount As Integer
    Public bUseSecondScreen As Boolean
    Public dMeasureTolerance As Double
    Public bAskToEjectDrop As Boolean
    Public bDepletePPInventory As Boolean
    Public bResetPLD As Boolean
    Public bGasketSync As Boolean
    Public PatternGUID As Guid
    Public iPLDPatternsCompleted As Integer
    Public bTurnOffDrillsBetweenSets As Boolean
    Public MiterHz As Integer
    Public SawHeight As Integer
    ''' <summary>
    ''' The unsuffixed pair is kept apart from the four per-face pairs for Top, Front, Bottom and
    ''' Back; all ten Singles start at 0.
    ''' </summary>
    Public LastXZPathQueue As Single
    Public LastYPathQueue As Single
    Public LastXZPathQueueTop As Single
    Public LastYPathQueueTop As Single
    Public LastXZPathQueueFront As Single
    Public LastYPathQueueFront As Single
    Public LastXZPathQueueBottom As Single
    Public LastYPathQueueBottom As Single
    Public LastXZPathQueueBack As Single
    Public LastYPathQueueBack As Single
    Public dvPathQueueBottom As DataView
    Public dvPathQueueTop As DataView
    Public dvPathQueueFront As DataView
    Public dvPathQueueBack As DataView
    Public dvGlobalPatterns As DataView
    Public dvGlobalPatternDetails As DataView

    Public sExtServerName As String
    Public sExtServerUserID As String
    Public sExtServerPass As String
    Public sExtDatabaseName As String
    Public sPPServerName As String

    Public bUseColorMenu As Boolean = False
    Public bClampOnlyFurthest As Boolean = False
    Public bGroupFlimsyFabs As Boolean

    Public bSkipLoadToolsScreen As Boolean
    Public bTapOncePerFaceHeight As Boolean
    Public bPlaceFenceOnLeft As Boolean
    Public bUseNewOptimization As Boolean
    Public bRemoveEachPart As Boolean
    Public bTurnOffDrillsWhenCutting As Boolean
    Public bUnlimitedStock As Boolean
    Public CurrentUserID As String
    Public CurrentClearanceLevel As String

    Public RSMultiDBLocation As String
    Public dCheckPusherTimeOut As Double
    Public dvManualPattern As DataView
    Public TestSettings As TestMode

    ''' <summary>
    ''' Members take values from 0 in declaration order: v145 is 0, v1400 is 12 and v645 is 32.
    ''' Inserting a member anywhere but the end shifts every later value, which changes any RV
    ''' stored or compared as a number.
    ''' </summary>
    Enum RV
        v145
        v545
        v845
        v600_1
        v600_2
        v600_3
        v900_2_5
        v900_2
        v900_3
        v950
        v1100
        v1150
        v1400
        vSysaVo_1
        vDalvoTor_1
        vSysaVo_2
        vDalvoTor_2
        v100
        v1350
        v100_Sigma5
        v900_Sigma7 'I'm fairly sure the software will recognize .60's aand .90's for us
        v1100_Sigma7
        v545_2
        vSysaVo_Punches
        v1250
        vDoorMachine
        v145_Sigma7CW
        v245
        v1650
        v1450
        v145_Sigma7Brivatia
        v214
        v645 'Same as v545 except direpencoder instead of abs encoder
    End Enum
    ''' <summary>
    ''' An unset RV is 0, which is v145, so a machine that is never configured reads as that first
    ''' member rather than as no value.
    ''' </summary>
    Public RhinoVersion As RV

    Public bHasDrills As Boolean
    ''' <summary>
    ''' Structure-typed globals such as this, EStopResume, FabRun and HomedMotors hold their fields
    ''' inline; assigning one to a local copies every field, so edits to the copy never reach the
    ''' global.
    ''' </summary>
    Public TrickOptimizer As TrickOpt
    Public EStopResume As EStopRecovery
    '**************************************************************************
    'Delta Table measurements
    Public bMiterAbsEncoder As Boolean
    '*************************************************************************
    'if coil cord needs to zeroed in preparation for this parts drills
    'Also holds servo on ,homed and initialized status flags for the motors:
    Public FabRun As FabParams
    ''' <summary>
    ''' All sixteen flags in a new HomedMotor are False, so every axis, including the pusher, miter
    ''' angle, miter stroke and bevel, reads as unhomed until set.
    ''' </summary>
    Public HomedMotors As HomedMotor
    Public BevelParams As BevelParameters
    Public PreDrillOffset As Single
    Public SAW_TO_DRILL_OFFSET As Single
    Public SawDia As Single
    Public SawRPM As Single
    Public BevelRPM As Single
    Public PreSawOffset As Single
    Public SawExtend As Single
    Public MinAutoloadLength As Single
    Public bMachine_Homed As Boolean
    Public PlungerOffset As Single
    Public PlungerAdjustment As Single
    Public Inventory_Control As Boolean
    Public FirstPassDeduction As Single
    Public DoubleLabels As Boolean

    Public dBevelZOffset As Single
    Public BevelDia As Double
    Public dPreClampOffset As Double

    '**************************************************************************
    Public MiterParams As MiterParameters
    Public SelectPartBool As Boolean
    Public SelectedPart As String
    Public SelectToolBool As Boolean
    Public SelectedTool As String
    Public CurQCAmount As Integer
    Public NetworkComputerName As String
    Public MergeLocation As String
    Public FabLogLocation As String
    Public MachineIdentifier As String
    Public Stock_LIST As String
    Public SmartFabFlag As Boolean
    Public BackUpMove As Single
    Public MoxaIO As Boolean   '''' Rem - using zDI16 instead of Moxa Dips ''''
    Public Barcode As String
    ''' <summary>
    ''' MainPasscode, FrontYOffset, MyKey, Mfg_Number and Pusher are Short, so assigning a value
    ''' outside -32768 to 32767 raises OverflowException.
    ''' </summary>
    Public MainPasscode As Short
    Public FrontYOffset As Short
    Public MyKey As Short
    Public Mfg_Number As Short
    Public Pusher As Short

    Public FileType As Short
    Public FileExt As String
    Public F_Delimiter As String
    ''' <summary>
    ''' The F_ and S_ sets hold the same nine Short fields (Name, Finish, Length, Quantity, Order,
    ''' Machine, Bin, Remarks, Batch), and nothing here sets their values.
    ''' </summary>
    Public F_Name As Short
    Public F_Finish As Short
    Public F_Length As Short
    Public F_Quantity As Short
    Public F_Order As Short
    Public F_Machine As Short
    Public F_Bin As Short
    Public F_Remarks As Short
    Public F_Batch As Short
    Public S_Name As Short
    Public S_Finish As Short
    Public S_Length As Short
    Public S_Quantity As Short
    Public S_Order As Short
    Public S_Machine As Short
    Public S_Bin As Short
    Public S_Remarks As Short
    Public S_Batch As Short
    Public GlobalFabDataType As String
    Public ListCompleted As Boolean
    Public UNITS As Single
    Public UoMformat As String    '/// Rem - This is for Reports and others with format statements created with mm but should be 'm':: 
    Public UoMlabel As String    '/// Rem - Need only when not already loaded into Info table:: 
    Public PhotoEYE_to_SAW As Single
    Public SAFE_ZONE As Single
    Public StrokeLen As Single
    Public Mfg As String
    Public Delete_Old_Files As Short
    Public Tolerance As Single
    Public SkipLine As Short

    Public Machine_Number As Short
    Public Jigtool As Single
    Public Machine_Type As Short
    Public Decimal_flag As Short
    Public Controller_Type As Short
    Public Saw_Kerf As Single
    Public Print_Tags As Boolean
    Public STrim As Single
    Public LeadTrim As Single
    Public TrailTrim As Single
    Public Trim_Flag As Boolean
    Public Program_Version As Single
    Public Drops As Boolean
    Public Drop_Tracking As Boolean
    Public Automatic As Short
    Public AutomaticSave As Short

    Public New_Stock As Boolean
    Public JOB_NAME As String
    Public CUTLIST_NAME As String
    Public Selected_Finish As String

    Public bolEnable_Reporting As Boolean
    Public Hidden_Menu As Boolean
    Public Drops_First As Boolean

    Public bDepleteDrops_Cannibalize As Boolean
    Public Cannibal_Max_Len As Single
    Public Cannibal_Min_Yield As Single
    Public Auto_Bin As Short
    Public Auto_Row As Short
    Public Max_Inputs As Short
    Public Max_Outputs As Short

    Public Backup As Single
    Public bWriteParameters As Boolean
    Public FenceOffset As Single
    Public SideOffset As Single
    'More Global Variables must maintain this order???
    Public BevelKerf As Single
    Public BevelBladeThickness As Single
    Public MiterBladeThickness As Single
    '********************************************************************
    Public PartHeight As Single
    Public PartDepth As Single    ''used for show piece- Demo''

    '***********************
    Public PreMiterPosition As Single
    Public PreBevelPosition As Single
    Public MeasureVelocity As Single
    Public SlowMoveVelocity As Single
    Public SquareFeed As Single
    Public MiterFeed As Single
    Public BevelFeed As Single
    Public bPrintMiterLabel As Boolean
    Public bTrimFlag As Boolean
    Public bPrintBarcode As Boolean
    Public bPrintInformationLabels As Boolean
    Public bUsePlunger As Boolean
    Public Keyid As Integer
    '-*********-
    Public Demo As Boolean
    Public Metric As Boolean
    Public AXIS As Integer
    Public PrevJobName As String
    Public SawToTensionRollerIn As Single
    Public SawToTensionRollerOut As Single
    Public SawToHFabIn As Single
    Public SawToVFabIn As Single
    Public SawToHFabOut As Single
    Public SawToVFabOut As Single
    Public SawToHSawIn As Single
    Public SawToVSawIn As Single
    Public SawToHSawOut As Single
    Public SawToVSawOut As Single
    Public SawHClampAngle As Single
    Public SawToBlackSawIn As Single
    Public SawToBlackSawOut As Single
    Public SawToVRollIn As Single

    Public bQCEnabled As Boolean
    Public QCType As String
    Public QCAmount As Single
    Public AutoExport As String
    Public AutoExportTime As String
    Public bRawDataOnly As Boolean
    Public LastAutoExport As String
    Public bPrintFabOnlyLabels As Boolean
    Public bUseCustomMerge As Boolean
    Public bShowCompletedOrders As Boolean

    '************************************************************************   
    '**********************************
    Public dcTotals As DataCls
    '***********************

    Public Structure TrickOpt
        Dim RetryOptimization As Boolean
        Dim HasNegativeDrop As Boolean
        Dim TrickFactor As Single
        Dim DropWillBindOnMiterSaws As Boolean
        Dim UseOriginalOptimization As Boolean
    End Structure

    Public Structure HomedMotor
        Dim bHomedTopX As Boolean
        Dim bHomedTopY As Boolean
        Dim bHomedTopZ As Boolean
        Dim bHomedBottomX As Boolean
        Dim bHomedBottomY As Boolean
        Dim bHomedBottomZ As Boolean
        Dim bHomedFrontX As Boolean
        Dim bHomedFrontY As Boolean
        Dim bHomedFrontZ As Boolean
        Dim bHomedBackX As Boolean
        Dim bHomedBackY As Boolean
        Dim bHomedBackZ As Boolean
        Dim bHomedPusher As Boolean
        Dim bHomedMiterAngle As Boolean
        Dim bHomedMiterStroke As Boolean
        Dim bHomedBevel As Boolean
    End Structure

    ''' <summary>
    ''' Several fields share names with module globals but not always types: MyKey and Decimal_flag
    ''' are Integer here and Short as globals, so a value above 32767 cannot be copied across
    ''' without OverflowException.
    ''' </summary>
    Public Structure StoPointRecord
        Dim DrvID As Integer
        Dim Dual As Short
        Dim Software_level As Short
        Dim Demo As Short
        Dim Max_Axis As Short
        Dim Pusher As Short
        Dim Fabricate As Short
        Dim Automatic As Short
        Dim PPak As Short
        Dim MoxaIO As Short
        Dim Machine_Type As Short
        Dim MyKey As Integer
        Dim Decimal_flag As Integer
        Dim Program_Ver As Single
        Dim Offset_Correction As Short
        Dim Mfg_Number As Short
    End Structure

    ''' <summary>
    ''' Every flag starts False, so TestSettings turns on no test behaviour until a field is set.
    ''' </summary>
    Public Structure TestMode
        Dim bTestRun As Boolean
        Dim bSkipRemovePart As Boolean
        Dim bSkipAutoloader As Boolean
        Dim bSkipEjectDrop As Boolean
        Dim bAutoStartNextPart As Boolean
        Dim bSkipSawStroke As Boolean
        Dim bSkipPusherMoves As Boolean
    End Structure

    ''' <summary>
    ''' Reference-type members (MatchPartCIDs, SkippedBatches, lPriorityFrames) start as Nothing in
    ''' a new FabParams. A copy of the structure shares the same array and lists, so changes through
    ''' either copy show in both.
    ''' </summary>
    Public Structure FabParams
        Dim PartName As String
        Dim Quantity As Double
        Dim Finish As String
        Dim OrderName As String
        Dim OrderID As Integer
        Dim Batch As String
        Dim LeadTrim As Single
        Dim TrailTrim As Single
        Dim UseDrops As Boolean
        Dim IsCustom As Boolean
        Dim DepleteDrops As Boolean
        Dim CurrentPartLength As Single
        Dim Orientation As String
        Dim Oil As Boolean
        Dim PartDepth As Single
        Dim RollerTorque As Double
        Dim PartHeight As Single
        Dim MatchPart As String
        Dim MatchPartCIDs() As Integer
        Dim MatchFinish As String
        Dim MatchMultiplier As String
        Dim Multiplier As Integer
        Dim Multiples As Integer
        Dim LabelQuantity As Double
        Dim Offset As Double
        Dim LabelOffset As Double
        Dim IsRecut As Boolean
        Dim Color As String
        Dim SkippedBatches As ArrayList
        Dim PartDescription As String
        Dim EstopResume As Boolean
        Dim FabsOrdered As Boolean
        Dim IsFrameJob As Boolean
        Dim bBevelOPTExtraLength As Boolean
        Dim OrderLineWindow As String
        Dim SortOrderNumber As Integer
        Dim FirstCutlistID As Integer
        Dim bOrderedFabs As Boolean
        Dim lPriorityFrames As List(Of String)
        Dim bIgnorePriority As Boolean
        Dim CurCutlistID As Integer
        Dim CutSteps As Integer
        Dim TrimFeed As Double
        Dim DoorGUID As Guid
        Dim IsDoorPart As Boolean
        Dim dBottomRetract As Double
        Dim IsSpecialMerge As Boolean
        Dim AccelMultiplier As Double
    End Structure

    ''' <summary>
    ''' The three DataView members are references, so copying an EStopRecovery duplicates the
    ''' indexes and names but shares the views themselves.
    ''' </summary>
    Public Structure EStopRecovery
        Dim dvPatterns As DataView
        Dim dvFabList As DataView
        Dim dvPatternDetails As DataView

        Dim iPatternNumber As Integer
        Dim iPatternRow As Integer
        Dim iPatternDetailsID As Integer
        Dim PartName As String
        Dim Finish As String
        Dim OrderID As Integer

        Dim CurrentPartLength As Single
        Dim SquareFeed As Single
        Dim MiterFeed As Single
        Dim BevelFeed As Single
    End Structure

    ''' <summary>
    ''' TipLocation defaults to Top, the enum's 0 member, so a fresh BevelParameters puts the tip on
    ''' top until it is set.
    ''' </summary>
    Public Structure BevelParameters
        Dim Angle As Single
        Dim AngleKerf As Single
        Dim BevelAdd As Single
        Dim TopAdd As Single
        Dim BottomAdd As Single
        Dim TipAdd As Single
        Dim TipLocation As TipLocation
        Dim IsLead As Boolean
        Dim AngleToothKerf As Single
    End Structure

    Public Enum TipLocation
        Top
        Bottom
    End Enum

    ''' <summary>
    ''' Mirrors BevelParameters field for field, but with fence-side and non-fence-side adds and
    ''' TipLocationMiter instead of top and bottom; a fresh value has its tip on FenceSide, the 0
    ''' member.
    ''' </summary>
    Public Structure MiterParameters
        Dim Angle As Single
        Dim AngleKerf As Single
        Dim MiterAdd As Single
        Dim FenceSideAdd As Single
        Dim NonFenceSideAdd As Single
        Dim TipAdd As Single
        Dim TipLocation As TipLocationMiter
        Dim IsLead As Boolean
        Dim AngleToothKerf As Single
    End Structure

    Public Enum TipLocationMiter
        FenceSide
        NonFenceSide
    End Enum

    ''' <summary>
    ''' In a new FabTool the strings are Nothing and every number is 0, including DrillRPM and
    ''' DrillFeed.
    ''' </summary>
    Public Structure FabTool
        Dim FabAxis As Short
        Dim DrillName As String
        Dim DrillLen As Single
        Dim DrillDia As Single
        Dim DrillFeed As Single
        Dim DrillRPM As Single
        Dim StepLen As Single
        Dim StepDia As Single
        Dim StepFeed As Single
        Dim StepRPM As Single
        Dim CSAngle As Single
        Dim ImageName As String
        Dim CSOffset As Single
        Dim OilPPM As Integer
        Dim BoxPath As String
        Dim CirclePath As Single
        Dim RoutStepSize As Single
        Dim NewDrillDepth As Single
        Dim ColletType As String
    End Structure

    ''' <summary>
    ''' Twelve FabTool values, indexed 0 to 11; array elements are variables, so tool(3).DrillDia =
    ''' x writes straight into the array without the copy that a structure-typed property would
    ''' make.
    ''' </summary>
    Public tool(11) As FabTool
    ''' <summary>
    ''' Five ChuckTool values, indexed 0 to 4; ToolIndex below holds 31 Singles, indexed 0 to 30.
    ''' </summary>
    Public chuck(4) As ChuckTool

    Public Structure ChuckTool
        Dim FabAxis As Short
        Dim ChuckName As String
        Dim Dim1 As Single
        Dim Dim2 As Single
        Dim Dim3 As Single
        Dim ChuckType As String
        Dim ColletSize As String
    End Structure

    Public ToolIndex(30) As Single

    Public MDR(11) As Boolean

    Public EngineProcess(11) As Short
    ''' <summary>
    ''' RUN_NAME, Run_Finish, Run_Qty and Batch share the upper bound 1500, so each holds 1501
    ''' entries and one index reads a matching entry in all four.
    ''' </summary>
    Public RUN_NAME(1500) As String
    Public Run_Finish(1500) As String
    Public Run_Qty(1500) As Integer
    Public Batch(1500) As String
    Public MASTER_POSITION(11) As Single
    ''' <summary>
    ''' Output_Array holds 133 flags (0 to 132), while Input_Array, OutputBack, OUTPUT_NAME and
    ''' OUTPUT_DIR hold 33 each (0 to 32).
    ''' </summary>
    Public Output_Array(132) As Boolean
    Public Input_Array(32) As Boolean
    Public OutputBack(32) As Boolean
    Public Stock_Multiplier(11) As Short
    Public Stop_Button(11) As Boolean
    Public iTestRunQty As Integer = 1
    Public swQuality As New Stopwatch
    ''' <summary>
    ''' The per-axis arrays with bound 30 each hold 31 entries, while accel, with bound 35, holds
    ''' 36, so an index from 31 to 35 is valid only for accel.
    ''' </summary>
    Public Vel(30) As Single
    Public accel(35) As Single
    Public Home_Velocity(30) As Single
    Public Home_Strength(30) As Single
    Public Move_Strength(30) As Single
    Public MinDim(30) As Single
    Public CalibrationTorque(30) As Double
    Public MaxDim(30) As Single
    Public StrokeSpeed(4) As Single
    Public crash_zone(30) As Single
    Public HasAbsoluteEncoder(30) As Boolean
    Public YOffset(30) As Single
    Public YasCalibration(30) As Integer
    Public Offset(11) As Single
    Public Tol(30) As Single
    Public IPlane(4) As Single
    Public Part_Name(11) As String
    Public Stock_Size(11) As Single
    Public Quantity(11) As Integer
    Public Stock_Weight(11) As Integer
    Public SP_Label(11) As Boolean
    ''' <summary>
    ''' Double literals assigned to Single fields; 2.75 and 9.0 are exact in Single, so no rounding
    ''' occurs.
    ''' </summary>
    Public PusherArmHt As Single = 2.75
    Public Saw_to_EyeOUT As Single = 9.0
    Public bBackcut As Boolean = True
    Public INPUT_NAME(32) As String
    Public INPUT_DIR(32) As Short
    Public OUTPUT_NAME(32) As String
    Public OUTPUT_DIR(32) As Short
    ''' <summary>
    ''' Holds 51 names and directions (0 to 50), more than the 31 slots of the per-axis arrays
    ''' above.
    ''' </summary>
    Public AXIS_NAME(50) As String
    Public AXIS_DIR(50) As Short
    ''' <summary>
    ''' These three start as empty strings rather than Nothing, so string members such as Length
    ''' work on them before any assignment.
    ''' </summary>
    Public sCurrentOrder As String = ""
    Public sCurrentPart As String = ""
    Public sCurrentScreen As String = ""

End Module
