' Holds the state of one open screen: its menu, tab page and caption, its data tables keyed by
' name in TableList, its option strings, and its lock, display and data modes. Other code reads
' and sets the public fields directly. Dispose disposes each DataCls in TableList and unlinks
' CurCust without disposing it.
Imports C1.Win.C1Command

Public Class ScreenProps
    Implements IDisposable

#Region "Properties"
    Public CurCtlMainMenu As ctlMainMenu
    Public CurMenuID As Integer
    Public ParentContainer As Object
    Public TempName As String = "A1B2C3D4E5F6G7H8I9J10K11L12M13N14O15P16Q17R18S19T20U21V22W23X24Y25Z26"
    Public CurC1TabPage As C1DockingTabPage = New C1DockingTabPage
    Public ScreenKey As Integer
    Public ScreenName As String
    Public ScreenType As String
    Public WindowLess As Boolean
    Public OpenAsMaster As Boolean
    Public DontAllowCancel As Boolean
    Public ScreenCaption As String
    Public CustName As String

    'so the Screen can hold the data
    Public TableList As Dictionary(Of String, DataCls) = New Dictionary(Of String, DataCls)
    Public lO4 As Integer
    Public bChanged As Boolean = False
    Public TableNameList As ArrayList
    Public FieldList As ArrayList
    Public ScreenOptions As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public CurCust As Object
    Public FData As String
    Public ScreenLevel As Integer
    Public ChangeInSub As String
    Public ScreenCurField As Integer
    Public bIgnoreAllEvents As Boolean
    Public ItemName As String
    Public CopyFromName As String = ""
    Public ScreenData As String
    Public bCancelAfterEdit As Boolean = False
    Public CustomDoorFields As String = ""
    Public PrimaryKeyFieldName As String = "PKey"
    Public bCopyFromPrjMetalGroup As Boolean = False
    Public bEditPrjMetalGroup As Boolean = False
    Public NameStoredInDB As String = ""
    Public CopyCadSectionLookupFrom As String = ""

    ''' <summary>
    ''' Values are fixed at 0 to 3. CurLockStatus begins as LockedByNone until other code records a
    ''' lock or a new record.
    ''' </summary>
    Public Enum LockStatus
        LockedByMe = 0
        LockedByOther = 1
        LockedByNone = 2
        NewRecord = 3
    End Enum
    Public CurLockStatus As LockStatus = LockStatus.LockedByNone

    Public Enum DisplayMode
        Normal = 0
        InsertMode = 1
        EditMode = 2
    End Enum

    ''' <summary>
    ''' A new screen starts in Normal mode, not insert or edit mode.
    ''' </summary>
    Public curDispayMode As DisplayMode = DisplayMode.Normal

    Public Enum DataModeC
        CatalogData = 0
        ProjectData = 1
        StringData = 2
        CopyMetalGroupFromDatabase = 3
        CopyMetalGroupFromProject = 4
        EditMetalGroupFromProject = 5
    End Enum

    ''' <summary>
    ''' A new screen starts with CatalogData until other code picks another source.
    ''' </summary>
    Public curDataMode As DataModeC = DataModeC.CatalogData

#End Region
    Public Function GetCtlObject() As Object

    End Function


    Public Function GetCtlType() As Type

    End Function


#Region "IDisposable Support"
    ''' <summary>
    ''' This is set True after the first call, so later calls to Dispose do nothing.
    ''' </summary>
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Each DataCls in TableList is disposed, which also disposes its adapter, command
                ' builder and table.
                For i = 0 To TableList.Keys.Count - 1
                    TableList.Item(TableList.Keys(i)).Dispose()
                    ' Setting the value keeps the key, so afterwards TableList still holds every
                    ' table name, each mapped to Nothing.
                    TableList.Item(TableList.Keys(i)) = Nothing
                Next
                'don't dispose, just unlink
                CurCust = Nothing
            End If

        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
