' Partial user control, derived from BaseUC, that declares the designer-placed controls for
' several jog panels and the shared state that jog handlers in other parts of the class read and
' change. Because each control is declared WithEvents, any part of the class can handle its events
' with Handles clauses. The constructor builds the controls, and Dispose releases them. Position,
' speed, motor selection, direction, click flags and per-axis velocities live here as plain
' fields, so every part of the partial class shares one copy per control instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlJogAxis1400
    Inherits BaseUC

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picFab As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtPusherVelocity As System.Windows.Forms.TextBox
    Friend WithEvents btnPusherVelocity As System.Windows.Forms.Button
    Friend WithEvents picSaw As System.Windows.Forms.PictureBox

    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnBevelDrive As System.Windows.Forms.Button
    Friend WithEvents btnBevelRPM As System.Windows.Forms.Button
    Friend WithEvents txtBevelRPM As System.Windows.Forms.TextBox
    Friend WithEvents btnDrillVelocity As System.Windows.Forms.Button
    Friend WithEvents txtDrillVelocity As System.Windows.Forms.TextBox
    Friend WithEvents btnEnableBevel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMiterSaw As System.Windows.Forms.Button
    Friend WithEvents btnBevelSaw As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblStroke As System.Windows.Forms.Label
    Friend WithEvents btnStrokeNeg As System.Windows.Forms.Button
    ''' <summary>
    ''' Although the name starts with lbl, this is a TextBox, so code that uses it gets TextBox
    ''' members such as editable Text.
    ''' </summary>
    Friend WithEvents lblStrokePos As System.Windows.Forms.TextBox
    Friend WithEvents btnStrokePos As System.Windows.Forms.Button
    Friend WithEvents btnStrokeMove As System.Windows.Forms.Button
    Friend WithEvents btnClampsOn As System.Windows.Forms.Button
    Friend WithEvents btnVelocityStroke As System.Windows.Forms.Button
    Friend WithEvents txtVelocityStroke As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtGripperVelocity As System.Windows.Forms.TextBox
    Friend WithEvents btnGripperVelocity As System.Windows.Forms.Button
    Friend WithEvents btnHomeGripper As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' This is also a TextBox despite its lbl prefix.
    ''' </summary>
    Friend WithEvents lblGripperPos As System.Windows.Forms.TextBox
    Friend WithEvents btnGripperNeg As System.Windows.Forms.Button
    Friend WithEvents btnGripperPos As System.Windows.Forms.Button
    Friend WithEvents btnGripperMove As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnHomeSaw As System.Windows.Forms.Button
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents TableLayoutPanel19 As TableLayoutPanel
    Friend WithEvents btnHomeDrills As Button
    Friend WithEvents chkReSetOrigins As CheckBox

    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 31 values, indexed 0 through 30.
    ''' </summary>
    Dim pos(30) As Single
    Dim speed As Single
    ''' <summary>
    ''' Both fields are Short and start at 0 until a handler sets them.
    ''' </summary>
    Dim JogMotor, JogDir As Short
    Dim MotorON As Boolean
    ''' <summary>
    ''' These flags start False and hold which button was pressed until something resets them.
    ''' </summary>
    Dim topClicked, frontClicked, bottomClicked, backClicked As Boolean
    Dim miterClicked, bevelClicked, bevelDriveClicked As Boolean
    ''' <summary>
    ''' These velocity defaults apply until a handler changes them. Pusher and gripper start at 3,
    ''' and the other axes start at 1.
    ''' </summary>
    Dim angleVelocity As Single = 1
    Dim strokeVelocity As Single = 1
    Dim drillVelocity As Single = 1
    Dim pusherVelocity As Single = 3
    Dim bevelDriveRPM As Single = 1
    Dim GripperVelocity As Single = 3
    Private tempVal As Single

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents field above is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base control is always disposed, even if disposing the
        ' component container throws.
        Try
            ' The components container stays Nothing when no designer component needed one, so the
            ' check skips the call in that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
