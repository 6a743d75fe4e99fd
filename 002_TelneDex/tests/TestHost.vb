Imports System.Reflection
Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices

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

    ''' <summary>The screen ShowScreen made current.</summary>
    Public Function Shown() As Control
        If Global.TelneDex.modScreens.CurScreen = Global.TelneDex.modScreens.ShowScreenTypes.MainMenu Then Return MainForm().ctlMainMenu1
        Dim list = Global.TelneDex.modScreens.ScreenList
        Return If(list.ContainsKey(Global.TelneDex.modScreens.CurScreen), list(Global.TelneDex.modScreens.CurScreen), Nothing)
    End Function

    ''' <summary>The current screen and the messages shown so far, for assertion texts.</summary>
    Public Function Said() As String
        Return Global.TelneDex.modScreens.CurScreen.ToString & ": " & String.Join(" | ", Messages)
    End Function
End Module
