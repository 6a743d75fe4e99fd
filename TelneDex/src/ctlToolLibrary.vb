' Partial user control derived from BaseUC that holds editing state (flags, lists of edited rows,
' keys and columns), a WinForms timer with a stopwatch, and disposal of its designer component
' container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlToolLibrary
    Inherits BaseUC

    Private dcToolLib As DataCls
    Private DataChanged As Boolean = False
    Private bLoadingNewRow As Boolean = False
    Private bLoading As Boolean = False

    Private RowEdited As New List(Of Integer)
    Private PKeyEdited As New List(Of Integer)
    Private ColumnEdited As New List(Of String)
    ''' <summary>
    ''' WithEvents lets handlers in this class bind to the timer's events through Handles clauses.
    ''' </summary>
    Private WithEvents MouseDownTimer As New System.Windows.Forms.Timer()
    Private MousedownStopWatch As New System.Diagnostics.Stopwatch
    Dim ScrollDirection1 As modScreens.ScrollDirection
    Dim bUp As Boolean
    Dim bEditing As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is released only on explicit disposal, not during
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running the base Dispose in Finally means it still runs if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
