Partial Public Class ctlJogAxis9700
    Inherits BaseUC

    ''' <summary>
    ''' Runs when the control loads. It makes this instance the current jog screen, then fills it
    ''' through LoadScreen.
    ''' </summary>
    Private Sub ctlJogAxis9700_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' An error in either step jumps to ErrHandler, so it is not thrown out of the Load event.
        On Error GoTo ErrHandler
        ' This is set before LoadScreen runs, so any code reached from LoadScreen that reads
        ' CurctlJogAxis9700 already finds this instance.
        CurctlJogAxis9700 = Me
        Call LoadScreen()
        ' Without this exit, a normal load would fall through into ErrHandler.
        Exit Sub

ErrHandler:
        ' The error is only shown, not rethrown, so the Load handler still returns normally.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The HOME and MOVE buttons disable the screen while their axes run: the position timer
    ''' rests meanwhile, as during its own tick, so that each stop check of the motion (SMStop)
    ''' finds it off and does not restart it.
    ''' </summary>
    Private Sub ctlJogAxis9700_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        tmrJog.Enabled = Enabled
    End Sub

End Class
