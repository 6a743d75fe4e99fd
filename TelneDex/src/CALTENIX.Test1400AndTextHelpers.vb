' Seeds the data database with a test configuration for machine number 12 and provides small text
' helpers used to build SQL and names. AddTest1400ToDatabase works through four steps in order:
' inputs, outputs, motor settings and system settings. Each step reads the current rows through
' GetDataView or DataCls, then writes with ExecuteSQL or AddRow. GetStringFromListOfString turns a
' list into a quoted SQL value list. GetRandomFabName builds a three-word name from a word file
' cached in the module-level WordsList, passing each word through UppercaseFirstLetter.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO
Imports System.ServiceProcess
Imports System.Windows.Forms
Partial Module CALTENIX

    ''' <summary>
    ''' Adds machine 12's rows with no transaction around them, so each step stands on its own. An
    ''' error part way leaves the earlier steps in place, skips the later ones and lands in the
    ''' handler at the end. Inputs, outputs and the system-settings row are only added when absent,
    ''' so a second call does not duplicate them, while motor settings are rewritten on every call.
    ''' </summary>
    Public Sub AddTest1400ToDatabase()
        ' Any runtime error jumps to errhandler, which shows the message instead of raising it to
        ' the caller.
        On Error GoTo errhandler

        Dim dv As DataView
        Dim rowNew As DataRow
        Dim dc As DataCls


        'Update the inputs to have some test data corresponding to the 1400's IO
        dv = GetDataView("SELECT * FROM Inputs WHERE MachineNumber = 12", DataDB, "", True)
        ' The check covers the whole machine: if even one input row exists for machine 12, none of
        ' the eight below are inserted, so a partial set is never completed here.
        If dv.Count = 0 Then
            ExecuteSQL("INSERT INTO Inputs (InputName,InputNumber,State,MachineNumber) VALUES ('CONTINUE',1,1,12),('ADVANCE',2,1,12),('CONVEYOR FULL',3,0,12),('OIL LOW',4,0,12),('EYE FAB IN',5,0,12),('EYE FAB OUT',6,0,12),('EYE SAW IN',7,0,12),('EYE SAW OUT',8,0,12)", DataDB)
        End If
        ' The view is released before dv is reused for the next query.
        dv.Dispose()
        dv = Nothing

        dv = GetDataView("SELECT * FROM Outputs WHERE MachineNumber = 12", DataDB, "", True)
        ' As with inputs, any existing output row for machine 12 suppresses the whole 19-row
        ' insert.
        If dv.Count = 0 Then
            ExecuteSQL("INSERT INTO Outputs (OutputName,OutputNumber,State,MachineNumber) VALUES ('V-CLAMP FAB IN',1,0,12),('V-CLAMP FAB OUT',2,0,12),('V-CLAMP SAW IN',3,0,12),('V-CLAMP SAW OUT',4,0,12),('H-CLAMP FAB IN',5,0,12),('H-CLAMP FAB OUT',6,0,12),('H-CLAMP SAW IN',7,0,12),('H-CLAMP SAW OUT',8,0,12),('BLOW OFF',9,0,12),('OIL SAW',10,0,12),('OIL TOP',11,0,12),('OIL FRONT',12,0,12),('OIL BOTTOM',13,0,12),('OIL BACK',14,0,12),('CONVEYOR LIFT',15,0,12),('YELLOW LIGHT',17,0,12),('GREEN LIGHT',18,0,12),('TENSION ROLLER IN',16,0,12),('TRAP DOOR',19,0,12)", DataDB)
        End If
        dv.Dispose()
        dv = Nothing

        'Update the motor settings for the 1400 subtract(38,700) from the position numbers
        dv = GetDataView("SELECT * FROM MotorSettings WHERE MachineNumber = 12", DataDB, "", True)
        ' Unlike inputs and outputs, motor settings are always brought to this fixed set of 21
        ' motors. They are inserted when absent, otherwise deleted and re-inserted, so hand edits
        ' to machine 12's motors are lost on each call.
        If dv.Count = 0 Then
            ExecuteSQL("INSERT INTO MotorSettings (motor_name,home_velocity,move_velocity,acceleration,torque_limit,home_torque,min_dim,max_dim,calibration,tool_index,motor_direction,motor_number,Tolerance,MachineNumber,YOffset,CalibrationTorque,HasAbsoluteEncoder) VALUES ('pusher',10,20,20,200,40,1.104,120,1,0,-1,3,0.005,12,0,0,0),('conveyor',10,20,20,250,50,0,60,25198,2.3622,1,4,0.015,12,0,0,0),('stroke',2,20,80,100,70,0,7.41,1,14.4,-1,5,0.015,12,0,0,0),('angle',10,300,300,150,100,44,136,1,0,1,6,0.005,12,0,0,0),('topx',2,15,50,70,30,0,5.9,1,0.415,-1,7,0.005,12,0,0,0),('topy',2,30,50,100,30,0,5.9,1,.198,-1,8,0.005,12,0,0,0),('bottomx',2,15,50,70,50,0,5.9,1,0.432,-1,9,0.005,12,0,0,0),('bottomy',2,30,50,100,30,0,5.9,1,.197,-1,10,0.005,12,0,0,0),('frontz',2,15,50,70,30,0,5.9,1,0.266,-1,11,0.005,12,0,0,0),('fronty',2,15,50,70,30,0,5.9,1,.163,-1,12,0.005,12,0,0,0),('backz',2,15,50,70,30,0,5.9,1,0.262,-1,13,0.005,12,0,0,0),('backy',2,15,50,70,30,0,5.9,1,.167,-1,14,0.005,12,0,0,0),('topz',2,15,50,70,30,0,5.9,1,9.365565,-1,15,0.005,12,0,0,0),('bottomz',2,15,50,70,30,0,5.9,1,8.200468,-1,16,0.005,12,0,0,0),('frontx',2,15,50,70,30,0,5.9,1,9.341216,-1,17,0.005,12,0,0,0),('backx',2,15,50,70,30,0,5.9,1,6.678852844,-1,18,0.005,12,0,0,0),('saw_motor',0,0,0,0,0,0,0,1,0,1,30,0.015,12,0,0,0),('drill_top',0,0,0,0,0,0,0,1,0,1,31,0.015,12,0,0,0),('drill_bottom',0,0,0,0,0,0,0,1,0,1,32,0.015,12,0,0,0),('drill_front',0,0,0,0,0,0,0,1,0,1,33,0.015,12,0,0,0),('drill_back',0,0,0,0,0,0,0,1,0,1,34,0.015,12,0,0,0)", DataDB)
        Else
            ' Deleting first keeps the insert below from adding a second copy of every motor,
            ' since that insert has no guard of its own.
            ExecuteSQL("DELETE FROM MotorSettings WHERE MachineNumber = 12", DataDB)
            ' This list repeats the one in the branch above value for value; a change to one must
            ' be made to the other or the two paths will seed different motors.
            ExecuteSQL("INSERT INTO MotorSettings (motor_name,home_velocity,move_velocity,acceleration,torque_limit,home_torque,min_dim,max_dim,calibration,tool_index,motor_direction,motor_number,Tolerance,MachineNumber,YOffset,CalibrationTorque,HasAbsoluteEncoder) VALUES ('pusher',10,20,20,200,40,1.104,120,1,0,-1,3,0.005,12,0,0,0),('conveyor',10,20,20,250,50,0,60,25198,2.3622,1,4,0.015,12,0,0,0),('stroke',2,20,80,100,70,0,7.41,1,14.4,-1,5,0.015,12,0,0,0),('angle',10,300,300,150,100,44,136,1,0,1,6,0.005,12,0,0,0),('topx',2,15,50,70,30,0,5.9,1,0.415,-1,7,0.005,12,0,0,0),('topy',2,30,50,100,30,0,5.9,1,.198,-1,8,0.005,12,0,0,0),('bottomx',2,15,50,70,50,0,5.9,1,0.432,-1,9,0.005,12,0,0,0),('bottomy',2,30,50,100,30,0,5.9,1,.197,-1,10,0.005,12,0,0,0),('frontz',2,15,50,70,30,0,5.9,1,0.266,-1,11,0.005,12,0,0,0),('fronty',2,15,50,70,30,0,5.9,1,.163,-1,12,0.005,12,0,0,0),('backz',2,15,50,70,30,0,5.9,1,0.262,-1,13,0.005,12,0,0,0),('backy',2,15,50,70,30,0,5.9,1,.167,-1,14,0.005,12,0,0,0),('topz',2,15,50,70,30,0,5.9,1,9.365565,-1,15,0.005,12,0,0,0),('bottomz',2,15,50,70,30,0,5.9,1,8.200468,-1,16,0.005,12,0,0,0),('frontx',2,15,50,70,30,0,5.9,1,9.341216,-1,17,0.005,12,0,0,0),('backx',2,15,50,70,30,0,5.9,1,6.678852844,-1,18,0.005,12,0,0,0),('saw_motor',0,0,0,0,0,0,0,1,0,1,30,0.015,12,0,0,0),('drill_top',0,0,0,0,0,0,0,1,0,1,31,0.015,12,0,0,0),('drill_bottom',0,0,0,0,0,0,0,1,0,1,32,0.015,12,0,0,0),('drill_front',0,0,0,0,0,0,0,1,0,1,33,0.015,12,0,0,0),('drill_back',0,0,0,0,0,0,0,1,0,1,34,0.015,12,0,0,0)", DataDB)
        End If
        dv.Dispose()
        dv = Nothing

        'Update the settingsloadSystem settings
        dc = New DataCls("SELECT * FROM SystemSettings", DataDB, True, True, True)
        ' Find searches on the DefaultView sort key, so Sort must be set to MachineNumber before
        ' Find is called; Find returns -1 when no row has MachineNumber 12.
        dc.DT.DefaultView.Sort = "MachineNumber"
        If dc.DT.DefaultView.Find(12) = -1 Then
            ' NewRow gives a row with this table's columns. Most values are copied from Rows(0),
            ' whichever row comes first in the result, since the SELECT has no ORDER BY. At least
            ' one SystemSettings row must already exist, or Rows(0) raises an error and the
            ' handler runs before AddRow.
            rowNew = dc.DT.NewRow
            rowNew.Item("MFG_name") = "DMG 1400"
            ' Machine_Number is copied from the source row and is a separate column from
            ' MachineNumber. MachineNumber is set to 12 further down and is the key the Find above
            ' searches.
            rowNew.Item("Machine_Number") = dc.DT.Rows(0).Item("Machine_Number")
            rowNew.Item("Main_Passkey") = dc.DT.Rows(0).Item("Main_Passkey")
            rowNew.Item("NetAddress") = dc.DT.Rows(0).Item("NetAddress")
            rowNew.Item("Demo") = dc.DT.Rows(0).Item("Demo")
            rowNew.Item("Metric") = dc.DT.Rows(0).Item("Metric")
            rowNew.Item("Hidden_Menu") = dc.DT.Rows(0).Item("Hidden_Menu")
            rowNew.Item("Conveyor_Enabled") = dc.DT.Rows(0).Item("Conveyor_Enabled")
            rowNew.Item("PulseOil") = dc.DT.Rows(0).Item("PulseOil")
            rowNew.Item("Optimize") = dc.DT.Rows(0).Item("Optimize")
            rowNew.Item("Inventory_Control") = dc.DT.Rows(0).Item("Inventory_Control")
            rowNew.Item("Drop_Tracking") = dc.DT.Rows(0).Item("Drop_Tracking")
            rowNew.Item("Drops_First") = dc.DT.Rows(0).Item("Drops_First")
            rowNew.Item("Enable_Reporting") = dc.DT.Rows(0).Item("Enable_Reporting")
            ' Fields given literals instead of copies get machine 12's own values regardless of
            ' the source row; every other field inherits the source machine's choice.
            rowNew.Item("Print_Tags") = False
            rowNew.Item("Canibalize") = dc.DT.Rows(0).Item("Canibalize")
            rowNew.Item("Canibal_Max_Len") = dc.DT.Rows(0).Item("Canibal_Max_Len")
            rowNew.Item("Canibal_Min_Yield") = dc.DT.Rows(0).Item("Canibal_Min_Yield")
            rowNew.Item("BackupDim") = 47
            rowNew.Item("Tolerance") = dc.DT.Rows(0).Item("Tolerance")
            rowNew.Item("JigTool") = dc.DT.Rows(0).Item("JigTool")
            rowNew.Item("Saw_Kerf") = 0.1575
            rowNew.Item("TotalTrim") = dc.DT.Rows(0).Item("TotalTrim")
            rowNew.Item("LeadTrim") = dc.DT.Rows(0).Item("LeadTrim")
            rowNew.Item("TrailTrim") = dc.DT.Rows(0).Item("TrailTrim")
            rowNew.Item("PlungerOffset") = dc.DT.Rows(0).Item("PlungerOffset")
            rowNew.Item("PreDrillOffset") = dc.DT.Rows(0).Item("PreDrillOffset")
            rowNew.Item("PreSawOffset") = dc.DT.Rows(0).Item("PreSawOffset")
            rowNew.Item("SawDia") = 16
            rowNew.Item("SawRPM") = dc.DT.Rows(0).Item("SawRPM")
            rowNew.Item("Saw_To_Eye") = 34.19466 'old 32.3 from 22:21 #'12032025 for diameter tape to square tape of 2.25
            rowNew.Item("Saw_to_Drill") = 26.914 ' old 20.4 from 22:21 '12032025 for diameter tape to square tape of 2.25
            rowNew.Item("Drill_Safe_Zone") = 34 ' old and working 30
            rowNew.Item("Mid_Roller_Zone") = 16.25 ' old 20.8  from 22:31 
            rowNew.Item("Safe_Zone") = 10
            rowNew.Item("FenceOffset") = 0
            rowNew.Item("Saw_to_Eye_Out") = 9
            rowNew.Item("MeasureStock") = False
            rowNew.Item("UsePlunger") = False
            rowNew.Item("FrontYOffset") = dc.DT.Rows(0).Item("FrontYOffset")
            rowNew.Item("SawExtend") = dc.DT.Rows(0).Item("SawExtend")
            rowNew.Item("MotionLog") = dc.DT.Rows(0).Item("MotionLog")
            rowNew.Item("MinAutoLoad") = 60
            ' This value is what makes the Find above succeed on a later call, which keeps the row
            ' from being added twice.
            rowNew.Item("MachineNumber") = 12
            rowNew.Item("TimeLogLocation") = dc.DT.Rows(0).Item("TimeLogLocation")
            rowNew.Item("TimeLog") = dc.DT.Rows(0).Item("TimeLog")
            rowNew.Item("FirstPassDeduction") = dc.DT.Rows(0).Item("FirstPassDeduction")
            rowNew.Item("OutfeedTableLength") = dc.DT.Rows(0).Item("OutfeedTableLength")
            rowNew.Item("RemoveEachPart") = dc.DT.Rows(0).Item("RemoveEachPart")
            rowNew.Item("DoubleLabels") = dc.DT.Rows(0).Item("DoubleLabels")
            rowNew.Item("PrintBarcode") = dc.DT.Rows(0).Item("PrintBarcode")
            rowNew.Item("MeasureVelocity") = dc.DT.Rows(0).Item("MeasureVelocity")
            rowNew.Item("PrintMiterLabel") = dc.DT.Rows(0).Item("PrintMiterLabel")
            rowNew.Item("SawToHFabIn") = 31.3 'From clamp to saw center (X0=0 @ 30)
            rowNew.Item("SawToHFabOut") = 15.46 'From clamp to saw center
            rowNew.Item("SawToVFabIn") = 30.15 'From clamp to saw center
            rowNew.Item("SawToVFabOut") = 18.35 'From clamp to saw center
            rowNew.Item("SawToHSawIn") = 7.1 'From saw center to clamp
            rowNew.Item("SawToBlackSawIn") = -3.68
            rowNew.Item("SawToVSawIn") = 3.82  'From saw center to clamp
            rowNew.Item("SawToVSawOut") = -3.68 'This one is negative for clamp in front of saw center
            rowNew.Item("SawToBlackSawOut") = 0
            rowNew.Item("SawToHSawOut") = -9.25 'This one is negative for clamp in front of saw center
            rowNew.Item("SawHClampAngle") = 0.1745 '10 degrees
            rowNew.Item("QCEnabled") = dc.DT.Rows(0).Item("QCEnabled")
            rowNew.Item("QCType") = dc.DT.Rows(0).Item("QCType")
            rowNew.Item("QCAmount") = dc.DT.Rows(0).Item("QCAmount")
            rowNew.Item("DefaultStockLength") = 82
            rowNew.Item("DustSawTime") = 0
            rowNew.Item("DustFabTime") = 0
            rowNew.Item("BackupVelocity") = 35
            rowNew.Item("BackCut") = False
            rowNew.Item("PrintFabOnlyLabels") = False
            rowNew.Item("UnlimitedStock") = True 'Just storing for later, was designed for main winjtss computer
            rowNew.Item("AutoExport") = dc.DT.Rows(0).Item("AutoExport")
            rowNew.Item("AutoExportTime") = dc.DT.Rows(0).Item("AutoExportTime")
            rowNew.Item("LastAutoExport") = dc.DT.Rows(0).Item("LastAutoExport")
            rowNew.Item("MultiThreading") = True
            rowNew.Item("RoundRectangles") = dc.DT.Rows(0).Item("RoundRectangles")
            rowNew.Item("TurnOffDrillsWhenCutting") = False
            rowNew.Item("FabRulesDBLocation") = dc.DT.Rows(0).Item("FabRulesDBLocation")
            rowNew.Item("PrideLixServer") = dc.DT.Rows(0).Item("PrideLixServer")
            rowNew.Item("PrintInformationLabels") = False
            rowNew.Item("TrimFlag") = dc.DT.Rows(0).Item("TrimFlag")
            rowNew.Item("IsRSNetwork") = dc.DT.Rows(0).Item("IsRSNetwork")
            rowNew.Item("SawToTensionRollerIn") = 37.02 'From cut line to where the tension roller has to be 
            rowNew.Item("SawToTensionRollerOut") = 0 ' From cut line to where the tension roller has to be 
            rowNew.Item("ColorMenu") = dc.DT.Rows(0).Item("ColorMenu")
            rowNew.Item("UseCustomMerge") = dc.DT.Rows(0).Item("UseCustomMerge")
            rowNew.Item("StartRAatCorner") = dc.DT.Rows(0).Item("StartRAatCorner")
            rowNew.Item("ShowCompletedOrders") = dc.DT.Rows(0).Item("ShowCompletedOrders")
            rowNew.Item("RawDataOnly") = dc.DT.Rows(0).Item("RawDataOnly")
            rowNew.Item("ForceLogin") = dc.DT.Rows(0).Item("ForceLogin")
            rowNew.Item("AskedEULA") = True
            rowNew.Item("SendData") = dc.DT.Rows(0).Item("SendData")
            rowNew.Item("CheckForUpdate") = dc.DT.Rows(0).Item("CheckForUpdate")
            rowNew.Item("PursuitAccountNumber") = dc.DT.Rows(0).Item("PursuitAccountNumber")
            rowNew.Item("BevelRPM") = dc.DT.Rows(0).Item("BevelRPM")
            rowNew.Item("BevelZOffset") = dc.DT.Rows(0).Item("BevelZOffset")
            rowNew.Item("BevelKerf") = dc.DT.Rows(0).Item("BevelKerf")
            rowNew.Item("BevelDia") = dc.DT.Rows(0).Item("BevelDia")
            rowNew.Item("MachineID") = dc.DT.Rows(0).Item("MachineID")
            rowNew.Item("BrokenSlides") = dc.DT.Rows(0).Item("BrokenSlides")
            rowNew.Item("PrinterName") = dc.DT.Rows(0).Item("PrinterName")
            rowNew.Item("DataSource") = dc.DT.Rows(0).Item("DataSource")
            rowNew.Item("ShowSawInfo") = dc.DT.Rows(0).Item("ShowSawInfo")
            rowNew.Item("DisableWindowsUpdate") = dc.DT.Rows(0).Item("DisableWindowsUpdate")
            rowNew.Item("ClampOnlyFurthest") = dc.DT.Rows(0).Item("ClampOnlyFurthest")
            rowNew.Item("MiterAbsEncoder") = dc.DT.Rows(0).Item("MiterAbsEncoder")
            ' The external-server fields are cleared rather than copied, so machine 12 does not
            ' inherit the source row's external server name, user or password.
            rowNew.Item("ExtServerName") = ""
            rowNew.Item("ExtDatabaseName") = ""
            rowNew.Item("ExtServerUserID") = ""
            rowNew.Item("ExtServerPass") = ""
            rowNew.Item("QCEnterMeasured") = False
            rowNew.Item("QCTolerance") = 0
            rowNew.Item("AskToEjectDrop") = dc.DT.Rows(0).Item("AskToEjectDrop")
            rowNew.Item("PPServerName") = ""
            rowNew.Item("DepletePPInventory") = False
            rowNew.Item("GasketSync") = False
            rowNew.Item("UsePrideLix") = False
            ' NewRow leaves the row detached from dc.DT, so nothing is stored until dc.AddRow is
            ' called with it.
            dc.AddRow(rowNew)
        End If

        ' Leaving here on success keeps execution from falling into the error handler below.
        Exit Sub
errhandler:
        ' Reports the error and returns; rows already written by earlier steps stay in the
        ' database.
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Builds a parenthesised SQL value list such as an IN clause takes, single-quoting each entry
    ''' and doubling embedded apostrophes. For {"A'B", "C"} the loop yields "('A''B','C'," and
    ''' trimming the last comma gives "('A''B','C')". Entries appear in list order, repeats
    ''' included.
    ''' </summary>
    Public Function GetStringFromListOfString(l As List(Of String)) As String
        On Error GoTo errhandler

        ' Setting the return value first means every exit path yields at least an empty string.
        GetStringFromListOfString = ""
        'Combine all the distinct entries into a string for us in the SQL
        If l.Count = 0 Then Return ""

        GetStringFromListOfString = "("
        For i As Integer = 0 To l.Count - 1
            GetStringFromListOfString = GetStringFromListOfString & "'" & Replace(l(i), "'", "''") & "',"
        Next
        ' The loop always leaves one trailing comma, which is cut off before the closing
        ' parenthesis. The empty-list return above guarantees the string holds at least "('x',"
        ' form, so the Substring length is never negative.
        GetStringFromListOfString = GetStringFromListOfString.Substring(0, GetStringFromListOfString.Length - 1) & ")"
        Exit Function

errhandler:
        SafelyDisplayError(Err.Description, "")
        Return ""
    End Function


    ''' <summary>
    ''' Returns three capitalised words from words.txt joined together, e.g. apple, river, stone
    ''' gives AppleRiverStone. It keeps drawing until no FabData row already has the name as
    ''' UniqueFabName. On any error, including a missing or empty word file, it shows the message
    ''' and returns "".
    ''' </summary>
    Public Function GetRandomFabName() As String
        On Error GoTo errhandler
        ' WordsList is not local, so the file is read only on the first call and the list is
        ' reused afterwards; edits to words.txt are not seen until WordsList is cleared.
        If WordsList Is Nothing Then WordsList = System.IO.File.ReadAllLines(GetAppPath(True) & "\words.txt").ToList
' Jumping back here re-runs the Dim with its initializer, so newFabJobName starts empty on each
' retry instead of growing to six words.
RESTART:

        Dim num As Integer
        Dim newFabJobName As String = ""
        Dim ffc As DataView
        ' Words are drawn independently, so the same word may appear more than once in a name.
        For i As Integer = 1 To 3
            'Loop through and create a name if it is taken try again
            'Generate a random number
            num = CInt(Int(Rnd() * WordsList.Count))
            newFabJobName = newFabJobName & UppercaseFirstLetter(WordsList(num))
        Next

        'Make sure the name is not already taken
        ffc = GetDataView("SELECT * FROM FabData WHERE UniqueFabName = '" & Replace(newFabJobName, "'", "''") & "'", DataDB, "", True)
        ' A taken name restarts the whole three-word draw; there is no retry limit, so the loop
        ' ends only when a free name is drawn.
        If ffc.Count > 0 Then GoTo RESTART

        ' Returning here keeps the success path from running into errhandler.
        Return newFabJobName

errhandler:
        SafelyDisplayError(Err.Description, "")
        Return ""
    End Function

    ''' <summary>
    ''' Capitalises only the first character and leaves the rest unchanged: "apple" becomes "Apple"
    ''' and "eXAMPLE" becomes "EXAMPLE". Nothing and "" are returned as given, which keeps array(0)
    ''' below from being read on an empty array.
    ''' </summary>
    Public Function UppercaseFirstLetter(ByVal val As String) As String
        ' Check for empty string.
        If String.IsNullOrEmpty(val) Then
            Return val
        End If
        ' Return char and concat substring.
        Dim array() As Char = val.ToCharArray
        ' Char.ToUpper uses the current culture's casing rules; a first character with no
        ' uppercase form, such as a digit, is kept as is.
        array(0) = Char.ToUpper(array(0))
        Return New String(array)
    End Function

End Module
