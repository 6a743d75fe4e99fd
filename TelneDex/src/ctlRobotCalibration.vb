' Declares the controls of a robot-calibration user control built on BaseUC, plus the private
' state kept alongside them. The controls include X/Y/Z text boxes with a button each for the
' front, back and top positions, a checked list of robot positions, chuck and crossing labels, a
' timer and a cancel button. Dispose releases the designer component container before handing off
' to the base class. The private state holds per-side flags, a position array, two motor-value
' strings and a recovery flag.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlRobotCalibration
    Inherits BaseUC

    ''' <summary>
    ''' The WithEvents control fields have no initializers, so they hold Nothing until
    ''' InitializeComponent runs; it has to be called before any control is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), not on the
            ' finalizer path. The Nothing check covers a control whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txt2BottomX As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents btnFront2 As Button
    Friend WithEvents btnBack2 As Button
    Friend WithEvents btnTop2 As Button
    Friend WithEvents txt2FrontZ As TextBox
    Friend WithEvents txt2FrontY As TextBox
    Friend WithEvents txt2FrontX As TextBox
    Friend WithEvents txt2BackZ As TextBox
    Friend WithEvents txt2BackY As TextBox
    Friend WithEvents txt2BackX As TextBox
    Friend WithEvents txt2TopZ As TextBox
    Friend WithEvents txt2TopY As TextBox
    Friend WithEvents txt2TopX As TextBox
    Friend WithEvents lstRobotPositions As CheckedListBox
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents lblRobotNextPosition As Label
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents btnRotationalOrgin As Button
    Friend WithEvents txtRotationalOrgin As TextBox
    Friend WithEvents lblRobotsLocation As Label
    Friend WithEvents txtRobotLocation As TextBox
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents lblToolClamped As Label
    Friend WithEvents lblSlidePosFrontBottom As Label
    Friend WithEvents lblJogInterval2 As Label
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents lblTopChuck As Label
    Friend WithEvents lblBTMChuck As Label
    Friend WithEvents lblFrontChuck As Label
    Friend WithEvents lblBackChuck As Label
    Friend WithEvents lblBTMCrossing As Label
    Friend WithEvents lblFrontCrossing As Label
    Friend WithEvents lblBackCrossing As Label
    Friend WithEvents lblTopCrossing As Label
    Friend WithEvents btnCancel As Button

    ''' <summary>
    ''' Each of the per-side and carousel Boolean flags starts as False.
    ''' </summary>
    Private TopFlag As Boolean = False
    Private BackFlag As Boolean = False
    Private BottomFlag As Boolean = False
    Private FrontFlag As Boolean = False
    Private TopEject As Boolean = False
    Private BackEject As Boolean = False
    Private BottomEject As Boolean = False
    Private FrontEject As Boolean = False
    Private CarouselFlag As Boolean = False
    ''' <summary>
    ''' VB array bounds give the upper index, so this holds 31 Singles, indexed 0 through 30.
    ''' </summary>
    Private RobotPositions(30) As Single

    Private AllMotorValues As String
    Private AllMotorValuesSaved As String

    Private BRobotRecovery As Boolean 'flag used to indicate that a dwell position after an E178 was reached or called for by the user.

End Class
