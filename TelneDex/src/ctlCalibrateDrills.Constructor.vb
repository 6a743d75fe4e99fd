Imports System
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic

Partial Public Class ctlCalibrateDrills
    Inherits BaseUC


#Region " Designer "
    ''' <summary>
    ''' Every WithEvents field below is Nothing until InitializeComponent runs, so nothing in the
    ''' constructor may touch a control before that call.
    ''' </summary>
    Public Sub New()
        ' MyBase.New must run before InitializeComponent so BaseUC is set up before the child
        ' controls are created and added.
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

    'UserControl1 overrides dispose to clean up the component list.

    'Required by the Control Designer

#End Region

End Class
