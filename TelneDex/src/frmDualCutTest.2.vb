''' <summary>
''' Lets the operator type height, depth and feed values through the shared keypad dialog, runs
''' btnCut_Click when Start is clicked, and on load passes the saw In and Down button pairs to
''' tlpSwapControls when FEED_LEFT_TO_RIGHT is False.
''' </summary>
Public Class frmDualCutTest

    Public Sub New()
        InitializeComponent()
        ' Wired at run time, so a click on Start runs btnCut_Click.
        AddHandler btnStart.Click, AddressOf btnCut_Click
    End Sub

    Private Sub frmDualCutTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FEED_LEFT_TO_RIGHT = False Then
            tlpSwapControls(TableLayoutPanel12, btnSaw1In, btnSaw2In)
            tlpSwapControls(TableLayoutPanel12, btnSaw1Down, btnSaw2Down)
        End If
    End Sub

    Private Sub btnHeight_Click(sender As System.Object, e As System.EventArgs) Handles btnHeight.Click
        Try
            ' Round trip through the keypad's shared instance: seed sValue with the current text,
            ' turn passcode mode off, show it modally, then copy sValue back.
            frmKeypad.sValue = txtHeight.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            txtHeight.Text = frmKeypad.sValue
            txtHeight.Focus()
        Catch ex As Exception
            ' Frame 0 is where the exception was thrown; its line number reads 0 when debug
            ' symbols are unavailable.
            Dim st As StackTrace = New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            SafelyDisplayError("Line: " & sf.GetFileLineNumber() & " - " & ex.Message, "")
        Finally

        End Try
    End Sub


    Private Sub btnDepth_Click(sender As System.Object, e As System.EventArgs) Handles btnDepth.Click
        Try
            ' Same keypad round trip as height, for depth.
            frmKeypad.sValue = txtDepth.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            txtDepth.Text = frmKeypad.sValue
            txtDepth.Focus()
        Catch ex As Exception
            Dim st As StackTrace = New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            SafelyDisplayError("Line: " & sf.GetFileLineNumber() & " - " & ex.Message, "")
        Finally

        End Try
    End Sub

    Private Sub btnFeed_Click(sender As System.Object, e As System.EventArgs) Handles btnFeed.Click
        Try
            frmKeypad.sValue = txtFeed.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            txtFeed.Text = frmKeypad.sValue
            txtFeed.Focus()
        Catch ex As Exception
            Dim st As StackTrace = New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            SafelyDisplayError("Line: " & sf.GetFileLineNumber() & " - " & ex.Message, "")
        Finally

        End Try
    End Sub

End Class
