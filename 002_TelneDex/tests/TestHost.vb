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

    Public Sub Start()
        If bStarted Then
            ' Each test begins on the main menu, whatever the test before it left shown.
            Global.TelneDex.modScreens.ShowScreen(Global.TelneDex.modScreens.ShowScreenTypes.MainMenu, True, True)
            Application.DoEvents()
            Return
        End If
        bStarted = True
        Dim cs As String = Environment.GetEnvironmentVariable("TELNEDEX_TEST_CONNECTION")
        If Not String.IsNullOrEmpty(cs) Then Global.TelneDex.My.MySettings.Default.Item("DataDBConnection") = cs
        Dismisser.Start()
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
    ''' its OK button, a MessageBox by closing it. Its text is kept in Messages.
    ''' </summary>
    Private Sub Dismisser_Tick(sender As Object, e As EventArgs) Handles Dismisser.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is Global.TelneDex.frmOPTMSG AndAlso f.Visible AndAlso f.Modal Then
                Dim m As Global.TelneDex.frmOPTMSG = f
                Messages.Add(m.lblMessageLabel.Text)
                m.btnAffirmative.PerformClick()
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
End Module
