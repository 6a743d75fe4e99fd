' Gives an operator manual control of three motion axes through the Yas1 object: the pusher axis
' (mPusher) and two saw stroke axes (mStroke, mStroke2). Control covers typed target moves,
' press-and-hold jogs and homing. tmrJog is started by Load through LoadScreen, and each tick it
' reads Yas1.SMPosition for every axis into the position fields. The move handlers seed the keypad
' from those fields and compare the result against them. Targets and jog speeds are entered
' through the shared frmKeypad dialog, whose sValue carries the value in and out. Each move and
' jog handler clears SystemHalt before acting and checks Stop_Button(0) afterwards.
Imports System.Math

Public Class ctlJogAxis214

    ''' <summary>
    ''' Runs when the control loads; the saw layout is settled before LoadScreen starts the position
    ''' timer.
    ''' </summary>
    Private Sub ctlJogAxis214_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        ' Stores this instance in a variable declared outside the class, so code elsewhere can
        ' reach the live control.
        CurctlJogAxis214 = Me

        ' When the feed is not left to right, the saw panels go to tlpSwapControls and the
        ' home-button captions and saw labels trade places. The click handlers are not rewired, so
        ' btnHomeSaw1 still homes mStroke whatever caption it shows.
        If Not FEED_LEFT_TO_RIGHT Then
            tlpSwapControls(TableLayoutPanel1, tlpSaw1, tlpSaw2)

            ' A plain three-step swap: the first caption is held so it survives being overwritten
            ' by the second.
            Dim sHolder As String = ""
            sHolder = btnHomeSaw1.Text
            btnHomeSaw1.Text = btnHomeSaw2.Text
            btnHomeSaw2.Text = sHolder
            lblSaw1.Text = "Saw 2"
            lblSaw2.Text = "Saw 1"
        End If

        LoadScreen()
        Exit Sub

' Any error raised in Load lands here, shows Err.Description and leaves the handler.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Turns on tmrJog so that the tick handler begins refreshing the three position readouts.
    ''' </summary>
    Public Sub LoadScreen()
        Try
            tmrJog.Enabled = True
            tmrJog.Start()
        Catch ex As Exception
            ' Frame 0 of a trace built from the exception is the frame that threw. Its file line
            ' number is 0 when no debug symbols are present, so the message can read "Line: 0".
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Polls the controller on each tick. These fields are also the baseline the move handlers
    ''' compare keypad entries against.
    ''' </summary>
    Private Sub tmrJog_Tick(sender As Object, e As EventArgs) Handles tmrJog.Tick
        ' The pusher reading is shown as returned, while the saw readings go through Math.Round to
        ' three decimals, e.g. 12.34567 becomes 12.346.
        lblPusherPos.Text = Yas1.SMPosition(mPusher, False)
        txtSaw1pos.Text = Round(Yas1.SMPosition(mStroke, False), 3)
        txtSaw2pos.Text = Round(Yas1.SMPosition(mStroke2, False), 3)

    End Sub


    ''' <summary>
    ''' Asks for an absolute pusher target on the keypad and moves only if the entry differs from
    ''' the displayed position. The button stays disabled while this runs, and the Finally block
    ''' re-enables it on every exit path, including the Stop_Button exit and exceptions.
    ''' </summary>
    Private Sub btnPusherMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusherMove.Click
        Try
            btnPusherMove.Enabled = False
            ' The keypad opens showing the current position, so confirming without editing leaves
            ' sValue equal to the label and no move is issued.
            frmKeypad.sValue = lblPusherPos.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
' Re-entry point for the halt retry below; the first step clears any SystemHalt left set.
IgnoreAll:
            If SystemHalt = True Then SystemHalt = False
            ' The comparison is textual, so "10" versus "10.000" still counts as a change. Val
            ' reads the leading number, e.g. "25.5" gives 25.5 and an empty entry gives 0.
            If frmKeypad.sValue <> lblPusherPos.Text Then
                ' The label is set to the target before the move, so a retry through IgnoreAll
                ' finds the texts equal and does not repeat the move.
                lblPusherPos.Text = frmKeypad.sValue
                Yas1.SMMove(Val(frmKeypad.sValue), mPusher, False, False, 0, False, False, 0)
            End If
            ' A pressed stop re-enables the whole control and returns; the button is still
            ' re-enabled by Finally.
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            ' If the move left SystemHalt set, control jumps back, clears it and re-runs the stop
            ' check without issuing a second move.
            If SystemHalt = True Then GoTo IgnoreAll
            btnPusherMove.Enabled = True
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
            btnPusherMove.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Same keypad-and-move sequence as the pusher handler, applied to mStroke2 through txtSaw2pos.
    ''' </summary>
    Private Sub btnStroke2Move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStroke2Move.Click
        Try
            btnStroke2Move.Enabled = False
            frmKeypad.sValue = txtSaw2pos.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
IgnoreAll:
            If SystemHalt = True Then SystemHalt = False
            If frmKeypad.sValue <> txtSaw2pos.Text Then
                txtSaw2pos.Text = frmKeypad.sValue
                Yas1.SMMove(Val(frmKeypad.sValue), mStroke2, False, False, 0, False, False, 0)
            End If
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then GoTo IgnoreAll
            btnStroke2Move.Enabled = True
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
            btnStroke2Move.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Same keypad-and-move sequence as the pusher handler, applied to mStroke through txtSaw1pos.
    ''' </summary>
    Private Sub btnStroke1Move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStroke1Move.Click
        Try
            btnStroke1Move.Enabled = False
            frmKeypad.sValue = txtSaw1pos.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
IgnoreAll:
            If SystemHalt = True Then SystemHalt = False
            If frmKeypad.sValue <> txtSaw1pos.Text Then
                txtSaw1pos.Text = frmKeypad.sValue
                Yas1.SMMove(Val(frmKeypad.sValue), mStroke, False, False, 0, False, False, 0)
            End If
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then GoTo IgnoreAll
            btnStroke1Move.Enabled = True
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
            btnStroke1Move.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Starts a jog of mStroke while the button is held; the matching MouseUp handler sends speed
    ''' 0.
    ''' </summary>
    Private Sub btnStroke1Neg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke1Neg.MouseDown
        Try
            If SystemHalt = True Then SystemHalt = False
            ' The speed is read from txtVelocity1 at each press and negated for this direction,
            ' e.g. "25" jogs at -25. Non-numeric text gives 0.
            Yas1.SMJog(mStroke, -1 * Val(txtVelocity1.Text), 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' On release, the jog speed is set to 0 and then YasTriggerJog is called with False for the
    ''' same axis. Every jog button pairs its MouseDown with a release handler of this form.
    ''' </summary>
    Private Sub btnStroke1Neg_MouseUp(sender As Object, e As MouseEventArgs) Handles btnStroke1Neg.MouseUp
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mStroke, 0, 0)
            Yas1.YasTriggerJog(mStroke, False)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Negative jog of mStroke2, with the speed taken from txtVelocity2 at press time.
    ''' </summary>
    Private Sub btnStroke2Neg_MouseDown(sender As Object, e As MouseEventArgs) Handles btnStroke2Neg.MouseDown
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mStroke2, -1 * Val(txtVelocity2.Text), 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Ends the mStroke2 jog started by either of its direction buttons.
    ''' </summary>
    Private Sub btnStroke2Neg_MouseUp(sender As Object, e As MouseEventArgs) Handles btnStroke2Neg.MouseUp
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mStroke2, 0, 0)
            Yas1.YasTriggerJog(mStroke2, False)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Negative jog of the pusher, with the speed taken from txtPusherVelocity.
    ''' </summary>
    Private Sub btnPusherNeg_MouseDown(sender As Object, e As MouseEventArgs) Handles btnPusherNeg.MouseDown
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mPusher, -1 * Val(txtPusherVelocity.Text), 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Ends the pusher jog.
    ''' </summary>
    Private Sub btnPusherNeg_MouseUp(sender As Object, e As MouseEventArgs) Handles btnPusherNeg.MouseUp
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mPusher, 0, 0)
            Yas1.YasTriggerJog(mPusher, False)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Positive jog of mStroke; the factor 1 keeps the speed exactly as typed.
    ''' </summary>
    Private Sub btnStroke1pos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke1Pos.MouseDown
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mStroke, 1 * Val(txtVelocity1.Text), 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Ends the mStroke jog from the positive button.
    ''' </summary>
    Private Sub btnStroke1pos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke1Pos.MouseUp
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mStroke, 0, 0)
            Yas1.YasTriggerJog(mStroke, False)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Positive jog of mStroke2.
    ''' </summary>
    Private Sub btnStroke2pos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke2Pos.MouseDown
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mStroke2, 1 * Val(txtVelocity2.Text), 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Ends the mStroke2 jog from the positive button.
    ''' </summary>
    Private Sub btnStroke2pos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke2Pos.MouseUp
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mStroke2, 0, 0)
            Yas1.YasTriggerJog(mStroke2, False)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Positive jog of the pusher.
    ''' </summary>
    Private Sub btnPusherpos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseDown
        Try
            If SystemHalt = True Then SystemHalt = False
            Yas1.SMJog(mPusher, 1 * Val(txtPusherVelocity.Text), 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Ends the pusher jog from the positive button.
    ''' </summary>
    Private Sub btnPusherpos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseUp
        Try
            If SystemHalt = True Then SystemHalt = False
            ' vbEmpty has the value 0, so this sends zero speed like the other release handlers.
            Yas1.SMJog(mPusher, vbEmpty, 0)
            Yas1.YasTriggerJog(mPusher, False)
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt = True Then Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Homes mStroke. This handler has no Try block, so an exception from SMHome propagates to the
    ''' caller with the timer left disabled.
    ''' </summary>
    Private Sub btnHomeSaw1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeSaw1.Click
        ' The position timer rests while the axis homes, as during its own tick.
        tmrJog.Enabled = False
        Yas1.SMHome(mStroke, False)
        ' Polling resumes only after SMHome returns.
        tmrJog.Enabled = True
        ' A pressed stop re-enables the control after homing.
        If Stop_Button(0) Then
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Homes mStroke2 with the same timer pause and stop check.
    ''' </summary>
    Private Sub btnHomeSaw2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeSaw2.Click
        ' The position timer rests while the axis homes, as during its own tick.
        tmrJog.Enabled = False
        Yas1.SMHome(mStroke2, False)
        tmrJog.Enabled = True
        If Stop_Button(0) Then
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Homes the pusher with the same timer pause and stop check.
    ''' </summary>
    Private Sub btnHomePusher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomePusher.Click
        ' The position timer rests while the axis homes, as during its own tick.
        tmrJog.Enabled = False
        Yas1.SMHome(mPusher, False)
        tmrJog.Enabled = True
        If Stop_Button(0) Then
            Me.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Edits the pusher jog speed through the keypad. The text is stored exactly as entered and is
    ''' only converted with Val when a jog button is pressed.
    ''' </summary>
    Private Sub btnPusherVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusherVelocity.Click

        Try
            btnPusherVelocity.Enabled = False
            frmKeypad.sValue = txtPusherVelocity.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            txtPusherVelocity.Text = frmKeypad.sValue
            btnPusherVelocity.Enabled = True
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
            btnPusherVelocity.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Edits the jog speed used by both mStroke buttons. The text is stored as entered and
    ''' converted with Val at the next press.
    ''' </summary>
    Private Sub btnVelocity1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVelocity1.Click

        Try
            btnVelocity1.Enabled = False
            frmKeypad.sValue = txtVelocity1.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            txtVelocity1.Text = frmKeypad.sValue
            btnVelocity1.Enabled = True
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
            btnVelocity1.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Edits the jog speed used by both mStroke2 buttons. The Finally block re-enables btnVelocity2
    ''' on every exit path.
    ''' </summary>
    Private Sub btnVelocity2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVelocity2.Click

        Try
            btnVelocity2.Enabled = False
            frmKeypad.sValue = txtVelocity2.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            txtVelocity2.Text = frmKeypad.sValue
            btnPusherVelocity.Enabled = True
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        Finally
            btnVelocity2.Enabled = True
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Leaves this screen for the machine setup menu.
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, True, True)
    End Sub

End Class
