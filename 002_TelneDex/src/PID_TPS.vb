Imports YaskawaControlsInterpolated
Imports YaskawaControls
Imports ClsVelocityProfileInterpolated

Partial Module PID_TPS
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, _
      ByVal lpKeyName As String, ByVal lpDefault As String, _
      ByVal lpReturnedString As System.Text.StringBuilder, _
      ByVal nSize As Int32, _
      ByVal lpFileName As String) As Int32
    Declare Auto Function WritePrivateProfileString Lib "kernel32" (ByVal lpAppName As String, _
      ByVal lpKeyName As String, ByVal lpString As String, _
      ByVal lpFileName As String) As Int32
    Private SyncObjectOpenDrillLibrary As New Object

    Public Sub OpenGlobalDrillLibrary()
        ' Concurrent callers must not swap the view while another is setting its sort.
        SyncLock SyncObjectOpenDrillLibrary
            dvGlobalDrillLib = GetDataView("SELECT * FROM DrillLib", DataDB, "", True)
            dvGlobalDrillLib.Sort = "DrillName"
        End SyncLock
    End Sub

    Public Function MeasureStock() As Single
        Dim sw As New Stopwatch()
        Dim dDistance As Single
        If RhinoVersion = RV.vDoorMachine Then
            MeasureStock = MeasureDoor()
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
            sw.Start()
            'Operator needs to remove all actuators prior to measuring stock. 
            Yas1.SMJog(mPusher, 0, 0)
            ' The sign is forced negative, so the pusher always jogs the same way whatever sign
            ' MeasureVelocity holds.
            Yas1.SMJog(mPusher, -1 * Math.Abs(MeasureVelocity), 0)
            Dim timer As Double
            ' Timeout in seconds is the travel from Backup to the eye plus a 5 second margin, e.g.
            ' |120 - 20| / 2 + 5 = 55 seconds.
            timer = (((Math.Abs(Backup - PhotoEYE_to_SAW)) / MeasureVelocity) + 5)
            Do Until Yas1.FabEyeIn 'Wait for the eye to see something
                If Stop_Button(0) Or Yas1.SMStop(mPusher, False) Or SystemHalt Then
                    Yas1.SMHalt(mPusher, True)
                    Exit Do
                End If
                If sw.ElapsedMilliseconds > ((timer) * 1000) Then
                    OPTMSG("NO PART SEEN AT INFEED EYE, CHECK RAIL FOR OBSTRUCTIONS", True)
                    ' -1 means no part was seen. Demo mode returns 0.
                    MeasureStock = -1
                    Exit Function
                End If
            Loop
            ' Stock length is the pusher position when the eye trips, minus the eye-to-saw offset.
            MeasureStock = Yas1.SMPosition(mPusher, False) - PhotoEYE_to_SAW
            Dim result As Boolean = Yas1.YasTriggerJog(mPusher, False)
            If Stop_Button(0) Or SystemHalt Then
            End If
        End If
    End Function

    Public Sub Setup3_0()
        Try
            If bIs3_0 = False Then
                Exit Sub
            End If
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim LineNumber As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & LineNumber & " - " & ex.Message, "")
        End Try
    End Sub

End Module
