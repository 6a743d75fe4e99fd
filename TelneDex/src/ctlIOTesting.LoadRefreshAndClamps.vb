' Drives an I/O test screen for a machine controller. On load, it picks which panels and labels
' are visible from the machine variant and global flags, then calls LoadScreen. Timer1 then polls
' the controller through Yas1 and repaints sixteen input and sixteen output buttons green or dim
' gray from the shared Input_Array and Output_Array, along with three drill velocity labels. The
' output click handlers here each flip one Output_Array entry and write the new value to the
' controller unless demo mode or a stop condition blocks them. Every routine sends runtime errors
' to SafelyDisplayError through an On Error handler.
Imports System.ComponentModel

Partial Public Class ctlIOTesting
    Inherits BaseUC

    Public WithEvents TableLayoutPanel14 As TableLayoutPanel

    Private Sub ctlIOTesting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any runtime error jumps to err_handler, which shows the message and leaves the sub, so a
        ' failure before LoadScreen means LoadScreen never runs.
        On Error GoTo err_handler

        ' Stores this instance and its bottom menu in shared variables so other code can reach the
        ' active screen and its menu.
        CurctlIOTesting = Me
        BottomMenu = tlpBottomMenu

        ' An mBevel value of -1 keeps bevel and miter hidden; any other value shows both panels.
        If mBevel <> -1 Then
            tlpBevel.Visible = True
            tlpMiter.Visible = True
        End If

        ' Runs after the bevel check, so on this variant the miter panel ends up shown and the
        ' bevel panel hidden whatever mBevel holds.
        If RhinoVersion = RV.v145_Sigma7 Then
            tlpMiter.Visible = True
            tlpBevel.Visible = False
        End If

        ' On door-machine variants the second drill is labelled BACK, matching Timer1_Tick, which
        ' reads DRILL_BACK into lblFrontRPM for these same variants.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            btnFrontDrill.Text = "BACK"
        End If

        ' With no drills the RPM test panel is hidden, though Timer1_Tick still writes the three
        ' RPM labels.
        If bHasDrills = False Then
            PanelRPMTest.Visible = False
        End If

        ' Called last, after the panel visibility and button text above are set.
        LoadScreen()

        Exit Sub

err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error GoTo err_handler

        ' In demo mode the timer turns itself off, so polling stays stopped until something sets
        ' Timer1.Enabled again.
        If demo Then
            Timer1.Enabled = False
            Exit Sub
        End If

        ' Inputs are read first, and the input colors below are taken from Input_Array right after
        ' this call. Output_Array is also flipped by the click handlers, so a toggled output shows
        ' its new color on the next tick.
        Yas1.Read_Inputs()

        ' Array index n drives button n+1. For example, Input_Array(0) = True paints btnINPUT1
        ' green, and False paints it dim gray.
        If Input_Array(0) Then btnINPUT1.BackColor = Color.Green Else btnINPUT1.BackColor = Color.DimGray
        If Input_Array(1) Then btnINPUT2.BackColor = Color.Green Else btnINPUT2.BackColor = Color.DimGray
        If Input_Array(2) Then btnINPUT3.BackColor = Color.Green Else btnINPUT3.BackColor = Color.DimGray
        If Input_Array(3) Then btnINPUT4.BackColor = Color.Green Else btnINPUT4.BackColor = Color.DimGray
        If Input_Array(4) Then btnINPUT5.BackColor = Color.Green Else btnINPUT5.BackColor = Color.DimGray
        If Input_Array(5) Then btnINPUT6.BackColor = Color.Green Else btnINPUT6.BackColor = Color.DimGray
        If Input_Array(6) Then btnINPUT7.BackColor = Color.Green Else btnINPUT7.BackColor = Color.DimGray
        If Input_Array(7) Then btnINPUT8.BackColor = Color.Green Else btnINPUT8.BackColor = Color.DimGray
        If Input_Array(8) Then btnINPUT9.BackColor = Color.Green Else btnINPUT9.BackColor = Color.DimGray
        If Input_Array(9) Then btnINPUT10.BackColor = Color.Green Else btnINPUT10.BackColor = Color.DimGray
        If Input_Array(10) Then btnINPUT11.BackColor = Color.Green Else btnINPUT11.BackColor = Color.DimGray
        If Input_Array(11) Then btnINPUT12.BackColor = Color.Green Else btnINPUT12.BackColor = Color.DimGray
        If Input_Array(12) Then btnINPUT13.BackColor = Color.Green Else btnINPUT13.BackColor = Color.DimGray
        If Input_Array(13) Then btnINPUT14.BackColor = Color.Green Else btnINPUT14.BackColor = Color.DimGray
        If Input_Array(14) Then btnINPUT15.BackColor = Color.Green Else btnINPUT15.BackColor = Color.DimGray
        If Input_Array(15) Then btnINPUT16.BackColor = Color.Green Else btnINPUT16.BackColor = Color.DimGray

        ' Output buttons use the same index-to-button offset, so Output_Array(15) colors
        ' btnOUTPUT16.
        If Output_Array(0) Then btnOUTPUT1.BackColor = Color.Green Else btnOUTPUT1.BackColor = Color.DimGray
        If Output_Array(1) Then btnOUTPUT2.BackColor = Color.Green Else btnOUTPUT2.BackColor = Color.DimGray
        If Output_Array(2) Then btnOUTPUT3.BackColor = Color.Green Else btnOUTPUT3.BackColor = Color.DimGray
        If Output_Array(3) Then btnOUTPUT4.BackColor = Color.Green Else btnOUTPUT4.BackColor = Color.DimGray
        If Output_Array(4) Then btnOUTPUT5.BackColor = Color.Green Else btnOUTPUT5.BackColor = Color.DimGray
        If Output_Array(5) Then btnOUTPUT6.BackColor = Color.Green Else btnOUTPUT6.BackColor = Color.DimGray
        If Output_Array(6) Then btnOUTPUT7.BackColor = Color.Green Else btnOUTPUT7.BackColor = Color.DimGray
        If Output_Array(7) Then btnOUTPUT8.BackColor = Color.Green Else btnOUTPUT8.BackColor = Color.DimGray
        If Output_Array(8) Then btnOUTPUT9.BackColor = Color.Green Else btnOUTPUT9.BackColor = Color.DimGray
        If Output_Array(9) Then btnOUTPUT10.BackColor = Color.Green Else btnOUTPUT10.BackColor = Color.DimGray
        If Output_Array(10) Then btnOUTPUT11.BackColor = Color.Green Else btnOUTPUT11.BackColor = Color.DimGray
        If Output_Array(11) Then btnOUTPUT12.BackColor = Color.Green Else btnOUTPUT12.BackColor = Color.DimGray
        If Output_Array(12) Then btnOUTPUT13.BackColor = Color.Green Else btnOUTPUT13.BackColor = Color.DimGray
        If Output_Array(13) Then btnOUTPUT14.BackColor = Color.Green Else btnOUTPUT14.BackColor = Color.DimGray
        If Output_Array(14) Then btnOUTPUT15.BackColor = Color.Green Else btnOUTPUT15.BackColor = Color.DimGray
        If Output_Array(15) Then btnOUTPUT16.BackColor = Color.Green Else btnOUTPUT16.BackColor = Color.DimGray

        ' Whatever YasReadVelocity returns is assigned straight to the label text, with VB
        ' converting it to a string.
        lblTopRPM.Text = Yas1.YasReadVelocity(DRILL_TOP)
        ' For door-machine variants the middle label shows the back drill, in line with the BACK
        ' caption set in the Load handler.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            lblFrontRPM.Text = Yas1.YasReadVelocity(DRILL_BACK)
        Else
            lblFrontRPM.Text = Yas1.YasReadVelocity(DRILL_FNT)
        End If
        lblBottomRPM.Text = Yas1.YasReadVelocity(DRILL_BTM)

        ' On these two variants every tick calls SMStop(0, False) and clears Stop_Button(0) and
        ' SystemHalt. A stop set on them therefore does not stay latched while this screen is
        ' polling, and the click handlers' stop guards are cleared each time.
        If RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then
            Yas1.SMStop(0, False)
            Stop_Button(0) = False
            SystemHalt = False
        End If
        Exit Sub
err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Paints the same sixteen input buttons from INPUT_DIR instead of Input_Array. If Max_Inputs
    ''' is above 16, the extra indices match no Case and are ignored. If it is below 16, the higher
    ''' buttons keep their last color.
    ''' </summary>
    Private Sub update_inputs()
        On Error GoTo err_handler

        For ctr As Integer = 0 To Max_Inputs - 1
            Select Case ctr
                Case 0
                    If INPUT_DIR(ctr) Then btnINPUT1.BackColor = Color.Green Else btnINPUT1.BackColor = Color.DimGray
                Case 1
                    If INPUT_DIR(ctr) Then btnINPUT2.BackColor = Color.Green Else btnINPUT2.BackColor = Color.DimGray
                Case 2
                    If INPUT_DIR(ctr) Then btnINPUT3.BackColor = Color.Green Else btnINPUT3.BackColor = Color.DimGray
                Case 3
                    If INPUT_DIR(ctr) Then btnINPUT4.BackColor = Color.Green Else btnINPUT4.BackColor = Color.DimGray
                Case 4
                    If INPUT_DIR(ctr) Then btnINPUT5.BackColor = Color.Green Else btnINPUT5.BackColor = Color.DimGray
                Case 5
                    If INPUT_DIR(ctr) Then btnINPUT6.BackColor = Color.Green Else btnINPUT6.BackColor = Color.DimGray
                Case 6
                    If INPUT_DIR(ctr) Then btnINPUT7.BackColor = Color.Green Else btnINPUT7.BackColor = Color.DimGray
                Case 7
                    If INPUT_DIR(ctr) Then btnINPUT8.BackColor = Color.Green Else btnINPUT8.BackColor = Color.DimGray
                Case 8
                    If INPUT_DIR(ctr) Then btnINPUT9.BackColor = Color.Green Else btnINPUT9.BackColor = Color.DimGray
                Case 9
                    If INPUT_DIR(ctr) Then btnINPUT10.BackColor = Color.Green Else btnINPUT10.BackColor = Color.DimGray
                Case 10
                    If INPUT_DIR(ctr) Then btnINPUT11.BackColor = Color.Green Else btnINPUT11.BackColor = Color.DimGray
                Case 11
                    If INPUT_DIR(ctr) Then btnINPUT12.BackColor = Color.Green Else btnINPUT12.BackColor = Color.DimGray
                Case 12
                    If INPUT_DIR(ctr) Then btnINPUT13.BackColor = Color.Green Else btnINPUT13.BackColor = Color.DimGray
                Case 13
                    If INPUT_DIR(ctr) Then btnINPUT14.BackColor = Color.Green Else btnINPUT14.BackColor = Color.DimGray
                Case 14
                    If INPUT_DIR(ctr) Then btnINPUT15.BackColor = Color.Green Else btnINPUT15.BackColor = Color.DimGray
                Case 15
                    If INPUT_DIR(ctr) Then btnINPUT16.BackColor = Color.Green Else btnINPUT16.BackColor = Color.DimGray
            End Select
        Next

        Exit Sub

err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Three guards come before any write: demo mode, a pressed Stop_Button(0), or SMStop(0, True)
    ''' returning True. Any one of them leaves the output unchanged.
    ''' </summary>
    Private Sub btnGreenLight_Click(sender As Object, e As EventArgs) Handles btnOUTPUT16.Click
        On Error GoTo err_handler

        If demo Then Exit Sub
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        ' The flag is flipped first, and that same value is sent to the controller, so the array
        ' and the hardware output stay in step. For example, if the flag was False, it becomes
        ' True, output 15 is written True, and the next tick paints btnOUTPUT16 green.
        Output_Array(15) = Not Output_Array(15)
        Yas1.Yas_WriteOutput(15, Output_Array(15))

        Wait(0.01)
        Exit Sub
err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Same guarded toggle as above, on index 14, which the timer shows on btnOUTPUT15.
    ''' </summary>
    Private Sub btnYellowLight_Click(sender As Object, e As EventArgs) Handles btnOUTPUT15.Click
        On Error GoTo err_handler

        If demo Then Exit Sub
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(14) = Not Output_Array(14)
        Yas1.Yas_WriteOutput(14, Output_Array(14))

        Wait(0.01)
        Exit Sub
err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' btnOUTPUT1 maps to zero-based index 0, so the button number is always the index plus one.
    ''' </summary>
    Private Sub btnVclampFabIn_Click(sender As Object, e As EventArgs) Handles btnOUTPUT1.Click
        On Error GoTo err_handler

        If demo Then Exit Sub
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(0) = Not Output_Array(0)
        Yas1.Yas_WriteOutput(0, Output_Array(0))

        Wait(0.01)
        Exit Sub
err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Guarded toggle of index 1, shown on btnOUTPUT2.
    ''' </summary>
    Private Sub btnVclampFabOut_Click(sender As Object, e As EventArgs) Handles btnOUTPUT2.Click
        On Error GoTo err_handler

        If demo Then Exit Sub
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(1) = Not Output_Array(1)
        Yas1.Yas_WriteOutput(1, Output_Array(1))

        Wait(0.01)
        Exit Sub
err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Guarded toggle of index 2, shown on btnOUTPUT3.
    ''' </summary>
    Private Sub btnVclampSaw_Click(sender As Object, e As EventArgs) Handles btnOUTPUT3.Click
        On Error GoTo err_handler

        If demo Then Exit Sub
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(2) = Not Output_Array(2)
        Yas1.Yas_WriteOutput(2, Output_Array(2))

        Wait(0.01)
        Exit Sub
err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Guarded toggle of index 3, shown on btnOUTPUT4.
    ''' </summary>
    Private Sub btnHclampFabIn_Click(sender As Object, e As EventArgs) Handles btnOUTPUT4.Click
        On Error GoTo err_handler

        If demo Then Exit Sub
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(3) = Not Output_Array(3)
        Yas1.Yas_WriteOutput(3, Output_Array(3))

        Wait(0.01)
        Exit Sub
err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Guarded toggle of index 4, shown on btnOUTPUT5.
    ''' </summary>
    Private Sub btnHclampFabOut_Click(sender As Object, e As EventArgs) Handles btnOUTPUT5.Click
        On Error GoTo err_handler

        If demo Then Exit Sub
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub


        Output_Array(4) = Not Output_Array(4)
        Yas1.Yas_WriteOutput(4, Output_Array(4))


        Wait(0.01)
        Exit Sub
err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Guarded toggle of index 5, shown on btnOUTPUT6. As in every handler here, a blocked click
    ''' returns silently with no message to the user.
    ''' </summary>
    Private Sub btnHclampSawIn_Click(sender As Object, e As EventArgs) Handles btnOUTPUT6.Click
        On Error GoTo err_handler

        If demo Then Exit Sub
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(5) = Not Output_Array(5)
        Yas1.Yas_WriteOutput(5, Output_Array(5))

        Wait(0.01)
        Exit Sub
err_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

End Class
