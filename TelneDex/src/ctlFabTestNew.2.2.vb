' Registers this control with modScreens on load, then adjusts the fence label, die picture and
' saw, drill and cut buttons to the machine's configuration flags before starting Timer1 and
' running the chuck, tool, fab-list and screen setup; the part-select button sets SelectPartBool
' and opens the fab-files screen.
Partial Public Class ctlFabTestNew
	Inherits TelneDex.BaseUC

	Private Sub ctlFabTestNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load

		modScreens.CurctlFabTestNew = Me
		If bPlaceFenceOnLeft Then
			' The label takes the die picture's old left edge, and the die shifts right by exactly
			' the label's width.
			panFenceSideLabel.Left = picDie.Left
			picDie.Left = panFenceSideLabel.Left + panFenceSideLabel.Width
		End If
		If CLAMP_SAW_IN <> -1 Then
			btnVSawIn.Text = "V-SAW_IN"
			btnVSawOut.Visible = True
		Else
			btnVSawIn.Text = "V-SAW"
			btnVSawOut.Visible = False
		End If
		If Not bHasDrills Then
			btnFunctionsFabPart.Enabled = False
		End If
		If bNoSaw Then
			btnHSawIn.Visible = False
			btnHSawOut.Visible = False
			btnVSawIn.Visible = False
			btnVSawOut.Visible = False
			btnCutTest.Visible = False
		End If
		' This runs after the no-saw check, so a door machine shows both V buttons with fab labels
		' even when bNoSaw hid them.
		If RhinoVersion = RV.vDoorMachine Then
			tlpFront.Enabled = False
			btnVSawIn.Visible = True
			btnVSawOut.Visible = True
			btnVSawIn.Text = "V-FAB-IN-S"
			btnVSawOut.Text = "V-FAB-OUT-S"
		End If
		Timer1.Enabled = True
		Call SetupChucks()
		SetupTools()
		SetupFabList()
		LoadScreen()

	End Sub

	Private Sub btnSelectPart_Click(sender As Object, e As EventArgs) Handles btnSelectPart.Click
		SelectPartBool = True
		ShowScreen(ShowScreenTypes.FabFiles, True, False, True)
	End Sub

#Region "Globals"
#Region "Param Lists"
#End Region

#End Region	' Globals

#Region "Subside"
#End Region	' Subside

End Class
