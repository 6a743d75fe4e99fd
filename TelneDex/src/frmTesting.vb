' Declares the controls and private state of a Windows Forms window and provides its construction
' and disposal. The controls include buttons, text boxes, labels, JCS toggle switches, group
' boxes, a table layout panel, a combo box and a timer. The constructor runs InitializeComponent,
' which must create every one of these before any other code uses them. Dispose then releases the
' components container before handing off to the base Form. Because every control field is
' declared WithEvents, any method in this partial class with a Handles clause naming one of them
' stays wired even if that field is later given a new control instance.
Imports System.Threading
Imports System.ComponentModel
Imports YKND.MotoCom
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind with Handles clauses. Assigning a new Button to this
    ''' field unhooks the old instance's handlers and hooks the new one. Setting it to Nothing
    ''' leaves no handler attached.
    ''' </summary>
    Friend WithEvents btnHomePusher As System.Windows.Forms.Button
    Friend WithEvents btnHomeDrills As System.Windows.Forms.Button
    Friend WithEvents btnHomeSaw As System.Windows.Forms.Button
    Friend WithEvents btnTestPusher As System.Windows.Forms.Button
    ''' <summary>
    ''' Text boxes such as this one hold free text only. Any code that reads them as numbers must
    ''' parse the text itself and deal with empty or non-numeric input.
    ''' </summary>
    Friend WithEvents txtPusherQty As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtStrokeQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestStroke As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTopQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestTop As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAngleQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestAngle As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFrontQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestFront As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBottomQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestBottom As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBackQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestBack As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDrillsQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestAllDrills As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPlungerQty As System.Windows.Forms.TextBox
    Friend WithEvents btnPlunger As System.Windows.Forms.Button
    Friend WithEvents btnSawOiler As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFabOilerQty As System.Windows.Forms.TextBox
    Friend WithEvents btnFabOilers As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTopOilerQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTopOiler As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFrontOilerQty As System.Windows.Forms.TextBox
    Friend WithEvents btnFrontOiler As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtBottomOilerQty As System.Windows.Forms.TextBox
    Friend WithEvents btnBottomOiler As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtBackOilerQty As System.Windows.Forms.TextBox
    Friend WithEvents btnBackOiler As System.Windows.Forms.Button
    ''' <summary>
    ''' GroupBox1 is a plain container. Controls placed inside it are disposed with it when the form
    ''' is disposed, because a control disposes its child controls.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAngleAcc As System.Windows.Forms.TextBox
    Friend WithEvents btnAngleAcc As System.Windows.Forms.Button
    Friend WithEvents txtAngleVel As System.Windows.Forms.TextBox
    Friend WithEvents btnAngleVel As System.Windows.Forms.Button
    Friend WithEvents txtStrokeAcc As System.Windows.Forms.TextBox
    Friend WithEvents btnStrokeAcc As System.Windows.Forms.Button
    Friend WithEvents txtStrokeVel As System.Windows.Forms.TextBox
    Friend WithEvents btnStrokeVel As System.Windows.Forms.Button
    Friend WithEvents txtZAcc As System.Windows.Forms.TextBox
    Friend WithEvents btnZAcc As System.Windows.Forms.Button
    Friend WithEvents txtZVel As System.Windows.Forms.TextBox
    Friend WithEvents btnZVel As System.Windows.Forms.Button
    Friend WithEvents txtXYAcc As System.Windows.Forms.TextBox
    Friend WithEvents btnXYAcc As System.Windows.Forms.Button
    Friend WithEvents txtXYVel As System.Windows.Forms.TextBox
    Friend WithEvents btnXYVel As System.Windows.Forms.Button
    Friend WithEvents txtPusherAcc As System.Windows.Forms.TextBox
    Friend WithEvents btnPusherAcc As System.Windows.Forms.Button
    Friend WithEvents txtPusherVel As System.Windows.Forms.TextBox
    Friend WithEvents btnPusherVel As System.Windows.Forms.Button
    ''' <summary>
    ''' A TableLayoutPanel positions its children by row and column cells, so moving a control among
    ''' them means changing its cell rather than its Location.
    ''' </summary>
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBackRPM As System.Windows.Forms.Label
    Friend WithEvents btnBackDrill As System.Windows.Forms.Button
    Friend WithEvents txtBackDrill As System.Windows.Forms.TextBox
    Friend WithEvents btnTopDrill As System.Windows.Forms.Button
    Friend WithEvents btnFrontDrill As System.Windows.Forms.Button
    Friend WithEvents btnBottomDrill As System.Windows.Forms.Button
    Friend WithEvents txtTopDrill As System.Windows.Forms.TextBox
    Friend WithEvents lblTopRPM As System.Windows.Forms.Label
    Friend WithEvents lblFrontRPM As System.Windows.Forms.Label
    Friend WithEvents txtFrontDrill As System.Windows.Forms.TextBox
    Friend WithEvents lblBottomRPM As System.Windows.Forms.Label
    Friend WithEvents txtBottomDrill As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so a Tick handler can update
    ''' labels and text boxes directly without Invoke. However, a slow handler blocks the form while
    ''' it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtConveyorQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestConveyor As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtVClampQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestVClamps As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtHClampsQty As System.Windows.Forms.TextBox
    Friend WithEvents btnTestHClamps As System.Windows.Forms.Button
    ''' <summary>
    ''' JCS.ToggleSwitch comes from an external control library. Its events reach this class only
    ''' through the WithEvents binding, like the standard controls.
    ''' </summary>
    Friend WithEvents tsSkipPusherMoves As JCS.ToggleSwitch
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The labels ending in Count are ordinary Label controls. Their Text must be set from the UI
    ''' thread, or through Invoke when the change comes from another thread.
    ''' </summary>
    Friend WithEvents lblPusherCount As System.Windows.Forms.Label
    Friend WithEvents lblStrokeCount As System.Windows.Forms.Label
    Friend WithEvents lblAngleCount As System.Windows.Forms.Label
    Friend WithEvents lblTopCount As System.Windows.Forms.Label
    Friend WithEvents lblFrontCount As System.Windows.Forms.Label
    Friend WithEvents lblBottomCount As System.Windows.Forms.Label
    Friend WithEvents lblBackCount As System.Windows.Forms.Label
    Friend WithEvents lblAllDrillsCount As System.Windows.Forms.Label
    Friend WithEvents lblPlungerCount As System.Windows.Forms.Label
    Friend WithEvents lblTopOilerCount As System.Windows.Forms.Label
    Friend WithEvents lblFrontOilerCount As System.Windows.Forms.Label
    Friend WithEvents lblBotOilerCount As System.Windows.Forms.Label
    Friend WithEvents lblBackOilerCount As System.Windows.Forms.Label
    Friend WithEvents lblFabOilerCount As System.Windows.Forms.Label
    Friend WithEvents lblConveyorLiftCount As System.Windows.Forms.Label
    Friend WithEvents lblHClampsCount As System.Windows.Forms.Label
    Friend WithEvents lblVClampsCount As System.Windows.Forms.Label
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnConveyor As System.Windows.Forms.Button
    Friend WithEvents txtConveyorDisance As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' gbTestSettings is a GroupBox. Disabling or hiding it applies to every control placed inside
    ''' it, such as toggle switches.
    ''' </summary>
    Friend WithEvents gbTestSettings As System.Windows.Forms.GroupBox
    Friend WithEvents tsSkipRemovePart As JCS.ToggleSwitch
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tsSkipSawStroke As JCS.ToggleSwitch
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tsSkipEjectDrop As JCS.ToggleSwitch
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tsSkipAutoloader As JCS.ToggleSwitch
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tsAutoStartNextPart As JCS.ToggleSwitch
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tsTestRun As JCS.ToggleSwitch
    ''' <summary>
    ''' gbTorqueMove is a GroupBox. Any child controls it holds share its Enabled and Visible state
    ''' in the same way.
    ''' </summary>
    Friend WithEvents gbTorqueMove As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelTorqueMove As System.Windows.Forms.Button
    Friend WithEvents btnTorqueMove As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtTMPosition As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtTMTorqueVal As System.Windows.Forms.TextBox
    ''' <summary>
    ''' cbMotors is a ComboBox. Its SelectedIndex is -1 when nothing is selected, so code that maps
    ''' the selection to a number must handle that case.
    ''' </summary>
    Friend WithEvents cbMotors As System.Windows.Forms.ComboBox
    Friend WithEvents btnTMAutoTest As System.Windows.Forms.Button

    ''' <summary>
    ''' The three flags are private, so only code inside this class reads or writes them. bStopAll
    ''' starts False and iCurrentMotor starts at 0 by Visual Basic defaults. If they are written
    ''' from a thread other than the UI thread, their reads and writes are not synchronised by
    ''' anything shown here.
    ''' </summary>
    Private bStopAll As Boolean
    Private iCurrentMotor As Integer
    ''' <summary>
    ''' The explicit False matches the Boolean default. It makes the starting state of this flag
    ''' plain when reading the declaration.
    ''' </summary>
    Private bCancelTorque As Boolean = False

    ''' <summary>
    ''' InitializeComponent has to be the first call. Until it runs, every WithEvents control field
    ''' is Nothing, and touching one would throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if releasing the components container
        ' throws, so the window handle and child controls are still released.
        Try
            ' Disposing is False when the call comes from the finalizer. In that case managed
            ' objects such as the container must not be touched. The Nothing check covers a form
            ' whose designer code never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Calling the base Form's Dispose last releases the form's own resources and its child
            ' controls after the container has been cleaned up.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
