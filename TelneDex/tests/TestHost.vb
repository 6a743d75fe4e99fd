Imports System.Reflection
Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices
Imports TelneDex.modFenveTra

' The tests share one started program: the WinForms default instances and the module globals are
' process-wide, as they are in the program. Nothing here runs in parallel.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program the way it starts itself: MyApplication_Startup (database, tables, settings)
''' and then frmMain's Load (input blocks, controllers, main menu). The database is the SQL Server
''' stand-in that build.sh starts for the tests (TELNEDEX_TEST_CONNECTION).
''' </summary>
Friend Module TestHost
    Private bStarted As Boolean

    ''' <summary>The texts of the message windows the program opened, oldest first.</summary>
    Public Messages As New List(Of String)
    Private WithEvents Dismisser As New Timer With {.Interval = 100}

    ''' <summary>How many of the next frmOPTMSG questions are answered with their negative button (No).</summary>
    Public AnswerNo As Integer

    Public Sub Start()
        If bStarted Then
            AnswerNo = 0
            ' Each test begins on the main menu, whatever the test before it left shown.
            Global.TelneDex.modScreens.ShowScreen(Global.TelneDex.modScreens.ShowScreenTypes.MainMenu, True, True)
            Application.DoEvents()
            Return
        End If
        bStarted = True
        Dim cs As String = Environment.GetEnvironmentVariable("TELNEDEX_TEST_CONNECTION")
        If Not String.IsNullOrEmpty(cs) Then Global.TelneDex.My.MySettings.Default.Item("DataDBConnection") = cs
        Dismisser.Start()
        Answerer.Start()
        Dim app As Object = Global.TelneDex.My.MyProject.Application
        Dim args As New StartupEventArgs(New ReadOnlyCollection(Of String)(New List(Of String)))
        app.GetType().GetMethod("MyApplication_Startup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, New Object() {app, args})
        Assert.False(args.Cancel, "the database did not open")
        MainForm.Show()
        Application.DoEvents()
        StartScreen = Global.TelneDex.modScreens.CurScreen
        Seed = CInt(RhinoVersion)
    End Sub

    ''' <summary>The screen shown when the start had ended.</summary>
    Public StartScreen As Global.TelneDex.modScreens.ShowScreenTypes

    ''' <summary>
    ''' Answers each message window the program opens, as an operator would press OK: frmOPTMSG with
    ''' its OK button (its No button while AnswerNo > 0), a MessageBox by closing it. Its text is kept in Messages.
    ''' </summary>
    Private Sub Dismisser_Tick(sender As Object, e As EventArgs) Handles Dismisser.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is Global.TelneDex.frmOPTMSG AndAlso f.Visible AndAlso f.Modal Then
                Dim m As Global.TelneDex.frmOPTMSG = f
                Messages.Add(m.lblMessageLabel.Text)
                If AnswerNo > 0 AndAlso m.btnNegative.Visible Then
                    AnswerNo -= 1
                    m.btnNegative.PerformClick()
                Else
                    m.btnAffirmative.PerformClick()
                End If
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>The program's main window (its default instance).</summary>
    Public Function MainForm() As Global.TelneDex.frmMain
        Return Global.TelneDex.My.MyProject.Forms.frmMain
    End Function

    ''' <summary>Clicks a button the way a user does, and lets the forms process what follows.</summary>
    Public Sub Click(b As Button)
        b.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The screen frmMain shows now.</summary>
    Public Function Current() As Control
        Return MainForm.C1TabCenter.SelectedTab.Controls(0)
    End Function

    ''' <summary>Every control of type T inside parent, at any depth.</summary>
    Public Function Find(Of T As Control)(parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(CType(c, T))
            found.AddRange(Find(Of T)(c))
        Next
        Return found
    End Function

    ''' <summary>
    ''' Answers the program's own dialogs (keypad, settings and calibration dialogs) while they are
    ''' shown modally: each entry gets every open form and returns True once it has answered one.
    ''' </summary>
    Public Answers As New List(Of Func(Of Form, Boolean))
    Private WithEvents Answerer As New Timer With {.Interval = 100}

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            For Each a In Answers.ToList()
                If a(f) Then Answers.Remove(a) : Exit For
            Next
        Next
    End Sub

    ''' <summary>
    ''' Answers the next dialog the program opens that is not its own (file dialog, message box, input
    ''' box), as an operator would: fills its first text field with sText (when given) and presses the
    ''' button named sButton. The dismisser, which would only close it, waits meanwhile.
    ''' </summary>
    Public Sub AnswerDialog(sButton As String, Optional sText As String = Nothing)
        Dismisser.Stop()
        Dim t As New Timer With {.Interval = 10}
        Dim sw = Stopwatch.StartNew()
        AddHandler t.Tick, Sub()
                               If sw.ElapsedMilliseconds > 10000 Then t.Stop() : Dismisser.Start() : Return
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Assembly Is GetType(Global.TelneDex.frmMain).Assembly Then Continue For
                                   Dim all = Find(Of Control)(f)
                                   Dim ok = all.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "").Trim = sButton)
                                   If ok Is Nothing Then Continue For
                                   If sText IsNot Nothing Then
                                       Dim box As Control = all.FirstOrDefault(Function(c) (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown) OrElse TypeOf c Is TextBox)
                                       If box Is Nothing Then Continue For
                                       box.Text = sText
                                   End If
                                   t.Stop()
                                   ok.PerformClick()
                                   Dismisser.Start()
                                   Exit For
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Types Value on the next keypad shown and presses its Enter.</summary>
    Public Sub AnswerKeypad(Value As String)
        Answers.Add(Function(f)
                        If TypeOf f IsNot Global.TelneDex.frmKeypad Then Return False
                        Dim k As Global.TelneDex.frmKeypad = f
                        k.ctlKeypad21.sKeypadValue = Value
                        k.ctlKeypad21.bEnter = True
                        k.Close()
                        Return True
                    End Function)
    End Sub

    ''' <summary>Runs Act on the next dialog of type T shown, then closes it if still open.</summary>
    Public Sub AnswerDialog(Of T As Form)(Act As Action(Of T))
        Answers.Add(Function(f)
                        If TypeOf f IsNot T Then Return False
                        Act(DirectCast(f, T))
                        Application.DoEvents()
                        If f.Visible Then f.Close()
                        Return True
                    End Function)
    End Sub

    ''' <summary>Clicks a button that opens modal dialogs and waits until the answers are used.</summary>
    Public Sub ClickAndAnswer(b As Button)
        Click(b)
        Dim t As Date = Now
        While Answers.Count > 0 AndAlso (Now - t).TotalSeconds < 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.Empty(Answers)
    End Sub

    ''' <summary>A command on the program's database with the values as parameters @p0, @p1, ...</summary>
    Private Function Command(sql As String, values() As Object) As Data.SqlClient.SqlCommand
        Dim cmd As New Data.SqlClient.SqlCommand(sql, Global.TelneDex.modDbsUtils.DataDB)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function

    Public Sub Sql(sql As String, ParamArray values() As Object)
        Using cmd = Command(sql, values)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Rows(sql As String, ParamArray values() As Object) As DataView
        Dim dt As New DataTable
        Using cmd = Command(sql, values), da As New Data.SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        Return dt.DefaultView
    End Function

    ''' <summary>The screen frmMain shows now, as the screen class the test expects.</summary>
    Public Function Shown(Of T As Control)() As T
        Dim c As Control = Current()
        Assert.True(TypeOf c Is T, "shown: " & c.GetType().Name & ", CurScreen " & Global.TelneDex.modScreens.CurScreen.ToString() & ", messages: " & String.Join(" | ", Messages))
        Return DirectCast(c, T)
    End Function

    ''' <summary>The current screen and the messages shown so far, for assertion texts.</summary>
    Public Function Said() As String
        Return Global.TelneDex.modScreens.CurScreen.ToString & ": " & String.Join(" | ", Messages)
    End Function

    ''' <summary>A setting of the machine's motor Motor (its MotorSettings row).</summary>
    Public Function MotorValue(Motor As Integer, Column As String) As Double
        Return CDbl(Rows("SELECT " & Column & " FROM MotorSettings WHERE MachineNumber = @p0 AND motor_number = @p1", CInt(RhinoVersion), Motor)(0)(0))
    End Function

    ''' <summary>The seed machine's model, which every test starts and ends on.</summary>
    Private Seed As Integer
    ''' <summary>The model a test made this machine's (UseModel), -1 while it is the seed's.</summary>
    Private Model As Integer = -1

    ''' <summary>
    ''' Makes NewModel this machine's model the way the program learns it at its start: the settings
    ''' row names the model (SystemSettings.MachineNumber) and Load_Defaults reads that model's
    ''' motors, inputs and outputs. The model's rows are the seed machine's, plus inputs and
    ''' outputs up to Inputs and Outputs, plus the motors Motors names ("name number, ...").
    ''' </summary>
    Public Sub UseModel(NewModel As RV, Optional Inputs As Integer = 0, Optional Outputs As Integer = 0, Optional Motors As String = "")
        UseSeedModel()
        Dim m As Integer = CInt(NewModel)
        Model = m
        Const MotorCols As String = "motor_name, home_velocity, move_velocity, acceleration, torque_limit, home_torque, min_dim, max_dim, calibration, tool_index, motor_direction, motor_number, Tolerance"
        Sql("INSERT INTO MotorSettings (" & MotorCols & ", MachineNumber) SELECT " & MotorCols & ", @p0 FROM MotorSettings WHERE MachineNumber = @p1", m, Seed)
        Sql("INSERT INTO Inputs (InputName, InputNumber, State, MachineNumber) SELECT InputName, InputNumber, State, @p0 FROM Inputs WHERE MachineNumber = @p1", m, Seed)
        Sql("INSERT INTO Outputs (OutputName, OutputNumber, State, MachineNumber) SELECT OutputName, OutputNumber, State, @p0 FROM Outputs WHERE MachineNumber = @p1", m, Seed)
        For n As Integer = dvGlobalInputs.Count + 1 To Inputs
            Sql("INSERT INTO Inputs (InputName, InputNumber, State, MachineNumber) VALUES (@p0, @p1, 0, @p2)", "INPUT " & n, n, m)
        Next
        For n As Integer = dvGlobalOutputs.Count + 1 To Outputs
            Sql("INSERT INTO Outputs (OutputName, OutputNumber, State, MachineNumber) VALUES (@p0, @p1, 0, @p2)", "OUTPUT " & n, n, m)
        Next
        For Each motor As String In Motors.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            Dim nameAndNumber() As String = motor.Trim.Split(" "c)
            Sql("INSERT INTO MotorSettings (" & MotorCols & ", MachineNumber) VALUES (@p0, 10, 20, 20, 200, 40, 0, 100, 1, 0, 1, @p1, 0.005, @p2)", nameAndNumber(0), CInt(nameAndNumber(1)), m)
        Next
        Sql("UPDATE SystemSettings SET MachineNumber = @p0 WHERE MachineNumber = @p1", m, Seed)
        PID_TPS.Load_Defaults()
        Assert.Equal(NewModel, RhinoVersion)
    End Sub

    ''' <summary>
    ''' Makes the seed machine's model this machine's again: its settings row back, the other
    ''' model's rows gone, and the globals as the start leaves them for the seed machine.
    ''' </summary>
    Public Sub UseSeedModel()
        If Model = -1 Then Return
        Sql("UPDATE SystemSettings SET MachineNumber = @p0 WHERE MachineNumber = @p1", Seed, Model)
        For Each table As String In {"MotorSettings", "Inputs", "Outputs"}
            Sql("DELETE FROM " & table & " WHERE MachineNumber = @p0", Model)
        Next
        Model = -1
        ' Load_Defaults sets the motors and points this machine has; the others go back to "none".
        mPusher2 = -1 : mStroke2 = -1 : SAW_MOTOR2 = -1 : mBackX = -1 : mBackY = -1 : mBackZ = -1 : DRILL_BACK = -1
        mRoller1 = -1 : mRoller2 = -1 : mRoller3 = -1 : mRoller4 = -1
        Array.Clear(INPUT_NAME, 0, INPUT_NAME.Length)
        Array.Clear(OUTPUT_NAME, 0, OUTPUT_NAME.Length)
        PID_TPS.Load_Defaults()
    End Sub

    ''' <summary>
    ''' Makes this machine one that uses its robot, read as at the start: a carousel motor among its
    ''' motors and UseRobot in its settings row, then Load_Defaults. UseNoRobot takes them away again.
    ''' </summary>
    Public Sub UseRobot()
        Sql("INSERT INTO MotorSettings (motor_name, motor_number, min_dim, max_dim, MachineNumber) VALUES ('carousel', 20, 0, 360, @p0)", CInt(RhinoVersion))
        Sql("UPDATE SystemSettings SET UseRobot = 1 WHERE MachineNumber = @p0", CInt(RhinoVersion))
        PID_TPS.Load_Defaults()
    End Sub

    ''' <summary>Makes this machine one without its robot again: UseRobot's carousel motor and setting gone, read as at the start.</summary>
    Public Sub UseNoRobot()
        Sql("DELETE FROM MotorSettings WHERE motor_name = 'carousel'")
        Sql("UPDATE SystemSettings SET UseRobot = 0 WHERE MachineNumber = @p0", CInt(RhinoVersion))
        mCarousel = -1
        PID_TPS.Load_Defaults()
    End Sub
End Module
