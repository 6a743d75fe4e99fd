' Declares the designer-managed half of a WinForms user control derived from BaseUC that shows
' four matching tool-station groups (top, front, bottom and back). Each group has HSK chuck and
' tool name combo boxes, diameter, length and collet text boxes, edit, load and OK buttons, a
' picture box and an on/off toggle switch. The constructor builds the controls through
' InitializeComponent, and Dispose releases the designer's component container before handing off
' to the base class. The globals region adds per-station loading flags, selected and previous tool
' names, change flags, two data views and a stopwatch, all private except ToolToEdit.
Imports TelneDex.FunctionModule
Imports TelneDex.clsMDMDatasetTableAdapters
Imports JCS


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ctlFab4LoadToolsNew

    Inherits BaseUC
#Region " Component Designer-generated code "

    ''' <summary>
    ''' Field initializers in this class, such as the stopwatch and ToolToEdit, run before this
    ''' body. The WithEvents control fields below stay Nothing until they are assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose still runs if disposing the container throws, so
        ' the base control always gets to release its own resources.
        Try
            ' The container is disposed only on the explicit disposal path, where disposing is
            ' True. The Nothing check covers a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The disposing flag is passed through unchanged, so the base class makes the same
            ' explicit-versus-finalizer decision.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Bottom-station input group, made of the chuck and tool name pickers, the diameter, length
    ''' and collet boxes and an edit button. The top, front and back groups further down repeat this
    ''' set with their own name suffixes.
    ''' </summary>
    Friend WithEvents tlpBottom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtColletBOTTOM As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtLengthBOTTOM As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtDIABOTTOM As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents cboToolNameBOTTOM As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents cboHSKChuckBOTTOM As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents btnEditBottom As System.Windows.Forms.Button
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The main-menu and back buttons are project control types rather than plain Buttons.
    ''' </summary>
    Friend WithEvents btnMainMenu As TelneDex.ctlMainMenuButton
    Friend WithEvents btnBack As TelneDex.ctlBackButton
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPartsLibrary As System.Windows.Forms.Button
    ''' <summary>
    ''' Saw feed has a text box paired with a button. The bevel and miter feeds declared later
    ''' follow the same pairing.
    ''' </summary>
    Friend WithEvents txtSawFeed As System.Windows.Forms.TextBox
    Friend WithEvents btnSawFeed As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents fgUniqueFabs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpTop As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtColletTOP As System.Windows.Forms.TextBox
    Friend WithEvents txtLengthTOP As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDIATOP As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboToolNameTOP As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboHSKChuckTOP As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnEditTop As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each station pairs a picture box with a JCS toggle switch and its own load and OK buttons.
    ''' The top station's buttons and switch are declared near the end of this list.
    ''' </summary>
    Friend WithEvents picTop As System.Windows.Forms.PictureBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btnLoadBottom As System.Windows.Forms.Button
    Friend WithEvents btnOkBottom As System.Windows.Forms.Button
    Friend WithEvents picBOTTOM As System.Windows.Forms.PictureBox
    Friend WithEvents tsBottomOnOff As JCS.ToggleSwitch
    Friend WithEvents btnLoadFront As System.Windows.Forms.Button
    Friend WithEvents btnOkFront As System.Windows.Forms.Button
    Friend WithEvents picFRONT As System.Windows.Forms.PictureBox
    Friend WithEvents tsFrontOnOff As JCS.ToggleSwitch
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btnLoadBack As System.Windows.Forms.Button
    Friend WithEvents btnOKBack As System.Windows.Forms.Button
    Friend WithEvents picBack As System.Windows.Forms.PictureBox
    Friend WithEvents tsBackOnOff As JCS.ToggleSwitch
    Friend WithEvents tlpBack As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtColletBack As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLengthBack As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDiaBack As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboToolNameBack As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboHSKChuckBack As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnEditBack As System.Windows.Forms.Button
    Friend WithEvents tlpFront As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtColletFRONT As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtLengthFRONT As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtDIAFRONT As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboToolNameFRONT As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cboHSKChuckFRONT As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnEditFront As System.Windows.Forms.Button
    Friend WithEvents btnLoadTop As System.Windows.Forms.Button
    Friend WithEvents btnOkTop As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component can supply hover text for any number of controls on this surface.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsTopOnOff As JCS.ToggleSwitch
    Friend WithEvents btnBevelFeed As System.Windows.Forms.Button
    Friend WithEvents txtBevelFeed As System.Windows.Forms.TextBox
    Friend WithEvents btnMiterFeed As System.Windows.Forms.Button
    Friend WithEvents txtMiterFeed As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A WinForms Timer raises Tick on the UI thread, so a handler for it can read and change these
    ''' controls without marshalling.
    ''' </summary>
    Friend WithEvents tmrAutoSelectPart As System.Windows.Forms.Timer
    Friend WithEvents btnCarousel As System.Windows.Forms.Button


#End Region
#Region "GLOBALS"


    ''' <summary>
    ''' The globals region holds Boolean fields. Unless they are initialised, they start False by
    ''' language default.
    ''' </summary>
    Private UpdateDrills As Boolean
    Private Editing As Boolean 'editing toolnumber

    Private ToolsUpdated As Boolean
    Private bLoading As Boolean

    ''' <summary>
    ''' Per-station loading flags, one each for top, front, bottom and back, matching the four input
    ''' groups above.
    ''' </summary>
    Private bLoadingToolTOP As Boolean
    Private bLoadingToolFRONT As Boolean
    Private bLoadingToolBOTTOM As Boolean
    Private bLoadingToolBack As Boolean

    ''' <summary>
    ''' Selected tool names start as Nothing, not as an empty string. VB's = operator treats Nothing
    ''' and "" as equal, but IsNothing and String.IsNullOrEmpty distinguish them differently, so
    ''' pick the test with care.
    ''' </summary>
    Private SelectedToolTOP As String
    Private SelectedToolFRONT As String
    Private SelectedToolBOTTOM As String
    Private SelectedToolBack As String

    ''' <summary>
    ''' The explicit False is the same value the Boolean default would give.
    ''' </summary>
    Private bLoadingScreenData As Boolean = False

    ''' <summary>
    ''' Per-station flags, again one per station, all explicitly False at construction.
    ''' </summary>
    Private bTopHasFabs As Boolean = False
    Private bFrontHasFabs As Boolean = False
    Private bBottomHasFabs As Boolean = False
    Private bBackHasFabs As Boolean = False

    Private bChanged As Boolean
    ''' <summary>
    ''' Previous tool names per station, Nothing until assigned. They are separate from the
    ''' SelectedTool fields, so a current and an earlier value can be held at the same time.
    ''' </summary>
    Private PrevTopTool As String
    Private PrevFrontTool As String
    Private PrevBottomTool As String
    Private PrevBackTool As String

    ''' <summary>
    ''' This DataView is Nothing until assigned, so any code that reads it before assignment would
    ''' meet a null reference.
    ''' </summary>
    Private dvEdits As DataView

    ''' <summary>
    ''' ToolToEdit is the only public field in the globals region. Because it starts as "" instead
    ''' of Nothing, outside callers read a real string even before any assignment.
    ''' </summary>
    Public ToolToEdit As String = ""
    ''' <summary>
    ''' A new Stopwatch starts stopped with zero elapsed time, and it keeps reading zero until Start
    ''' or Restart is called.
    ''' </summary>
    Private swAutoSelectPart As System.Diagnostics.Stopwatch = New System.Diagnostics.Stopwatch

    ''' <summary>
    ''' This view is also Nothing until assigned, independent of the fgUniqueFabs grid declared
    ''' above.
    ''' </summary>
    Private dvUniqueFabs As DataView

#End Region
End Class
