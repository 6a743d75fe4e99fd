' Designer-generated half of a partial user control built on BaseUC. The constructor runs
' InitializeComponent. Dispose releases the designer's component container and then always hands
' off to the base class. The remaining members are child panels, a label and a set of buttons, all
' exposed through WithEvents fields, plus a few private state fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlIOTesting1400
    Inherits BaseUC

    ''' <summary>
    ''' Any constructor code that touches the child controls must come after InitializeComponent,
    ''' because the WithEvents fields hold Nothing until they are assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base Dispose still runs even if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), not when
            ' called from finalization. A Nothing container is skipped.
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
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a new instance to a field
    ''' moves its event hookups to that instance.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOUTPUT32 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT31 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT30 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT29 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT28 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT27 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT26 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT25 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT16 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT15 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT14 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT13 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT12 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT11 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT3 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT10 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT2 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT1 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT4 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT5 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT6 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT7 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT9 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT8 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT17 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT18 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT19 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT20 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT21 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT22 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT23 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT24 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Each of these flags starts as False when the control is constructed.
    ''' </summary>
    Private D1on As Boolean
    Private D2on As Boolean
    Private D3on As Boolean
    Private D4on As Boolean
    ''' <summary>
    ''' This count starts at 0 when the control is constructed.
    ''' </summary>
    Private iTemperatureCount As Integer

End Class
