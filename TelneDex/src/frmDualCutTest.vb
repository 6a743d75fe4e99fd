''' <summary>
''' Runs a dual-saw cut test. On load, it swaps the saw buttons' positions when the feed does not
''' run left to right. Three buttons edit the height, depth and feed text through the shared keypad
''' form. Its sValue field carries the text into the dialog and back out after ShowDialog returns.
''' Start copies those values into the run settings, computes a pre-miter position, runs the saw
''' sequence, then optionally releases the clamps and always turns off the dust and oil outputs.
''' </summary>
Public Class frmDualCutTest
    Private Sub frmDualCutTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When the feed is right to left, each pair of saw 1 and saw 2 buttons trades places
        ' inside TableLayoutPanel12.
        If FEED_LEFT_TO_RIGHT = False Then
            tlpSwapControls(Me.TableLayoutPanel12, Me.btnSaw1In, Me.btnSaw2In)
            tlpSwapControls(Me.TableLayoutPanel12, Me.btnSaw1Down, Me.btnSaw2Down)
        End If
    End Sub
    Private Sub btnHeight_Click(sender As Object, e As EventArgs) Handles btnHeight.Click
        Try
            ' The keypad is seeded with the current text. The possibly edited value is read back
            ' once the modal dialog closes.
            frmKeypad.sValue = txtHeight.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            txtHeight.Text = frmKeypad.sValue
            txtHeight.Focus()
        Catch ex As Exception
            ' Reports the failing line taken from the first frame of the exception's stack trace.
            SafelyDisplayError("Line: " & New StackTrace(ex, True).GetFrame(0).GetFileLineNumber & " - " & ex.Message, "")
        Finally

        End Try
    End Sub
    Private Sub btnDepth_Click(sender As Object, e As EventArgs) Handles btnDepth.Click
        Try
            frmKeypad.sValue = txtDepth.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            txtDepth.Text = frmKeypad.sValue
            txtDepth.Focus()
        Catch ex As Exception
            SafelyDisplayError("Line: " & New StackTrace(ex, True).GetFrame(0).GetFileLineNumber & " - " & ex.Message, "")
        Finally

        End Try
    End Sub
    Private Sub btnFeed_Click(sender As Object, e As EventArgs) Handles btnFeed.Click
        Try
            frmKeypad.sValue = txtFeed.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            txtFeed.Text = frmKeypad.sValue
            txtFeed.Focus()
        Catch ex As Exception
            SafelyDisplayError("Line: " & New StackTrace(ex, True).GetFrame(0).GetFileLineNumber & " - " & ex.Message, "")
        Finally

        End Try
    End Sub
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        On Error GoTo ErrHandler

        ' The form stays disabled while the machine runs, so every exit path must re-enable it.
        Me.Enabled = False

        Yas1.SMStop(0, False)
        If Stop_Button(0) Then Me.Enabled = True : Exit Sub
        If SystemHalt Then Me.Enabled = True : Exit Sub

        FabRun.Oil = tsOil.Checked
        FabRun.PartHeight = Val(txtHeight.Text)
        FabRun.PartDepth = Val(txtDepth.Text)
        ' Val returns 0 for empty or non-numeric text, so CutSteps keeps its previous value unless
        ' a positive count is entered.
        If Val(txtCutSteps.Text) > 0 Then
            FabRun.CutSteps = Val(txtCutSteps.Text)
        End If

        SquareFeed = Val(txtFeed.Text)
        MiterFeed = Val(txtFeed.Text)
        BevelFeed = Val(txtFeed.Text)

        SawHeight = Val(txtFeed.Text)

        ' Subtracts the taller of the part and the pusher arm. For example, ToolIndex 100, SawDia
        ' 10, PusherArmHt 3, PartHeight 2 and PreSawOffset 1 give 100-5-3-1=91.
        If mStroke <> -1 Then
            If (PartHeight < PusherArmHt) Then
                PreMiterPosition = ToolIndex(mStroke) - (SawDia / 2) - PusherArmHt - PreSawOffset
            Else
                PreMiterPosition = ToolIndex(mStroke) - (SawDia / 2) - PartHeight - PreSawOffset
            End If
        End If

        ' Any cut type other than "SAW 1" or "SAW 2" passes 3.
        If cboCutType.Text = "SAW 1" Then
            Yas1.RunDualSaw(1, -1, -1)
        ElseIf cboCutType.Text = "SAW 2" Then
            Yas1.RunDualSaw(2, -1, -1)
        Else
            Yas1.RunDualSaw(3, -1, -1)
        End If

        ' Unless the clamps are kept on, they are released and the saw buttons return to DimGray.
        If chkKeepClampsOn.Checked = False Then
            Yas1.AllClampsOff()
            btnSaw1In.BackColor = Color.DimGray
            btnSaw1Down.BackColor = Color.DimGray
            btnSaw2In.BackColor = Color.DimGray
            btnSaw2Down.BackColor = Color.DimGray
        End If

        Yas1.TurnOffOutput(DUST)
        Yas1.TurnOffOutput(DUST_BEVEL)
        Yas1.TurnOffOutput(DUST_MITER)
        Yas1.TurnOffOutput(OIL_Bevel)
        Yas1.TurnOffOutput(OIL_SAW)
        Yas1.StopAllOilers()

        Me.Enabled = True
        Exit Sub
' Errors raised after On Error show their description and re-enable the form.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Exit Sub
        Resume
    End Sub
End Class
