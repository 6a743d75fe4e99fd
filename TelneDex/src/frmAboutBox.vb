Imports System.Reflection
Imports TelneDex.CALTENIX
Imports System.Net.NetworkInformation

Public NotInheritable Class frmAboutBox

    ''' <summary>
    ''' The main form's cursor, not this one, shows the wait state while the labels are filled, and
    ''' it is set back to the default at the end of this handler.
    ''' </summary>
    Private Sub frmAboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frmMain.Cursor = Cursors.WaitCursor

        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty product title falls back to the assembly name without its extension, so the
        ' caption always has a name to show.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.lbl1.Text = My.Application.Info.ProductName
        Me.lbl2.Text = String.Format("Version {0}", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision)
        Me.lbl3.Text = My.Application.Info.Copyright
        Me.lbl4.Text = My.Application.Info.CompanyName
        Me.lbl5.Text = "Machine Identifier: " & MachineIdentifier
        Me.lbl6.Text = "UMID:" & UMID
        Me.TextBoxDescription.Text = My.Application.Info.Description

        Dim sFeedDirection As String = If(FEED_LEFT_TO_RIGHT, "Left To Right", "Right To Left")
        ' This second block writes over all six labels set above, so these machine details are
        ' what the dialog actually shows.
        Me.lbl1.Text = "Rhino Software Version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        Me.lbl2.Text = "Machine Type: " & RhinoVersion.ToString()
        Me.lbl3.Text = "Feed Direction: " & sFeedDirection
        ' Any "1100" in the caption is swapped for the machine version text with its "v" removed;
        ' a version text of "v2" would turn "About Rhino 1100" into "About Rhino 2".
        Me.Text = Me.Text.Replace("1100", RhinoVersion.ToString.Replace("v", ""))


        Me.lbl4.Text = "Encoder Numerator: " & EncoderNumerator
        Me.lbl5.Text = "Machine Identifier: " & MachineIdentifier
        Me.lbl6.Text = "UMID: " & UMID

        ' The drill temperature button appears only for drill type 2, the only type whose
        ' temperature stations its handler reads.
        If DrillType = 2 Then
            btnCheckDrillTemps.Visible = True
        Else
            btnCheckDrillTemps.Visible = False
        End If
        CenterOnPrimaryScreen(Me)

        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub btnPing_Click(sender As Object, e As EventArgs) Handles btnPing.Click
        ' Any failure below jumps to ErrHandler, which restores the cursor and disposes the pinger
        ' before showing the error.
        On Error GoTo ErrHandler
        Me.Cursor = Cursors.WaitCursor

        Dim ControllerIP As String
        Dim Avg1 As Single, Avg2 As Single, Avg3 As Single
        Dim Diff1 As Single, Diff2 As Single, Diff3 As Single
        Dim Count1 As Integer, Count2 As Integer, Count3 As Integer


        ' All three addresses are read from the same ControllerIPAddress setting, so each round
        ' sends three pings to that one host.
        ControllerIP = My.Settings.ControllerIPAddress
        Dim Controller2IP As String = My.Settings.ControllerIPAddress
        Dim Controller3IP As String = My.Settings.ControllerIPAddress
        Dim Pinger As New Ping
        Dim reply1 As PingReply
        Dim reply2 As PingReply
        Dim reply3 As PingReply

        ' Ten rounds of three pings, each with a 1000 ms timeout, run on the UI thread, so an
        ' unreachable host can hold the dialog for about 30 seconds.
        For i = 0 To 9 '10 pings
            reply1 = Pinger.Send(ControllerIP, 1000)
            reply2 = Pinger.Send(Controller2IP, 1000)
            reply3 = Pinger.Send(Controller3IP, 1000)
            ' A failed ping reports a RoundtripTime of 0, so only successful pings are averaged.
            If reply1.Status = IPStatus.Success Then
                Diff1 += reply1.RoundtripTime
                Count1 += 1
            End If
            If reply2.Status = IPStatus.Success Then
                Diff2 += reply2.RoundtripTime
                Count2 += 1
            End If
            If reply3.Status = IPStatus.Success Then
                Diff3 += reply3.RoundtripTime
                Count3 += 1
            End If
        Next
        ' Only successful round trips are averaged; replies of 2 ms and 4 ms give 3 ms, and no
        ' successes give 0 instead of a divide by zero.
        Avg1 = If(Count1 > 0, Diff1 / Count1, 0)
        Avg2 = If(Count2 > 0, Diff2 / Count2, 0)
        Avg3 = If(Count3 > 0, Diff3 / Count3, 0)

        TextBoxDescription.Visible = True
        ' The status shown for each controller comes from its last ping alone, while the time is
        ' the average of all its successful pings.
        TextBoxDescription.Text = "Pinging Controllers..." & vbCrLf & vbTab & _
                                  "Controller 1: " & "Status - " & reply1.Status.ToString & " " & Avg1 & "ms" & vbCrLf & vbTab & _
                                  "Controller 2: " & "Status - " & reply2.Status.ToString & " " & Avg2 & "ms" & vbCrLf & vbTab & _
                                  "Controller 3: " & "Status - " & reply3.Status.ToString & " " & Avg3 & "ms"

        Me.Cursor = Cursors.Default
        Pinger.Dispose()

        Exit Sub

ErrHandler:
        Me.Cursor = Cursors.Default
        If Pinger IsNot Nothing Then Pinger.Dispose()
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnShowAxes_Click(sender As Object, e As EventArgs) Handles btnShowAxes.Click

        ' The Using block disposes the grid form once its modal dialog closes; the query is
        ' limited to motors of the current machine version.
        Using frmg As New frmGrid
            frmg.Text = "Motor Axes"
            frmg.sSQL = "SELECT MachineNumber, motor_name, motor_number, home_velocity, move_velocity, acceleration, torque_limit, home_torque, min_dim, max_dim, tool_index," & _
                        " motor_direction, Tolerance, HasAbsoluteEncoder " & _
                        " FROM MotorSettings WHERE (MachineNumber = " & RhinoVersion & ") ORDER BY motor_name"
            frmg.ShowDialog()
        End Using
    End Sub


    Private Sub btnShowInputs_Click(sender As Object, e As EventArgs) Handles btnShowInputs.Click
        Using frmg As New frmGrid

            frmg.Text = "Machine Inputs"
            ' Drill type 2 lists every input of the machine, including those flagged for the high
            ' speed spindle.
            If DrillType = 2 Then
                frmg.sSQL = "SELECT * FROM Inputs WHERE (MachineNumber = " & RhinoVersion & ")" & " ORDER BY InputName"
            Else    'Since the high speed drill uses a vfd, we wont want to enable the vfd enable inputs
                ' NULL flags are set to 0 first because a NULL never equals 0 in SQL, so without
                ' this those rows would drop out of the filtered list below.
                ExecuteSQL("UPDATE Inputs SET HighSpeedSpindleIO = 0 WHERE (HighSpeedSpindleIO IS NULL)", DataDB)
                frmg.sSQL = "SELECT * FROM Inputs WHERE (MachineNumber = " & RhinoVersion & ")" & " AND (HighSpeedSpindleIO = 0)" & " ORDER BY InputName"
            End If
            frmg.ShowDialog()
        End Using
    End Sub

    Private Sub btnShowOutputs_Click(sender As Object, e As EventArgs) Handles btnShowOutputs.Click
        Using frmg As New frmGrid

            frmg.Text = "Machine Outputs"
            If DrillType = 2 Then
                frmg.sSQL = "SELECT * FROM Outputs WHERE (MachineNumber = " & RhinoVersion & ")" & " ORDER BY OutputName"
            Else    'Since the high speed drill uses a vfd, we wont want to enable the vfd enable outputs
                ' Same NULL-to-0 step as for inputs, so outputs with no flag still appear in the
                ' filtered list.
                ExecuteSQL("UPDATE Outputs SET HighSpeedSpindleIO = 0 WHERE (HighSpeedSpindleIO IS NULL)", DataDB)
                frmg.sSQL = "SELECT * FROM Outputs WHERE (MachineNumber = " & RhinoVersion & ")" & "  AND (HighSpeedSpindleIO = 0)" & " ORDER BY OutputName"
            End If
            frmg.ShowDialog()
        End Using
    End Sub

    Private Sub btnCheckDrillTemps_Click(sender As Object, e As EventArgs) Handles btnCheckDrillTemps.Click
        On Error GoTo ErrHandler

        ' The heat exchanger is switched on and left running for the Wait before the four stations
        ' are read.
        Yas1.TURN_HEAT_EXCHANGER_ON()

        Dim tStation As Single

        Wait(3)

        Dim sTemps As String = ""

        ' Stations 1 to 4 are read in order, one per line, each with at most three decimals, so
        ' 41.23456 shows as "41.235".
        tStation = Yas1.YasControlSigma7.xReadTemperatureStation(1)
        sTemps = tStation.ToString("0.###")
        tStation = Yas1.YasControlSigma7.xReadTemperatureStation(2)
        sTemps = sTemps & vbCrLf & tStation.ToString("0.###")
        tStation = Yas1.YasControlSigma7.xReadTemperatureStation(3)
        sTemps = sTemps & vbCrLf & tStation.ToString("0.###")
        tStation = Yas1.YasControlSigma7.xReadTemperatureStation(4)
        sTemps = sTemps & vbCrLf & tStation.ToString("0.###")

        ' The exchanger is switched off before the message box opens, so it does not keep running
        ' while the user reads the temperatures.
        Yas1.TURN_HEAT_EXCHANGER_OFF()

        MessageBox.Show(sTemps)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        ' The error path also switches the exchanger off, since a failed read would otherwise
        ' leave it running.
        Yas1.TURN_HEAT_EXCHANGER_OFF()
        Exit Sub
        Resume

    End Sub

End Class
