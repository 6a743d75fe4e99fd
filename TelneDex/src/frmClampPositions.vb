' A dialog for editing saw-to-clamp distances held in shared variables. On load, those values and
' the bClampOnlyFurthest flag are copied into text boxes and radio buttons. Update writes the
' boxes back, calls PID_TPS.Update_defaults and closes. Defaults calls CALTENIX.ClampPositions and
' PID_TPS.Update_defaults, then reloads the boxes from the shared variables.
Option Explicit On
Public Class frmClampPositions

    Private Sub frmClampPositions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtTensionRollerIn.Text = SawToTensionRollerIn
        txtBlackSawIn.Text = SawToBlackSawIn
        txtBlackSawOut.Text = SawToBlackSawOut
        txtHFabIn.Text = SawToHFabIn
        txtHFabOut.Text = SawToHFabOut
        txtHSawIn.Text = SawToHSawIn
        txtHSawOut.Text = SawToHSawOut
        txtVFabIn.Text = SawToVFabIn
        txtVFabOut.Text = SawToVFabOut
        txtVSawIn.Text = SawToVSawIn
        txtVSawOut.Text = SawToVSawOut
        txtTensionRollerOut.Text = SawToTensionRollerOut

        ' Both radio buttons are set explicitly, so the pair always mirrors the flag.
        If bClampOnlyFurthest Then
            rbOnlyFurthest.Checked = True
            rbAsManyAsPossible.Checked = False
        Else
            rbAsManyAsPossible.Checked = True
            rbOnlyFurthest.Checked = False
        End If
        gb1.Visible = False
        ' The only branch is Case Else, so the tension roller boxes and buttons are hidden for
        ' every RhinoVersion.
        Select Case RhinoVersion
            Case Else
                txtTensionRollerIn.Visible = False
                btnTensionRollerIn.Visible = False
                txtTensionRollerOut.Visible = False
                btnTensionRollerOut.Visible = False
        End Select
        CenterOnPrimaryScreen(Me)
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' Text is assigned as entered; nothing here validates or range-checks it.
        SawToBlackSawIn = txtBlackSawIn.Text
        SawToBlackSawOut = txtBlackSawOut.Text
        SawToHFabIn = txtHFabIn.Text
        SawToHFabOut = txtHFabOut.Text
        SawToHSawIn = txtHSawIn.Text
        SawToHSawOut = txtHSawOut.Text
        SawToVFabIn = txtVFabIn.Text
        SawToVFabOut = txtVFabOut.Text
        SawToVSawIn = txtVSawIn.Text
        SawToVSawOut = txtVSawOut.Text

        ' The button caption picks the target: "V Roll In" sends the box to SawToVRollIn, and any
        ' other caption sends it to SawToTensionRollerIn.
        If btnTensionRollerIn.Text = "V Roll In" Then
            SawToVRollIn = txtTensionRollerIn.Text
        Else
            SawToTensionRollerIn = txtTensionRollerIn.Text
        End If
        SawToTensionRollerOut = txtTensionRollerOut.Text
        If rbOnlyFurthest.Checked Then
            bClampOnlyFurthest = True
        Else
            bClampOnlyFurthest = False
        End If

        ' This runs only after every shared value and the flag are assigned.
        PID_TPS.Update_defaults()
        Me.Close()
    End Sub

    Private Sub btnDefaults_Click(sender As Object, e As EventArgs) Handles btnDefaults.Click
        CALTENIX.ClampPositions()
        PID_TPS.Update_defaults()

        txtTensionRollerIn.Text = SawToTensionRollerIn
        txtBlackSawIn.Text = SawToBlackSawIn
        txtBlackSawOut.Text = SawToBlackSawOut
        txtHFabIn.Text = SawToHFabIn
        txtHFabOut.Text = SawToHFabOut
        txtHSawIn.Text = SawToHSawIn
        txtHSawOut.Text = SawToHSawOut
        txtVFabIn.Text = SawToVFabIn
        txtVFabOut.Text = SawToVFabOut
        txtVSawIn.Text = SawToVSawIn
        txtVSawOut.Text = SawToVSawOut
        ' This sets the radio buttons only; bClampOnlyFurthest is written from them in
        ' btnUpdate_Click.
        rbAsManyAsPossible.Checked = True
        rbOnlyFurthest.Checked = False
        txtTensionRollerOut.Text = SawToTensionRollerOut
    End Sub
End Class
