''' <summary>
''' Its controls and layout are all built by InitializeComponent in the designer partial.
''' </summary>
Public Class ctlCalibrateBevelSawOld


End Class
