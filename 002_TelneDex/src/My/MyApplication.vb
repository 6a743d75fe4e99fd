Option Strict Off
Option Explicit On
Namespace My
Partial Class MyApplication

    Public Sub SetupInputBlocks()

        Try

            ' Block 0 is always registered. Each later block is added only if at least one input
            ' row falls in its number range.
            InputBlocks.Add(0)

            ' Block index is (range start - 1) / 32, e.g. (65 - 1) / 32 = 2. Block 7 covers only
            ' 225 to 240.
            dvGlobalInputs.RowFilter = "Rev3Number >= 65 AND Rev3Number < 97"
            If dvGlobalInputs.Count > 0 Then
                InputBlocks.Add(2)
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

        ' Signal positions above apply to every version. Output names a version does not assign
        ' keep their earlier values, e.g. SAW_EXTEND for RhinoV.
        Select Case RhinoVersion

            Case RV.RhinoV, RV.RhinoX
                CLAMP_F_IN = 0
                CLAMP_F_OUT = 1
                CLAMP_SAW = 2
                ROLL_F_IN = 3
                ROLL_F_OUT = 4
                ROLL_S_IN = 5
                ROLL_S_OUT = 6
                DUST = 7
                OIL_SAW = 8
                OIL_TOP = 9
                OIL_FNT = 10
                OIL_BTM = 11
                PLUNGER = 12
                CONV_LIFT = 13
                YELLOW_LIGHT = 14
                GREEN_LIGHT = 15

            Case RV.Rhino
                SAW_EXTEND = 0
                CLAMP_SAW = 1
                ROLL_S_IN = 2
                ROLL_S_OUT = 3
                DUST = 4
                OIL_SAW = 5
                CONV_LIFT = 6
                YELLOW_LIGHT = 7
                GREEN_LIGHT = 8

            Case RV.Rhino2, RV.Rhino3, RV.Rhino4, RV.Rhino5, RV.Rhino6, RV.Rhino7
                SAW_EXTEND = 0
                CLAMP_F_IN = 1
                CLAMP_F_OUT = 2
                CLAMP_SAW = 3
                ROLL_F_IN = 4
                ROLL_F_OUT = 5
                ROLL_S_IN = 6
                ROLL_S_OUT = 7
                DUST = 8
                OIL_TOP = 9
                OIL_FNT = 10
                OIL_BTM = 11
                PLUNGER = 12
                CONV_LIFT = 13
                YELLOW_LIGHT = 14
                GREEN_LIGHT = 15
        End Select

    End Sub

    ''' <summary>
    ''' Logs only the message, with no stack trace.
    ''' </summary>
    Private Sub MyApplication_UnhandledException(sender As Object, e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        AppendError("EXCEPTION: " & e.Exception.Message)
    End Sub
End Class
End Namespace
