' A designer-style partial class for a user control built on BaseUC, declaring a grid, saw and fab
' movement buttons, a pusher-position entry, part dimension fields, and one tooling group for each
' face (top, front, back and bottom), each with chuck and tool combo boxes plus diameter, length,
' collet, RPM, feed, step RPM and step feed text boxes. It also holds five DataView fields, a
' public thread list, four thread fields and a Windows Forms timer as shared state for the rest of
' the class. The constructor's call to InitializeComponent must come before any code that touches
' the controls. Dispose releases the component container and then always passes the call to the
' base class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlFabTestNew
    Inherits BaseUC

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is WithEvents, so Handles clauses in other parts of the class bind to
    ''' whatever instance the field holds. Assigning a new control to a field moves those handlers
    ''' to it. Friend access lets other code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ctlBackButton2 As TelneDex.ctlBackButton
    Friend WithEvents ctlMainMenuButton2 As TelneDex.ctlMainMenuButton
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' fg1 is a C1FlexGrid from the C1FlexGrid library, not a standard Windows Forms grid, so code
    ''' that fills or reads it uses that library's row and column API.
    ''' </summary>
    Friend WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btnHSawOut As System.Windows.Forms.Button
    Friend WithEvents btnHSawIn As System.Windows.Forms.Button
    Friend WithEvents btnHFabOut As System.Windows.Forms.Button
    Friend WithEvents btnHFabIn As System.Windows.Forms.Button
    Friend WithEvents btnFunctionsFabPart As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnPusherPos As System.Windows.Forms.Button
    Friend WithEvents txtPusherPos As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnSelectPart As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtIPlaneBack As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtIPlaneFront As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIPlaneTop As System.Windows.Forms.TextBox
    Friend WithEvents txtIPlaneBottom As System.Windows.Forms.TextBox
    Friend WithEvents txtPartNumber As System.Windows.Forms.TextBox
    Friend WithEvents picDie As System.Windows.Forms.PictureBox
    Friend WithEvents panFenceSideLabel As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpTop As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The top, front, back and bottom groups each declare the same set of fields: chuck and tool
    ''' combo boxes, then diameter, length, collet, RPM, feed, step RPM and step feed text boxes. A
    ''' change to one face's set usually has to be repeated for the other three.
    ''' </summary>
    Friend WithEvents cboChuckTOP As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboToolTop As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDIATOP As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtLengthTOP As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtColletTOP As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tlpFront As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Front face group, laid out in tlpFront with the same fields as the top group.
    ''' </summary>
    Friend WithEvents cboChuckFront As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cboToolFront As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtDiaFront As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtLengthFront As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtColletFront As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtRPMFront As System.Windows.Forms.TextBox
    Friend WithEvents txtFeedFront As System.Windows.Forms.TextBox
    Friend WithEvents txtStepRPMFront As System.Windows.Forms.TextBox
    Friend WithEvents txtStepFeedFront As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtRPMTop As System.Windows.Forms.TextBox
    Friend WithEvents txtFeedTop As System.Windows.Forms.TextBox
    Friend WithEvents txtStepRPMTop As System.Windows.Forms.TextBox
    Friend WithEvents txtStepFeedTop As System.Windows.Forms.TextBox
    Friend WithEvents tlpBack As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Back face group, laid out in tlpBack with the same fields as the other faces.
    ''' </summary>
    Friend WithEvents cboChuckBack As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cboToolBack As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtDiaBack As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtLengthBack As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtColletBack As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtRPMBack As System.Windows.Forms.TextBox
    Friend WithEvents txtFeedBack As System.Windows.Forms.TextBox
    Friend WithEvents txtStepRPMBack As System.Windows.Forms.TextBox
    Friend WithEvents txtStepFeedBack As System.Windows.Forms.TextBox
    Friend WithEvents tlpBottom As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Bottom face group, laid out in tlpBottom and completing the four matching face sets.
    ''' </summary>
    Friend WithEvents cboChuckBottom As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cboToolBottom As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtDiaBottom As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtLengthBottom As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtColletBottom As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtRPMBottom As System.Windows.Forms.TextBox
    Friend WithEvents txtFeedBottom As System.Windows.Forms.TextBox
    Friend WithEvents txtStepRPMBottom As System.Windows.Forms.TextBox
    Friend WithEvents txtStepFeedBottom As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnVFabIn As System.Windows.Forms.Button
    Friend WithEvents btnVFabOut As System.Windows.Forms.Button
    Friend WithEvents btnVSawOut As System.Windows.Forms.Button
    Friend WithEvents btnVSawIn As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkKeepClampsOn As System.Windows.Forms.CheckBox
    Friend WithEvents chkPosFromDrills As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A Windows Forms Timer raises its Tick event on the UI thread, so a Tick handler can update
    ''' these controls without Invoke. While one Tick handler is running, no other Tick is raised.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnCutTest As System.Windows.Forms.Button
    Friend WithEvents chkOil As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These five views have no initial value, so each stays Nothing until it is assigned. A
    ''' DataView reads the rows of its underlying DataTable without copying them, so edits made
    ''' through a view show up in that table.
    ''' </summary>
    Private dvFabs As DataView
    Private dvTopFabs As DataView
    Private dvFrontFabs As DataView
    Private dvBottomFabs As DataView
    Private dvBackFabs As DataView
    ''' <summary>
    ''' FabThreads is created with the instance, so it is never Nothing on a new control. List(Of T)
    ''' is not thread-safe, so adding or removing entries from several threads at once needs outside
    ''' locking. Any thread held here must not touch the controls above directly; Windows Forms
    ''' controls must be updated on their UI thread through Invoke or BeginInvoke.
    ''' </summary>
    Public FabThreads As New List(Of Threading.Thread)
    ''' <summary>
    ''' t1 to t4 stay Nothing until a thread is assigned. Dispose below does not stop or join them,
    ''' or any thread in FabThreads.
    ''' </summary>
    Private t1 As Threading.Thread
    Private t2 As Threading.Thread
    Private t3 As Threading.Thread
    Private t4 As Threading.Thread

    ''' <summary>
    ''' The control fields are declared without New and stay Nothing until InitializeComponent
    ''' creates them, so any code added to this constructor that uses a control must come after this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try and Finally make sure the base class Dispose still runs when disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, and other managed objects
            ' must not be touched then. components is Nothing when no designer component needed a
            ' container, which makes the null check necessary.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Dispose runs on both the disposing and the finalizing paths. It lets BaseUC
            ' and the Windows Forms base classes release their own resources, including the window
            ' handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
