' Declares the constructor, disposal and fields of a user control derived from BaseUC. The
' constructor runs InitializeComponent, and Dispose releases the designer component container
' before always handing off to the base class. The remaining fields hold control references, data
' views, stopwatches, thread slots and run-state flags shared across the class's members.
Imports System.Threading

Imports TelneDex.GeneralModule
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctlFab6FabJob
    Inherits BaseUC

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base class is disposed even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True) and only
            ' if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblAngle As Label
    Friend WithEvents txtAngle As TextBox
    Friend WithEvents tsSawInfo As JCS.ToggleSwitch
    Friend WithEvents Label8 As Label
    Friend WithEvents btnSkip As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents lblMultiplier As Label
    Friend WithEvents lblDrillTemp As Label
    Friend WithEvents txtDrillTemp As TextBox
    Friend WithEvents lblUnloaderMethod As Label

#Region " Declarations "

    Public dvPatternDetails As DataView
    Public dvPatterns As DataView
    Public dvFabList As DataView
    Dim ScrollDirection1 As TelneDex.modScreens.ScrollDirection
    Dim itxtFinishHeight As Integer
    ''' <summary>
    ''' Starts True, whereas the other Boolean flags here start False.
    ''' </summary>
    Dim bUsableDrop As Boolean = True
    ''' <summary>
    ''' Field initializers run before the constructor body, so both stopwatches exist before
    ''' InitializeComponent is called.
    ''' </summary>
    Private Stopwatch1 As New Stopwatch
    Private StartTime As DateTime
    Private EndTime As DateTime

    Private dvFabSeq As DataView

    Private bEngineRunning As Boolean = False
    Private OutfeedCuts As Single = 0.0F

    Public PlungerOffset As Single = 0.0F


#End Region

    Public FabThreads As New List(Of Threading.Thread)

    Private t1 As Thread
    Private t2 As Thread
    Private t3 As Thread
    Private t4 As Thread
    Private tPLD As Thread

    Private CurMultiples As Integer

    Private iPrevPattern As Integer
    Public bStarted As Boolean
    Private TotalQtySticks As Integer
    Private sCurrentStockType As String
    Private dPrevStockSize As Double

    Private swAutoSelectPart As New Stopwatch
    Private bRunning As Boolean = False
End Class
