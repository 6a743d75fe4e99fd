' Designer-side part of a user control built on BaseUC: it declares two stroke buttons,
' per-control Boolean flags and edit-tracking fields, builds its controls in the constructor, and
' disposes the component container before base cleanup.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlAxisParameter1
    Inherits BaseUC

    Friend WithEvents btnStroke45 As System.Windows.Forms.Button
    Friend WithEvents btnStroke135 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These Boolean fields each start False when the control is created.
    ''' </summary>
    Private xBtnClicked As Boolean
    Private yBtnClicked As Boolean
    Private zBtnClicked As Boolean
    Private rBtnClicked As Boolean
    Private topClicked As Boolean
    Private frontClicked As Boolean
    Private bottomClicked As Boolean
    Private miterClicked As Boolean
    Private pusherClicked As Boolean
    Private conveyorClicked As Boolean
    Private stroke45Click As Boolean
    Private stroke135Click As Boolean
    Private bPusherMinDimChanged As Boolean
    Private bLoading As Boolean
    ''' <summary>
    ''' Created with the instance, so it starts empty and is never Nothing.
    ''' </summary>
    Dim TxtEdited As New List(Of String)
    Private dvEdits As DataView

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, managed objects like components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so the base cleanup still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
