' Holds the calibration control's class-level state: a drill-library view, single-precision
' positions, a shared delta, one torque per side and a loading flag.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.Drawing.Color
Imports Microsoft.VisualBasic
Imports TelneDex.FabTool
Imports TelneDex.FabricationObject
Imports System.Xml.Serialization.XmlSerializer


Imports System.Security.Permissions

Imports Google.Apis.Sheets.v4
Imports Google.Apis.Sheets.v4.Data
Imports TelneDex.VariableScope
Imports TelneDex.Location


Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading.Thread
Imports System.Data.SqlTypes

Partial Public Class ctlCalibrateDrills
 Inherits BaseUC

 ''' <summary>
 ''' Holds Nothing until assigned, so any reader must check for that first.
 ''' </summary>
 Dim dvDrillLibrary As DataView


 Private TapPosition As Single
 Private EstimatedPosition As Single
 ''' <summary>
 ''' btnUpdateSettings_Click declares its own local delta, which hides this field there, so that
 ''' method never changes it.
 ''' </summary>
 Private Delta As Single
 Private FAB_Z As Single
 Private FAB_X As Single

 ''' <summary>
 ''' One value per side, matching the Top, Bottom, Front and Back toggles in tool-index calibration.
 ''' </summary>
 Private TopTorque As Single
 Private BottomTorque As Single
 Private FrontTorque As Single
 Private BackTorque As Single

 Private bLoading As Boolean

End Class
