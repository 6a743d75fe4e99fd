Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Text.RegularExpressions
Imports C1.C1Excel
Imports System.Threading
Imports System
Imports System.Data

Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Sheets.v4
Imports Google.Apis.Sheets.v4.Data

Module modGoogle
    Private dvUpdateInfo As DataView
    Public dvVersionNotes As DataView
    Private dvCustomerData As DataView

    Private Scopes() As String = {Google.Apis.Sheets.v4.SheetsService.Scope.Spreadsheets}
    Private ApplicationName As String = "TelneDex"
    Private service As SheetsService
    Private spreadsheetId As String
    Public GoogleAPIKey As String = "YOUR_GOOGLE_API_KEY"
    Dim prevError As String
    Public tGoogle As Threading.Thread


    ''' <summary>
    ''' Clears both flags, so neither the update check nor stock reporting runs again until they are
    ''' turned back on in system settings.
    ''' </summary>
    Sub DisableGoogleSheets()
        Dim str As String
        str = "ERROR WHEN CHECKING FOR UPDATE. CHECK FOR UPDATE WILL BE DISABLED, TO REENABLE GO TO SYSTEM SETTINGS"
        OPTMSG(str, False)

        bCheckForUpdate = False
        bSendData = False

        PID_TPS.Update_defaults()
    End Sub
    Public Function GetErrors() As IList(Of IList(Of Object))

        ' Reads the whole sheet named "Errors". The Sheets API leaves Values as Nothing when the
        ' sheet has no data, so callers must check it before indexing.
        Dim range As String = "Errors"

        Dim request As SpreadsheetsResource.ValuesResource.GetRequest =
                service.Spreadsheets.Values.Get(spreadsheetId, range)

        Dim response As ValueRange = request.Execute()

        Dim values As IList(Of IList(Of Object)) = response.Values
        Return values


    End Function

    Public Function ToByteArray(ByVal str As String, ByVal encoding As System.Text.Encoding) As Byte()
        Return encoding.GetBytes(str)
    End Function
    Public Function ByteArrayToString(ByVal ab() As Byte, ByVal encoding As System.Text.Encoding)
        Return encoding.GetString(ab)
    End Function

    ''' <summary>
    ''' Returns Nothing on any failure, so a failed read looks the same as an empty result.
    ''' </summary>
    Function ByteArrayToObject(ByVal _ByteArray As Byte()) As Object
        Try
            Dim _MemoryStream As New MemoryStream(_ByteArray)
            Dim _BinaryFormatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            _MemoryStream.Position = 0
            Return _BinaryFormatter.Deserialize(_MemoryStream)
        Catch ex As Exception
#If Debug Then
            Console.WriteLine("Exception caught in process: {0}", ex.ToString())
#End If
        End Try
        Return Nothing
    End Function

    Public Sub UpdateStockUsageData()

        'to track what is consuming stock and how quickly we run out of stock
        Dim dvPreStockLog As DataView

        ' This one FabLog row, the first one logged, does two jobs. An empty log skips the report,
        ' and the row's StartTime becomes the Since value on every StockLog row.
        dvPreStockLog = GetDataView("SELECT TOP (1) * FROM FabLog ORDER BY ID", DataDB)
        If dvPreStockLog.Count = 0 Then
            'no changes to stock
        Else
            'update stock log first
            If Mfg = "" Then
                ' The manufacturer name and UMID are read once and then kept. dv(0) expects a
                ' SystemSettings row for this machine number.
                Dim dv As DataView
                dv = GetDataView("SELECT * FROM SystemSettings WHERE MachineNumber = " & RhinoVersion, DataDB)
                Mfg = dv(0)("Mfg_Name")
                UMID = dv(0)("UMID")
            End If

            Dim dvCurStock As DataView

            ' Counts each "Load Stick" entry per part and finish. The count column has no name, so
            ' it is read by index 2 below.
            dvCurStock = GetDataView("SELECT PartName, PartFinish, COUNT(*) " &
                                     "FROM FabLog " &
                                     "WHERE Type = 'Load Stick' " &
                                     "GROUP BY PartName, PartFinish", DataDB)

            ' StockLog holds only the latest totals, so it is emptied and rebuilt on every run.
            ExecuteSQL("TRUNCATE TABLE StockLog", DataDB)
            For i As Integer = 0 To dvCurStock.Count - 1
                ' Single quotes are doubled in the part name and finish but stripped from the
                ' manufacturer name.
                ExecuteSQL("INSERT INTO StockLog " &
                           "(Name, Finish, Count, Since, CompanyName, UMID)" &
                           "VALUES ('" & dvCurStock(i)("PartName").ToString().Replace("'", "''") & "', '" & dvCurStock(i)("PartFinish").ToString().Replace("'", "''") & "', " & dvCurStock(i)(2) &
                           ", '" & dvPreStockLog(0)("StartTime") & "', '" & Mfg.Replace("'", "") & "', '" & UMID & "')", DataDB)
            Next
            ' Runs only after StockLog has been rebuilt.
            SendFabData()
        End If
    End Sub

    Public Sub GoogleStartup()
        Dim dvCurVer As DataView

        dvCurVer = modDbsUtils.GetDataView("SELECT * FROM SystemSettings WHERE MachineNumber = " & RhinoVersion, modDbsUtils.DataDB)
        Dim fabVersion As Version = My.Application.Info.Version

        ' A blank LastVersion or a changed version forces a customer data refresh. The same
        ' version skips it.
        If modDbsUtils.NullCheckStr(dvCurVer(0)("LastVersion")) <> "" Then
            Dim PrevVer As New Version(dvCurVer(0)("LastVersion").ToString)

            If fabVersion <> PrevVer Then
                GetCustomerData(True)
            End If
        Else
            GetCustomerData(True)
        End If

        UpdateUrgency = CheckForUpdate()
        If bSendData = True Then
            UpdateStockUsageData()
        End If
    End Sub

    ''' <summary>
    ''' Reads one sheet into a view: the first row holds the column names, every later row is a
    ''' record. A sheet with no data gives an empty view.
    ''' </summary>
    Private Function GetSheetDataView(ByVal range As String) As DataView
        Dim dt As New DataTable
        Dim values As IList(Of IList(Of Object))

        If service Is Nothing Then service = New SheetsService
        values = service.Spreadsheets.Values.Get(spreadsheetId, range).Execute().Values
        If values IsNot Nothing AndAlso values.Count > 0 Then
            For Each oName As Object In values(0)
                dt.Columns.Add(oName.ToString)
            Next
            For r As Integer = 1 To values.Count - 1
                Dim dr As DataRow = dt.NewRow
                For c As Integer = 0 To Math.Min(values(r).Count, dt.Columns.Count) - 1
                    dr(c) = values(r)(c)
                Next
                dt.Rows.Add(dr)
            Next
        End If
        Return New DataView(dt)
    End Function

    ''' <summary>
    ''' Reads this customer's row (by UMID) from the Customers sheet. After a new version has been
    ''' started (bNewVersion) the running version is stored as SystemSettings.LastVersion, so the
    ''' next start does not read it again. Any failure switches the update check off.
    ''' </summary>
    Public Sub GetCustomerData(ByVal bNewVersion As Boolean)
        Try
            dvCustomerData = GetSheetDataView("Customers")
            If dvCustomerData.Table.Columns.Contains("UMID") Then
                dvCustomerData.RowFilter = "UMID = '" & Replace(UMID, "'", "''") & "'"
            End If

            If bNewVersion Then
                Using cmd As New SqlClient.SqlCommand("UPDATE SystemSettings SET LastVersion = @LastVersion WHERE MachineNumber = @MachineNumber", DataDB)
                    cmd.Parameters.AddWithValue("@LastVersion", My.Application.Info.Version.ToString)
                    cmd.Parameters.AddWithValue("@MachineNumber", CInt(RhinoVersion))
                    SyncLock SyncObjectExecuteSQL
                        cmd.ExecuteNonQuery()
                    End SyncLock
                End Using
            End If
        Catch ex As Exception
            prevError = ex.Message
            DisableGoogleSheets()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the version notes (VersionNumber, Date, Description, Urgency) and sets
    ''' VersionAvailable to the newest version. Returns that version's urgency when it is newer
    ''' than the running one, else "". Any failure switches the update check off.
    ''' </summary>
    Public Function CheckForUpdate() As String
        Try
            Dim verNewest As Version = My.Application.Info.Version
            Dim sUrgency As String = ""

            dvVersionNotes = GetSheetDataView("VersionNotes")
            VersionAvailable = verNewest.ToString
            If Not dvVersionNotes.Table.Columns.Contains("VersionNumber") Then Return ""
            For i As Integer = 0 To dvVersionNotes.Count - 1
                Dim verRow As Version = Nothing
                If Version.TryParse(NullCheckStr(dvVersionNotes(i)("VersionNumber")), verRow) AndAlso verRow > verNewest Then
                    verNewest = verRow
                    If dvVersionNotes.Table.Columns.Contains("Urgency") Then sUrgency = NullCheckStr(dvVersionNotes(i)("Urgency"))
                End If
            Next
            VersionAvailable = verNewest.ToString
            Return sUrgency
        Catch ex As Exception
            prevError = ex.Message
            DisableGoogleSheets()
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Sends the StockLog table (rebuilt by UpdateStockUsageData) through the TelneDex service.
    ''' Any failure switches the sending off.
    ''' </summary>
    Public Sub SendFabData()
        Try
            Dim dvStockLog As DataView = GetDataView("SELECT * FROM StockLog", DataDB, "", True)
            dvStockLog.Table.TableName = "StockLog"
            Using client As New ServiceReference1.Service1Client
                client.SaveFabData(UMID, dvStockLog.Table)
            End Using
        Catch ex As Exception
            prevError = ex.Message
            DisableGoogleSheets()
        End Try
    End Sub

    ''' <summary>
    ''' The thread is created here but not started; GoogleStartup runs once Start is called on it.
    ''' </summary>
    Public Sub InitializeGoogleThread()
        tGoogle = New System.Threading.Thread(AddressOf GoogleStartup)
        tGoogle.Name = "Google"
    End Sub

End Module
