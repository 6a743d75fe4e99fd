' Designer-generated half of a Windows Forms user control that derives from TelneDex.BaseUC and
' holds input and output buttons arranged in panels, table layouts and a tab page. The constructor
' builds the control tree through InitializeComponent. Dispose releases the designer's component
' container before handing off to the base class. The control declares its buttons WithEvents so
' that handlers can bind to them with Handles clauses. It also keeps a few Boolean flags and an
' integer counter as private state.
Imports System.Windows.Forms
Imports System.Threading
Imports YaskawaControlsInterpolated
Imports System.IO.Ports
Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlIOTesting32_32
    Inherits TelneDex.BaseUC

    ''' <summary>
    ''' InitializeComponent has to run first, because every WithEvents field stays Nothing until it
    ''' creates and assigns the controls.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class is disposed even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call, not on the finalizer path.
            ' The null check covers the case where the designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new Button to one moves any Handles-bound
    ''' handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents btnOUTPUT7 As Button
    Friend WithEvents btnOUTPUT9 As Button
    Friend WithEvents btnOUTPUT8 As Button
    Friend WithEvents btnOUTPUT17 As Button
    Friend WithEvents btnOUTPUT18 As Button
    Friend WithEvents btnOUTPUT19 As Button
    Friend WithEvents btnOUTPUT20 As Button
    Friend WithEvents btnOUTPUT21 As Button
    Friend WithEvents btnOUTPUT22 As Button
    Friend WithEvents btnOUTPUT23 As Button
    Friend WithEvents btnOUTPUT24 As Button
    Friend WithEvents btnOUTPUT25 As Button
    Friend WithEvents btnOUTPUT26 As Button
    Friend WithEvents btnOUTPUT27 As Button
    Friend WithEvents btnOUTPUT28 As Button
    Friend WithEvents btnOUTPUT29 As Button
    Friend WithEvents btnOUTPUT30 As Button
    Friend WithEvents btnOUTPUT31 As Button
    Friend WithEvents btnOUTPUT32 As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents btnINPUT32 As Button
    Friend WithEvents btnINPUT8 As Button
    Friend WithEvents btnINPUT15 As Button
    Friend WithEvents btnINPUT7 As Button
    Friend WithEvents btnINPUT14 As Button
    Friend WithEvents btnINPUT6 As Button
    Friend WithEvents btnINPUT13 As Button
    Friend WithEvents btnINPUT5 As Button
    Friend WithEvents btnINPUT12 As Button
    Friend WithEvents btnINPUT4 As Button
    Friend WithEvents btnINPUT11 As Button
    Friend WithEvents btnINPUT3 As Button
    Friend WithEvents btnINPUT10 As Button
    Friend WithEvents btnINPUT9 As Button
    Friend WithEvents btnINPUT2 As Button
    Friend WithEvents btnINPUT1 As Button
    Friend WithEvents btnINPUT17 As Button
    Friend WithEvents btnINPUT18 As Button
    Friend WithEvents btnINPUT19 As Button
    Friend WithEvents btnINPUT20 As Button
    Friend WithEvents btnINPUT21 As Button
    Friend WithEvents btnINPUT22 As Button
    Friend WithEvents btnINPUT23 As Button
    Friend WithEvents btnINPUT24 As Button
    Friend WithEvents btnINPUT25 As Button
    Friend WithEvents btnINPUT26 As Button
    Friend WithEvents btnINPUT27 As Button
    Friend WithEvents btnINPUT28 As Button
    Friend WithEvents btnINPUT29 As Button
    Friend WithEvents btnINPUT30 As Button
    Friend WithEvents btnINPUT31 As Button
    Friend WithEvents btnINPUT16 As Button

#Region "   START VARIABLES     "
    'Booleans
    Dim D1on As Boolean
    ''' <summary>
    ''' Every flag in this region starts as False until code sets it.
    ''' </summary>
    Dim D2on As Boolean
    Dim D3on As Boolean
    Dim D4on As Boolean

    ''' <summary>
    ''' The counter starts at zero when the control is constructed.
    ''' </summary>
    Dim iTemperatureCount As Integer
#End Region

End Class
