' Designer-generated half of a user control built on BaseUC. It declares the control's child
' controls and the field state next to them. It also overrides Dispose so the designer's component
' container is released before the base control. The constructor must build the controls before
' any of them can be used. The WithEvents fields let Handles clauses wire event handlers as soon
' as each field is assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlIOTesting32
    Inherits TelneDex.BaseUC

    ''' <summary>
    ''' InitializeComponent must run here; until it does, every WithEvents field below is Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class still disposes itself even if releasing the
        ' component container throws.
        Try
            ' Components are released only on an explicit Dispose call, not from a finalizer pass;
            ' the null check covers the case where no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    ''' <summary>
    ''' This is a Windows Forms timer, so its Tick handler runs on the UI thread and can touch these
    ''' controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnOUTPUT17 As Button
    Friend WithEvents btnOUTPUT18 As Button
    Friend WithEvents btnOUTPUT19 As Button
    Friend WithEvents btnOUTPUT20 As Button
    Friend WithEvents btnOUTPUT21 As Button
    Friend WithEvents btnOUTPUT22 As Button
    Friend WithEvents btnOUTPUT23 As Button
    Friend WithEvents btnOUTPUT24 As Button
    Friend WithEvents btnBackDrill As Button
    Friend WithEvents txtBackDrill As TextBox
    Friend WithEvents btnMiterSaw As Button
    Friend WithEvents txtMiterRPM As TextBox
    Friend WithEvents lblTopRPM As Label
    Friend WithEvents lblFrontRPM As Label
    Friend WithEvents lblBottomRPM As Label
    Friend WithEvents lblBackRPM As Label
    Friend WithEvents lblMiterRPM As Label
    Friend WithEvents btnBevel As Button
    Friend WithEvents txtBevel As TextBox
    Friend WithEvents lblBevelRPM As Label
    Friend WithEvents btnOUTPUT25 As Button
    Friend WithEvents btnOUTPUT26 As Button
    Friend WithEvents btnOUTPUT27 As Button
    Friend WithEvents btnOUTPUT28 As Button
    Friend WithEvents btnOUTPUT29 As Button
    Friend WithEvents btnOUTPUT30 As Button
    Friend WithEvents btnOUTPUT31 As Button
    Friend WithEvents btnOUTPUT32 As Button
    Friend WithEvents lblSpindleTempTop As Label
    Friend WithEvents btnWarmUpDrills As Button
    Friend WithEvents lblSpindleTempFront As Label
    Friend WithEvents lblSpindleTempBottom As Label
    Friend WithEvents lblSpindleTempBack As Label
    Friend WithEvents btnINPUT16 As Button
    Friend WithEvents btnINPUT17 As Button
    Friend WithEvents btnINPUT18 As Button
    Friend WithEvents btnINPUT19 As Button
    Friend WithEvents btnINPUT20 As Button
    Friend WithEvents btnINPUT21 As Button
    Friend WithEvents btnINPUT22 As Button
    Friend WithEvents btnINPUT23 As Button
    Friend WithEvents btnINPUT31 As Button
    Friend WithEvents btnINPUT24 As Button
    Friend WithEvents btnINPUT30 As Button
    Friend WithEvents btnINPUT29 As Button
    Friend WithEvents btnINPUT28 As Button
    Friend WithEvents btnINPUT27 As Button
    Friend WithEvents btnINPUT26 As Button
    Friend WithEvents btnINPUT25 As Button

    ''' <summary>
    ''' A class-level Dim is Private, so these flags start out False and are visible only inside
    ''' this class.
    ''' </summary>
    Dim D1on As Boolean
    Dim D2on As Boolean
    Dim D3on As Boolean
    Dim D4on As Boolean
    ''' <summary>
    ''' Starts at zero when the control is constructed.
    ''' </summary>
    Dim iTemperatureCount As Integer

End Class
