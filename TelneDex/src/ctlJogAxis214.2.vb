''' <summary>
''' Gives the operator manual control of three motion axes, mPusher, mStroke and mStroke2, all
''' driven through Yas1. LoadScreen starts tmrJog, whose tick handler reads each axis position into
''' the display fields. The Move buttons send an absolute target entered on the shared frmKeypad
''' dialog. The Pos/Neg buttons jog an axis from MouseDown to MouseUp, and the Home buttons call
''' SMHome. Jog speeds live only as text in the three velocity boxes, set through frmKeypad and read
''' with Val at each press. Each motion handler checks Stop_Button(0) and then SystemHalt after its
''' Yas1 call, clearing SystemHalt if it was set.
''' </summary>
Public Class ctlJogAxis214


    ''' <summary>
    ''' Adjusts the saw layout to the feed direction first, then starts position polling through
    ''' LoadScreen.
    ''' </summary>
    Private Sub ctlJogAxis214_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' When FEED_LEFT_TO_RIGHT is false, only the layout, the two home button captions and the
        ' two saw labels change. The handlers stay the same, so btnHomeSaw1 still homes mStroke
        ' and btnHomeSaw2 still homes mStroke2, whatever caption each now shows.
        If Not (FEED_LEFT_TO_RIGHT) Then
            ' Hands the parent table and the two saw panel layouts to modDbsUtils.tlpSwapControls;
            ' nothing else in this class touches the layout.
            modDbsUtils.tlpSwapControls(TableLayoutPanel1, tlpSaw1, tlpSaw2)
            ' Three-step swap of the home button captions through a temporary; the empty string it
            ' starts with is overwritten straight away.
            Dim s As String = ""
            s = Me.btnHomeSaw1.Text
            btnHomeSaw1.Text = Me.btnHomeSaw2.Text
            btnHomeSaw2.Text = s
            ' The labels are given fixed text rather than swapped, so their designer captions are
            ' not used on this path.
            Me.lblSaw1.Text = "Saw 2"
            Me.lblSaw2.Text = "Saw 1"


        End If
        ' Called for both feed directions, so position polling starts whether or not the swap ran.
        Me.LoadScreen()


    End Sub

    ''' <summary>
    ''' Public entry point that starts position polling. It only turns tmrJog on, and the tick
    ''' handler does the reading; calling it again on a running timer leaves the timer running.
    ''' </summary>
    Public Sub LoadScreen()

        Try
            tmrJog.Enabled = True
            tmrJog.Start()
        Catch ex As Exception
            ' Error path shared by every Try block in this class. StackTrace(ex, True) asks for
            ' file and line data, and frame 0 is the method where the exception was raised.
            ' GetFileLineNumber gives 0 when no debug symbols are present, so the message then
            ' reads "Line: 0 - " followed by the exception text.
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally


        End Try

    End Sub

    ''' <summary>
    ''' Runs on every tmrJog interval and overwrites the three position displays. Any text a Move
    ''' handler writes there lasts only until the next tick.
    ''' </summary>
    Private Sub tmrJog_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrJog.Tick
        ' The pusher position is shown as returned, without rounding.
        lblPusherPos.Text = Yas1.SMPosition(mPusher, False)
        ' Saw positions are rounded to three decimals before display, e.g. 12.34567 shows as
        ' 12.346. Converting the Double to text drops trailing zeros, so 5.100 shows as "5.1".
        ' Math.Round rounds midpoints to even by default.
        txtSaw1pos.Text = Math.Round(Yas1.SMPosition(mStroke, False), 3)
        txtSaw2pos.Text = Math.Round(Yas1.SMPosition(mStroke2, False), 3)

    End Sub

    ''' <summary>
    ''' Asks for an absolute pusher target on frmKeypad and moves only when the entered text differs
    ''' from the displayed position.
    ''' </summary>
    Private Sub btnPusherMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusherMove.Click
        Try
            ' The button stays disabled until the Finally block runs. Finally runs on every exit,
            ' including the Exit Sub paths inside the Try, so the button is always enabled again.
            btnPusherMove.Enabled = False
            ' frmKeypad is shared by all six keypad handlers. sValue carries the starting text in
            ' and the edited text out, and bPassCode is set False before each showing.
            frmKeypad.sValue = Me.lblPusherPos.Text
            frmKeypad.bPassCode = False
            ' ShowDialog blocks until the keypad closes, so sValue is read only after the operator
            ' has finished editing.
            frmKeypad.ShowDialog()
            ' Clears a SystemHalt left set, so the check after the move reacts only to a halt
            ' raised from here on.
            Do Until SystemHalt = False
                SystemHalt = False
            Loop
            ' Plain string comparison against the last polled text. If the display shows "100.5"
            ' and the keypad returns "100.5", no move is sent. An entry of "100.50" is a different
            ' string, so SMMove is still sent with 100.5.
            If Not (frmKeypad.sValue = lblPusherPos.Text) Then
                Me.lblPusherPos.Text = frmKeypad.sValue
                ' Val reads digits up to the first character it cannot parse, so "120mm" moves to
                ' 120 and an entry with no leading number moves to 0.
                Yas1.SMMove(Val(frmKeypad.sValue), mPusher, False, False, 0, False, False, 0)
            End If
            ' Read once, after the move call returns. On a stop the control is re-enabled and the
            ' handler leaves before the halt check.
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            ' A halt raised during the move is cleared and the handler returns; the Finally block
            ' still re-enables the button.
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
                Exit Sub
            End If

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
    ''' Same flow as btnPusherMove_Click, but for mStroke2 and the rounded text in txtSaw2pos.
    ''' </summary>
    Private Sub btnStroke2Move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStroke2Move.Click
        Try
            btnStroke2Move.Enabled = False

            frmKeypad.sValue = Me.txtSaw2pos.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            Do Until SystemHalt = False
                SystemHalt = False
            Loop
            ' txtSaw2pos holds the position rounded to three decimals. With the axis at 50.0004
            ' the display reads "50", so an entry of "50" sends no move even though the axis is a
            ' fraction away.
            If Not (frmKeypad.sValue = Me.txtSaw2pos.Text) Then
                Me.txtSaw2pos.Text = frmKeypad.sValue
                ' The entry is written to the display and then sent as the absolute target; the
                ' next tick replaces it with the polled position.
                Yas1.SMMove(Val(frmKeypad.sValue), mStroke2, False, False, 0, False, False, 0)
            End If

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If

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
    ''' Same flow as the Saw 2 handler, but for mStroke and txtSaw1pos.
    ''' </summary>
    Private Sub btnStroke1Move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStroke1Move.Click
        Try
            btnStroke1Move.Enabled = False
            frmKeypad.sValue = Me.txtSaw1pos.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            Do Until SystemHalt = False
                SystemHalt = False
            Loop
            ' Same rounded-text comparison as for Saw 2, this time against txtSaw1pos.
            If Not (frmKeypad.sValue = Me.txtSaw1pos.Text) Then
                Me.txtSaw1pos.Text = frmKeypad.sValue
                Yas1.SMMove(Val(frmKeypad.sValue), mStroke, False, False, 0, False, False, 0)
            End If
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If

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
    ''' Jogs mStroke in the negative direction at the speed in txtVelocity1 from the press;
    ''' btnStroke1Neg_MouseUp then sends speed 0.
    ''' </summary>
    Private Sub btnStroke1Neg_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke1Neg.MouseDown
        Try
            ' Clears a leftover halt before the jog, so the check after SMJog reflects only this
            ' command.
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            ' The speed is the Val of the text, negated, so "25" gives -25. Blank or non-numeric
            ' text gives 0, which makes a jog at speed 0.
            Yas1.SMJog(mStroke, -1 * Val(txtVelocity1.Text), 0)

            ' Stop_Button(0) and SystemHalt are read once, right after SMJog returns. This handler
            ' does not watch them again while the button stays pressed.
            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If

        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Ends the jog started on MouseDown by sending speed 0 first and then YasTriggerJog with False
    ''' for the same axis.
    ''' </summary>
    Private Sub btnStroke1Neg_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke1Neg.MouseUp
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            Yas1.SMJog(mStroke, 0, 0)
            ' In this class only the MouseUp handlers call YasTriggerJog; the MouseDown handlers
            ' call SMJog alone.
            Yas1.YasTriggerJog(mStroke, False)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If


        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Negative jog for mStroke2 at the speed in txtVelocity2, ended by btnStroke2Neg_MouseUp.
    ''' </summary>
    Private Sub btnStroke2Neg_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke2Neg.MouseDown
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            ' The velocity text is read at each press, so a speed changed through btnVelocity2
            ' applies from the next press.
            Yas1.SMJog(mStroke2, -1 * Val(txtVelocity2.Text), 0)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If

        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Stops the mStroke2 jog in the same order as the other MouseUp handlers: zero speed, then
    ''' YasTriggerJog False.
    ''' </summary>
    Private Sub btnStroke2Neg_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke2Neg.MouseUp
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            Yas1.SMJog(mStroke2, 0, 0)
            Yas1.YasTriggerJog(mStroke2, False)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If


        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Negative pusher jog at the speed in txtPusherVelocity, ended by btnPusherNeg_MouseUp.
    ''' </summary>
    Private Sub btnPusherNeg_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseDown
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            ' The sign comes only from the button: Neg handlers multiply by -1 and Pos handlers by
            ' 1. A typed value of "-10" therefore makes the Neg button jog at +10 and the Pos
            ' button at -10.
            Yas1.SMJog(mPusher, -1 * Val(txtPusherVelocity.Text), 0)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If

        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Ends the pusher jog with zero speed and then YasTriggerJog False on mPusher.
    ''' </summary>
    Private Sub btnPusherNeg_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseUp
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            Yas1.SMJog(mPusher, 0, 0)
            Yas1.YasTriggerJog(mPusher, False)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If


        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Positive-direction counterpart of btnStroke1Neg_MouseDown, reading the same txtVelocity1.
    ''' </summary>
    Private Sub btnStroke1pos_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke1Pos.MouseDown
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            ' Multiplying by 1 leaves the Val result unchanged, so "25" jogs at 25.
            Yas1.SMJog(mStroke, 1 * Val(txtVelocity1.Text), 0)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If

        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Identical to btnStroke1Neg_MouseUp, since both send zero speed and then YasTriggerJog False
    ''' to mStroke.
    ''' </summary>
    Private Sub btnStroke1pos_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke1Pos.MouseUp
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            Yas1.SMJog(mStroke, 0, 0)
            Yas1.YasTriggerJog(mStroke, False)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If


        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Positive jog for mStroke2 at the speed in txtVelocity2.
    ''' </summary>
    Private Sub btnStroke2pos_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke2Pos.MouseDown

        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            Yas1.SMJog(mStroke2, 1 * Val(txtVelocity2.Text), 0)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If

        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Ends the positive mStroke2 jog the same way as its negative counterpart.
    ''' </summary>
    Private Sub btnStroke2pos_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStroke2Pos.MouseUp
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            Yas1.SMJog(mStroke2, 0, 0)
            Yas1.YasTriggerJog(mStroke2, False)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If


        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Positive pusher jog at the speed in txtPusherVelocity.
    ''' </summary>
    Private Sub btnPusherpos_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseDown
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            Yas1.SMJog(mPusher, 1 * Val(txtPusherVelocity.Text), 0)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If

        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Ends the positive pusher jog with zero speed and then YasTriggerJog False.
    ''' </summary>
    Private Sub btnPusherpos_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseUp
        Try
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop
            End If
            Yas1.SMJog(mPusher, 0, 0)
            Yas1.YasTriggerJog(mPusher, False)

            If Stop_Button(0) Then
                Me.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                Do Until SystemHalt = False
                    SystemHalt = False
                Loop

                Exit Sub
            End If


        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")


        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Homes mStroke through SMHome, then applies the same stop and halt checks as the other motion
    ''' handlers.
    ''' </summary>
    Private Sub btnHomeSaw1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeSaw1.Click
        ' This handler has no Try block, so an exception from SMHome does not go through
        ' SafelyDisplayError as it does in the other handlers.
        Yas1.SMHome(mStroke, False)

        If Stop_Button(0) Then
            Me.Enabled = True
            Exit Sub
        End If
        ' No halt is cleared before homing here. A halt set before the click, or raised during
        ' SMHome, is cleared after the call, and the handler returns.
        If SystemHalt Then
            Do Until SystemHalt = False
                SystemHalt = False
            Loop
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Homes mStroke2. btnHomeSaw2 stays tied to this axis even when its caption has been swapped
    ''' at load.
    ''' </summary>
    Private Sub btnHomeSaw2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeSaw2.Click
        Yas1.SMHome(mStroke2, False)

        If Stop_Button(0) Then
            Me.Enabled = True
            Exit Sub
        End If
        If SystemHalt Then
            Do Until SystemHalt = False
                SystemHalt = False
            Loop
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Homes mPusher with the same checks as the saw home handlers, also without a Try block.
    ''' </summary>
    Private Sub btnHomePusher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomePusher.Click
        Yas1.SMHome(mPusher, False)

        If Stop_Button(0) Then
            Me.Enabled = True
            Exit Sub
        End If
        If SystemHalt Then
            Do Until SystemHalt = False
                SystemHalt = False
            Loop
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Stores a new pusher jog speed as text and makes no move. The value is not checked here; it
    ''' is read through Val at the next pusher jog press.
    ''' </summary>
    Private Sub btnPusherVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusherVelocity.Click
        Try
            btnPusherVelocity.Enabled = False
            frmKeypad.sValue = Me.txtPusherVelocity.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            ' Unlike the Move handlers, the keypad result is written back whether or not it
            ' changed.
            Me.txtPusherVelocity.Text = frmKeypad.sValue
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
    ''' Stores the Saw 1 jog speed in txtVelocity1, which both mStroke jog buttons read on their
    ''' next press.
    ''' </summary>
    Private Sub btnVelocity1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVelocity1.Click
        Try
            btnVelocity1.Enabled = False
            frmKeypad.sValue = Me.txtVelocity1.Text

            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            Me.txtVelocity1.Text = frmKeypad.sValue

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
    ''' Stores the Saw 2 jog speed in txtVelocity2, read by both mStroke2 jog buttons; the Finally
    ''' block re-enables btnVelocity2.
    ''' </summary>
    Private Sub btnVelocity2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVelocity2.Click
        Try
            btnVelocity2.Enabled = False
            frmKeypad.sValue = Me.txtVelocity2.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            Me.txtVelocity2.Text = frmKeypad.sValue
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
End Class
