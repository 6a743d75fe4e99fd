Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>
''' Events on screens no other test class drives: each fired the way a user fires it on the
''' started program, and what its handler does checked.
''' </summary>
Public Class HandlerTests
    Implements IDisposable
    Public Sub New()
        TestHost.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TestHost.Answers.Clear()
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' On a 1400 whose front clamp has no Y axis, the Y-OFFSET value keyed in is marked as an unsaved
    ''' edit like the other fields, so leaving the axis asks whether to save it.
    ''' </summary>
    <Fact>
    Public Sub AxisParameters1400MarksAKeyedYOffsetAsUnsaved()
        Dim wasModel As Integer = RhinoVersion
        Dim wasFY As Integer = mFY
        Try
            RhinoVersion = RV.v1400
            mFY = -1
            TestHost.Messages.Clear()
            ShowScreen(ShowScreenTypes.AxisParameters, True, False, True)
            Dim ap As ctlAxisParameter1400 = Assert.IsType(Of ctlAxisParameter1400)(TestHost.Current())
            ' It opens on the pusher with nothing to save.
            Assert.Empty(TestHost.Messages)
            Assert.False(ap.btnPusher.Enabled)
            TestHost.Click(ap.btnFront)
            Assert.True(ap.btnYOffset.Visible, "no Y-OFFSET button for a front clamp without Y; messages: " & String.Join(" | ", TestHost.Messages))
            Assert.Equal(System.Drawing.Color.White, ap.txtYOffset.BackColor)
            TestHost.AnswerKeypad("2.5")
            TestHost.ClickAndAnswer(ap.btnYOffset)
            Assert.Equal("2.5", ap.txtYOffset.Text)
            Assert.Equal(System.Drawing.Color.Yellow, ap.txtYOffset.BackColor)
            TestHost.Messages.Clear()
            TestHost.Click(ap.btnTop)
            Assert.Contains("WOULD YOU LIKE TO SAVE CHANGES?", TestHost.Messages)
        Finally
            RhinoVersion = wasModel
            mFY = wasFY
        End Try
    End Sub
End Class
