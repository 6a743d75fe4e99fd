Imports System.Security.Cryptography
Imports System.Type

Public Class DataCls
    Implements IDisposable

    Public DA As System.Data.SqlClient.SqlDataAdapter
    Public DT As DataTable
    Public Query As String
    Private CB As System.Data.SqlClient.SqlCommandBuilder

    Public ScreenOptions As String
    Public CustName As String
    Private Shared NameField As Integer
    Public ScreenType As String
    Public AnScrnNames() As String
    Public ItemName As String
    Public DatabaseName As String
    'these are items to delete if there are more than one
    'of the same items in the database 
    Public ItemsToDelete As List(Of Integer)

    Public DBConnection As System.Data.SqlClient.SqlConnection

    'if the table is populated from this class then all we need to do is New it once.
    'if it will have data from other tables too then we need to New it every time
    'so we need to enclose every call to Update/New with a SyncLock 
    Private NewSyncObject As Object
    Private UpdateSyncObject As Object

    ''' <summary>
    ''' Fills DT from sQuery on DBase. The three flags set what the default view of DT allows, as
    ''' GetDataView does with AllowChanges. UpdateTable and AddRow write through the command builder.
    ''' </summary>
    Public Sub New(ByVal sQuery As String,
                   ByVal DBase As System.Data.SqlClient.SqlConnection,
                   Optional ByVal AllowEdit As Boolean = True,
                   Optional ByVal AllowNew As Boolean = True,
                   Optional ByVal AllowDelete As Boolean = True)

        Query = sQuery
        DBConnection = DBase
        NewSyncObject = SyncObjectGetDataview
        UpdateSyncObject = SyncObjectExecuteSQL

        SyncLock NewSyncObject
            DA = New System.Data.SqlClient.SqlDataAdapter(Query, DBConnection)
            CB = New System.Data.SqlClient.SqlCommandBuilder(DA)
            DT = New DataTable
            DT.Locale = System.Globalization.CultureInfo.InvariantCulture
            DA.Fill(DT)
        End SyncLock

        DT.DefaultView.AllowEdit = AllowEdit
        DT.DefaultView.AllowNew = AllowNew
        DT.DefaultView.AllowDelete = AllowDelete

    End Sub

    ''' <summary>
    ''' Writes every added, changed and deleted row of DT back to the database.
    ''' </summary>
    Public Sub UpdateTable()
        SyncLock UpdateSyncObject
            DA.Update(DT)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Adds the row (made with DT.NewRow) to DT and writes it to the database.
    ''' </summary>
    Public Sub AddRow(ByVal NewRow As DataRow)
        DT.Rows.Add(NewRow)
        UpdateTable()
    End Sub

    Public Sub Print()
        ' DT is Nothing after Dispose, so call Print only before disposing.
        PrintDataTable(DT)
    End Sub

#Region "IDisposable Support"

    Private disposedValue As Boolean

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' disposedValue makes repeated Dispose calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                ' Only CB, DA and DT are released here. DBConnection and ItemsToDelete are left as
                ' they are.
                If CB IsNot Nothing Then CB.Dispose()
                If DA IsNot Nothing Then DA.Dispose()
                If DT IsNot Nothing Then DT.Dispose()
                ' Setting these to Nothing lets later code check for a disposed state instead of
                ' using disposed objects.
                CB = Nothing
                DA = Nothing
                DT = Nothing
            End If
            ' Query is cleared even when disposing is False.
            Query = ""
            Query = Nothing
        End If
        Me.disposedValue = True
    End Sub
#End Region

End Class
