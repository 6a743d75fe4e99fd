' Test form that hands operator input straight to Main's machine routines: each button sends the
' raw text of its fields and its checkbox states to one Main method, with no parsing or checks
' here. Closing the form calls Main's test summary.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.IO.Ports

Public Class frmCutTest
    Private Sub frmCutTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        ' Every field goes as text, so an empty or non-numeric entry reaches MakeCut unchanged,
        ' and the argument order must match MakeCut's.
        Call Main.MakeCut(txtAngle.Text, cboCutType.Text, txtHeight.Text, txtDepth.Text, txtFeed.Text, tsOil.Checked, chkKeepClampsOn.Checked, txtCutSteps.Text)
    End Sub

    Private Sub btnHeight_Click(sender As Object, e As EventArgs) Handles btnHeight.Click
        Call Main.SetPartHeight(txtHeight.Text)
    End Sub

    Private Sub btnDepth_Click(sender As Object, e As EventArgs) Handles btnDepth.Click
        Call Main.SetPartDepth(txtDepth.Text)
    End Sub

    Private Sub btnFeed_Click(sender As Object, e As EventArgs) Handles btnFeed.Click
        Call Main.SetCutFeed(txtFeed.Text)
    End Sub

    Private Sub btnMoveToAngle_Click(sender As Object, e As EventArgs) Handles btnMoveToAngle.Click
        Call Main.SwingMoveToAngle(txtAngle.Text)
    End Sub

    Private Sub btnAngle_Click(sender As Object, e As EventArgs) Handles btnAngle.Click
        ' Same fields as MakeCut, without feed, oil or cut steps.
        Call Main.Angles(txtAngle.Text, cboCutType.Text, txtHeight.Text, txtDepth.Text, chkKeepClampsOn.Checked)
    End Sub

    Private Sub btnVSawOut_Click(sender As Object, e As EventArgs) Handles btnVSawOut.Click
        ' The first argument tells the V buttons (1) from the H buttons (2), and the second the
        ' out buttons (1) from the in buttons (0).
        Call Main.SawMoves(1, CShort(1))
    End Sub

    Private Sub btnVSawIn_Click(sender As Object, e As EventArgs) Handles btnVSawIn.Click
        Call Main.SawMoves(1, CShort(0))
    End Sub

    Private Sub btnHSawIn_Click(sender As Object, e As EventArgs) Handles btnHSawIn.Click
        Call Main.SawMoves(2, CShort(0))
    End Sub

    Private Sub btnHSawOut_Click(sender As Object, e As EventArgs) Handles btnHSawOut.Click
        Call Main.SawMoves(2, CShort(1))
    End Sub

    ''' <summary>
    ''' Runs on any close of the form, so the summary follows every test session.
    ''' </summary>
    Private Sub frmCutTest_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Call Main.FunctionTestSummary()
    End Sub
End Class
