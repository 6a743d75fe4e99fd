' Drives the robot slide motors for calibration. Preset buttons load stored slide positions from
' the RobotSlidePositions table and move one three-axis group to them. Jog buttons move a single
' axis by 0.03125 and show its new reading. UpdatePositions reads rows for one load type and
' machine number into the shared RobotPositions array, keyed by motor number, and then issues the
' moves for the group picked by its Motor argument. Adjust_Slide_Position reads an axis's current
' position through Yas1.SMPosition and commands a move relative to it. Each click handler disables
' the control and shows a wait cursor while it runs, restoring both on success and in its error
' handler.
Option Explicit On

Imports System.IO.Ports
Imports System.Linq

Partial Public Class ctlRobotCalibration
    Inherits TelneDex.BaseUC

    ''' <summary>
    ''' Fills lstRobotPositions with the values of list_array as text, in array order, replacing
    ''' what was there; an empty array leaves the list empty. Count here is the LINQ extension,
    ''' which for an array equals its length, so the loop covers indexes 0 through length minus 1.
    ''' </summary>
    Private Sub Populate_List_Box(ByVal list_array As Integer())
        lstRobotPositions.Items.Clear()
        For i As Integer = 0 To list_array.Count - 1
            lstRobotPositions.Items.Add(CStr(list_array(i)))
        Next
    End Sub
    ''' <summary>
    ''' Loads the stored slide positions for one load type and moves the three axes of the group
    ''' that contains Motor to them. Any motor of a group selects the same group, so callers pass
    ''' the X motor. Errors raised here, including a failed query, are shown through
    ''' SafelyDisplayError and are not passed back to the caller.
    ''' </summary>
    Private Sub UpdatePositions(ByVal Motor As Integer, ByVal AccessType As String)
        Dim RSP As DataView = Nothing

        On Error GoTo ErrorHandler

        ' Matching is case-insensitive containment, and TOPBACK is tested first, so a value
        ' containing both words loads TOPBACK rows. A value containing neither leaves RSP as
        ' Nothing, and the RSP.Count below then raises an error that goes to the handler before
        ' any move is made.
        If AccessType.ToUpper.Contains("TOPBACK") = True Then
            ' RhinoVersion is joined into the SQL text, so rows are limited to the current machine
            ' number as well as the load type.
            RSP = GetDataView("SELECT * FROM RobotSlidePositions WHERE (LoadType = 'TOPBACK') AND (MachineNumber = " & RhinoVersion & ")", DataDB, "", True)
            RSP.Sort = "motor_number"
        Else
            If AccessType.ToUpper.Contains("BOTTOMFRONT") = True Then
                RSP = GetDataView("SELECT * FROM RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT')  AND (MachineNumber = " & RhinoVersion & ")", DataDB, "", True)
                RSP.Sort = "motor_number"
            End If
        End If

        ' Each row writes its Position into RobotPositions at the index given by its motor_number,
        ' so the array is updated for every motor the rows list, not only the group being moved.
        ' If two rows share a motor number, the one visited later overwrites the earlier. Motors
        ' with no row keep the value the array already held, and an empty result changes nothing,
        ' so the moves below use the existing values.
        For Cntr As Integer = 0 To RSP.Count - 1
            RobotPositions(RSP(Cntr)("motor_number")) = RSP(Cntr)("Position")
        Next

        ' Motor picks one group; a value matching no case still updates RobotPositions but moves
        ' nothing. Within a group the axes are commanded in X, Y, Z order.
        Select Case Motor
            Case mTX, mTY, mTZ
                Yas1.SMMove(RobotPositions(mTX), mTX, False, False)
                Yas1.SMMove(RobotPositions(mTY), mTY, False, False)
                Yas1.SMMove(RobotPositions(mTZ), mTZ, False, False)
            Case mBX, mBY, mBZ
                ' The bottom group is the only case that commands an axis twice. BZ is first sent
                ' to 0.25, then X and Y are moved, and only after that does BZ go to its stored
                ' position. For example, with a stored BZ of 3.0, BZ goes to 0.25, X and Y move,
                ' then BZ moves to 3.0.
                Yas1.SMMove(0.25, mBZ, False, False)
                Yas1.SMMove(RobotPositions(mBX), mBX, False, False)
                Yas1.SMMove(RobotPositions(mBY), mBY, False, False)
                Yas1.SMMove(RobotPositions(mBZ), mBZ, False, False)
            Case mBackX, mBackY, mBackZ
                Yas1.SMMove(RobotPositions(mBackX), mBackX, False, False)
                Yas1.SMMove(RobotPositions(mBackY), mBackY, False, False)
                Yas1.SMMove(RobotPositions(mBackZ), mBackZ, False, False)
            Case mFX, mFY, mFZ
                Yas1.SMMove(RobotPositions(mFX), mFX, False, False)
                Yas1.SMMove(RobotPositions(mFY), mFY, False, False)
                Yas1.SMMove(RobotPositions(mFZ), mFZ, False, False)
        End Select
        ' Exit Sub keeps a successful run from falling through into the error handler.
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Moves the top group to its TOPBACK positions. UpdatePositions handles its own errors, so a
    ''' failure inside it is shown there, and this method then restores Enabled and the cursor on
    ''' its normal path.
    ''' </summary>
    Private Sub btnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop.Click
        On Error GoTo ErrorHandler
        ' Disabling the whole control blocks clicks on all of its buttons until Enabled is set
        ' back, which both exit paths below do.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        UpdatePositions(mTX, "TOPBACK")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
' Enabled and the cursor are restored before SafelyDisplayError is called, so the control is not
' left disabled after an error.
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        UpdatePositions(mBackX, "TOPBACK")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Passes mBX with "TOPBACK", so the bottom group moves to positions from the rows stored under
    ''' the TOPBACK load type. The load type decides which rows are read, and the motor decides
    ''' which group moves.
    ''' </summary>
    Private Sub btnBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        UpdatePositions(mBX, "TOPBACK")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' The front group is likewise moved to positions taken from the TOPBACK rows.
    ''' </summary>
    Private Sub btnFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFront.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        UpdatePositions(mFX, "TOPBACK")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' This second set of buttons covers the same four groups but reads rows stored under the
    ''' BOTTOMFRONT load type. Each click reloads only that load type's rows before moving,
    ''' overwriting whatever the other load type had put into RobotPositions.
    ''' </summary>
    Private Sub btnBottom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom2.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        UpdatePositions(mBX, "BOTTOMFRONT")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack2.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        UpdatePositions(mBackX, "BOTTOMFRONT")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop2.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        UpdatePositions(mTX, "BOTTOMFRONT")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFront2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFront2.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        UpdatePositions(mFX, "BOTTOMFRONT")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Moves one axis by a fixed 0.03125 (one thirty-second) relative to its current reading.
    ''' Location must match one of the twelve upper-case names exactly, and any other value matches
    ''' no case, so nothing moves. Plus_Minus is compared only to "+", so every other string moves
    ''' in the minus direction.
    ''' </summary>
    Private Sub Adjust_Slide_Position(ByVal Location As String, ByVal Plus_Minus As String)
        On Error GoTo ErrorHandler
        Select Case Location
            Case "TOPX"
                If Plus_Minus = "+" Then
                    ' The target is built from an SMPosition reading taken just before the move,
                    ' so each click steps from where the axis is now rather than from a stored
                    ' value. For example, a reading of 2.5 gives a target of 2.53125 for "+" and
                    ' 2.46875 for "-". These calls pass only the position and the motor, unlike
                    ' the four-argument calls in UpdatePositions.
                    Yas1.SMMove(Yas1.SMPosition(mTX, False) + 0.03125, mTX)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mTX, False) - 0.03125, mTX)
                End If
            Case "TOPY"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mTY, False) + 0.03125, mTY)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mTY, False) - 0.03125, mTY)
                End If
            Case "TOPZ"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mTZ, False) + 0.03125, mTZ)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mTZ, False) - 0.03125, mTZ)
                End If
            Case "BOTTOMX"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBX, False) + 0.03125, mBX)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBX, False) - 0.03125, mBX)
                End If
            Case "BOTTOMY"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBY, False) + 0.03125, mBY)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBY, False) - 0.03125, mBY)
                End If
            Case "BOTTOMZ"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBZ, False) + 0.03125, mBZ)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBZ, False) - 0.03125, mBZ)
                End If
            Case "BACKX"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBackX, False) + 0.03125, mBackX)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBackX, False) - 0.03125, mBackX)
                End If
            Case "BACKY"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBackY, False) + 0.03125, mBackY)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBackY, False) - 0.03125, mBackY)
                End If
            Case "BACKZ"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBackZ, False) + 0.03125, mBackZ)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBackZ, False) - 0.03125, mBackZ)
                End If
            Case "FRONTX"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mFX, False) + 0.03125, mFX)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mFX, False) - 0.03125, mFX)
                End If
            Case "FRONTY"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mFY, False) + 0.03125, mFY)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mFY, False) - 0.03125, mFY)
                End If
            Case "FRONTZ"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mFZ, False) + 0.03125, mFZ)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mFZ, False) - 0.03125, mFZ)
                End If
        End Select
        ' Keeps the successful path from running the handler below.
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Moves top X one step in the minus direction, then reads SMPosition again so the text box
    ''' shows the position the axis reports, not the computed target. Adjust_Slide_Position handles
    ''' its own errors and returns normally, so the text box is refreshed even after a failed move.
    ''' </summary>
    Private Sub TopX_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopX_Minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("TOPX", "-")
        ' "0.###" shows at most three decimals. A reading of 2.53125 appears as 2.531, so on
        ' screen a single step can look like 0.031 rather than 0.03125.
        txtTopX.Text = Format(Yas1.SMPosition(mTX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub TopX_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopX_Plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("TOPX", "+")
        txtTopX.Text = Format(Yas1.SMPosition(mTX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' The top Y and Z buttons follow the same pattern, each writing its reading into its own text
    ''' box.
    ''' </summary>
    Private Sub TopY_minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopY_minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("TOPY", "-")
        txtTopY.Text = Format(Yas1.SMPosition(mTY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub TopY_plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopY_plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("TOPY", "+")
        txtTopY.Text = Format(Yas1.SMPosition(mTY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub TopZ_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopZ_Minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("TOPZ", "-")
        txtTopZ.Text = Format(Yas1.SMPosition(mTZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub TopZ_plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopZ_plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("TOPZ", "+")
        txtTopZ.Text = Format(Yas1.SMPosition(mTZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' A bottom jog moves only the named axis; unlike the bottom preset in UpdatePositions, no move
    ''' of BZ to 0.25 happens first.
    ''' </summary>
    Private Sub BottomX_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomX_Minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("BOTTOMX", "-")
        txtBottomX.Text = Format(Yas1.SMPosition(mBX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BottomX_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomX_Plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("BOTTOMX", "+")
        txtBottomX.Text = Format(Yas1.SMPosition(mBX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BottomY_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomY_Minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("BOTTOMY", "-")
        txtBottomY.Text = Format(Yas1.SMPosition(mBY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BottomY_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomY_Plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("BOTTOMY", "+")
        txtBottomY.Text = Format(Yas1.SMPosition(mBY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Moves bottom Z one step in the minus direction from its current reading, with no lower limit
    ''' checked here before the move is commanded.
    ''' </summary>
    Private Sub BottomZ_minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomZ_minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("BOTTOMZ", "-")
        txtBottomZ.Text = Format(Yas1.SMPosition(mBZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BottomZ_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomZ_Plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("BOTTOMZ", "+")
        txtBottomZ.Text = Format(Yas1.SMPosition(mBZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' The front jog buttons use the same step and read-back as the top and bottom ones, writing
    ''' into txtFrontX, txtFrontY and txtFrontZ.
    ''' </summary>
    Private Sub FrontX_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontX_Minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("FRONTX", "-")
        txtFrontX.Text = Format(Yas1.SMPosition(mFX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub FrontX_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontX_Plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("FRONTX", "+")
        txtFrontX.Text = Format(Yas1.SMPosition(mFX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub FrontY_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontY_Minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("FRONTY", "-")
        txtFrontY.Text = Format(Yas1.SMPosition(mFY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub FrontY_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontY_Plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("FRONTY", "+")
        txtFrontY.Text = Format(Yas1.SMPosition(mFY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Moves front Z one step in the minus direction, then shows the reading taken after the move
    ''' in txtFrontZ.
    ''' </summary>
    Private Sub FrontZ_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontZ_Minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Adjust_Slide_Position("FRONTZ", "-")
        txtFrontZ.Text = Format(Yas1.SMPosition(mFZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

End Class
