' Designer-side part of a user control that builds its child controls when constructed, holds a
' public list of threads, and disposes its designer components before the base control.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Google.Apis.Sheets.v4.Data
Imports System.Threading
Imports System.Windows.Interop
Imports Yaskawa.Mapp
Imports YaskawaControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ctlFabTestNew
    Inherits BaseUC

    'Required by the Windows Form Designer

    'Data Views
    Public FabThreads As New List(Of Thread)

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base control is still disposed if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
