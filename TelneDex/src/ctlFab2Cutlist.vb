' Designer-side half of a cutlist user control built on BaseUC, declaring its layout panels,
' buttons, filter boxes and checkboxes as WithEvents fields together with private state fields
' used elsewhere in the class. The constructor calls InitializeComponent before anything else, so
' the controls exist before any other code touches them, and Dispose releases the component
' container before handing off to the base class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlFab2Cutlist
    Inherits BaseUC

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these fields, and assigning a new
    ''' control to one moves its handlers to that control.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents lblTitle As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents btnExit As Button
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents btnCopy As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents btnFabList As Button
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents txtFilter As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txtFilter2 As TextBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents btnResetAllQtyCut As Button
    Friend WithEvents btnExportCutlist As Button
    Friend WithEvents btnExportFabData As Button
    Friend WithEvents btnViewPatternData As Button
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents btnPrintTag As Button
    Friend WithEvents chkMiterTag As CheckBox
    Friend WithEvents chkShowMore As CheckBox
    Friend WithEvents btnRunInFabTest As Button
    Friend WithEvents btnViewFabs As Button

    ''' <summary>
    ''' These state fields start as Nothing, False or zero until other code in the class assigns
    ''' them.
    ''' </summary>
    Private dcCutlist As DataCls
    Private dcFabData As DataCls
    Private bChanged As Boolean = False
    Private PrevCutLen As Double
    Private PrevQty As Integer
    Private colsToEdit As ArrayList
    Private bApplyToSelected As Boolean
    Private bLoadingFabs As Boolean
    Private ShowVisibleCL() As String
    Private NewCaptionCL() As String
    Private PercentWidthCL() As String
    Private ShowVisibleF() As String
    Private NewCaptionF() As String
    Private PercentWidthF() As String
    Private PrevValue As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the component container throws.
        Try
            ' components is checked for Nothing because it may never have been assigned, and it is
            ' disposed only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
