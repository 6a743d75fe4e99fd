' Calibration handlers that let an operator position the unloader gripper against each outfeed
' conveyor and record that position. Each txtConveyorN box holds a conveyor position. The gripper
' axis target for it is that value plus SawtoConveyorULOffset plus GripperCenterOffset.
' Starting-position buttons convert the box value to a gripper target, move there, and then either
' run the conveyor outfeed program or clear a pending SystemHalt. Plus buttons jog the gripper
' through Adjust_Gripper_Position, which first calls CheckPosition, and then write the new axis
' reading back into the box by subtracting the same two offsets. All handlers share Yas1,
' mGripper, Stop_Button and SystemHalt.
Option Explicit On

Imports System.EventArgs

Partial Public Class ctlCalibrateUnloader
    Inherits BaseUC

    ''' <summary>
    ''' Moves the gripper to conveyor 9's stored position and, if the stop flag permits, starts the
    ''' outfeed conveyor program. The form is not disabled here, unlike the plus handlers, so the
    ''' button stays clickable while the move and program calls run.
    ''' </summary>
    Private Sub btnConveyor9StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor9StartingPos.Click
        ' A non-numeric or empty txtConveyor9 makes CSng raise before any motion, so control jumps
        ' straight to the handler and neither the move nor the program runs.
        On Error GoTo Error_Handler

        'Verify Gripper is at Starting Position
        Yas1.SMMove(CSng(txtConveyor9.Text) + SawtoConveyorULOffset + GripperCenterOffset, mGripper, False, False, 0.0F, False, False, 0.0)

        'Begin Program Run and Adjust
        If Stop_Button(0) = True Then
            ' Runs only when Stop_Button(0) is True at this moment, after the gripper move above
            ' has returned.
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1.0, False)

        ElseIf SystemHalt = True Then
            ' When Stop_Button(0) is False and a halt is pending, the halt flag is cleared instead
            ' and the outfeed program is not started on this click.
            SystemHalt = False
        End If

        ' Keeps the normal path from falling into the error display below.
        Exit Sub
Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Same sequence as conveyor 9, but the target comes from txtConveyor10.
    ''' </summary>
    Private Sub btnConveyor10StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor10StartingPos.Click
        On Error GoTo Error_Handler

        'Verify Gripper is at Starting Position
        Yas1.SMMove(CSng(txtConveyor10.Text) + SawtoConveyorULOffset + GripperCenterOffset, mGripper, False, False, 0.0F, False, False, 0.0)

        'Begin Program Run and Adjust
        If Stop_Button(0) = True Then
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1.0, False)

        ElseIf SystemHalt = True Then
            SystemHalt = False
        End If

        Exit Sub
Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Same sequence as conveyor 9, but the target comes from txtConveyor11.
    ''' </summary>
    Private Sub btnConveyor11StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor11StartingPos.Click
        On Error GoTo Error_Handler

        'Verify Gripper is at Starting Position
        Yas1.SMMove(CSng(txtConveyor11.Text) + SawtoConveyorULOffset + GripperCenterOffset, mGripper, False, False, 0.0F, False, False, 0.0)

        'Begin Program Run and Adjust
        If Stop_Button(0) = True Then
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1.0, False)

        ElseIf SystemHalt = True Then
            SystemHalt = False
        End If

        Exit Sub
Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Same sequence as conveyor 9, but the target comes from txtConveyor12.
    ''' </summary>
    Private Sub btnConveyor12StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor12StartingPos.Click
        On Error GoTo Error_Handler

        'Verify Gripper is at Starting Position
        Yas1.SMMove(CSng(txtConveyor12.Text) + SawtoConveyorULOffset + GripperCenterOffset, mGripper, False, False, 0.0F, False, False, 0.0)

        'Begin Program Run and Adjust
        If Stop_Button(0) = True Then
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1.0, False)

        ElseIf SystemHalt = True Then
            SystemHalt = False
        End If

        Exit Sub
Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Same sequence as conveyor 9, but the target comes from txtConveyor13.
    ''' </summary>
    Private Sub btnConveyor13StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor13StartingPos.Click
        On Error GoTo Error_Handler

        'Verify Gripper is at Starting Position
        Yas1.SMMove(CSng(txtConveyor13.Text) + SawtoConveyorULOffset + GripperCenterOffset, mGripper, False, False, 0.0F, False, False, 0.0)

        'Begin Program Run and Adjust
        If Stop_Button(0) = True Then
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1.0, False)

        ElseIf SystemHalt = True Then
            SystemHalt = False
        End If

        Exit Sub
Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Same sequence as conveyor 9, but the target comes from txtConveyor14.
    ''' </summary>
    Private Sub btnConveyor14StartingPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor14StartingPos.Click
        On Error GoTo Error_Handler

        'Verify Gripper is at Starting Position
        Yas1.SMMove(CSng(txtConveyor14.Text) + SawtoConveyorULOffset + GripperCenterOffset, mGripper, False, False, 0.0F, False, False, 0.0)

        'Begin Program Run and Adjust
        If Stop_Button(0) = True Then
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1.0, False)

        ElseIf SystemHalt = True Then
            SystemHalt = False
        End If

        Exit Sub
Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
    End Sub

#Region "Positioning"

    ''' <summary>
    ''' Jogs the gripper one step in the plus direction for conveyor 1 and stores the resulting
    ''' position in txtConveyor1.
    ''' </summary>
    Private Sub btnConveyor1Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor1Plus.Click
        On Error GoTo Error_Handler
        ' The wait cursor and the disabled control block further clicks until the jog and the
        ' readback finish.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' Adjust_Gripper_Position reports its own errors and returns normally, so the readback
        ' below still runs after a failed jog and records wherever the gripper actually is.
        Adjust_Gripper_Position("CONVEYOR1", "+")
        ' This is the inverse of the starting-position target formula, so the stored value moves
        ' the gripper back to the same axis point. For example, an axis reading of 12.6 with
        ' offsets 2 and 0.5 gives 10.1. The format keeps at most three decimals, so 10.12345 shows
        ' as "10.123" and 10 shows as "10".
        txtConveyor1.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - GripperCenterOffset, "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
        ' Re-enabling here as well ensures an error never leaves the control disabled with a wait
        ' cursor.
        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Moves the gripper one GripperSensitivity step from its current reading for the named
    ''' conveyor. The direction is positive for "+" and negative for any other string. Every
    ''' CONVEYOR1 to CONVEYOR13 case performs the same relative move. A location matching no case,
    ''' including CONVEYOR14, gets only the CheckPosition step.
    ''' </summary>
    Private Sub Adjust_Gripper_Position(ByVal Location As String, ByVal Plus_Minus As String)
        On Error GoTo Error_Handler
        ' CheckPosition runs first so the jog starts from its corrected position. Errors inside it
        ' are reported there and do not stop the jog that follows.
        CheckPosition(Location)
        Select Case Location
            Case "CONVEYOR1"
                If Plus_Minus = "+" Then
                    ' The step is relative to a fresh axis reading, not to the text box. For
                    ' example, a reading of 12.5 with a sensitivity of 0.1 moves to 12.6.
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    ' Any Plus_Minus value other than exactly "+", including an empty string,
                    ' takes this negative step.
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR2"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR3"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR4"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR5"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR6"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR7"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR8"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR9"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR10"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR11"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR12"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR13"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) + GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mGripper, False) - GripperSensitivity, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
        End Select

        ' Normal exit. The handler below reports the error and returns to the caller without
        ' raising, so callers continue.
        Exit Sub
Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Compares the live gripper reading with the center target for the named conveyor. If the
    ''' gripper lies beyond that target by more than the tolerance, it is repositioned to the
    ''' conveyor's outside position. Unlike Adjust_Gripper_Position, it has a case for CONVEYOR14.
    ''' </summary>
    Private Sub CheckPosition(ByVal Location As String)
        On Error GoTo Error_Handler
        ' The tolerance is the center offset itself. The check therefore fires once the gripper is
        ' more than one center offset past the center target.
        Const GripperTolerance As Single = GripperCenterOffset
        Select Case Location
            Case "CONVEYOR1"
                ' An empty box means no stored position, so no comparison or move is made.
                If txtConveyor1.Text = "" Then Exit Sub
                ' The test is one-sided: only a reading above the target by more than the
                ' tolerance triggers a move. For example, with text 10 and offsets 2 and 0.5, the
                ' target is 12.5. A reading of 13.1 gives 0.6 > 0.5, so the gripper moves. A
                ' reading of 11 gives -1.5, so nothing happens.
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor1.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    ' The corrective target swaps GripperCenterOffset for GripperOutsidePos, so
                    ' the gripper goes to the outside position rather than back to the center
                    ' target.
                    Yas1.SMMove(CSng(txtConveyor1.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR2"
                If txtConveyor2.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor2.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor2.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR3"
                If txtConveyor3.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor3.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor3.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If

            Case "CONVEYOR4"
                If txtConveyor4.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor4.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor4.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If

            Case "CONVEYOR5"
                If txtConveyor5.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor5.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor5.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR6"
                If txtConveyor6.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor6.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor6.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR7"
                If txtConveyor7.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor7.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor7.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR8"
                If txtConveyor8.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor8.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor8.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR9"
                If txtConveyor9.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor9.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor9.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR10"
                If txtConveyor10.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor10.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor10.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR11"
                If txtConveyor11.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor11.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor11.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR12"
                If txtConveyor12.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor12.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor12.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            Case "CONVEYOR13"
                If txtConveyor13.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor13.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor13.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
            ' Conveyor 14 is checked here even though the jog routine has no matching case.
            Case "CONVEYOR14"
                If txtConveyor14.Text = "" Then Exit Sub
                If Yas1.SMPosition(mGripper, False) - (CSng(txtConveyor14.Text) + SawtoConveyorULOffset + GripperCenterOffset) > GripperTolerance Then
                    Yas1.SMMove(CSng(txtConveyor14.Text) + SawtoConveyorULOffset + GripperOutsidePos, mGripper, False, False, 0.0F, False, False, 0.0)
                End If
        End Select

        ' Normal exit. A CSng failure on non-numeric box text lands in the handler below and is
        ' only displayed.
        Exit Sub
Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' Same jog-and-readback sequence as conveyor 1, applied to conveyor 2 and txtConveyor2.
    ''' </summary>
    Private Sub btnConveyor2Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor2Plus.Click
        On Error GoTo Error_Handler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Gripper_Position("CONVEYOR2", "+")
        ' Same inverse formula and three-decimal format as conveyor 1, so the stored value
        ' reproduces this axis point.
        txtConveyor2.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - GripperCenterOffset, "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
        ' Restores the form even when the jog or readback raised.
        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same jog-and-readback sequence as conveyor 1, applied to conveyor 3 and txtConveyor3.
    ''' </summary>
    Private Sub btnConveyor3Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor3Plus.Click
        On Error GoTo Error_Handler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Gripper_Position("CONVEYOR3", "+")
        ' Reads the post-jog axis position back into the box using the same two offsets and
        ' three-decimal format.
        txtConveyor3.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - GripperCenterOffset, "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

Error_Handler:
        'Exception returned by the function so stop the operation
        SafelyDisplayError(Err.Description, "")
        ' Restores the form even when the jog or readback raised.
        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub


#End Region

End Class
