' Handles cancelling an in-progress preload step on the robot calibration control and tells the
' operator which tools to load back into the two grippers. btnCancel_Click uses button colours as
' state: yellow marks the active preload, and cancelling returns it to grey, shows Panel2 again
' and hides the cancel button. ReloadCorrectTools reads the DrillAssignments rows keyed GRIPPERC1
' and GRIPPERC2 and builds one operator message from them with OPTMSG. Both routines send any
' runtime error to SafelyDisplayError and then exit.
Imports RhinoMath
Imports TelneDex.modCoordinateMath
Imports TelneDex.modRenderer
Imports System.Net.Mail
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting
Imports TelneDex.modRobotMath
Imports TelneDex.modDataConversion2

Imports YaskawaControls

Partial Public Class ctlRobotCalibration
    Inherits BaseUC

#Region "Calibration Buttons"


    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        On Error GoTo ErrHandler
        ' The ElseIf chain resets only the first yellow button in the order top, bottom, front,
        ' back, carousel, so only one preload is expected to be active at a time.
        If btnPreloadTop.BackColor = Color.Yellow Then
            Panel2.Visible = True
            btnPreloadTop.BackColor = Color.DimGray
            btnPreloadTop.ForeColor = Color.White
            ' The colour was just set to DimGray, so this second argument evaluates to True:
            ' DimGray is neither Green nor Yellow. The same holds in every branch below.
            DisableControls(btnPreloadTop, btnPreloadTop.BackColor <> Color.Green And btnPreloadTop.BackColor <> Color.Yellow)
        ElseIf btnPreloadBottom.BackColor = Color.Yellow Then
            Panel2.Visible = True
            btnPreloadBottom.BackColor = Color.DimGray
            btnPreloadBottom.ForeColor = Color.White
            DisableControls(btnPreloadBottom, btnPreloadBottom.BackColor <> Color.Green And btnPreloadBottom.BackColor <> Color.Yellow)
        ElseIf btnPreloadFront.BackColor = Color.Yellow Then
            Panel2.Visible = True
            btnPreloadFront.BackColor = Color.DimGray
            btnPreloadFront.ForeColor = Color.White
            DisableControls(btnPreloadFront, btnPreloadFront.BackColor <> Color.Green And btnPreloadFront.BackColor <> Color.Yellow)
        ElseIf btnPreloadBack.BackColor = Color.Yellow Then
            Panel2.Visible = True
            btnPreloadBack.BackColor = Color.DimGray
            btnPreloadBack.ForeColor = Color.White
            DisableControls(btnPreloadBack, btnPreloadBack.BackColor <> Color.Green And btnPreloadBack.BackColor <> Color.Yellow)
        ElseIf btnPreloadCarousel.BackColor = Color.Yellow Then
            Panel2.Visible = True
            btnPreloadCarousel.BackColor = Color.DimGray
            btnPreloadCarousel.ForeColor = Color.White
            DisableControls(btnPreloadCarousel, btnPreloadCarousel.BackColor <> Color.Green And btnPreloadCarousel.BackColor <> Color.Yellow)
        End If
        ' The cancel button is hidden even when no preload button was yellow.
        btnCancel.Visible = False
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    Private Sub ReloadCorrectTools()
        On Error GoTo ErrHandler
        Dim dv As DataView
        ' Loads every assignment row. Only the two gripper rows are used below.
        dv = GetDataView("SELECT * FROM DrillAssignments", DataDB, "", True)
        ' DataView.Find searches on the sort key, so sorting by Drill must come first or Find
        ' cannot look up the gripper names.
        dv.Sort = "Drill"
        ' Find returns -1 when no row has this Drill value, which leads to the "EMPTY" branch
        ' below.
        Dim MyIndex As Integer = dv.Find("GRIPPERC1")
        Dim Gripper_C1_Name As String
        Dim Gripper_C2_Name As String
        Dim Gripper_C1_Crossed As Boolean
        Dim Gripper_C2_Crossed As Boolean
        Dim Gripper_C1_CrossState As String
        Dim Gripper_C2_CrossState As String

        If MyIndex > -1 Then
            Gripper_C1_Name = NullCheckStr(dv.Item(MyIndex)("ToolName"))
            Gripper_C1_Crossed = NullCheckBool(dv.Item(MyIndex)("Crossed"))
            If Gripper_C1_Crossed Then
                Gripper_C1_CrossState = "Crossed"
            Else
                Gripper_C1_CrossState = "UnCrossed"
            End If
        Else
            ' "EMPTY" marks a missing row, so a row whose ToolName is literally "EMPTY" is treated
            ' the same as no row.
            Gripper_C1_Name = "EMPTY"
            Gripper_C1_Crossed = False
            Gripper_C1_CrossState = ""
        End If

        MyIndex = dv.Find("GRIPPERC2")
        If MyIndex > -1 Then
            Gripper_C2_Name = NullCheckStr(dv.Item(MyIndex)("ToolName"))
            Gripper_C2_Crossed = NullCheckBool(dv.Item(MyIndex)("Crossed"))
            If Gripper_C2_Crossed Then
                Gripper_C2_CrossState = "Crossed"
            Else
                Gripper_C2_CrossState = "UnCrossed"
            End If
        Else
            Gripper_C2_Name = "EMPTY"
            Gripper_C2_Crossed = False
            Gripper_C2_CrossState = ""
        End If

        Dim tmpMsg As String
        ' Gripper C1 is reported as Red and C2 as Blue. With both present, each line carries its
        ' name and Crossed or UnCrossed.
        If (Gripper_C2_Name <> "EMPTY") And (Gripper_C1_Name <> "EMPTY") Then
            tmpMsg = "Load the Following Tools Back In: " & vbCrLf & " Gripper Red: " & Gripper_C1_Name & "," & Gripper_C1_CrossState & " " & vbCrLf & "Gripper Blue: " & Gripper_C2_Name & ", " & Gripper_C2_CrossState & ""
            OPTMSG(tmpMsg, False)
        Else
            If (Gripper_C2_Name <> "EMPTY") Then
                ' Only C2 has a row here, so C1_Name is "EMPTY" and Red prints "EMPTY" with no
                ' cross state.
                tmpMsg = "Load the Following Tools Back In: " & vbCrLf & " Gripper Red: " & Gripper_C1_Name & vbCrLf & "Gripper Blue: " & Gripper_C2_Name & ", " & Gripper_C2_CrossState & ""
                OPTMSG(tmpMsg, False)
            Else
                If (Gripper_C1_Name <> "EMPTY") Then
                    ' Here C2 has no row, so Blue shows "EMPTY" with no cross state.
                    tmpMsg = "Load the Following Tools Back In: " & vbCrLf & " Gripper Red: " & Gripper_C1_Name & "," & Gripper_C1_CrossState & " " & vbCrLf & "Gripper Blue: " & Gripper_C2_Name & ""
                    OPTMSG(tmpMsg, False)
                Else
                    'Both Tools are empty!!!!
                End If
            End If
        End If

        ' The view is released on the normal path only. An error jumps past these lines.
        dv.Dispose()
        dv = Nothing


        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

#End Region

End Class
