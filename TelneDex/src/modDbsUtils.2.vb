' Shared database connections, data views, download-progress strings and lock objects are kept
' here for use across the program, alongside small helpers. NullCheckStr turns database values
' into strings, HasMinimalDifference compares doubles within a relative tolerance, and two
' routines swap controls either by grid cell or by pixel position. OpenExternalDB reuses or opens
' the ExtDB connection and makes sure the cuts table has a FrameName column before reporting
' success. DownloadProgressCallback only records the latest progress into the dl strings.
Imports System.Data.SqlClient


Module modDbsUtils

    ''' <summary>
    ''' Connections are shared module-wide; OpenExternalDB leaves ExtDB as Nothing after any error.
    ''' </summary>
    Public DataDB As SqlConnection
    Public SLDB As SqlConnection
    Public RSMultiDataDB As SqlConnection
    Public ExtDB As SqlConnection
    Public PPDB As SqlConnection 'Punch Pro database

    Public dvDDPartList As DataView 'Data-driven window parts
    Public dvDDColorList As DataView 'Data-driven window roll forming colors

    Public dlBytesReceived As String = ""
    Public dlUserState As String = ""
    Public dlTotalBytes As String = ""
    Public dlProgress As String = ""
    Public SyncObjectGetDataview As New Object()
    Public SyncObjectExecuteSQL As New Object()

    Public Function NullCheckStr(ByVal Item As Object) As String

        On Error GoTo Err_Handler

        ' Both Nothing and DBNull become an empty string, and any error raised by ToString also
        ' yields an empty string.
        If Item Is Nothing Then Return ""
        If IsDBNull(Item) Then Return ""

        Return Item.ToString

        Exit Function

Err_Handler:
        Return ""

    End Function

    Public Function HasMinimalDifference(ByVal value1 As Double, ByVal value2 As Double, ByVal units As Integer) As Boolean

        Dim dblval1 As Double
        Dim dblval2 As Double
        Dim epsilon As Double

        dblval1 = value1
        dblval2 = value2
        ' The tolerance depends on value1 only, so swapping the arguments can change the result:
        ' 1000 vs 1000.1 gives epsilon 0.1 and is equal, and a value1 of 0 allows only an exact
        ' match.
        epsilon = Math.Abs(dblval1 * 0.0001) ' 0.01% of value1
        ' Compare double1 and double2 within 0.01% of double1
        If (Math.Abs(dblval1 - dblval2) <= epsilon) Then
            Console.WriteLine("double1 and double2 are equal.")
            Return True
        Else
            ' The unequal branch falls out of the function, which then returns the default False.
            Console.WriteLine("double1 and double2 are unequal.")
        End If

    End Function

    Public Sub tlpSwapControls(ByVal tlpParent As TableLayoutPanel, ByVal Control1 As Control, ByVal Control2 As Control)

        Dim newColumn As TableLayoutPanelCellPosition

        ' The first cell position is saved before it is overwritten, so the two controls trade
        ' cells.
        newColumn = tlpParent.GetCellPosition(Control1)
        tlpParent.SetCellPosition(Control1, tlpParent.GetCellPosition(Control2))
        tlpParent.SetCellPosition(Control2, newColumn)

    End Sub

    ''' <summary>
    ''' Swaps absolute Left and Top values, which suits controls placed by coordinates rather than
    ''' by a layout panel.
    ''' </summary>
    Public Sub SwapControlLocations(ByVal Control1 As Control, ByVal Control2 As Control)

        Dim intControl1X As Integer
        Dim intControl1Y As Integer
        Dim intControl2X As Integer
        Dim intControl2Y As Integer

        intControl1X = Control1.Left
        intControl1Y = Control1.Top
        intControl2X = Control2.Left
        intControl2Y = Control2.Top

        Control1.Left = intControl2X
        Control1.Top = intControl2Y

        Control2.Left = intControl1X
        Control2.Top = intControl1Y

    End Sub

    Private Sub UploadProgressCallback(ByVal sender As Object, ByVal e As System.Net.UploadProgressChangedEventArgs)

        Console.WriteLine("{0}    uploaded {1} of {2} bytes. {3} % complete...", CStr(e.UserState), e.BytesSent, e.TotalBytesToSend, e.ProgressPercentage)

    End Sub

    Private Sub DownloadProgressCallback(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)

        ' Values are stored as strings so other code can show the last reported progress.
        dlUserState = e.UserState.ToString
        dlBytesReceived = e.BytesReceived.ToString
        dlTotalBytes = e.TotalBytesToReceive.ToString
        dlProgress = e.ProgressPercentage.ToString

    End Sub

    Public Function OpenExternalDB() As Boolean

        On Error GoTo Err_Handler

        Dim pdvUpdate As DataView

        ' On this machine name the external database is never opened.
        If My.Computer.Name.ToUpper = "DEV-WORKSTATION" Then Return False
        ' An existing connection that is already open is reused.
        If ExtDB IsNot Nothing AndAlso ExtDB.State = ConnectionState.Open Then Return True
        ' All four external settings must be non-empty before a connection is tried.
        If sExtServerName = "" Or sExtDatabaseName = "" Or sExtServerUserID = "" Or sExtServerPass = "" Then Return False

        If OpenDatabase(ExtDB, "Data Source=SQLOLEDB.1;Password=" & sExtServerPass & ";Persist Security Info=True;User ID=" & sExtServerUserID & ";Initial Catalog=" & sExtDatabaseName & ";Data Source=" & sExtServerName) Then
            ' Selecting rows with Qty = -1 exposes the table's columns; only the schema is
            ' checked, not the rows.
            pdvUpdate = GetDataView("SELECT * FROM cuts WHERE Qty = -1", ExtDB, "", True)
            If Not pdvUpdate.Table.Columns.Contains("FrameName") Then
                Dim strSQL As String
                Dim cmd1 As SqlCommand
                Dim RowsAffected As Integer

                ' Once the column exists, later opens skip this step.
                strSQL = "ALTER TABLE [cuts] ADD FrameName nvarchar(MAX)"

                cmd1 = New SqlClient.SqlCommand(strSQL, ExtDB)
                cmd1.CommandType = CommandType.Text
                RowsAffected = cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                cmd1 = Nothing
            End If
            Return True
        Else
            Return False
        End If

        Exit Function

Err_Handler:
        ' Any failure, including in the ALTER, closes and clears ExtDB, so the next call starts
        ' from scratch.
        If ExtDB IsNot Nothing Then ExtDB.Close()
        ExtDB = Nothing
        Return False

    End Function

End Module
