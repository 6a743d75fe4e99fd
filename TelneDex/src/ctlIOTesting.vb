' Designer-side half of a user control derived from TelneDex.BaseUC. It declares the child
' controls as WithEvents fields so handlers elsewhere in the class can bind to them, builds them
' through InitializeComponent in the constructor, and frees the component container on disposal.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlIOTesting
    Inherits TelneDex.BaseUC

    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents Timer1 As Timer
    Friend WithEvents lblTopRPM As Label
    Friend WithEvents lblFrontRPM As Label
    Friend WithEvents lblBottomRPM As Label
    Friend WithEvents tlpBevel As TableLayoutPanel
    Friend WithEvents txtBevelRPM As TextBox
    Friend WithEvents btnBevelRPM As Button
    Friend WithEvents tlpMiter As TableLayoutPanel
    Friend WithEvents txtMiterRPM As TextBox
    Friend WithEvents btnMiterRPM As Button

    Dim D1on, D2on, D3on As Boolean

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose call, where disposing is True,
            ' not during finalization, and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally means base cleanup still happens if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
