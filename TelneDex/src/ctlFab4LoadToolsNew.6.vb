' Partial user control that builds its designer components when constructed, releases them when
' disposed, and holds a stopwatch field.
Imports System.Data.OleDb
Imports Google.Apis.Sheets.v4.SpreadsheetsResource
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Data.SqlClient
Imports JCS
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ctlFab4LoadToolsNew
    Inherits BaseUC

    ''' <summary>
    ''' InitializeComponent has to run here so the designer-created controls exist before the
    ''' control is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is disposed only when disposing is True, and may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base class is disposed even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    Dim swAutoSelectPart As New Stopwatch

End Class
