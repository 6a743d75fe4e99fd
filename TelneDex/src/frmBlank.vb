''' <summary>
''' An empty window: frmTorroLioSettings shows it on a monitor to mark where the pull list
''' display will appear.
''' </summary>
Public Class frmBlank
    Inherits System.Windows.Forms.Form
End Class
