' Shows the MotionLog table in a grid and lets the user narrow it by screen, order, part, axis,
' motor and single or dual moves. On load, LoadScreen fills each filter combo with a leading "Any
' ..." sentinel followed by the distinct values found in the table. It then binds the dvMotionLog
' view to the grid. Apply turns every combo not left on its sentinel into an AND-joined RowFilter
' on that same view, so the grid refreshes without a new query. Clear empties the filter and puts
' every combo back on its sentinel.
Option Explicit On
Imports System
Imports Microsoft
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.ComponentModel
Public Class frmMotionLog
    ''' <summary>
    ''' View bound to fgMotionLog; both button handlers change its RowFilter, so it must be the same
    ''' object the grid is showing.
    ''' </summary>
    Dim dvMotionLog As DataView

    Private Sub frmMotionLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The screen is loaded before centering the form on the primary screen.
        LoadScreen()

        CenterOnPrimaryScreen(Me)
    End Sub

    Private Sub LoadScreen()

        On Error GoTo ErrHandler

        Dim dvScreenName As DataView

        dvScreenName = GetDataView("SELECT DISTINCT ScreenName FROM MotionLog", DataDB, "", True)
        cboScreen.Items.Clear()
        ' The sentinel goes in first so it is always the top item, and btnApply_Click treats it as
        ' "no condition"; values that NullCheckStr reduces to an empty string are left out of the
        ' list.
        cboScreen.Items.Add("Any Screen")
        For i = 0 To dvScreenName.Count - 1 Step 1
            If NullCheckStr(dvScreenName(i)("ScreenName")) <> "" Then cboScreen.Items.Add(dvScreenName(i)("ScreenName"))
        Next i
        cboScreen.Text = "Any Screen"
        dvScreenName.Dispose()

        Dim dvOrderName As DataView

        dvOrderName = GetDataView("SELECT DISTINCT OrderName FROM MotionLog", DataDB, "", True)
        cboOrderName.Items.Clear()
        cboOrderName.Items.Add("Any Order")
        For i = 0 To dvOrderName.Count - 1 Step 1
            If NullCheckStr(dvOrderName(i)("OrderName")) <> "" Then cboOrderName.Items.Add(dvOrderName(i)("OrderName"))
        Next i
        cboOrderName.Text = "Any Order"
        dvOrderName.Dispose()

        Dim dvPartName As DataView

        dvPartName = GetDataView("SELECT DISTINCT PartName FROM MotionLog", DataDB, "", True)
        cboPart.Items.Clear()
        cboPart.Items.Add("Any Part")
        For i = 0 To dvPartName.Count - 1 Step 1
            If NullCheckStr(dvPartName(i)("PartName")) <> "" Then cboPart.Items.Add(dvPartName(i)("PartName"))
        Next i
        cboPart.Text = "Any Part"
        dvPartName.Dispose()

        Dim dvAxisName As DataView

        dvAxisName = GetDataView("SELECT DISTINCT AxisName FROM MotionLog", DataDB, "", True)
        cboAxis.Items.Clear()
        cboAxis.Items.Add("Any Axis")
        For i = 0 To dvAxisName.Count - 1 Step 1
            ' Unlike the screen, order and part lists, the axis and motor lists add every distinct
            ' value with no empty check.
            cboAxis.Items.Add(dvAxisName(i)("AxisName"))
        Next i
        cboAxis.Text = "Any Axis"
        dvAxisName.Dispose()

        Dim dvMotorName As DataView

        dvMotorName = GetDataView("SELECT DISTINCT MotorName FROM MotionLog", DataDB, "", True)
        cboMotor.Items.Clear()
        cboMotor.Items.Add("Any Motor")
        For i = 0 To dvMotorName.Count - 1 Step 1
            cboMotor.Items.Add(dvMotorName(i)("MotorName"))
        Next i
        cboMotor.Text = "Any Motor"
        dvMotorName.Dispose()


        cboDual.Items.Clear()
        cboDual.Items.Add("Either")
        cboDual.Items.Add("Single")
        cboDual.Items.Add("Dual")
        cboDual.Text = "Either"

        ' Newest moves come first. Columns are then set up by name, with widths given as fractions
        ' of the grid width. For example, a 1000-pixel grid gives TimeOfMove 120 and PartName 210.
        ' The fractions add up to 0.93, and ExtendLastCol stretches the last column over the rest.
        dvMotionLog = GetDataView("SELECT * FROM MotionLog ORDER BY TimeOfMove DESC", DataDB, "", True)
        fgMotionLog.DataSource = dvMotionLog
        fgMotionLog.Cols("ID").Visible = False
        fgMotionLog.Cols("TimeOfMove").Width = fgMotionLog.Width * 0.12
        ' The column is typed as DateTime so that the Format string is applied as a date pattern.
        fgMotionLog.Cols("TimeOfMove").DataType = GetType(System.DateTime)
        fgMotionLog.Cols("TimeOfMove").Format = "MM/dd/yyyy HH:mm:ss"
        fgMotionLog.Cols("OrderName").Width = fgMotionLog.Width * 0.18
        fgMotionLog.Cols("PartName").Width = fgMotionLog.Width * 0.21
        fgMotionLog.Cols("MotorName").Width = fgMotionLog.Width * 0.08
        fgMotionLog.Cols("AxisName").Width = fgMotionLog.Width * 0.08
        fgMotionLog.Cols("Position").Width = fgMotionLog.Width * 0.1
        fgMotionLog.Cols("IsDual").Width = fgMotionLog.Width * 0.06
        fgMotionLog.Cols("ScreenName").Width = fgMotionLog.Width * 0.1
        fgMotionLog.ExtendLastCol = True
        Exit Sub

ErrHandler:
        ' Any error during loading is shown to the user and the routine exits, leaving the
        ' controls as far as they got.
        SafelyDisplayError(Err.Description, "")

        Exit Sub

        Resume
        Resume Next

    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' The guard skips the filter reset when no view has been bound. Resetting the combos to
        ' their sentinels means a later Apply builds an empty filter.
        If dvMotionLog IsNot Nothing Then dvMotionLog.RowFilter = ""

        cboAxis.Text = "Any Axis"
        cboDual.Text = "Either"
        cboMotor.Text = "Any Motor"
        cboOrderName.Text = "Any Order"
        cboPart.Text = "Any Part"
        cboScreen.Text = "Any Screen"
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        On Error GoTo ErrHandler
        Dim FilterStr As String
        FilterStr = ""

        ' Conditions are added in a fixed order: axis, dual, motor, order, part, screen. Single
        ' quotes are doubled to escape them inside RowFilter literals. For example, Dual plus part
        ' O'Ring gives "IsDual = 'True' AND PartName = 'O''Ring'".
        If cboAxis.Text <> "Any Axis" Then
            FilterStr = "AxisName = '" & Replace(cboAxis.Text, "'", "''") & "'"
        End If

        If cboDual.Text <> "Either" Then
            If FilterStr = "" Then
                ' "Dual" maps to 'True'; any other text that is not "Either" maps to 'False'.
                If cboDual.Text = "Dual" Then FilterStr = "IsDual = 'True'" Else FilterStr = "IsDual = 'False'"
            Else
                If cboDual.Text = "Dual" Then FilterStr = FilterStr & " AND IsDual = 'True'" Else FilterStr = FilterStr & " AND IsDual = 'False'"
            End If
        End If

        If cboMotor.Text <> "Any Motor" Then
            If FilterStr = "" Then
                FilterStr = "MotorName = '" & Replace(cboMotor.Text, "'", "''") & "'"
            Else
                FilterStr = FilterStr & " AND MotorName = '" & Replace(cboMotor.Text, "'", "''") & "'"
            End If
        End If

        If cboOrderName.Text <> "Any Order" Then
            If FilterStr = "" Then
                FilterStr = "OrderName = '" & Replace(cboOrderName.Text, "'", "''") & "'"
            Else
                FilterStr = FilterStr & " AND OrderName = '" & Replace(cboOrderName.Text, "'", "''") & "'"
            End If
        End If


        If cboPart.Text <> "Any Part" Then
            If FilterStr = "" Then
                FilterStr = "PartName = '" & Replace(cboPart.Text, "'", "''") & "'"
            Else
                FilterStr = FilterStr & " AND PartName = '" & Replace(cboPart.Text, "'", "''") & "'"
            End If
        End If


        If cboScreen.Text <> "Any Screen" Then
            If FilterStr = "" Then
                FilterStr = "ScreenName = '" & Replace(cboScreen.Text, "'", "''") & "'"
            Else
                FilterStr = FilterStr & " AND ScreenName = '" & Replace(cboScreen.Text, "'", "''") & "'"
            End If
        End If

        ' An empty string here clears the filter and shows all rows.
        dvMotionLog.RowFilter = FilterStr

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")

        Exit Sub

        Resume
        Resume Next
    End Sub
End Class
