Public Class frmPullListDisplay
    'Vars from form that called it
    Public dvCurPatterns As DataView            'these are the patterns in the order
    Public dvCurPatternDetails As DataView      'these are the details for curPattern row#
    Public iCurPatternNumber As Integer         'current pattern to loadbag
    Private dvNextPatterns As DataView          'these are the patterns to be cut 
    Private iPnlSpacing As Integer              'spacing between panels--local copy                                                        
    Public lCutlistIDs As List(Of Integer)      'list of Cutlist IDs for panels 
    Public bStarted As Boolean = False


    Public bClose As Boolean
    'local vars
    Private OrderID As Integer
    Private PartName As String
    Private Batch As String
    Private bUpdatingControls As Boolean = False
    Private iPLDButtonsHit As Integer           'Number of Lights lit
    Private iPatternsCompleted As Integer       'Number of full Buckets completed, so the same button logic doesnt relight.
    Private PLD_DB As SqlClient.SqlConnection   'Pull List Display DB Connection
    Private SyncObjectGetDataview As New Object()

    Private Sub frmPullListDisplay_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        OpenDatabaseLocal(PLD_DB, "")

        ' For this Mfg the timer stays off, so no press counts are read from the controller.
        If Mfg.ToUpper.Contains("ELVOVIO") Then
            Me.Timer1.Enabled = False
            bResetPLD = False
            iPatternsCompleted = 0
            iPLDButtonsHit = 0
        Else
            YasPLD.InitializeYaskawa()

            Timer1.Enabled = True
            Timer1.Start()

            ' The controller count is reset only when requested; the flag is cleared so the reset
            ' happens once.
            If bResetPLD Then YasPLD.YasWriteIOCountResetCount()
            bResetPLD = False

            iPatternsCompleted = 0
            iPLDButtonsHit = 0
        End If

    End Sub

    'Clear all controls (Labels/Pictureboxes)
    Public Sub ClearScreen()
        ' Any error while clearing is ignored and skips the remaining steps.
        On Error GoTo BadDispose

        gbRunning.Controls.Clear()
        gbAutoLoad.Controls.Clear()

        My.Application.DoEvents()
BadDispose:
    End Sub

    Private Sub FindPLDButton()
        Do While True
            'Waiting for Light to change & read button..
            CALTENIX.FindPartLoaded()
            ' Checked before counting, so a close during the wait adds no press.
            If bClose Then Exit Sub     'Close the screen if we get the bClose flag set true

            iPLDButtonsHit += 1

            Beep()
            System.Threading.Thread.Sleep(500)

            If bClose Then Exit Sub     'did we get a bClose flag??
        Loop

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo TimerError
        Dim iButtonsHit As Integer
        Dim oChecks As Object
        Dim CheckImage As Image = My.Resources.cancel
        Dim checkNum As Integer, picFinished As PictureBox
        Dim picCtl, FinishedOnGrid As Object

        ' Off for the whole tick so the DoEvents calls below cannot start a second, overlapping
        ' tick.
        Timer1.Enabled = False                  'Stop

        'get buttons hit & reset atomat
        iButtonsHit = YasPLD.YasReadIOCountInputOnQty(PART_LOADED)
        If Demo Then iButtonsHit = 6

        If iButtonsHit < 1 Then                'no buttons; exit sub
            Timer1.Enabled = True
            Timer1.Start()
            Exit Sub
        End If

        ' Presses already used by completed patterns are dropped; e.g. 8 counted with 6 completed
        ' leaves 2, lighting checks 0 and 1.
        iButtonsHit = iButtonsHit - iPatternsCompleted      'If Pattern Finished, don't light buttons

        CheckImage = My.Resources.cancel
        oChecks = New Object

        ' The CHECKED tag marks a flag already lit, so later ticks skip its image swap and
        ' refresh.
        oChecks = "CHECKED"             'set tag = this, so we only light once

        For Each picCtl In gbRunning.Controls
            If picCtl.GetType Is GetType(PictureBox) Then
                picFinished = DirectCast(picCtl, PictureBox)
                If picFinished.Name.Contains("Check") Then
                    ' Text from index 8 on converts implicitly to the check number; no number
                    ' there raises an error that goes to TimerError.
                    checkNum = picFinished.Name.Substring(8)
                    ' Check numbers are zero-based, so N presses light checks 0 to N-1.
                    If checkNum < iButtonsHit Then
                        If picFinished.Tag Is Nothing OrElse Not picFinished.Tag.ToString = "CHECKED" Then
                            picFinished.Image = My.Resources.flag_green
                            picFinished.Tag = oChecks
                            picFinished.Refresh()
                            My.Application.DoEvents()
                        End If
                    End If
                End If
            End If
        Next


        ' Same lighting pass for the autoloader group, using the same press count.
        For Each FinishedOnGrid In Me.gbAutoLoad.Controls
            If FinishedOnGrid.GetType Is GetType(PictureBox) Then
                picFinished = DirectCast(FinishedOnGrid, PictureBox)
                If picFinished.Name.Contains("Check") Then
                    checkNum = picFinished.Name.Substring(8)
                    If checkNum < iButtonsHit Then
                        If picFinished.Tag Is Nothing OrElse Not picFinished.Tag.ToString = "CHECKED" Then
                            picFinished.Image = My.Resources.flag_green
                            picFinished.Tag = oChecks
                            picFinished.Refresh()
                            My.Application.DoEvents()
                        End If
                    End If
                End If
            End If
        Next

        Timer1.Enabled = True                   'Restart
        Timer1.Start()

        Exit Sub

' Any error restarts polling instead of leaving the timer off.
TimerError:
        Timer1.Enabled = True
        Timer1.Start()
        Exit Sub
    End Sub


    Public Sub CloseForm()
        Timer1.Stop()                           'Stop Timer Evaluation
        Timer1.Enabled = False
        If PLD_DB IsNot Nothing Then

            PLD_DB.Close()                      'Close Connection
            PLD_DB.Dispose()
            PLD_DB = Nothing
        End If
        Me.Close()                              'Implcitly close the Pull List Display List

    End Sub

    Private Sub frmPullListDisplay_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If PLD_DB Is Nothing Then
            OpenDatabaseLocal(PLD_DB, "")
        End If
        ' Shown opens a connection that is missing or closed before GetPLDControls uses it.
        If PLD_DB.State = ConnectionState.Closed Then PLD_DB.Open()
        GetPLDControls()
    End Sub


End Class
