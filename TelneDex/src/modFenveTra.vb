Option Strict Off
Option Explicit On

''' <summary>
''' Every field here is shared by the whole process. Structure-typed fields (FabRun, BevelParams,
''' MiterParams, HomedMotors, EStopResume, TestSettings, TrickOptimizer) are values. Changing a
''' local copy of one does not reach the field, so set the field's members directly or assign the
''' copy back.
''' </summary>
Module modFenveTra

    'Motion controllers
    Public Yas1 As YASKAWA
    Public YasSawDLL As YASKAWA
    Public YasSaw2DLL As YASKAWA
    Public YasTopDLL As YASKAWA
    Public YasBottomDLL As YASKAWA
    Public YasBackDLL As YASKAWA
    Public YasFrontDLL As YASKAWA
    Public YasBevelDLL As YASKAWA
    Public YasPusherDLL As YASKAWA
    Public YasConveyorDLL As YASKAWA
    Public YasDustDLL As YASKAWA
    Public YasRoller1DLL As YASKAWA
    Public YasRoller2DLL As YASKAWA
    Public YasRoller3DLL As YASKAWA
    Public YasRoller4DLL As YASKAWA
    Public YasGripperDLL As YASKAWA
    Public YasPLD As YASKAWA

    Public VINDEX As Integer
    ''' <summary>
    ''' Starts at DateTime.MinValue, so the time elapsed since it is very large until it is first
    ''' assigned.
    ''' </summary>
    Public LastSpindleWarmUp As DateTime
    Public CONTINU As Integer
    Public ADVANCE As Integer
    Public CONVEYOR As Integer
    Public OIL_LOW As Integer
    Public EYE_FAB_IN As Integer
    Public EYE_FAB_OUT As Integer
    Public EYE_SAW_IN As Integer
    Public EYE_SAW_OUT As Integer
    Public MOTOR_ON As Integer

    'Unloader settings
    Public bUseUnloader As Boolean   'SystemSettings.UseUnloader: the unloader is used when the machine has one (OffloaderSystem)
    Public SawtoConveyorULOffset As Single
    Public GripperOutsidePos As Single
    Public GripperScrapPos As Single
    Public UnloaderFingerLen As Single
    Public MinUnloaderPart As Single
    Public SawtoGripperOutOffset As Single
    Public MaxUnloaderScrapSize As Single
    Public AdvanceOutfeedPortAddress As Integer
    Public ConveyorFullPortAddress As Integer

    Public database_part_height As Single
    Public database_part_depth As Single
    Public database_part_oil As Boolean
    Public DualMiterTrackOffset As Single

    Public FabOnly As Boolean
    ''' <summary>
    ''' No size is given, so this is Nothing until ReDim. UBound or Length on it before then throws.
    ''' </summary>
    Public aryRemarks() As String
    Public Testing As Boolean
    Public OptFailed As Boolean

    Public FabWindowWidth As Single
    Public TestTopAxis As Boolean
    Public TestBottomAxis As Boolean
    Public TestFrontAxis As Boolean
    Public TopStartPosition As Single
    Public BottomStartPosition As Single
    Public FrontStartPosition As Single
    Public OutfeedTableLength As Single

    'Rhino Globals
    Public bRemoveEachPart As Boolean      'use to turn on/off remove each part action
    Public bTurnOffDrillsWhenCutting As Boolean 'to turn on/off drills if tool changes within setup on the same part
    Public bUnlimitedStock As Boolean 'to disable the check for unlimted stock
    Public bDisableWindowsUpdate As Boolean   '05/01/07 set to disable windows update
    Public bShowSawinfo As Boolean 'show info on the pre/post design
    Public CurrentUserID As String '05/20/08
    Public CurrentClearanceLevel As String
    Public RSMultiDBLocation As String
    Public dCheckPusherTimeOut As Double

    Public ServerName As String
    Public PrinterName As String
    Public dvGlobalClearanceSettings As DataView
    Public DBDataSource As String
    Public SLServerName As String
    Public SLServerPass As String
    Public MainThreadID As Integer
    Public dQCTolerance As Double
    Public sPLDStatus As String
    Public bPLDUpdating As Boolean
    Public bUsePrideLix As Boolean
    Public VFDCount As Integer
    Public bUseSecondScreen As Boolean
    Public dMeasureTolerance As Double
    Public bAskToEjectDrop As Boolean
    Public bGasketSync As Boolean

    Public sPrideLixServer As String
    Public sExtServerName As String
    Public sExtServerUserID As String
    Public sExtServerPass As String
    Public sExtDatabaseName As String
    Public sPPServerName As String

    Public bCheckForUpdate As Boolean
    Public bSendData As Boolean
    Public VersionAvailable As String
    Public UpdateUrgency As String
    Public UMID As String
    Public PursuitAccountNumber As Integer
    Public bMiterAbsEncoder As Boolean
    Public bUseNewOptimization As Boolean
    Public bUseInfeedLiftForDoors As Boolean
    ''' <summary>
    ''' Every TestMode flag starts False, so no test behaviour is on until one is set.
    ''' </summary>
    Public TestSettings As TestMode

    Public GripperRed1 As String
    Public GripperBlue2 As String
    Public GripperRed1Crossed As Boolean
    Public GripperBlue2Crossed As Boolean
    Public TopSpindle As String
    Public FrontSpindle As String
    Public BackSpindle As String
    Public BottomSpindle As String

    Public bCoilsReset As Boolean = False
    Public bMotorsFound As Boolean = False

    'PC Globals
    Public mTX As Integer = -1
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
    Public mGripper As Integer = -1
    Public mConveyorUL As Integer = -1


    Public AIR_KNIFE_2 As Integer = -1
    Public LOWER_DRILL_TEMP As Integer = 50
    Public QUAVANIA_1250 As Boolean = False

    Public POLY_CLUTCH As Integer = 2
    Public HORIZ_CLUTCH As Integer = 1
    ''' <summary>
    ''' These I/O points also start at -1; POLY_CLUTCH, HORIZ_CLUTCH and LOWER_DRILL_TEMP above are
    ''' the only ones given other starting values.
    ''' </summary>
    Public TURN_ON_SAW As Integer = -1
    Public PC_CONTINUE As Integer = -1
    Public SAW_DOWN As Integer = -1
    Public SAW_LOW As Integer = -1
    Public SAW_MID As Integer = -1
    Public SAW_UP As Integer = -1
    Public SAW_AT_SPEED As Integer = -1
    Public CONVEYOR_CURTAIN As Integer = -1
    Public PART_LOADED As Integer = -1
    Public UNDERPRESSURE As Integer = -1
    Public GRIPPER_H_RETRACTED As Integer = -1
    Public GRIPPER_H_EXTENDED As Integer = -1
    Public GRIPPER_V_RETRACTED As Integer = -1
    Public GRIPPER_V_EXTENDED As Integer = -1
    Public UNLOADERFULL As Integer = -1
    Public UNLOADER_ADVANCE As Integer = -1
    Public CONVEYOR_CLEAR As Integer = -1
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
    Public MEASURE_CYLINDER As Integer = -1
    Public COOL_TOP As Integer = -1
    Public COOL_FRONT As Integer = -1
    Public COOL_BOTTOM As Integer = -1
    Public COOL_BACK As Integer = -1
    Public AIR_KNIFE As Integer = -1
    Public V_ROLL_SAW_IN As Integer = -1
    Public OUTFEED_LIFT As Integer = -1
    Public BEVEL_GATE As Integer = -1
    Public DOOR_TABLE_LIFT As Integer = -1
    Public OUTFEED_COVER As Integer = -1
    Public BEVEL_GATE_OPEN As Integer = -1
    Public GRIPPER_H_CLAMP As Integer = -1
    Public GRIPPER_V_CLAMP As Integer = -1
    Public CONVEYOR_LIFT_UL As Integer = -1
    Public CONVEYORFULL As Integer = -1
    Public BACKFENCE_STOPPER As Integer = -1
    Public HEAT_PUMP As Integer = -1
    Public DRILL_TOP_LOCK_INPUT As Integer = -1
    Public DRILL_BOTTOM_LOCK_INPUT As Integer = -1
    Public DRILL_FRONT_LOCK_INPUT As Integer = -1
    Public DRILL_BACK_LOCK_INPUT As Integer = -1
    Public FLUID_LOW_SENSOR As Integer = -1
    Public ESTOP_FRONT_DOOR As Integer = -1
    Public ESTOP_BACK_DOOR As Integer = -1
    Public ESTOP_SAW_DOOR As Integer = -1 'We need to check if this one is hooked up or not. 
    Public ESTOP_BUTTON_BOX As Integer = -1
    Public ESTOP_HMI As Integer = -1
    Public ESTOP_BEVEL_LEFT As Integer = -1
    Public ESTOP_BEVEL_RIGHT As Integer = -1
    Public ESTOP_BEVEL As Integer = -1
    Public ESTOP_UNLOADER_BUTTON_BOX As Integer = -1
    Public ESTOP_SAW_UPPER_DOOR As Integer = -1
    Public ESTOP_SAW_LOWER_DOOR As Integer = -1
    Public ESTOP_SAW_SIDE_DOOR As Integer = -1
    Public ESTOP_INFEED_BUTTON_BOX As Integer = -1
    Public ESTOP_OUTFEED_BUTTON_BOX As Integer = -1
    Public DRILL_TOP_HEAT_SENSOR As Integer = -1
    Public DRILL_BOTTOM_HEAT_SENSOR As Integer = -1
    Public DRILL_FRONT_HEAT_SENSOR As Integer = -1
    Public DRILL_BACK_HEAT_SENSOR As Integer = -1
    ''' <summary>
    ''' 5 entries, 0 to 4.
    ''' </summary>
    Public DRILL_TEMPS(4) As Single
    ''' <summary>
    ''' Reading a key that was never added, through the indexer, throws KeyNotFoundException. The
    ''' List for each key has to be created when the key is added.
    ''' </summary>
    Public TorqueBaseLine As New Dictionary(Of Integer, List(Of Single))

    Public AUTO_LOADER_LOADED As Boolean
    Public LoadingPart As Boolean
    Public bMeasureStock As Boolean
    Public ConveyorWidth As Single = 1.5 'width of conveyor
    ''' <summary>
    ''' 8 entries, 0 to 7.
    ''' </summary>
    Public DRILL_TOOLS(7) As String
    ''' <summary>
    ''' 4 entries, 0 to 3, as does drill_home.
    ''' </summary>
    Public DrillHoles(3) As Single
    Public drill_home(3) As Single

    Public FabsToSkip As New List(Of Integer) 'skip these batches from being sent to the fab machine

    Public Is600 As Boolean = False
    Public bIs1400 As Boolean = False           'set True if machine is a 1400, Sigma 5 swap
    Public bIsSigma7 As Boolean = False         '05/14/08 to fix the axis controller bootup pid
    Public bHasMiter As Boolean = True          'set True if machine has a miter saw; set false if machine is a 1000 or 1400
    Public bNoSaw As Boolean = False            'set True if no infeed saw on machine
    Public bIs3_0 As Boolean = False 'use this to change to 3.0
    Public PusherType As Short = 1             ' 0=STOP, 1=PUSHER 2=none
    Public DrillType As Short = 0 '=single headed drill, 1=dual headed drill (vertical)
    Public EncoderNumerator As Integer = 1

    Public bMultiThreading As Boolean = True

    Public Structure FabTool 'tool structure ideally this will only reside on the Parallax Control PC and in the rhino short term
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
        Dim CarouselLocation As String
        Dim TBaselineMin As Single
        Dim TBaselineMax As Single 'Temporary 
    End Structure

    ''' <summary>
    ''' 12 entries, 0 to 11. FabTool is a structure: tool(i).DrillLen = x changes the element, but
    ''' tool(i) copied into a local variable is a separate value.
    ''' </summary>
    Public tool(11) As FabTool ' axis tool data to be referenced by axis number on startup when a part is chosen
    Public LastALOffset As Single = 0 'used in connectALight to avoid blinking lights
    Public Structure ChuckTool 'tool structure ideally this will only reside on the Parallax Control PC and in the rhino short term
        Dim FabAxis As Short
        Dim ChuckName As String
        Dim Dim1 As Single
        Dim Dim2 As Single
        Dim Dim3 As Single
        Dim ChuckType As String
        Dim ColletSize As String
    End Structure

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
    ''' 5 entries, 0 to 4, with the same copy rule as tool.
    ''' </summary>
    Public chuck(4) As ChuckTool
    Public ToolIndex(30) As Single
    Public AutoCalibrationPosition(30) As Single
    Public MDR(11) As Boolean
    ''' <summary>
    ''' Created stopped, with zero elapsed, as are swQuality, swDustSaw and swDustFab. Elapsed means
    ''' nothing until Start is called.
    ''' </summary>
    Public swCheckPusherTimeOut As New Stopwatch
    ''' <summary>
    ''' Every entry starts at 0, which is neither running nor complete.
    ''' </summary>
    Public EngineProcess(11) As Short '05/30/08 1=running, 2=complete
    ''' <summary>
    ''' 1501 entries, 0 to 1500. RUN_NAME, Run_Finish, Run_Qty and Batch share these bounds, so one
    ''' index reaches the same slot in all four.
    ''' </summary>
    Public RUN_NAME(1500) As String
    Public Run_Finish(1500) As String 'finish type of part to cut next
    Public Run_Qty(1500) As Integer
    Public Batch(1500) As String
    ''' <summary>
    ''' 12 entries, 0 to 11, the same bounds as tool, Offset, Stock_Multiplier, Stop_Button, MDR and
    ''' EngineProcess.
    ''' </summary>
    Public MASTER_POSITION(11) As Single
    ''' <summary>
    ''' 133 entries, 0 to 132; Input_Array and OutputBack hold 33, 0 to 32.
    ''' </summary>
    Public Output_Array(132) As Boolean
    Public Input_Array(32) As Boolean
    Public OutputBack(32) As Boolean
    Public Stock_Multiplier(11) As Short
    Public Stop_Button(11) As Boolean
    Public bEstimateMsgShown As Boolean = False

    Public bUseCoils As Boolean = True 'used to enable and disable virtual ladder logic
    Public bQCEnterMeasured As Boolean = True 'set to true for now, could be needed to disable measured column editing in future for some tests...

    ''' <summary>
    ''' 5 entries, 0 to 4.
    ''' </summary>
    Public HasCollision(4) As Boolean
    Public InputBlocks As New List(Of Integer)
    Public bFirstTimeJogAxis As Boolean = True
    Public bCutting As Boolean = False
    ''' <summary>
    ''' Used as a lock object; it must never be reassigned. A SyncLock on a new object does not
    ''' exclude code still holding the old one.
    ''' </summary>
    Public SyncObjectPlunger As Object = New Object
    Public SkipHomeToggles As Boolean = True

    Public swQuality As New Stopwatch
    Public iTestRunQty As Integer = 1
    ''' <summary>
    ''' Tables declared (30) hold 31 entries, 0 to 30; accel is declared larger, with 36.
    ''' </summary>
    Public Vel(30) As Single '03/24/10
    Public accel(35) As Single '04/01/10
    Public Home_Velocity(30) As Single
    Public Home_Strength(30) As Single
    Public Move_Strength(30) As Single
    Public MinDim(30) As Single
    Public CalibrationTorque(30) As Double
    Public MaxDim(30) As Single
    Public StrokeSpeed(4) As Single
    Public crash_zone(30) As Single 'axis speed and location information
    Public HasAbsoluteEncoder(30) As Boolean
    Public YOffset(30) As Single
    Public YasCalibration(30) As Integer
    Public InRollerTorqueMove(30) As Boolean
    Public bNeedToFindMotors As Boolean = True
    Public bIsOld1400 As Boolean = False
    Public PreDrillOffset As Single
    Public SAW_TO_DRILL_OFFSET As Single
    Public SawDia As Single
    Public SawRPM As Single
    Public BevelRPM As Single
    Public bBackcut As Boolean = True
    Public PreSawOffset As Single
    Public SawExtend As Single
    Public MinAutoloadLength As Single
    Public bMachine_Homed As Boolean
    Public Offset(11) As Single
    Public PlungerOffset As Single
    Public PlungerAdjustment As Single
    Public Inventory_Control As Boolean
    Public FirstPassDeduction As Single
    Public DoubleLabels As Boolean
    Public BevelDia As Double
    Public dPreRollerClampOffset As Double 'Amount in inches the front clamp will be retracted when preparing to move the Gasket in all situations 05/19/03
    Public Tol(30) As Single
    Public IPlane(4) As Single
    Public NetworkComputerName As String
    Public MergeLocation As String
    Public FabLogLocation As String
    Public MachineIdentifier As String
    ''' <summary>
    ''' 33 entries, the same bounds as Input_Array.
    ''' </summary>
    Public INPUT_NAME(32) As String
    Public INPUT_DIR(32) As Short
    Public OUTPUT_NAME(32) As String
    Public OUTPUT_DIR(32) As Short
    ''' <summary>
    ''' 51 entries, 0 to 50, as do AXIS_DIR and DEMO_POSITIONS.
    ''' </summary>
    Public AXIS_NAME(50) As String 'these could probably be moved into the axis array as well
    Public AXIS_DIR(50) As Short
    Public DEMO_POSITIONS(50) As Single

    'Fab app vars
    ''''''''''''''''''''''''''''''''''''''''

    Public Part_Name(11) As String
    Public Stock_Size(11) As Single
    Public Quantity(11) As Integer
    Public Stock_Weight(11) As Integer
    Public SP_Label(11) As Boolean
    Public PusherArmHt As Single = 2.75
    Public Saw_to_EyeOUT As Single = 9
    Public SmartFabFlag As Boolean 'used for system determing it and setup is ready
    Public BackUpMove As Single 'added 10/15/13 so we can back off the back clamp longer when in Smartfab situation
    ''' <summary>
    ''' StoPointRecord holds MoxaIO as Short. Under Option Strict Off, any nonzero Short converts to
    ''' True here.
    ''' </summary>
    Public MoxaIO As Boolean
    Public Barcode As String
    Public MainPasscode As Short
    Public FrontYOffset As Short
    ''' <summary>
    ''' StoPointRecord holds MyKey as Integer. Assigning that value here compiles under Option
    ''' Strict Off but throws OverflowException outside -32768 to 32767.
    ''' </summary>
    Public MyKey As Short
    Public Mfg_Number As Short
    Public Pusher As Short
    Public ListCompleted As Boolean
    Public UNITS As Single
    'UoM formatting variables 6/25/2018
    Public UoMformat As String
    Public UoMlabel As String
    'global sensor settings
    Public PhotoEYE_to_SAW As Single  'INCHES FROM PHOTOEYE to SAW
    Public SawToMeasureCylinder As Single  'measuring cylinder may vary depending on the part length that is being cut.
    Public SAFE_ZONE As Single

    'general vars
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Delete_Old_Files As Short 'do we want to delete the old files or file is moved
    Public SkipLine As Short 'The line to look at

    'Reporting vars
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Machine_Number As Short
    Public Jigtool As Single 'which tool saw or something else
    Public Machine_Type As Short 'is this a main line or a utility machine for reporting
    ''' <summary>
    ''' StoPointRecord holds Decimal_flag as Integer. Narrowing it into this Short throws
    ''' OverflowException outside -32768 to 32767.
    ''' </summary>
    Public Decimal_flag As Short 'Can we be putting in decimal values into the database for parts lengths
    Public Controller_Type As Short 'which controller is this standard or new parallax
    Public Print_Tags As Boolean 'print tags on system?
    Public Program_Version As Single 'what version of code do we have on this machine for the vb app
    Public PrevJobName As String     'used for reprint batch

    'Fab List vars
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public CUTLIST_NAME As String
    Public Drops As Boolean
    Public Drop_Tracking As Boolean
    Public Automatic As Short
    Public AutomaticSave As Short
    Public New_Stock As Boolean
    Public JOB_NAME As String
    Public Selected_Finish As String
    Public Hidden_Menu As Boolean
    Public Drops_First As Boolean
    Public Auto_Bin As Short
    Public Auto_Row As Short
    Public Max_Inputs As Short
    Public Max_Outputs As Short
    Public Backup As Single


    'Calibration Variables
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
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
    Public SawToBlackSawIn As Single 'renamed to black saw 02/14/06
    Public SawToBlackSawOut As Single 'renamed to black saw 02/14/06
    Public SawToVRollIn As Single

    'QC vars - we could have use a global flag here as well...
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'FO 0169 Option code changes 11/18/2015
    Public bQCEnabled As Boolean
    Public QCType As String
    Public QCAmount As Single

    'Autoexport vars
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public AutoExport As String
    Public AutoExportTime As String
    Public bRawDataOnly As Boolean
    Public LastAutoExport As String

    'print variables
    Public bPrintFabOnlyLabels As Boolean

    'Merge vars
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public bUseCustomMerge As Boolean

    'set batch home screen to show completed orders
    'if false then it only show active and susptended orders on initialization
    Public bShowCompletedOrders As Boolean   '07/09/07

    Public dcTotals As DataCls  'datacls - for today's parts totals and time

    Public bPrintBarcode As Boolean

    'For un/loaders'
    Public bKeepSawClampsOn As Boolean ' Do we want to keep the saw clamps on for smaller parts that only clears two rollers' 01/01/2011
    Public DemoPusherPosition As Single
    Public DoorRollerType As Short 'Brivatia or custom build;  OPM 4/26/2018

    Public bSkipBlowOff As Boolean  'if True, it skips the blowoff cycle on startup
    Public bSkipInfeedVertRoller As Boolean
    Public RecessedDrillLength As Single
    Public bIsDeveloperComputer As Boolean

    Public sCurrentOrder As String = ""
    Public sCurrentPart As String = ""
    Public sCurrentScreen As String = ""

#Region "Fab Parameters from PLD"
    Public BevelParams As BevelParameters
    Public MiterParams As MiterParameters
    Public Structure BevelParameters '08/24/07
        Dim Angle As Single
        Dim AngleKerf As Single
        Dim BevelAdd As Single
        Dim TopAdd As Single
        Dim BottomAdd As Single
        Dim TipAdd As Single
        Dim TipLocation As TipLocation
        Dim IsLead As Boolean '03/09/11
        Dim AngleToothKerf As Single
    End Structure

    ''' <summary>
    ''' Top is 0, so BevelParameters.TipLocation reads as Top until it is set.
    ''' </summary>
    Public Enum TipLocation
        Top
        Bottom
    End Enum

    Public Structure MiterParameters
        Dim Angle As Single
        Dim AngleKerf As Single
        Dim MiterAdd As Single
        Dim FenceSideAdd As Single
        Dim NonFenceSideAdd As Single
        Dim TipAdd As Single
        Dim TipLocation As TipLocationMiter
        Dim IsLead As Boolean '03/09/11
        Dim AngleToothKerf As Single
    End Structure

    ''' <summary>
    ''' FenceSide is 0, so MiterParameters.TipLocation reads as FenceSide until it is set.
    ''' </summary>
    Public Enum TipLocationMiter
        FenceSide
        NonFenceSide
    End Enum

    ''' <summary>
    ''' Every flag starts False. Assigning New HomedMotor to HomedMotors clears all of them at once.
    ''' </summary>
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
    Public HomedMotors As HomedMotor

#End Region

#Region "Fab Process and Globals"
    Public SelectPartBool As Boolean
    Public SelectedPart As String
    Public SelectToolBool As Boolean
    Public SelectedTool As String
    Public FrontOilInterval As Single
    Public BackOilInterval As Single
    Public TopOilInterval As Single
    Public BottomOilInterval As Single
    Public DRILL_SAFE_ZONE1 As Single
    Public DRILL_SAFE_ZONE2 As Single
    Public FRONT_DIE_LOCATION As Single
    Public CSOffset As Single

    'globals from ODBC connection
    Public dBevelZOffset As Single

    Public LOADER_TURNED_ON As Boolean ' this flag can be set to avoid the operator from having to turn the AL on all the time.
    Public RETRY_AUTOLOADER_SECTION As Boolean
    Public AxesToTrigger As String  'for Axes in trigger list when cutting parts
    Public FEED_LEFT_TO_RIGHT As Boolean
    Public CONVEYOR_ENABLED As Boolean

    'USED TO SET SPEED IN SOFTWARE
    Public NEXT_MOVE_SLOW As Boolean

    Public TrimPosition As Single '10/27/14

    ''' <summary>
    ''' Nothing until ReDim, like aryRemarks.
    ''' </summary>
    Public LoadList() As String '12/13/13 to track what items were autloaded in a part

    Public bPulseOil As Boolean '01/06/2011 pulse oil
#End Region

    Public bAskedEULA As Boolean         ' 02/26/05

#Region "PLD Globals"
    Public bDepletePPInventory As Boolean
    Public bResetPLD As Boolean      '11/18/04

    Public PatternGUID As Guid

    Public iPLDPatternsCompleted As Integer
    Public bTurnOffDrillsBetweenSets As Boolean 'turn off drills between sets
    Public bTapOncePerFaceHeight As Boolean
    Public MiterHz As Integer

    Public LastXZPathQueue As Single        '04/18/04 linear drill locations
    Public LastYPathQueue As Single
    Public LastXZPathQueueTop As Single    '04/18/04 linear drill locations
    Public LastYPathQueueTop As Single
    Public LastXZPathQueueFront As Single   '04/18/04 linear drill locations
    Public LastYPathQueueFront As Single
    Public LastXZPathQueueBottom As Single  '04/18/04 linear drill locations
    Public LastYPathQueueBottom As Single
    Public LastXZPathQueueBack As Single '09/01/05 linear drill locations
    Public LastYPathQueueBack As Single

    Public dvPathQueueBottom As DataView
    Public dvPathQueueTop As DataView
    Public dvPathQueueFront As DataView
    Public dvPathQueueBack As DataView


    Public Oiler As Boolean

#End Region


#Region "Batch Details"
    Public GlobalKerf_add As Single

    Public AutoLoad As Boolean

#End Region

#Region "SEXTRULE"

    Public Yshift As Single
    Public TOP_FAB_LIST As String
    Public FRONT_FAB_LIST As String
    Public BOTTOM_FAB_LIST As String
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
    Public dDustSawTime As Double 'run dust for a extra time so smaller particles can be cleaned out.
    Public dDustFabTime As Double 'run dust for a extra time so smaller particles can be cleaned out.
    Public dBackupVelocity As Double 'track the backoff speed after part is cut
    Public swDustSaw As New Stopwatch
    Public swDustFab As New Stopwatch


#End Region


    Public dvManualPattern As DataView   'for loading in the main Module
    Public dvGlobalDrillLib As DataView  'created 9/19/02 db changes  NEW
    Public dvGlobalChuckLib As DataView
    Public dvGlobalCarsousel As DataView
    Public dvBevelStroke As DataView 'this is to tell you the absolute position of every bevel sliding in the order it cuts

    Public dvGlobalOutputs As DataView
    Public dvGlobalInputs As DataView
    Public dvGlobalMotorSettings As DataView
    Public dvGlobalPatterns As DataView
    Public dvGlobalPatternDetails As DataView

    'Add global autoloader screen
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

    Public OffloaderSystem As Boolean
    Public bolEnable_Reporting As Boolean
    Public bGroupFlimsyFabs As Boolean
    Public bSkipLoadToolsScreen As Boolean
    Public bPlaceFenceOnLeft As Boolean
    Public bSkipOil As Boolean 'when pang is on every other cut redundant oil go away 05/19/16


    ''' <summary>
    ''' FabParams is a value type, but SkippedBatches, MatchPartCIDs and lPriorityFrames are
    ''' references. Copying a FabParams copies the fields, yet both copies share those collections.
    ''' In a new FabParams all three are Nothing.
    ''' </summary>
    Public Structure FabParams 'this is used when setting up a job

        Dim PartName As String 'the name of the Gasket

        Dim Quantity As Double 'the quantity being cut
        Dim Finish As String

        Dim OrderName As String
        Dim OrderID As Integer 'Reference back to order
        Dim Batch As String


        Dim LeadTrim As Single 'the toal lead trim for this Gasket
        Dim TrailTrim As Single 'the total trail trim for this Gasket
        Dim UseDrops As Boolean
        Dim IsCustom As Boolean 'flag for if the deplete drops process is initiated
        Dim DepleteDrops As Boolean
        Dim CurrentPartLength As Single
        Dim Orientation As String 'this identifies a Vertical/Horizontal Gasket
        Dim Oil As Boolean

        Dim PartDepth As Single 'part depth for fab
        Dim RollerTorque As Double 'used to provide the tension we need when we are pushing thick parts out
        Dim PartHeight As Single 'part height used for calculating what to trim as with pang 
        Dim MatchPart As String 'is this a match Gasket and what is its match Gasket name?
        Dim MatchPartCIDs() As Integer
        Dim MatchFinish As String 'what is the finish of the match Gasket
        Dim MatchMultiplier As String 'if it is a match Gasket then match Gasket multiple
        Dim Multiplier As Integer 'save the multiplier here in order to check the label quantity and part cut quanity
        Dim Multiples As Integer 'integer that defines how many multiples of the part we are cutting
        Dim LabelQuantity As Double 'quanitity to be printed on the label for a given Gasket with multiple sets of Gaskets if needed
        Dim Offset As Double 'distance inwards this part should be cut
        Dim LabelOffset As Double 'distance inwards to print the label 
        Dim IsRecut As Boolean
        Dim Color As String
        Dim SkippedBatches As ArrayList
        Dim PartDescription As String
        Dim EstopResume As Boolean

        Dim FabsOrdered As Boolean
        Dim IsFrameJob As Boolean 'is this flag set when there is a frame cut the saw.
        Dim bBevelOPTExtraLength As Boolean
        Dim OrderLineWindow As String
        Dim SortOrderNumber As Integer
        Dim FirstCutlistID As Integer
        Dim bOrderedFabs As Boolean
        ''' <summary>
        ''' This is Nothing until a list is created, so test for Nothing before testing for empty.
        ''' </summary>
        Dim lPriorityFrames As List(Of String) ' if this is not empty then we check to see if any of the rest of the frames have anything in the frame fab list
        Dim bIgnorePriority As Boolean
        Dim CurCutlistID As Integer 'no longer updates on each pass (CurPassCIDs)
        Dim CutSteps As Integer
        Dim TrimFeed As Double
        Dim DoorGUID As Guid
        Dim IsDoorPart As Boolean
        Dim dBottomRetract As Double
        Dim IsSpecialMerge As Boolean
        Dim AccelMultiplier As Double
        Dim DoorMachineMode As DoorMode
        Dim UseEyeToMeasure As Boolean
        Dim FrontDrillMode As DrillMode
        Dim UseRobot As Boolean

        Dim UseUnloader As Boolean
        Dim LastPartTrailPosition As Single

    End Structure

    ''' <summary>
    ''' None is 0, so a FabParams whose DoorMachineMode was never set reads as None.
    ''' </summary>
    Public Enum DoorMode
        None = 0
        Door = 1
        Stick = 2
    End Enum

    ''' <summary>
    ''' None is 0, so FrontDrillMode reads as None until set.
    ''' </summary>
    Public Enum DrillMode
        None = 0
        AllDrillsButFront = 1
        Front = 2
    End Enum

    ''' <summary>
    ''' The DataView members are references, so a copy of this structure shares the same views and
    ''' their current rows.
    ''' </summary>
    Public EStopResume As EStopRecovery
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

    Public PreMiterPosition As Single 'record where the vertical position of the miter saw was last set before the front fab is complete.
    Public PreBevelPosition As Single 'record where the vertical position of the miter saw was last set before the front fab is complete.
    Public SawIndex As Single
    Public bWriteParameters As Boolean
    Public bPrintMiterLabel As Boolean
    Public bTrimFlag As Boolean
    Public bPrintInformationLabels As Boolean
    Public OptimalDropSize As Single
    Public bPrioritizeDrops As Boolean
    Public bStopBevelBeforeRetract As Boolean
    Public CurQCAmount As Integer
    Public bDepleteDrops_Cannibalize As Boolean
    Public Cannibal_Max_Len As Single
    Public Cannibal_Min_Yield As Single
    Public Stock_LIST As String 'string of all stock for pld based on material setting
    Public TrickOptimizer As TrickOpt
    Public bOptimize As Boolean
    Structure TrickOpt
        Dim RetryOptimization As Boolean
        Dim HasNegativeDrop As Boolean
        Dim TrickFactor As Single
        Dim DropWillBindOnMiterSaws As Boolean
        Dim UseOriginalOptimization As Boolean
    End Structure

    Public ClockwiseTop As Boolean = False
    Public ClockwiseFront As Boolean = False
    Public ClockwiseBottom As Boolean = False
    Public ClockwiseBack As Boolean = False
    Public bForceLogin As Boolean = False

    Public bJustBackedUp As Boolean = False
    Public bRSAttemptConnect As Boolean = True
    ''' <summary>
    ''' 3 entries, 0 to 2.
    ''' </summary>
    Public d1250BottomParkPos(2) As Double

    Public FileType As Short
    Public FileExt As String
    Public F_Delimiter As String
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

    Public StrokeLen As Single
    Public Mfg As String
    Public Tolerance As Single
    Public Saw_Kerf As Single
    Public STrim As Single
    Public LeadTrim As Single
    Public TrailTrim As Single 'trim in inches for a single length part
    Public Trim_Flag As Boolean

    Public SawHeight As Integer
    Public BevelKerf As Single
    Public BevelBladeThickness As Single
    Public MiterBladeThickness As Single
    Public BevelLeftSideAdjust As Single
    Public BevelRightSideAdjust As Single
    Public PartHeight As Single 'height of part to be cut
    Public PartDepth As Single 'depth of part to be cut


    Public FenceOffset As Single 'offset to put fence away from side of retaining beam added 01/29/02
    Public SideOffset As Single 'offset of part from side of beam, this is also used for the front as an edge trim measure.

    Public bTimeLog As Boolean
    Public bMotionLog As Boolean
    ''' <summary>
    ''' Assigning New FabParams resets every field, including DoorMachineMode and FrontDrillMode
    ''' back to None.
    ''' </summary>
    Public FabRun As FabParams
    Public SystemHalt As Boolean

    Public MeasureVelocity As Single 'described below
    Public SlowMoveVelocity As Single
    Public iAutoloadCleats As Integer
    Public SquareFeed As Single
    Public MiterFeed As Single
    Public BevelFeed As Single

    Public bUsePlunger As Boolean
    Public Keyid As Integer
    ''' <summary>
    ''' StoPointRecord holds Demo as Short. Any nonzero value converts to True on assignment here.
    ''' </summary>
    Public Demo As Boolean
    Public Metric As Boolean 'to tell whether the machine is metric or english M=metric E=english
    Public AXIS As Integer  'this is the current current axis

    Public bHasDrills As Boolean
    Public bHasSharedFrontDrill As Boolean
    Public bHasDoorMachineCabinet As Boolean 'Currently only one customer has this

    ''' <summary>
    ''' 21 entries, 0 to 20.
    ''' </summary>
    Public CARLOC(20) As String 'wjat dor each carouselwill hold the name of the tool

#Region "Pridelix Network Settings"
    Public bRSNetwork As Boolean
#End Region

#Region " End Run Constants and Globals"

    Public dDefaultStockLength As Double

#End Region

#Region "Script Builder Development System Globals"

    Public bUseColorMenu As Boolean = False
    Public bClampOnlyFurthest As Boolean = False '05/07/2010 to supress the clamp to comply with VDE standards

#End Region

    Public Selected_Batch As String ' Added for demo program 0n 2/16/2005
    Public Saw_Hertz As Integer
    Public Bevel_Hertz As Integer
    Public Saw_RPM As Integer


#Region "Should be Moved"

    Public GripCrossed As String

    ''' <summary>
    ''' None is 0, the value of any Spindles variable that was never assigned.
    ''' </summary>
    Public Enum Spindles
        None
        Top
        Bottom
        Front
        Back
    End Enum

#End Region

#Region "Electronic RV"

    ''' <summary>
    ''' Starts as v145, the zero member, until assigned.
    ''' </summary>
    Public RhinoVersion As RV


    Public Enum RV
        v145 = 0
        v545 = 1
        v845 = 2
        v600_1 = 3
        v600_2 = 4
        v600_3 = 5
        v900_2_5 = 6
        v900_2 = 7
        v900_3 = 8
        v950 = 9
        v1100 = 10
        v1150 = 11
        ''' <summary>
        ''' From here on, members take their numbers by position: v1400 is 12, vRhinoStop_1 is 13,
        ''' and so on up to vDoorMachineFS at 41. Inserting or reordering a member shifts the number
        ''' of every member after it.
        ''' </summary>
        v1400
        vRhinoStop_1
        vRhinoPusher_1
        vRhinoStop_2
        vRhinoPusher_2
        v100
        v1350
        v100_Sigma5
        v900_Sigma7
        v1100_Sigma7
        v545_2
        vRhinoStop_Punches
        v1250
        vDoorMachine
        v145_Sigma7
        v245
        v1650
        v1450
        v145_Sigma7Brivatia
        v214
        v645
        v9600
        v9700   'Standard model
        v1400_30
        v1500
        v9700FS
        v345
        v950_Brivetia
        v9600FS 'Full singulation only
        vDoorMachineFS
    End Enum

#End Region

End Module
