' Designer-generated half of a user control, built on BaseUC, that holds the parts-library
' screen's editing state and its controls. The constructor builds the controls, and Load then
' registers this instance as the current parts library and its bottom menu before running
' SetupScreen. Dispose frees the designer's component container before handing off to the base
' class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlPartsLibrary
    Inherits BaseUC

#Region "Variable Declaration"

    Private dcExtrusion As DataCls
    Private DataChanged As Boolean = False
    Private bAdd As Boolean
    Public bFixValues As Boolean = False
    Private PKeyEdited As New List(Of Integer)
    Private ColumnEdited As New List(Of Integer)
    ''' <summary>
    ''' Part to jump to when the library opens (set by the load-tools screen's PARTS LIBRARY button).
    ''' </summary>
    Public Shared PullPart As String = ""
#End Region

    ''' <summary>
    ''' InitializeComponent must run first so that the controls declared below, including
    ''' tlpBottomMenu, exist before Load uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The control and its bottom-menu panel are assigned before SetupScreen is called, so both
    ''' references are already set while SetupScreen runs.
    ''' </summary>
    Private Sub ctlPartsLibrary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CurctlPartsLibrary = Me
        BottomMenu = tlpBottomMenu
        SetupScreen()
    End Sub

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class disposes even if disposing the components
        ' throws.
        Try
            ' Components are freed only on an explicit Dispose call, and only if the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls.
    ''' </summary>
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnDelete As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnCopy As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnMirror As Button
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents btnRotate As Button
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Panel11 As Panel
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents btnExit As Button
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents btnUpdateLibrary As Button
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents btnUpdate As Button
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents txtPartNumber As TextBox
    Friend WithEvents picDie As PictureBox
    Friend WithEvents panFenceSideLabel As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txtFilter As TextBox
    Friend WithEvents btnSelect As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents Label2 As Label
End Class
