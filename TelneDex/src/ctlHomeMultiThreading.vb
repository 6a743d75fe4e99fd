' Declares the designer controls (picture boxes, toggle switches, labels and layout panels), nine
' public Thread fields and a Boolean flag, and builds the layout when constructed; no thread is
' created or started here.
Imports System.Threading

Partial Public Class ctlHomeMultiThreading
    Inherits BaseUC

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picPusher As System.Windows.Forms.PictureBox
    Friend WithEvents picBevel As System.Windows.Forms.PictureBox
    Friend WithEvents tlpBevel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tsBevelOn As JCS.ToggleSwitch
    Friend WithEvents lblBevelStatus As System.Windows.Forms.Label
    Friend WithEvents lblBevelStroke As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblgrippertit As System.Windows.Forms.Label
    Friend WithEvents tsGripperOn As JCS.ToggleSwitch
    Friend WithEvents lblGripperStatus As System.Windows.Forms.Label
    Friend WithEvents PicGripper As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Public so other code can assign and start them; each stays Nothing until then.
    ''' </summary>
    Public tSaw As Thread
    Public tPusher As Thread
    Public tGripper As Thread
    Public tTop As Thread
    Public tFront As Thread
    Public tBottom As Thread
    Public tBack As Thread
    Public tHome As Thread
    Public tBevel As Thread

    ''' <summary>
    ''' Starts as True for every new instance.
    ''' </summary>
    Private bSingleThreadHome As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run first, since every WithEvents control field is Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
End Class
