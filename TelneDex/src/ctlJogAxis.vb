' Declares the designer-built jog screen, a BaseUC with two parallel groups of X, Y and Z controls
' (Fnt and Btm), each axis with negative, positive and move buttons and a position text box. It
' also holds a pusher position box, navigation buttons, a jog timer and an origin-reset checkbox.
' Private fields keep jog state beside these controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlJogAxis
    Inherits BaseUC

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so handlers bound with Handles clauses follow whatever
    ''' object the field holds, and reassigning a field rewires them.
    ''' </summary>
    Friend WithEvents btnHomeSaw As Button
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents lblFntZpos As TextBox
    Friend WithEvents lblFntYpos As TextBox
    Friend WithEvents btnFntXneg As Button
    Friend WithEvents btnFntYneg As Button
    Friend WithEvents btnFntZneg As Button
    Friend WithEvents btnFntXpos As Button
    Friend WithEvents btnFntYpos As Button
    Friend WithEvents btnFntZpos As Button
    Friend WithEvents btnFntXmove As Button
    Friend WithEvents btnFntYmove As Button
    Friend WithEvents btnFntZmove As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblFntXpos As TextBox
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents lblBtnYpos As TextBox
    Friend WithEvents btnBtmXneg As Button
    Friend WithEvents btnBtmYneg As Button
    Friend WithEvents btnBtmZneg As Button
    Friend WithEvents btnBtmXpos As Button
    Friend WithEvents btnBtmYpos As Button
    Friend WithEvents btnBtmZpos As Button
    Friend WithEvents btnBtmXmove As Button
    Friend WithEvents btnBtmYmove As Button
    Friend WithEvents btnBtmZmove As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents lblBtnXpos As TextBox
    Friend WithEvents lblBtnZpos As TextBox
    Friend WithEvents lblPusherPos As TextBox
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents tmrJog As Timer
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents chkReSetOrigins As CheckBox

    ''' <summary>
    ''' In Visual Basic the bound is the upper index, so this array holds 22 values, indices 0
    ''' through 21.
    ''' </summary>
    Dim pos(21) As Single
    Dim speed As Single
    Dim JogMotor As Int16
    Dim JogDir As Int16
    Dim MotorON As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs if disposing the component list
        ' throws.
        Try
            ' AndAlso skips the null check when disposing is False, so managed components are
            ' released only on an explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
