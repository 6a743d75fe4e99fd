''' <summary>
''' Builds the form's controls, then connects its load and button-click handlers.
''' </summary>
Public Class frmManualDrillCalibration

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf frmManualDrillCalibration_Load
        ' btnEnterValues exists only after InitializeComponent, so this wiring must follow it.
        AddHandler btnEnterValues.Click, AddressOf btnEnterValues_Click
    End Sub

End Class
