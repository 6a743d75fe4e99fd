Partial Public Class ctlJogAxis1400
    Inherits BaseUC

    ''' <summary>
    ''' Runs once when the panel loads. It registers this panel as the current jog screen and then
    ''' fills its values.
    ''' </summary>
    Private Sub ctlJogAxis1400_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error in registering or in LoadScreen jumps to ErrHandler. It is reported there and
        ' does not propagate out of the Load event.
        On Error GoTo ErrHandler

        ' This is set before LoadScreen, so the global refers to this panel even if LoadScreen
        ' fails partway through.
        CurctlJogAxis1400 = Me

        LoadScreen()

        Exit Sub
ErrHandler:
        ' After the error is displayed, the handler exits and the panel stays open with whatever
        ' values were filled.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' HOME DRILLS and HOME SAW disable the screen while their axes home: the position timer
    ''' rests meanwhile, as during its own tick, so that each stop check of the homing (SMStop)
    ''' finds it off and does not restart it.
    ''' </summary>
    Private Sub ctlJogAxis1400_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        tmrJog.Enabled = Enabled
    End Sub

End Class
