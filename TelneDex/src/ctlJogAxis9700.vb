Imports YaskawaControlsInterpolated
''' <summary>
''' ctlJogAxis
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlJogAxis9700
    Inherits TelneDex.BaseUC

    'Note, eventually we need to figure out a more dynamic way to let the user change the names of the axes on the UI. In the yaskawa class they're all named with 'axis', 'xaxis', 'yaxis', etc but the DB table [Calibrations] table has the name 'Bevel Angle', 'turn table' etc, this is the name being used to send to the 
    'ctlNumPadRozum. I have to draw a connection that lets us swap a DB name (saved legacy for each machine) with the name shown on the UI. 

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblRoller4Pos As System.Windows.Forms.TextBox
    Friend WithEvents btnRoller4Neg As System.Windows.Forms.Button
    Friend WithEvents lblRoller3Pos As System.Windows.Forms.TextBox
    Friend WithEvents lblRoller2Pos As System.Windows.Forms.TextBox
    Friend WithEvents btnRoller1Neg As System.Windows.Forms.Button
    Friend WithEvents btnRoller2Neg As System.Windows.Forms.Button
    Friend WithEvents btnRoller3Neg As System.Windows.Forms.Button
    Friend WithEvents btnRoller1Pos As System.Windows.Forms.Button
    Friend WithEvents btnRoller2Pos As System.Windows.Forms.Button
    Friend WithEvents btnRoller3Pos As System.Windows.Forms.Button
    Friend WithEvents btnRoller1Move As System.Windows.Forms.Button
    Friend WithEvents btnRoller2Move As System.Windows.Forms.Button
    Friend WithEvents btnRoller3Move As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblRoller1Pos As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnRoller4Move As System.Windows.Forms.Button
    Friend WithEvents btnRoller4Pos As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel24 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel25 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtRollerVelocity As System.Windows.Forms.TextBox
    Friend WithEvents btnRollerVelocity As System.Windows.Forms.Button
    Friend WithEvents btnHomeRollers As System.Windows.Forms.Button
    Friend WithEvents btnHomeBevelStroke As System.Windows.Forms.Button
    Friend WithEvents tabCarousel As System.Windows.Forms.TabPage
    Friend WithEvents btnHomeSaw As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel26 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtGripperVelocity As System.Windows.Forms.TextBox
    Friend WithEvents btnGripperVelocity As System.Windows.Forms.Button
    Friend WithEvents btnHomeGripper As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel27 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblGripperPos As System.Windows.Forms.TextBox
    Friend WithEvents btnGripperNeg As System.Windows.Forms.Button
    Friend WithEvents btnGripperPos As System.Windows.Forms.Button
    Friend WithEvents btnGripperMove As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnHomeCarousel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnMoveCarousel As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum, so it needs a conversion
    ''' before it is used where a Short or Single is expected.
    ''' </summary>
    Friend WithEvents numCarousel As System.Windows.Forms.NumericUpDown

#Region "Class Variables"
    ''' <summary>
    ''' The 36 is the upper bound, not the count, so this array has 37 slots, indices 0 through 36.
    ''' </summary>
    Private pos(36) As Single '0=X, 1=Y, Z..., 9=B, Etc, Yaskawa Classes are 1-8, so there's a gap. 
    Private speed As Single
    ''' <summary>
    ''' JogMotor and JogDir are both Short, so a motor number or direction beyond the Short range
    ''' (-32768 to 32767) cannot be stored in them.
    ''' </summary>
    Private JogMotor As Short, JogDir As Short
    Private MotorON As Boolean
    ''' <summary>
    ''' Boolean fields start as False, so every one of these selection flags begins unset.
    ''' </summary>
    Private topClicked As Boolean
    Private frontClicked As Boolean
    Private bottomClicked As Boolean
    Private backClicked As Boolean
    Private miterClicked As Boolean
    Private bevelClicked As Boolean
    Private bevelDriveClicked As Boolean
    ''' <summary>
    ''' These speeds start above zero so that a + or - click has a usable speed before the user
    ''' enters one.
    ''' </summary>
    Private angleVelocity As Single = 1 'Default value, necessary for +/- clicks
    Private strokeVelocity As Single = 1
    Private drillVelocity As Single = 1
    ''' <summary>
    ''' The pusher and gripper begin at 5, while every other speed field begins at 1.
    ''' </summary>
    Private pusherVelocity As Single = 5
    Private GripperVelocity As Single = 5
    Private bevelDriveRPM As Single = 1
    Private angleVelocityBevel As Single = 1
    Private strokeVelocityBevel As Single = 1
    Private tempVal As Single
#End Region

    ''' <summary>
    ''' Put any added setup after InitializeComponent; until that call runs, every WithEvents
    ''' control field is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the component list
        ' throws.
        Try
            ' components stays Nothing when the control holds no designer-managed components. When
            ' disposing is False, the call comes from the finalizer and other managed objects must
            ' not be touched, so they are skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
