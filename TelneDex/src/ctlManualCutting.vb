<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlManualCutting
    Inherits BaseUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class is still disposed even if disposing the component
        ' container throws.
        Try
            ' disposing is False when called from the finalizer, and then managed components must
            ' not be touched. components stays Nothing until InitializeComponent assigns it, so it
            ' is checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must run on every path so that the base control releases its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This is a Windows Forms timer, so its Tick handlers run on the UI thread and can update
    ''' controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label9 As Label
    Friend WithEvents TableLayoutPanelTTrim As TableLayoutPanel
    Friend WithEvents txtTTrim As TextBox
    Friend WithEvents btnTTrim As Button
    Friend WithEvents TableLayoutPanelLTrim As TableLayoutPanel
    Friend WithEvents txtLTrim As TextBox
    Friend WithEvents btnLTrim As Button
    Friend WithEvents txtBarcode As TextBox
    Friend WithEvents btnClear As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents pnlStatusBar As Panel
    Friend WithEvents lblStatusBar As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtMeasuredLength As TextBox
    Friend WithEvents TableLayoutPanelTrail As TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents Label12 As Label
    Friend WithEvents cboTrailType As ComboBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label10 As Label
    Friend WithEvents cboLeadType As ComboBox
    Friend WithEvents txtBevelFeed As TextBox
    Friend WithEvents btnBevelFeed As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents lblRecut As Label
    Friend WithEvents tsRecut As JCS.ToggleSwitch
    Friend WithEvents btnMiterFeed As Button
    Friend WithEvents txtMiterFeed As TextBox
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents btnCutSteps As Button
    Friend WithEvents txtCutSteps As TextBox
    Friend WithEvents lblUseUnloader As Label
    Friend WithEvents toggleUseUnloader As JCS.ToggleSwitch

    ''' <summary>
    ''' These working values are Single, while the dPrev fields below are Double. Comparing the two
    ''' types directly can show differences that come only from rounding.
    ''' </summary>
    Private LastPosition As Single
    Private LastAngle As Single
    Private LastStkLen As Single
    Private ReqLen As Single
    Private SawStop As Boolean


    Private Langle As Single
    Private Tangle As Single
    Private MKerf As Single
    Private LeadAdd As Single
    Private TrailAdd As Single
    Private AdvanceToLead As Boolean    'Flag to indicate customer entered DEPTH value and ACCUMULATED DEPTH > 0
    Private MeasuredLength As Single    'Length of previous part
    Private PrevTAngle As Single        'Used to determine when to trim with new angle
    Private PrevTAdd As Single
    Private PrevTKerf As Single
    Private JustTrimed As Boolean
    Private Turned As Boolean
    Private Advanced As Boolean
    Private BevelCut As Boolean         'Indicates BEVEL OK clicked
    Private MiterCut As Boolean         'Indicate MITER OK clicked
    Private Ready2Cut As Boolean        'Indicates either Bevel or Miter material selected from GRID
    Private BlockCut As Boolean         'Set either bevel or miter cut activation here if attempted.  It can not be used until ready

    ''' <summary>
    ''' A Dim at class level is Private, and this flag starts as False.
    ''' </summary>
    Dim USING_AUTOLOADER_2 As Boolean

    ''' <summary>
    ''' Field initializers run before the body of New, so this is already True while
    ''' InitializeComponent sets initial control values and raises change events.
    ''' </summary>
    Private bLoading As Boolean = True
    Private bCancelStart As Boolean = False

    Private Oil As Boolean

    ''' <summary>
    ''' These Double fields start at 0 until they are first assigned.
    ''' </summary>
    Private dPrevCutLen As Double
    Private dPrevStockLen As Double
    Private dPrevLAngle As Double
    Private dPrevTAngle As Double
    Private dPrevHeight As Double
    Private dPrevDepth As Double
    Private dPrevSawFeed As Double
    Private dPrevRepeat As Double
    Private dPrevLTrim As Double
    Private dPrevTTrim As Double

    Private AUTOLOADER_FAILED As Boolean

    Private currentPartLength As Single    'Length of part after completing first cut (Saw has been cut off) - In Adv mode, Next length
    Private newStockLength As Single       'Length of material in the clamp

    Private bReCutBlock As Boolean         'Used when recut shortens stock length
    Private CutOffset As Double

    ''' <summary>
    ''' This public field can be set by any caller and is 0 until it is assigned.
    ''' </summary>
    Public CutlistID As Integer

    ''' <summary>
    ''' A public parameterless constructor is required for the designer to create this control.
    ''' InitializeComponent must be called here, or every control field above stays Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
