' On load, registers itself in modScreens, sets the die layout and saw, fabrication and cut
' buttons from machine settings (later checks override earlier ones), then starts Timer1 and the
' setup routines.
Partial Public Class ctlFabTestNew
    Inherits BaseUC

    Private Sub ctlFabTestNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        modScreens.CurctlFabTestNew = Me

        'paint screen
        If bPlaceFenceOnLeft = True Then
            panFenceSideLabel.Left = picDie.Left
            ' The label first takes the picture's old Left, then the picture moves just right of
            ' it: with picDie.Left 100 and label width 40, label sits at 100, picture at 140.
            picDie.Left = panFenceSideLabel.Left + panFenceSideLabel.Width
        End If

        If Not CLAMP_SAW_IN = -1 Then
            btnVSawIn.Text = "V-SAW_IN"
            btnVSawOut.Visible = True
        Else
            btnVSawIn.Text = "V-SAW"
            btnVSawOut.Visible = False
        End If

        If bHasDrills = False Then
            btnFunctionsFabPart.Enabled = False 'there is not enough room for drills on the V as well
        End If

        If modFenveTra.bNoSaw = True Then
            btnHSawIn.Visible = False
            btnHSawOut.Visible = False
            btnVSawIn.Visible = False
            btnVSawOut.Visible = False
            btnCutTest.Visible = False
        End If

        ' Runs after the no-saw check, so these machines show both V buttons even when bNoSaw hid
        ' them.
        If modFenveTra.RhinoVersion = RV.vDoorMachine OrElse modFenveTra.RhinoVersion = RV.vDoorMachineFS Then
            tlpFront.Enabled = False
            btnVSawIn.Visible = True
            btnVSawOut.Visible = True
            btnVSawIn.Text = "V-FAB-IN-S"
            btnVSawOut.Text = "V-FAB-OUT-S"
        End If

        Timer1.Enabled = True

        SetupChucks()
        SetupTools()
        SetupFabList()
        LoadScreen()


    End Sub

End Class
