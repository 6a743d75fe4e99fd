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

        ' This one FabLog row does two jobs. An empty log skips the report, and the row's
        ' StartTime becomes the Since value on every StockLog row.
        dvPreStockLog = GetDataView("SELECT TOP (1) * FROM FabLog", DataDB)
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
    ''' The thread is created here but not started; GoogleStartup runs once Start is called on it.
    ''' </summary>
    Public Sub InitializeGoogleThread()
        tGoogle = New System.Threading.Thread(AddressOf GoogleStartup)
        tGoogle.Name = "Google"
    End Sub

End Module
