''' <summary>
''' A settings form that wires its event handlers on construction, builds a part-label grid from the
''' first options row, and moves a blank test form between the primary screen and another screen.
''' SetupdvLabels reads dvOptions, so dvOptions must be filled before it runs. currentPLDLocation
''' carries the blank form's position from one screen-change click to the next.
''' </summary>
Public Class frmTorroLioSettings


    Private dvLabels As DataView
    Private dvOptions As DataView
    ''' <summary>
    ''' Starts as the default Point (0,0) and flips between the primary screen origin and another
    ''' screen's origin on each screen-change click.
    ''' </summary>
    Dim currentPLDLocation As Point

    ''' <summary>
    ''' Created with the form so the first screen-change click has an instance to close.
    ''' </summary>
    Dim frmTest1 As frmBlank = New frmBlank

    ''' <summary>
    ''' Handlers are attached after InitializeComponent so the controls already exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmTorroLioSettings_Load
        AddHandler btnAutoloadCleats.Click, AddressOf btnAutoloadCleats_Click
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
        AddHandler CheckedListBox1.ItemCheck, AddressOf CheckedListBox1_ItemCheck
    End Sub

    Private Sub SetupdvLabels()
        ' Builds one row per part function; a flag is True when that part's option text contains
        ' the keyword, so "PART,WELDER" sets both flags.
        dvLabels = modDbsUtils.CreateDataView("Part Function, Part Label, Welder Label", "S,B,B")
        Dim dr As DataRowView = dvLabels.AddNew
        dr("Part Function") = "LJamb"
        If dvOptions(0).Item("LJambLabel").ToString.Contains("PART") Then
            dr("Part Label") = True
        Else
            dr("Part Label") = False
        End If
        If dvOptions(0).Item("LJambLabel").ToString.Contains("WELDER") Then
            dr("Welder Label") = True
        Else
            dr("Welder Label") = False
        End If
        ' Commits the new row before AddNew starts the next one.
        dr.EndEdit()
        dr = dvLabels.AddNew
        dr("Part Function") = "RJamb"
        If dvOptions(0).Item("RJambLabel").ToString.Contains("PART") Then
            dr("Part Label") = True
        Else
            dr("Part Label") = False
        End If
        If dvOptions(0).Item("RJambLabel").ToString.Contains("WELDER") Then
            dr("Welder Label") = True
        Else
            dr("Welder Label") = False
        End If
        dr.EndEdit()
        dr = dvLabels.AddNew
        dr("Part Function") = "Head"
        If dvOptions(0).Item("HeadLabel").ToString.Contains("PART") Then
            dr("Part Label") = True
        Else
            dr("Part Label") = False
        End If
        If dvOptions(0).Item("HeadLabel").ToString.Contains("WELDER") Then
            dr("Welder Label") = True
        Else
            dr("Welder Label") = False
        End If
        dr.EndEdit()
        dr = dvLabels.AddNew
        dr("Part Function") = "Sill"
        If dvOptions(0).Item("SillLabel").ToString.Contains("PART") Then
            dr("Part Label") = True
        Else
            dr("Part Label") = False
        End If
        If dvOptions(0).Item("SillLabel").ToString.Contains("WELDER") Then
            dr("Welder Label") = True
        Else
            dr("Welder Label") = False
        End If
        dr.EndEdit()
    End Sub

    Private Sub btnChangeScreen_Click(sender As Object, e As EventArgs)
        ' A closed form is disposed and can't be shown again, so a fresh instance replaces it.
        frmTest1.Close()
        frmTest1 = New frmBlank

        Dim pt As New Point
        Dim pt1 As New Point
        ' pt ends as the last non-primary screen's origin. With one screen, pt stays (0,0).
        For i = 0 To Screen.AllScreens().Count - 1
            If Not Screen.AllScreens(i).Primary Then
                pt = Screen.AllScreens(i).Bounds.Location
            Else
                pt1 = Screen.AllScreens(i).Bounds.Location
            End If
        Next

        ' With the primary screen at (0,0) and a second at (1920,0), the first click moves the
        ' form to (1920,0) and the next click returns it to (0,0).
        If currentPLDLocation = pt1 Then
            currentPLDLocation = pt
        Else
            currentPLDLocation = pt1
        End If

        frmTest1.Location = currentPLDLocation
        frmTest1.Show()
    End Sub
End Class
