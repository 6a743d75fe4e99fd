' Settings form that loads the single Options row into toggles, a label grid and a monitor list,
' and writes them all back with one UPDATE. Load fills dvOptions first, because SetupdvLabels
' turns its stored label strings into grid rows. Save reads the grid rows by fixed index and joins
' PART and WELDER with a pipe. The ItemCheck handler keeps at most one monitor checked, which the
' save relies on when it reads CheckedItems(0). frmTest1 is a blank form that
' btnChangeScreen_Click moves between monitors, and it is closed on save.
Option Explicit On

Public Class frmTorroLioSettings
    Private dvLabels As DataView
    Private dvOptions As DataView
    ''' <summary>
    ''' Starts as (0,0), so on the first screen change it compares equal to a primary monitor placed
    ''' at the origin.
    ''' </summary>
    Private currentPLDLocation As Point
    ''' <summary>
    ''' Replaced with a new instance on every screen change and closed when settings are saved.
    ''' </summary>
    Private frmTest1 As New frmBlank

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf frmTorroLioSettings_Load
        AddHandler CheckedListBox1.ItemCheck, AddressOf CheckedListBox1_ItemCheck
    End Sub

    ''' <summary>
    ''' Shows the merge, label and pull list display options saved in Options. The display list
    ''' holds this computer's monitors; the saved one (else the primary) is checked.
    ''' </summary>
    Private Sub frmTorroLioSettings_Load(sender As Object, e As EventArgs)
        On Error GoTo Trap
        ' Only row 0 is read. An empty Options table makes dvOptions(0) fail and jumps to Trap,
        ' leaving the controls unfilled.
        dvOptions = GetDataView("SELECT * FROM Options", DataDB, "", True)
        tsLJamb.Checked = NullCheckBool(dvOptions(0)("MergeLJamb"))
        tsRJamb.Checked = NullCheckBool(dvOptions(0)("MergeRJamb"))
        tsHead.Checked = NullCheckBool(dvOptions(0)("MergeHead"))
        tsSill.Checked = NullCheckBool(dvOptions(0)("MergeSill"))
        txtAutoloadCleats.Text = NullCheckNum(dvOptions(0)("AutoloadCleats"), 0)
        tsSecondScreen.Checked = NullCheckBool(dvOptions(0)("UseSecondScreen"))
        ' Must come after dvOptions is filled, since it reads the four label columns from row 0.
        SetupdvLabels()
        fgLabelSettings.DataSource = dvLabels
        CheckedListBox1.Items.Clear()
        For i As Integer = 0 To Screen.AllScreens.Count - 1
            CheckedListBox1.Items.Add(Screen.AllScreens(i).DeviceName)
            ' Items are added in AllScreens order, so index i in the list is the same monitor as
            ' AllScreens(i).
            If Screen.AllScreens(i).DeviceName = NullCheckStr(dvOptions(0)("PLDLocation")) Then CheckedListBox1.SetItemChecked(i, True)
        Next
        If CheckedListBox1.CheckedItems.Count = 0 Then
            ' If the saved device name is not found among the connected monitors, the primary
            ' monitor is checked instead, found by its position in AllScreens.
            CheckedListBox1.SetItemChecked(Array.IndexOf(Screen.AllScreens, Screen.PrimaryScreen), True)
        End If
        Exit Sub

Trap:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Only one display location can be checked: checking one unchecks the others.
    ''' </summary>
    Private Sub CheckedListBox1_ItemCheck(sender As Object, e As ItemCheckEventArgs)
        ' Only checking events act. The SetItemChecked(False) calls below raise ItemCheck again
        ' with Unchecked, and those calls exit here, so the handler does not loop.
        If e.NewValue <> CheckState.Checked Then Exit Sub
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            If i <> e.Index Then CheckedListBox1.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click

        On Error GoTo Trap
        Dim sLJambLabel As String = ""
        Dim sRJambLabel As String = ""
        Dim sHeadLabel As String = ""
        Dim sSillLabel As String = ""
        Dim sPLDLocation As String
        'Label Settings
        'LJamb Settings
        If fgLabelSettings.Rows(1)("Part Label") = True Then sLJambLabel = "PART"
        ' Both boxes give "PART|WELDER", only Welder gives "WELDER", and neither gives "", which
        ' SetupdvLabels reads back as two unchecked boxes.
        If fgLabelSettings.Rows(1)("Welder Label") = True Then
            If sLJambLabel = "" Then
                sLJambLabel = "WELDER"
            Else
                sLJambLabel = sLJambLabel & "|" & "WELDER"
            End If
        End If
        'RJamb Settings
        If fgLabelSettings.Rows(2)("Part Label") = True Then sRJambLabel = "PART"
        If fgLabelSettings.Rows(2)("Welder Label") = True Then
            If sRJambLabel = "" Then
                sRJambLabel = "WELDER"
            Else
                sRJambLabel = sRJambLabel & "|" & "WELDER"
            End If
        End If
        'Head Settings
        If fgLabelSettings.Rows(3)("Part Label") = True Then sHeadLabel = "PART"
        If fgLabelSettings.Rows(3)("Welder Label") = True Then
            If sHeadLabel = "" Then
                sHeadLabel = "WELDER"
            Else
                sHeadLabel = sHeadLabel & "|" & "WELDER"
            End If
        End If
        'Sill Settings
        If fgLabelSettings.Rows(4)("Part Label") = True Then sSillLabel = "PART"
        If fgLabelSettings.Rows(4)("Welder Label") = True Then
            If sSillLabel = "" Then
                sSillLabel = "WELDER"
            Else
                sSillLabel = sSillLabel & "|" & "WELDER"
            End If
        End If
        'Autoload Cleats
        iAutoloadCleats = CInt(txtAutoloadCleats.Text)
        'PLDLocation
        sPLDLocation = CType(Me.CheckedListBox1.CheckedItems(0), String)
        ' Booleans are stored as the text 'True' or 'False'. Quotes in the device name are
        ' doubled. With no WHERE clause, every Options row receives these values.
        ExecuteSQL("UPDATE Options SET MergeLJamb = '" & CStr(tsLJamb.Checked) & "', MergeRJamb = '" & CStr(tsRJamb.Checked) & _
                                      "', MergeHead = '" & CStr(tsHead.Checked) & "', MergeSill = '" & CStr(tsSill.Checked) & _
                                      "', LJambLabel = '" & sLJambLabel & "', RJambLabel = '" & sRJambLabel & _
                                      "', HeadLabel = '" & sHeadLabel & "', SillLabel = '" & sSillLabel & _
                                      "', PLDLocation = '" & Replace(sPLDLocation, "'", "''") & "', AutoloadCleats = " & CStr(iAutoloadCleats) & _
                                      ", UseSecondScreen = '" & CStr(tsSecondScreen.Checked) & "'", DataDB)
        ' Closes the positioned preview so it does not stay open after the settings form closes.
        frmTest1.Close()
        Me.Close()
        Exit Sub

Trap:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub SetupdvLabels()

        ' Column names must match the ones btnUpdate_Click reads from fgLabelSettings.
        dvLabels = CreateDataView("Part Function, Part Label, Welder Label", "S,B,B")
        With dvLabels.AddNew
            'LJAMB
            .Item("Part Function") = "LJamb"
            ' Matching is by substring, so "PART|WELDER" ticks both columns. A null value gives ""
            ' through ToString, so both boxes stay unticked.
            If dvOptions.Item(0)("LJambLabel").ToString.Contains("PART") = True Then
                .Item("Part Label") = True
            Else
                .Item("Part Label") = False
            End If
            If dvOptions.Item(0)("LJambLabel").ToString.Contains("WELDER") = True Then
                .Item("Welder Label") = True
            Else
                .Item("Welder Label") = False
            End If
            ' Commits the row so the grid shows it. The four rows are added in the order the save
            ' code indexes them.
            .EndEdit()
        End With
        With dvLabels.AddNew
            'RJAMB
            .Item("Part Function") = "RJamb"
            If dvOptions.Item(0)("RJambLabel").ToString.Contains("PART") = True Then
                .Item("Part Label") = True
            Else
                .Item("Part Label") = False
            End If
            If dvOptions.Item(0)("RJambLabel").ToString.Contains("WELDER") = True Then
                .Item("Welder Label") = True
            Else
                .Item("Welder Label") = False
            End If
            .EndEdit()
        End With
        With dvLabels.AddNew
            'HEAD
            .Item("Part Function") = "Head"
            If dvOptions.Item(0)("HeadLabel").ToString.Contains("PART") = True Then
                .Item("Part Label") = True
            Else
                .Item("Part Label") = False
            End If
            If dvOptions.Item(0)("HeadLabel").ToString.Contains("WELDER") = True Then
                .Item("Welder Label") = True
            Else
                .Item("Welder Label") = False
            End If
            .EndEdit()
        End With
        With dvLabels.AddNew
            'SILL
            .Item("Part Function") = "Sill"
            If dvOptions.Item(0)("SillLabel").ToString.Contains("PART") = True Then
                .Item("Part Label") = True
            Else
                .Item("Part Label") = False
            End If
            If dvOptions.Item(0)("SillLabel").ToString.Contains("WELDER") = True Then
                .Item("Welder Label") = True
            Else
                .Item("Welder Label") = False
            End If
            .EndEdit()
        End With
    End Sub

    Private Sub btnAutoloadCleats_Click(sender As Object, e As EventArgs) Handles btnAutoloadCleats.Click
        On Error GoTo Trap
        ' The keypad starts with the current value, and whatever it holds afterwards is copied
        ' back unchecked; btnUpdate_Click does the numeric conversion.
        frmKeypad.sValue = txtAutoloadCleats.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtAutoloadCleats.Text = frmKeypad.sValue
        Exit Sub

Trap:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnChangeScreen_Click(sender As Object, e As EventArgs)
        frmTest1.Close()
        ' Closing a shown modeless form disposes it, so a fresh instance is needed before calling
        ' Show again.
        frmTest1 = New frmBlank
        Dim SecondaryMonitorLocation As Point
        Dim PrimaryMonitorLocation As Point

        'Set default Locations
        PrimaryMonitorLocation = New Point
        SecondaryMonitorLocation = New Point

        'Verify Monitors
        For i As Integer = 0 To Screen.AllScreens.Count - 1
            ' With several non-primary monitors, the last one in AllScreens wins. With none,
            ' SecondaryMonitorLocation stays at (0,0).
            If Screen.AllScreens(i).Primary = False Then
                'Secondary Monitor Dimensions
                SecondaryMonitorLocation = Screen.AllScreens(i).Bounds.Location
            Else
                'Primary Monitor Dimensions
                PrimaryMonitorLocation = Screen.AllScreens(i).Bounds.Location
            End If
        Next

        'Set the next screen first
        If currentPLDLocation = PrimaryMonitorLocation Then
            ' Toggles between the two: with the primary at (0,0) and the secondary at (1920,0),
            ' one click gives (1920,0), and the next goes to the Else branch and back to (0,0).
            currentPLDLocation = SecondaryMonitorLocation
        Else
            currentPLDLocation = PrimaryMonitorLocation
        End If
        'set location of the single screen
        frmTest1.Location = currentPLDLocation
        ' The location is set before Show, so the form opens on the chosen monitor.
        frmTest1.Show()
    End Sub

End Class
