Imports System.Security.Permissions
Imports System.Xml ' This namespace contains the XML relatived namespaces
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRobotCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls, because every control
    ''' field below is Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still disposes itself even if disposing the
        ' components throws.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so only the base cleanup runs. The null check
            ' covers the case where components was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstRobotPositions As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblJogInterval As System.Windows.Forms.Label
    Friend WithEvents lblGripperRed As System.Windows.Forms.Label
    Friend WithEvents chkGripperBlue As CheckBox

    ''' <summary>
    ''' Each flag starts False on every new instance of the form.
    ''' </summary>
    Private TopFlag As Boolean = False
    Private BackFlag As Boolean = False
    Private BottomFlag As Boolean = False
    Private FrontFlag As Boolean = False
    Private CarouselFlag As Boolean = False
    ''' <summary>
    ''' The bound 30 is the last index, not the count, so this array holds 31 Single values at
    ''' indices 0 through 30. Dim at class level makes it Private to the form, and every element
    ''' starts at 0 for each new instance.
    ''' </summary>
    Dim RobotPositions(30) As Single
    Private AllMotorValues As String ''holds the values for each motor 
    Private AllMotorValuesSaved As String ''holds the value from when the form loads

End Class
