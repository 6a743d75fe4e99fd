Partial Class ctlSystemSettings
    Inherits TelneDex.BaseUC

    'Required by the Windows Form Designer

    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
End Class
