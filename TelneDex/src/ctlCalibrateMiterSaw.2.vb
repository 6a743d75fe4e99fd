''' <summary>
''' Walks an operator through calibrating the miter saw in two steps, kerf and then X-offset, chosen
''' in cb1. For each step the operator enters the cut length and the measured length, and the
''' difference is added to Saw_Kerf or FenceOffset before Update_defaults runs. GoToEstop stops the
''' saw and bevel jogs, releases the clamps and turns off the yellow light and dust outputs.
''' </summary>
Public Class ctlCalibrateMiterSaw
    Private Sub ctlCalibrateBevelSaw1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Publishes this instance in the shared CurctlCalibrateMiterSaw before the screen is
        ' initialised.
        CurctlCalibrateMiterSaw = Me
        LoadScreen()
    End Sub

    Sub LoadScreen()
        ' Choosing the first entry (kerf) raises cb1_SelectedIndexChanged when the index changes,
        ' which sets lblInfo and the button caption.
        cb1.SelectedIndex = 0
        txtStockSize.Text = dDefaultStockLength
        tlpEnterValues.Enabled = False

    End Sub
    Private Sub btnSelectPart_Click(sender As Object, e As EventArgs) Handles btnSelectPart.Click
        SelectPartBool = True
        ShowScreen(ShowScreenTypes.Select_part, True, False, True)
    End Sub

    Private Sub cb1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb1.SelectedIndexChanged
        Select Case cb1.Text
            Case "1. Set Kerf"
                lblInfo.Text = "Machine will make 90 Miter - 90 Miter cut."
                btnUpdate.Text = "Update Kerf"
            Case "2. Set X-Offset"
                ' The X-offset test cut uses a 45 or 135 degree miter, depending on the feed
                ' direction.
                If FEED_LEFT_TO_RIGHT = True Then
                    lblInfo.Text = "Machine will make 45 Miter - 90 Miter cut."
                Else
                    lblInfo.Text = "Machine will make 135 Miter - 90 Miter cut."
                End If

                btnUpdate.Text = "Update X-Offset"
        End Select

    End Sub

    Public Sub GoToEstop()
        MDR(0) = False
        Yas1.YasTriggerJog(SAW_MOTOR, False)
        Yas1.YasTriggerJog(mBevelDrive, False)
        Yas1.AllClampsOff()
        Yas1.TurnOffOutput(YELLOW_LIGHT)
        bFabRunning = False
        If bMotionLog = True Then SaveMotionLog()
        AUTO_LOADER_LOADED = False
        ' The loaded flag is kept true only while the loader is turned on.
        If LOADER_TURNED_ON = True Then AUTO_LOADER_LOADED = True
        Yas1.TurnOffOutput(DUST)


    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Dim dMeasuredLength, dStockLength As Double
        Dim simpleMessage As String
        Select Case cb1.Text
            Case "1. Set Kerf"
                ' Error is cut length minus measured length, and Val gives 0 for non-numeric text.
                ' For example, 10 − 9.98 = 0.02, so a kerf of 0.125 becomes 0.145.
                dMeasuredLength = Val(txtCutLength.Text) - Val(txtMeasuredValue.Text)
                dStockLength = Math.Round(Saw_Kerf + dMeasuredLength, 4)
                simpleMessage = "KERF WILL BE CHANGED FROM " & Math.Round(Saw_Kerf, 4) & " TO " & dStockLength
                OptOK(simpleMessage, False)
                Saw_Kerf = dStockLength
                ' When the error is under 0.01, the screen moves on to the X-offset step.
                If Math.Abs(dMeasuredLength) < 0.01 Then cb1.SelectedIndex = 1
            Case "2. Set X-Offset"
                dMeasuredLength = Val(txtCutLength.Text) - Val(txtMeasuredValue.Text)
                dStockLength = Math.Round(FenceOffset + dMeasuredLength, 4)
                simpleMessage = "X-OFFSET WILL BE CHANGED FROM " & Math.Round(FenceOffset, 4) & " TO " & dStockLength
                OptOK(simpleMessage, False)
                FenceOffset = dStockLength
        End Select
        Update_defaults()

        tlpEnterValues.Enabled = False


    End Sub

End Class
