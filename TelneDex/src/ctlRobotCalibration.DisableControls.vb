' Enables or disables the calibration screen's buttons and input fields as a group, keeping the
' button passed in as CurControl unchanged while others are disabled. Buttons are gathered from
' two panels, two table layouts and the control's own collection, with name-based exceptions. The
' caption of CurControl is then switched between Preload and Park wording.
Imports System.ServiceModel

Partial Public Class ctlRobotCalibration
    Inherits BaseUC

    Private Sub DisableControls(ByVal CurControl As Control, ByVal bEnabled As Boolean)
        On Error GoTo ErrorHandler
        Dim ctl As Control

        For Each ctl In Me.Panel1.Controls
            If TypeOf ctl Is Button Then
                ' When disabling, CurControl is skipped, so it keeps its current enabled state.
                If Not bEnabled AndAlso CurControl Is ctl Then Continue For
                ' Buttons whose upper-cased names contain _MINUS or _PLUS_ are skipped in both
                ' directions.
                If ctl.Name.ToUpper.Contains("_MINUS") Then Continue For
                If ctl.Name.ToUpper.Contains("_PLUS_") Then Continue For
                ctl.Enabled = bEnabled
            End If
        Next

        For Each ctl In Me.Panel2.Controls
            If TypeOf ctl Is Button Then
                If Not bEnabled AndAlso CurControl Is ctl Then Continue For
                If ctl.Name.ToUpper.Contains("_MINUS") Then Continue For
                If ctl.Name.ToUpper.Contains("_PLUS_") Then Continue For
                ctl.Enabled = bEnabled
            End If
        Next

        For Each ctl In Me.TableLayoutPreload.Controls
            If TypeOf ctl Is Button Then
                If Not bEnabled AndAlso CurControl Is ctl Then Continue For
                ctl.Enabled = bEnabled
            End If
        Next

        For Each ctl In Me.TableLayoutEject.Controls
            If TypeOf ctl Is Button Then
                If Not bEnabled AndAlso CurControl Is ctl Then Continue For
                ctl.Enabled = bEnabled
            End If
        Next

        For Each ctl In Me.Controls
            If TypeOf ctl Is Button Then
                If Not bEnabled AndAlso CurControl Is ctl Then Continue For
                ' The save-offsets button is skipped at this level whether enabling or disabling.
                If ctl.Name.ToUpper.Contains("BTNSAVEOFFSETS") Then Continue For
                ctl.Enabled = bEnabled
            End If
        Next

        ' A green CurControl being disabled gets Park wording; every other call turns "Park" back
        ' into "Preload". A Nothing CurControl raises an error here and jumps to the handler.
        If bEnabled = False And CurControl.BackColor = Color.Green Then
            CurControl.Text = CurControl.Text.Replace("Preload", "Park")
        Else
            CurControl.Text = CurControl.Text.Replace("Park", "Preload")
        End If

        Me.txtRotationalOrgin.Enabled = bEnabled
        Me.txtRobotLocation.Enabled = bEnabled
        Me.lstRobotPositions.Enabled = bEnabled

        Exit Sub

ErrorHandler:
        ' After showing the error, the whole control is re-enabled and the cursor reset, though
        ' individual buttons may stay disabled.
        modDbsUtils.SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
        Resume
    End Sub

End Class
