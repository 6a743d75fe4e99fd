<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlJogAxis1400
    Inherits TelneDex.BaseUC

    'Required by the Windows Form Designer

    Friend WithEvents Panel6 As System.Windows.Forms.Panel

    'mototman positions (axis positions) labeled X,Y,Z and 4-6 is C, to match instruction
    'joint number selected joint to jog
    'Jog direction, 1 = positive direction, -1 is neg
    'motor enabled(on) or jogging disabled (off)
    'flags to indicate is the positive jog button has been clicked, so we stop jogging when false

    ''' <summary>
    ''' InitializeComponent must run first, since every control field is Nothing until it is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure MyBase.Dispose runs even if disposing the component list throws. The
        ' component list is only touched when disposing is True, so a finalizer call leaves
        ' managed objects alone. It may also be Nothing when the designer added no components.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
