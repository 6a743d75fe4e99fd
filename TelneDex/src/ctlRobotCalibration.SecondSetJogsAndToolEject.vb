' Jogs individual slide axes and ejects or retracts spindle tools, while a timer shows whether
' each spindle chuck is clamped. Each jog click passes an axis name and a direction sign to
' Adjust_Slide_Position, then reads that axis back through Yas1.SMPosition into the matching text
' box, rounded to three decimals. While a move runs, the whole control is disabled and shows a
' wait cursor, and each handler restores both before reporting an error through
' SafelyDisplayError. The tool-eject buttons use their own BackColor as a two-state toggle between
' Yas1.EjectHSKSpindle and Yas1.RetractHSKSpindle around operator prompts. Spindle numbers match
' Timer1's clamp polling: 1 top, 2 bottom, 3 front, 4 back.
#Region "Imports"

Imports Google

Imports System.ComponentModel
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms

Imports YaskawaControlsVB.modInterpolatedMotion
Imports YaskawaControlsVB.modIntPolConst
Imports YaskawaControlsVB.modRapidConst
Imports YaskawaControlsVB.modMotionConst
Imports YaskawaControlsVB.modEncoderGroups
Imports YaskawaControlsVB.modNetwrkConst
Imports YaskawaControlsVB.modHSKConst

Imports TelneDex.clsDatabase
Imports TelneDex.clsCalteNixities
Imports TelneDex.modDbsNames
Imports TelneDex.modDbsUtils
Imports TelneDex.modImportExport
Imports TelneDex.modLayout
Imports TelneDex.modProcess
Imports TelneDex.modSlideUtils
Imports TelneDex.modSystemUtils
Imports TelneDex.modFenveTra
Imports TelneDex.modCalteNixs
Imports TelneDex.YEC_Mocon

#End Region

Partial Public Class ctlRobotCalibration
    Inherits BaseUC

    ''' <summary>
    ''' Jogs the FRONTZ slide in the plus direction and refreshes txtFrontZ. Every jog handler below
    ''' follows this same pattern and differs only in axis name, sign, position constant and target
    ''' text box. FRONT2Z_PLUS_32 sends the identical command but writes its readback to txt2FrontZ
    ''' instead.
    ''' </summary>
    Private Sub FrontZ_Plus_32_Click(sender As System.Object, e As System.EventArgs) Handles FrontZ_Plus_32.Click

        ' Any error raised by the move or the readback jumps to ErrHandler, so the control is
        ' re-enabled and the cursor reset even when the move fails.
        On Error GoTo ErrHandler
        Me.Cursor = Cursors.WaitCursor
        ' The control stays disabled until the move call and the position readback have both
        ' returned, which keeps the buttons greyed out during motion.
        Me.Enabled = False


        ' The axis is picked by a name string and the direction by a "+" or "-" string. The size
        ' of the step is decided inside Adjust_Slide_Position, not here.
        Call Adjust_Slide_Position("FRONTZ", "+")


        ' The position is read only after the move call returns, so the box shows what Yas1
        ' reports at that moment. "0.###" keeps at most three decimals and drops trailing zeros:
        ' 12.34567 shows as "12.346", 5 as "5" and 0.1 as "0.1".
        txtFrontZ.Text = Format(Yas1.SMPosition(mFZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

' The UI state is restored before the message is shown, and the handler then exits. No retry is
' made, and the text box keeps its previous value because the readback line was skipped.
ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Jogs BACKX in the minus direction and shows the readback in txtBackX. BACK2X_MINUS_32 moves
    ''' the same axis but writes to txt2BackX.
    ''' </summary>
    Private Sub BackX_Minus_32_Click(sender As System.Object, e As System.EventArgs) Handles BackX_Minus_32.Click

        On Error GoTo ErrHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BACKX", "-")


        ' The mBackX constant must stay paired with the "BACKX" name, or the box would show a
        ' different axis than the one that moved.
        txtBackX.Text = Format(Yas1.SMPosition(mBackX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKX in the plus direction and shows the readback in txtBackX. It is the plus twin of
    ''' BackX_Minus_32 and issues the same command as BACK2X_PLUS_32.
    ''' </summary>
    Private Sub BackX_Plus_32_Click(sender As System.Object, e As System.EventArgs) Handles BackX_Plus_32.Click

        On Error GoTo ErrHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BACKX", "+")

        txtBackX.Text = Format(Yas1.SMPosition(mBackX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKY in the minus direction and refreshes txtBackY from the mBackY position.
    ''' </summary>
    Private Sub BackY_Minus_32_Click(sender As System.Object, e As System.EventArgs) Handles BackY_Minus_32.Click

        On Error GoTo ErrHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BACKY", "-")

        txtBackY.Text = Format(Yas1.SMPosition(mBackY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKY in the plus direction and refreshes txtBackY. It issues the same command as
    ''' BACK2Y_PLUS_32, which updates txt2BackY instead.
    ''' </summary>
    Private Sub BackY_Plus_32_Click(sender As System.Object, e As System.EventArgs) Handles BackY_Plus_32.Click

        ' The error trap is set before the control is disabled, so a failure at any later step
        ' still reaches the restore code in ErrHandler.
        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BACKY", "+")

        txtBackY.Text = Format(Yas1.SMPosition(mBackY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKZ in the minus direction and refreshes txtBackZ from mBackZ.
    ''' </summary>
    Private Sub BackZ_Minus_32_Click(sender As System.Object, e As System.EventArgs) Handles BackZ_Minus_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BACKZ", "-")

        txtBackZ.Text = Format(Yas1.SMPosition(mBackZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKZ in the plus direction and refreshes txtBackZ from mBackZ.
    ''' </summary>
    Private Sub BackZ_Plus_32_Click(sender As System.Object, e As System.EventArgs) Handles BackZ_Plus_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BACKZ", "+")


        txtBackZ.Text = Format(Yas1.SMPosition(mBackZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs the TOPX slide in the minus direction and shows the mTX readback in txt2TopX.
    ''' </summary>
    Private Sub TOP2X_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles TOP2X_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("TOPX", "-")

        txt2TopX.Text = Format(Yas1.SMPosition(mTX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs TOPX in the plus direction and shows the mTX readback in txt2TopX.
    ''' </summary>
    Private Sub TOP2X_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles TOP2X_PLUS_32.Click

        On Error GoTo ErrHandler

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("TOPX", "+")


        ' Unlike most handlers here, the re-enable follows the readback with no gap, but the order
        ' is the same: update the box, then re-enable.
        txt2TopX.Text = Format(Yas1.SMPosition(mTX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs TOPY in the minus direction and shows the mTY readback in txt2TopY.
    ''' </summary>
    Private Sub TOP2Y_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles TOP2Y_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("TOPY", "-")


        txt2TopY.Text = Format(Yas1.SMPosition(mTY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs TOPY in the plus direction and shows the mTY readback in txt2TopY.
    ''' </summary>
    Private Sub TOP2Y_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles TOP2Y_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("TOPY", "+")


        txt2TopY.Text = Format(Yas1.SMPosition(mTY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs TOPZ in the minus direction and shows the mTZ readback in txt2TopZ.
    ''' </summary>
    Private Sub TOP2Z_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles TOP2Z_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("TOPZ", "-")


        txt2TopZ.Text = Format(Yas1.SMPosition(mTZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs TOPZ in the plus direction and shows the mTZ readback in txt2TopZ.
    ''' </summary>
    Private Sub TOP2Z_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles TOP2Z_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("TOPZ", "+")

        txt2TopZ.Text = Format(Yas1.SMPosition(mTZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs the BOTTOMX slide in the minus direction and shows the mBX readback in txt2BottomX.
    ''' </summary>
    Private Sub BOTTOM2X_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BOTTOM2X_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BOTTOMX", "-")


        txt2BottomX.Text = Format(Yas1.SMPosition(mBX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BOTTOMX in the plus direction and shows the mBX readback in txt2BottomX.
    ''' </summary>
    Private Sub BOTTOM2X_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BOTTOM2X_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BOTTOMX", "+")


        txt2BottomX.Text = Format(Yas1.SMPosition(mBX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BOTTOMY in the minus direction and shows the mBY readback in txt2BottomY.
    ''' </summary>
    Private Sub BOTTOM2Y_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BOTTOM2Y_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BOTTOMY", "-")

        txt2BottomY.Text = Format(Yas1.SMPosition(mBY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BOTTOMY in the plus direction and shows the mBY readback in txt2BottomY.
    ''' </summary>
    Private Sub BOTTOM2Y_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BOTTOM2Y_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BOTTOMY", "+")


        txt2BottomY.Text = Format(Yas1.SMPosition(mBY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BOTTOMZ in the minus direction and shows the mBZ readback in txt2BottomZ.
    ''' </summary>
    Private Sub BOTTOM2Z_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BOTTOM2Z_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BOTTOMZ", "-")


        txt2BottomZ.Text = Format(Yas1.SMPosition(mBZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BOTTOMZ in the plus direction and shows the mBZ readback in txt2BottomZ.
    ''' </summary>
    Private Sub BOTTOM2Z_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BOTTOM2Z_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BOTTOMZ", "+")


        txt2BottomZ.Text = Format(Yas1.SMPosition(mBZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs the FRONTX slide in the minus direction and shows the mFX readback in txt2FrontX.
    ''' </summary>
    Private Sub FRONT2X_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles FRONT2X_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("FRONTX", "-")


        txt2FrontX.Text = Format(Yas1.SMPosition(mFX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs FRONTX in the plus direction and shows the mFX readback in txt2FrontX.
    ''' </summary>
    Private Sub FRONT2X_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles FRONT2X_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("FRONTX", "+")


        txt2FrontX.Text = Format(Yas1.SMPosition(mFX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs FRONTY in the minus direction and shows the mFY readback in txt2FrontY.
    ''' </summary>
    Private Sub FRONT2Y_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles FRONT2Y_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("FRONTY", "-")

        txt2FrontY.Text = Format(Yas1.SMPosition(mFY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs FRONTY in the plus direction and shows the mFY readback in txt2FrontY.
    ''' </summary>
    Private Sub FRONT2Y_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles FRONT2Y_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("FRONTY", "+")


        txt2FrontY.Text = Format(Yas1.SMPosition(mFY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs FRONTZ in the minus direction and shows the readback in txt2FrontZ. txtFrontZ, which
    ''' FrontZ_Plus_32 writes, is not touched here.
    ''' </summary>
    Private Sub FRONT2Z_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles FRONT2Z_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("FRONTZ", "-")


        txt2FrontZ.Text = Format(Yas1.SMPosition(mFZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs FRONTZ in the plus direction. The command matches FrontZ_Plus_32, but the readback goes
    ''' to txt2FrontZ.
    ''' </summary>
    Private Sub FRONT2Z_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles FRONT2Z_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("FRONTZ", "+")


        txt2FrontZ.Text = Format(Yas1.SMPosition(mFZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs the BACKX slide in the minus direction and shows the mBackX readback in txt2BackX.
    ''' </summary>
    Private Sub BACK2X_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BACK2X_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BACKX", "-")


        txt2BackX.Text = Format(Yas1.SMPosition(mBackX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKX in the plus direction and shows the mBackX readback in txt2BackX.
    ''' </summary>
    Private Sub BACK2X_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BACK2X_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKX", "+")


        txt2BackX.Text = Format(Yas1.SMPosition(mBackX, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKY in the minus direction and shows the mBackY readback in txt2BackY.
    ''' </summary>
    Private Sub BACK2Y_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BACK2Y_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BACKY", "-")


        txt2BackY.Text = Format(Yas1.SMPosition(mBackY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKY in the plus direction and shows the mBackY readback in txt2BackY.
    ''' </summary>
    Private Sub BACK2Y_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BACK2Y_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        Call Adjust_Slide_Position("BACKY", "+")


        txt2BackY.Text = Format(Yas1.SMPosition(mBackY, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKZ in the minus direction and shows the mBackZ readback in txt2BackZ.
    ''' </summary>
    Private Sub BACK2Z_MINUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BACK2Z_MINUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKZ", "-")

        txt2BackZ.Text = Format(Yas1.SMPosition(mBackZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Jogs BACKZ in the plus direction and shows the mBackZ readback in txt2BackZ.
    ''' </summary>
    Private Sub BACK2Z_PLUS_32_Click(sender As System.Object, e As System.EventArgs) Handles BACK2Z_PLUS_32.Click

        On Error GoTo ErrHandler


        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKZ", "+")

        txt2BackZ.Text = Format(Yas1.SMPosition(mBackZ, False), "0.###")

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Polls the clamp state of all four spindles on every tick and paints each label green when
    ''' clamped and red when not. The labels are the only readback of real chuck state here, since
    ''' the eject buttons track state by colour alone.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        On Error GoTo ErrHandle
        ' Timer1 is switched off for the duration of the poll. It is switched back on both at the
        ' normal end and in ErrHandle, so polling resumes after a failed read.
        Timer1.Enabled = False

        '******************************** CHECK LOCKED ***************************
        If Yas1.HSKClamped(1) = True Then
            lblTopChuck.Text = "Top Chuck Locked"
            lblTopChuck.ForeColor = Color.Green
        Else
            lblTopChuck.Text = "Top Chuck Unlocked"
            lblTopChuck.ForeColor = Color.Red

        End If

        ' Index 3 is the front spindle and index 2 the bottom one. The labels are checked in the
        ' order 1, 3, 2, 4, but each index maps to the same spindle as in the eject handlers.
        If Yas1.HSKClamped(3) = True Then
            lblFrontChuck.Text = "Front Chuck Locked"
            lblFrontChuck.ForeColor = Color.Green
        Else
            lblFrontChuck.Text = "Front Chuck Unlocked"
            lblFrontChuck.ForeColor = Color.Red

        End If

        If Yas1.HSKClamped(2) = True Then
            lblBTMChuck.Text = "Bottom Chuck Locked"
            lblBTMChuck.ForeColor = Color.Green
        Else
            lblBTMChuck.Text = "Bottom Chuck Unlocked"
            lblBTMChuck.ForeColor = Color.Red
        End If

        ' Index 4 is the back spindle, matching btnBackToolEject.
        If Yas1.HSKClamped(4) = True Then
            lblBackChuck.Text = "Back Chuck Locked"
            lblBackChuck.ForeColor = Color.Green
        Else
            lblBackChuck.Text = "Back Chuck Unlocked"
            lblBackChuck.ForeColor = Color.Red
        End If

        Timer1.Enabled = True
        Exit Sub

' Errors are dropped with no message, because the timer is restarted and a message on every tick
' would repeat for as long as the fault lasted. Labels keep whatever text they had before the
' failed read.
ErrHandle:
        Timer1.Enabled = True
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Toggles the top spindle between ejected and retracted. The button's BackColor is the only
    ''' record of which state it is in: DimGray means retracted and Green means ejected. Any other
    ''' colour matches neither branch, and the click then only flashes the wait cursor.
    ''' </summary>
    Private Sub btnTopToolEject_Click(sender As System.Object, e As System.EventArgs) Handles btnTopToolEject.Click

        On Error GoTo ErrHandler

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' From DimGray, the operator prompt comes first, the colour flips to Green, and only then
        ' is EjectHSKSpindle(1) sent. If that call raises, ErrHandler restores the UI but the
        ' button stays Green, so the next click will retract.
        If btnTopToolEject.BackColor = Color.DimGray Then
            CALTENIX.OptOK("Please remove the Chuck from the Top Spindle", False, 0)
            btnTopToolEject.BackColor = Color.Green

            Yas1.EjectHSKSpindle(1)
        ElseIf btnTopToolEject.BackColor = Color.Green Then
            Yas1.RetractHSKSpindle(1)

            btnTopToolEject.BackColor = Color.DimGray
            CALTENIX.OptOK("Place Chuck Back into Top Drill and Check Its Locked Properly", False, 0)

        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same two-state toggle as the top button, driving spindle 2, which Timer1 reports on
    ''' lblBTMChuck.
    ''' </summary>
    Private Sub btnBtmToolEject_Click(sender As System.Object, e As System.EventArgs) Handles btnBtmToolEject.Click

        On Error GoTo ErrHandler

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' A DimGray button means retracted: prompt, mark Green, then eject spindle 2.
        If btnBtmToolEject.BackColor = Color.DimGray Then
            CALTENIX.OptOK("Please remove the Chuck from the Bottom Spindle", False, 0)
            btnBtmToolEject.BackColor = Color.Green

            Yas1.EjectHSKSpindle(2)
        ElseIf btnBtmToolEject.BackColor = Color.Green Then
            Yas1.RetractHSKSpindle(2)

            btnBtmToolEject.BackColor = Color.DimGray
            CALTENIX.OptOK("Place Chuck Back into Bottom Drill and Check Its Locked Properly", False, 0)

        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same two-state toggle, driving spindle 3, the front spindle shown on lblFrontChuck.
    ''' </summary>
    Private Sub btnFNTToolEject_Click(sender As System.Object, e As System.EventArgs) Handles btnFNTToolEject.Click

        On Error GoTo ErrHandler

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' The colour is set to Green before EjectHSKSpindle(3) runs, so an error from that call
        ' still leaves the button reading as ejected.
        If btnFNTToolEject.BackColor = Color.DimGray Then
            CALTENIX.OptOK("Please remove the Chuck from the Front Spindle", False, 0)
            btnFNTToolEject.BackColor = Color.Green

            Yas1.EjectHSKSpindle(3)
        ElseIf btnFNTToolEject.BackColor = Color.Green Then
            Yas1.RetractHSKSpindle(3)

            btnFNTToolEject.BackColor = Color.DimGray
            CALTENIX.OptOK("Place Chuck Back into Front Drill and Check Its Locked Properly", False, 0)

        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same two-state toggle, driving spindle 4, the back spindle shown on lblBackChuck.
    ''' </summary>
    Private Sub btnBackToolEject_Click(sender As System.Object, e As System.EventArgs) Handles btnBackToolEject.Click

        On Error GoTo ErrHandler

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' A DimGray button means retracted: prompt, mark Green, then eject spindle 4.
        If btnBackToolEject.BackColor = Color.DimGray Then
            CALTENIX.OptOK("Please remove the Chuck from the Back Spindle", False, 0)
            btnBackToolEject.BackColor = Color.Green

            Yas1.EjectHSKSpindle(4)
        ElseIf btnBackToolEject.BackColor = Color.Green Then

            btnBackToolEject.BackColor = Color.DimGray
            CALTENIX.OptOK("Place Chuck Back into Back Drill and Check Its Locked Properly", False, 0)
            Yas1.RetractHSKSpindle(4)


        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
