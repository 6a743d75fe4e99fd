Option Strict Off
Option Explicit On

''' <summary>
''' The error log writer: each call appends one time-stamped entry to Error.Log in the program folder.
''' </summary>
Module modErrorLog
    Private SyncObjectAppendError As New Object

    Public Sub AppendError(ByVal ErrorText As String)
        Try
            SyncLock SyncObjectAppendError
                My.Computer.FileSystem.WriteAllText(GetAppPath() & "\Error.Log", Now.ToString("MM/dd/yyyy HH:mm:ss") & " " & ErrorText & vbCrLf, True)
            End SyncLock
        Catch ex As Exception
            ' The log must never raise: SafelyDisplayError calls it from its own error handler.
            Console.WriteLine(ErrorText)
        End Try
    End Sub
End Module

Namespace My
Partial Class MyApplication

    Public Sub SetupInputBlocks()

        Try

            ' Block 0 is always registered. Each later block is added only if at least one input
            ' row falls in its number range.
            InputBlocks.Add(0)

            ' Block index is (range start - 1) / 32, e.g. (65 - 1) / 32 = 2. Block 7 covers only
            ' 225 to 240.
            dvGlobalInputs.RowFilter = "Rev3Number >= 33 AND Rev3Number < 65"
            If dvGlobalInputs.Count > 0 Then
                InputBlocks.Add(1)
            End If
            dvGlobalInputs.RowFilter = "Rev3Number >= 65 AND Rev3Number < 97"
            If dvGlobalInputs.Count > 0 Then
                InputBlocks.Add(2)
            End If
            dvGlobalInputs.RowFilter = "Rev3Number >= 97 AND Rev3Number < 129"
            If dvGlobalInputs.Count > 0 Then
                InputBlocks.Add(3)
            End If
            dvGlobalInputs.RowFilter = "Rev3Number >= 129 AND Rev3Number < 161"
            If dvGlobalInputs.Count > 0 Then
                InputBlocks.Add(4)
            End If
            dvGlobalInputs.RowFilter = "Rev3Number >= 161 AND Rev3Number < 193"
            If dvGlobalInputs.Count > 0 Then
                InputBlocks.Add(5)
            End If
            dvGlobalInputs.RowFilter = "Rev3Number >= 193 AND Rev3Number < 225"
            If dvGlobalInputs.Count > 0 Then
                InputBlocks.Add(6)
            End If
            dvGlobalInputs.RowFilter = "Rev3Number >= 225 AND Rev3Number < 241"
            If dvGlobalInputs.Count > 0 Then
                InputBlocks.Add(7)
            End If

        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            ' Reports 0 when no debug symbols are deployed.
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
            ' Clears the filter even after an error, so later readers of dvGlobalInputs see every
            ' row.
            dvGlobalInputs.RowFilter = ""
        End Try

    End Sub

    Public Sub DefineSettingsold()

        CONTINU = 0
        ADVANCE = 1
        CONVEYOR = 2
        OIL_LOW = 3
        EYE_FAB_IN = 4
        EYE_FAB_OUT = 5
        EYE_SAW_IN = 6
        EYE_SAW_OUT = 7
        SAW_DOWN = 8
        SAW_LOW = 9
        SAW_MID = 10
        SAW_UP = 11

        ' The Case lists of this old map named models (RhinoV, RhinoX, Rhino, Rhino2 to Rhino7)
        ' that the RV enum no longer has, so no model reaches them.
        Select Case RhinoVersion
        End Select

    End Sub

    ''' <summary>
    ''' Logs only the message, with no stack trace.
    ''' </summary>
    Private Sub MyApplication_UnhandledException(sender As Object, e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        AppendError("EXCEPTION: " & e.Exception.Message)
    End Sub

    ''' <summary>
    ''' Runs behind the splash screen: opens the main database that the DataDBConnection setting names,
    ''' brings its tables up to date and loads the settings. Without the database the program stops.
    ''' </summary>
    Private Sub MyApplication_Startup(sender As Object, e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs)
        If Not OpenDatabase(DataDB, My.Settings.DataDBConnection) Then
            e.Cancel = True
            Return
        End If
        ' The settings are read once before the tables are brought up to date, so that the update
        ' knows the machine model, and again after it.
        Load_Defaults(True)
        CALTENIX.UpdateDatabaseTables()
        Load_Defaults()
        ' The update check runs beside the start when system settings turn it on.
        If bCheckForUpdate Then InitializeGoogleThread() : tGoogle.Start()
    End Sub
End Class
End Namespace
