' A designer-generated partial UserControl built on BaseUC that holds toggle switches, status
' labels, a layout panel and a picture box for roller and gripper equipment, plus one Thread
' reference per subsystem. Its constructor builds the controls, and its Dispose override releases
' the designer component container before handing off to the base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlHomeMultiThreading9700
    Inherits TelneDex.BaseUC

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, so the managed components
            ' container must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so base cleanup still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one reattaches any
    ''' Handles-clause event handlers to it.
    ''' </summary>
    Friend WithEvents tsRollerOn As JCS.ToggleSwitch
    Friend WithEvents lblRoller1Status As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblRoller2Status As System.Windows.Forms.Label
    Friend WithEvents lblRoller2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblRoller3Status As Label
    Friend WithEvents lblRoller4Status As Label
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents lblgrippertit As Label
    Friend WithEvents tsGripperOn As JCS.ToggleSwitch
    Friend WithEvents lblGripperStatus As Label
    Friend WithEvents PicGripper As PictureBox

    Dim bSingleThreadHome As Boolean = True

    Dim PreDoorTableState As Boolean


    'add any new systems to setup all threads and check all equipment
    Public tSaw As System.Threading.Thread
    ''' <summary>
    ''' These thread fields are Public and start as Nothing, so any caller must check for Nothing
    ''' before using one.
    ''' </summary>
    Public tPusher As System.Threading.Thread
    Public tTop As System.Threading.Thread
    Public tBottom As System.Threading.Thread
    Public tBack As System.Threading.Thread
    Public tHome As System.Threading.Thread
    Public tBevel As System.Threading.Thread
    Public tRoller1 As System.Threading.Thread
    Public tRoller2 As System.Threading.Thread
    Public tRoller3 As System.Threading.Thread
    Public tRoller4 As System.Threading.Thread
    Public tGripper As System.Threading.Thread

    ''' <summary>
    ''' This flag defaults to False until code here sets it.
    ''' </summary>
    Dim bFinishedLoadingAllThreads As Boolean


End Class
