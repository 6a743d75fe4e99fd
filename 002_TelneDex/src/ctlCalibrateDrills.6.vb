Imports System
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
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
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the component container throws,
        ' so the base class always releases its own resources.
        Try
            ' disposing is False when the finalizer calls this, and then the managed components
            ' must not be touched.
            If disposing Then
                ' components stays Nothing unless the designer adds a component that needs a
                ' container, so it has to be checked first.
                If Not (components Is Nothing) Then components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Control Designer

#End Region

End Class
