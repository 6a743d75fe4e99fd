<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlAxisParameter1400
    Inherits BaseUC

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnBack As Button
    Friend WithEvents txtYOffset As TextBox
    Friend WithEvents btnYOffset As Button
    Friend WithEvents btnBevelSaw As Button
    Friend WithEvents btnGripper As Button
    Friend WithEvents btnUnloader As Button

    Private yBtnClicked As Boolean
    Private zBtnClicked As Boolean
    Private rBtnClicked As Boolean
    Private topClicked As Boolean
    Private frontClicked As Boolean
    Private bottomClicked As Boolean
    Private backClicked As Boolean
    Private bevelClicked As Boolean
    Private miterClicked As Boolean
    Private pusherClicked As Boolean
    Private conveyorClicked As Boolean
    Private driveClicked As Boolean
    Private UnloaderClicked As Boolean
    Private GripperClicked As Boolean
    Private bLoading As Boolean
    ''' <summary>
    ''' This list is created with the control, so it is never Nothing and starts empty.
    ''' </summary>
    Private TxtEdited As New List(Of String)
    ''' <summary>
    ''' This view has no initial value and stays Nothing until it is assigned.
    ''' </summary>
    Private dvEdits As DataView

    ''' <summary>
    ''' Every WithEvents control field is Nothing until InitializeComponent runs, so nothing may
    ''' touch the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base control is disposed even if disposing the component
        ' container throws.
        Try
            ' components stays Nothing when no designer component needed a container, so it is
            ' checked first. When disposing is False the call comes from the finalizer, and
            ' managed objects must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must run on both paths so the base class can release its own handles.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
