' Designer-generated part of a user control built on BaseUC that lays out fabrication tool grids
' for the top, front and bottom faces, each with load and edit buttons, plus OK, exit and
' parts-library buttons. It also holds per-face loading flags, selected tools and tool names, and
' the control's teardown.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlFab4LoadTools
    Inherits BaseUC

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls and re-binds them whenever a field is
    ''' reassigned.
    ''' </summary>
    Friend WithEvents btnOkFront As Button
    Friend WithEvents btnOkBottom As Button
    Friend WithEvents btnLoadTop As Button
    Friend WithEvents btnLoadFront As Button
    Friend WithEvents btnLoadBottom As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents btnPartsLibrary As Button
    Friend WithEvents fgTopFabs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnEditTop As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents btnEditFront As Button
    Friend WithEvents fgFrontFabs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgBottomFabs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnEditBottom As Button

    ''' <summary>
    ''' Top, front and bottom each keep a parallel loading flag, selected tool and tool name.
    ''' </summary>
    Private UpdateDrills As Boolean
    Private Editing As Boolean
    Private ToolsUpdated As Boolean
    Private bLoading As Boolean
    Private bLoadingToolTOP As Boolean
    Private bLoadingToolFRONT As Boolean
    Private bLoadingToolBOTTOM As Boolean
    Private SelectedToolTOP As String
    Private SelectedToolFRONT As String
    Private SelectedToolBOTTOM As String
    Private bLoadingScreenData As Boolean = False
    Private bTopHasFabs As Boolean = False
    Private bFrontHasFabs As Boolean = False
    Private bBottomHasFabs As Boolean = False
    Private ToolNameTop As String
    Private ToolNameFront As String
    Private ToolNameBottom As String
    Private bChanged As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components is freed only on explicit disposal and only if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally runs the base disposal even when freeing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
