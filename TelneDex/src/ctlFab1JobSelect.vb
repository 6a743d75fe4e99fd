' Declares a designer-generated partial user control built on BaseUC, with its component
' container, a stopwatch, a thread, data views and Boolean flags. The constructor builds the child
' controls, and disposal releases the component container before the base class.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Imports Yaskawa
Imports System.Data.SqlClient
Imports YaskawaControls
Imports System.Threading
Imports System.Reflection.Emit


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlFab1JobSelect
    Inherits BaseUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base control dispose even if releasing the components throws.
        Try
            ' components stays Nothing when no designer components exist, and is released only on
            ' explicit disposal.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private MousedownStopWatch As New Stopwatch

    Private ScrollDirection1 As modScreens.ScrollDirection
    Private dvOrders As DataView
    Private frmProgress1 As frmProgress
    Private bDeleting As Boolean = False
    Private bMerging As Boolean = False
    Private EstimateRow As Integer
    Private EstimateThread As Thread
    Private dvPartsToCheck As DataView

    Private bLJamb As Boolean
    Private bRJamb As Boolean
    Private bSill As Boolean
    Private bHead As Boolean
    Private dvOptions As DataView

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
