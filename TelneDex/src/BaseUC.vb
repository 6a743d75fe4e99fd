' Holds shared references for a user control (its screen properties, tab page and bottom menu) and
' keeps an optional floating panel centered each time the control resizes.
Imports C1.Win.C1Command

Public Class BaseUC
    Public CurScreenProp As ScreenProps
    Public CurTabPage As C1DockingTabPage
    Public BottomMenu As TableLayoutPanel

    Private FloatingPanelValue As Panel
    Public Property FloatingPanel() As Panel
        Get
            Return FloatingPanelValue
        End Get
        Set(ByVal value As Panel)
            FloatingPanelValue = value
        End Set
    End Property
    Private Sub BaseUC_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If IsNothing(FloatingPanelValue) = False Then
            ' Centers within ClientSize: a 400x300 client and a 100x50 panel give location
            ' (150,125).
            FloatingPanelValue.Location = New Point(CInt(Me.ClientSize.Width / 2 - FloatingPanelValue.Width / 2), CInt(Me.ClientSize.Height / 2 - FloatingPanelValue.Height / 2))
        End If
    End Sub
End Class
