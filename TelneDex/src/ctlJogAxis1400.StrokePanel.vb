Partial Public Class ctlJogAxis1400
    Inherits TelneDex.BaseUC

    'Required by the Windows Form Designer

    Friend WithEvents Panel6 As System.Windows.Forms.Panel

    'mototman positions (axis positions) labeled X,Y,Z and 4-6 is C, to match instruction
    'joint number selected joint to jog
    'Jog direction, 1 = positive direction, -1 is neg
    'motor enabled(on) or jogging disabled (off)
    'flags to indicate is the positive jog button has been clicked, so we stop jogging when false

    'UserControl overrides dispose to clean up the component list.

End Class
