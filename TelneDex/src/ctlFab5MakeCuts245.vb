' Runs the cutting of a batch on a two-track saw. It takes each track's pattern-detail view from
' CurctlFab3SelectPart245, draws the current pattern's pieces on two bars, and on Start cuts every
' pattern from the one shown through the last. For each pattern, CutPattern moves both pushers to
' the load position and waits for the operator. It then positions the pushers for each cut,
' clamps, runs the saw, prints labels and counts the cut, and finally handles the drops. The
' current-pattern and current-cut text boxes act as shared state: changing them re-filters the
' views, redraws the bars and recolours them. Stop_Button(0) and SystemHalt are polled after each
' motion step: a stop runs EStop and ends the run, while a halt clears itself and repeats the
' enclosing step.
Imports System.Runtime.InteropServices
Imports System.Threading

Public Class ctlFab5MakeCuts245
    ''' <summary>
    ''' Holds the same DataView object as the select-part control, not a separate view, so every
    ''' RowFilter set here also filters that control's view.
    ''' </summary>
    Private dvTrack1 As DataView
    Private dvTrack2 As DataView
    Private Const WM_SETREDRAW As Integer = 11

    Private Declare Auto Function SendMessage Lib "user32.dll" _
             (ByVal hWnd As IntPtr,
   ByVal Msg As UInt32,
   ByVal wParam As IntPtr,
   ByVal lParam As IntPtr) As IntPtr

    Private dicPanels As New Dictionary(Of String, Panel)
    Private iPanelNumber As Integer = 0
    ''' <summary>
    ''' Pattern shown when Start was pressed; DualPusherEngine counts from here to the last pattern.
    ''' </summary>
    Private iStartPattern As Integer
    ''' <summary>
    ''' Drop threads. InitializeFabThreads makes new ones before each use, because a Thread object
    ''' can be started only once.
    ''' </summary>
    Private t1 As Threading.Thread
    Private t2 As Threading.Thread

    Public Sub New()
        InitializeComponent()
        ' Every change of the pattern number goes through this handler, whether it comes from the
        ' arrow buttons, LoadScreen or the run loop. The handler re-filters both tracks and
        ' redraws them with cut 1.
        AddHandler txtCurrentPattern.TextChanged, AddressOf txtCurrentPattern_TextChanged
    End Sub

    Private Sub ctlFab5MakeCuts245_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Publishes this instance through the shared CurctlFab5MakeCuts245 variable so other code
        ' can reach it.
        CurctlFab5MakeCuts245 = Me
        ' Each fence-side label takes its die picture's original Left, and the picture then moves
        ' right by the label's width. The label must move first, because its position is read from
        ' the picture's old place.
        If bPlaceFenceOnLeft Then
            panFenceSideLabel1.Left = picDie1.Left
            picDie1.Left = panFenceSideLabel1.Left + panFenceSideLabel1.Width
            panFenceSideLabel2.Left = picDie2.Left
            picDie2.Left = panFenceSideLabel2.Left + panFenceSideLabel2.Width
        End If
        LoadScreen()
    End Sub

    Public Sub LoadScreen()
        Try
            dvTrack1 = CurctlFab3SelectPart245.dvTrack1PatternDetails
            dvTrack2 = CurctlFab3SelectPart245.dvTrack2PatternDetails
            ' Setting "1" fires the TextChanged handler, which filters both tracks to pattern 1.
            ' The filters are cleared just below so the total can be read from all rows.
            txtCurrentPattern.Text = "1"
            If Not dvTrack1 Is Nothing Then
                dvTrack1.RowFilter = Nothing
                dvTrack1.RowFilter = ""
            End If
            If Not dvTrack2 Is Nothing Then
                dvTrack2.RowFilter = Nothing
                dvTrack2.RowFilter = ""
            End If
            ' The total is the larger PatternNumber found in the last row of each non-empty view,
            ' in view order. For example, last rows of 4 and 6 give "6". With one track empty, the
            ' other track's last row is used.
            If dvTrack1 IsNot Nothing AndAlso dvTrack1.Count > 0 AndAlso dvTrack2 IsNot Nothing AndAlso dvTrack2.Count > 0 Then
                If dvTrack1(dvTrack1.Count - 1)("PatternNumber") > dvTrack2(dvTrack2.Count - 1)("PatternNumber") Then
                    txtTotalPatterns.Text = dvTrack1(dvTrack1.Count - 1)("PatternNumber")
                Else
                    txtTotalPatterns.Text = dvTrack2(dvTrack2.Count - 1)("PatternNumber")
                End If
            Else
                If dvTrack1 IsNot Nothing AndAlso dvTrack1.Count > 0 Then
                    txtTotalPatterns.Text = dvTrack1(dvTrack1.Count - 1)("PatternNumber")
                ElseIf dvTrack2 IsNot Nothing AndAlso dvTrack2.Count > 0 Then
                    txtTotalPatterns.Text = dvTrack2(dvTrack2.Count - 1)("PatternNumber")
                End If
            End If

            ' Back to pattern 1, which txtCurrentPattern still holds, before the display and part
            ' fields are filled from row 0.
            If Not dvTrack1 Is Nothing Then
                dvTrack1.RowFilter = Nothing
                dvTrack1.RowFilter = ""
                dvTrack1.RowFilter = "PatternNumber = " & CInt(txtCurrentPattern.Text)
            End If
            If Not dvTrack2 Is Nothing Then
                dvTrack2.RowFilter = Nothing
                dvTrack2.RowFilter = ""
                dvTrack2.RowFilter = "PatternNumber = " & CInt(txtCurrentPattern.Text)
            End If
            If dvTrack1 IsNot Nothing AndAlso dvTrack1.Count > 0 Then
                CalculateFabRun(dvTrack1, dvTrack1(0)("Pattern_Length"), dvTrack1(0)("Name"))
            End If
            If dvTrack2 IsNot Nothing AndAlso dvTrack2.Count > 0 Then
                CalculateFabRun(dvTrack2, dvTrack2(0)("Pattern_Length"), dvTrack2(0)("Name"))
            End If
            ' Redraws both bars for pattern 1 and sets cut 1 as current.
            RefreshDisplay(1)

            lblBatch.Text = "BATCH: " & FabRun.Batch

            ' Part number and finish come from the track's first row. The die picture is <app
            ' path>\DIES\<part number>.jpg, and it is cleared when no such file exists.
            If Not dvTrack1 Is Nothing AndAlso dvTrack1.Count > 0 Then
                txtPartNumber1.Text = dvTrack1(0)("Name")
                txtFinish1.Text = dvTrack1(0)("Finish")
                If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & txtPartNumber1.Text & ".jpg") = True Then
                    Dim MyImage As System.Drawing.Image
                    ' The stream is opened and closed inside the Using block, so this code does
                    ' not keep the file open once the image is set.
                    Using MyStream As System.IO.Stream = System.IO.File.OpenRead(GetAppPath(True) & "\DIES\" & txtPartNumber1.Text & ".jpg")
                        MyImage = ImageFromStreamCopy(MyStream)
                        MyStream.Close()
                    End Using
                    picDie1.Image = MyImage
                Else
                    picDie1.Image = Nothing
                End If
            End If

            If Not dvTrack2 Is Nothing AndAlso dvTrack2.Count > 0 Then
                txtPartNumber2.Text = dvTrack2(0)("Name")
                txtFinish2.Text = dvTrack2(0)("Finish")
                If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & txtPartNumber2.Text & ".jpg") = True Then
                    Dim MyImage As System.Drawing.Image
                    Using MyStream As System.IO.Stream = System.IO.File.OpenRead(GetAppPath(True) & "\DIES\" & txtPartNumber2.Text & ".jpg")
                        MyImage = ImageFromStreamCopy(MyStream)
                        MyStream.Close()
                    End Using
                    picDie2.Image = MyImage
                Else
                    picDie2.Image = Nothing
                End If
            End If

            ' Lets pending paint and input messages run before returning to the caller.
            My.Application.DoEvents()
        Catch ex As Exception
            ' Frame 0 is the innermost frame of the exception, so the reported line is where it
            ' was thrown. It reads 0 when no debug symbols are present.
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Sub

    Private Sub Label_MouseHover(sender As Object, e As EventArgs)
        ' Narrow sections clip their labels; hovering shows the full name and length.
        Dim lbl As Label = DirectCast(sender, Label)
        ToolTip1.SetToolTip(lbl, lbl.Text)
    End Sub

    Private Sub btnNextPattern_Click(sender As Object, e As EventArgs) Handles btnNextPattern.Click
        ' Stops at the last pattern by comparing the two texts. Val()+1 writes back a plain
        ' integer, and through TextChanged this re-filters and redraws with cut 1.
        If txtCurrentPattern.Text <> txtTotalPatterns.Text Then
            txtCurrentPattern.Text = Val(txtCurrentPattern.Text) + 1
        Else
            Exit Sub
        End If
    End Sub
    Private Sub btnPrevPattern_Click(sender As Object, e As EventArgs) Handles btnPrevPattern.Click
        ' Does not go below pattern 1.
        If Val(txtCurrentPattern.Text) > 1 Then
            txtCurrentPattern.Text = Val(txtCurrentPattern.Text) - 1
        Else
            Exit Sub
        End If
    End Sub
    Private Sub btnNextCut_Click(sender As Object, e As EventArgs) Handles btnNextCut.Click
        ' Only moves the highlighted cut, up to the total; it sends no motion to the machine.
        If txtCurrentCut.Text <> txtTotalCuts.Text Then
            txtCurrentCut.Text = Val(txtCurrentCut.Text) + 1
        Else
            Exit Sub
        End If
    End Sub
    Private Sub btnPrevCut_Click(sender As Object, e As EventArgs) Handles btnPrevCut.Click
        If Val(txtCurrentCut.Text) > 1 Then
            txtCurrentCut.Text = Val(txtCurrentCut.Text) - 1
        Else
            Exit Sub
        End If
    End Sub
    Private Sub txtCurrentCut_TextChanged(sender As Object, e As EventArgs) Handles txtCurrentCut.TextChanged
        ' Recolours the bars for the new cut; the pattern filters are left alone.
        ChangePanelColors()
    End Sub
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        ' The run starts at the pattern on screen. The next-batch step runs only when
        ' DualPusherEngine reports that every pattern from here on succeeded.
        iStartPattern = Val(txtCurrentPattern.Text)
        If DualPusherEngine() = False Then
            Exit Sub
        Else
            GET_NEXT_BATCH_TO_CUT()
        End If
    End Sub

    Private Function DualPusherEngine() As Boolean
        Try
            ' The whole control is disabled while cutting, so the pattern and cut buttons cannot
            ' change the views in the middle of a pattern.
            Me.Enabled = False
            ' VB evaluates the upper bound once. For example, start 2 and total 5 cut patterns 2,
            ' 3, 4 and 5, in that order.
            For i As Integer = iStartPattern To Val(txtTotalPatterns.Text)
                ' Writing the number first makes TextChanged filter both tracks to pattern i and
                ' redraw before CutPattern runs. The first failing pattern ends the loop.
                txtCurrentPattern.Text = i
                If CutPattern(i) = False Then
                    Me.Enabled = True : Return False
                End If
            Next
            Me.Enabled = True : Return True
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
            Return False
        End Try
    End Function

    Private Function CutPattern(PatternNumber As Integer) As Boolean
        ' dDrop is track 1's load position and dEndConditionPlaceholder is track 2's. Each stays 0
        ' when its track has no pieces in this pattern.
        Dim dDrop, dEndConditionPlaceholder As Double : dDrop = 0 : dEndConditionPlaceholder = 0
        Dim dvCalculateFabRunTrack1, dvCalculateFabRunTrack2 As DataView
        Dim sngKerfAdd1, sngKerfAdd2 As Single
        Dim dCutPosition1, dCutPosition2 As Double
        Try
            dvTrack1.RowFilter = "PatternNumber = " & PatternNumber
            If Not dvTrack2 Is Nothing Then dvTrack2.RowFilter = "PatternNumber = " & PatternNumber
            ' A pattern with no pieces on either track shows an error and fails the run.
            If dvTrack1.Count = 0 AndAlso (dvTrack2 Is Nothing OrElse dvTrack2.Count = 0) Then OPTMSG("AN ERROR HAS OCCURRED", False) : Return False

            ' Load position is pattern length plus Backup. For example, length 120 and Backup 2
            ' give 122.
            If dvTrack1.Count > 0 Then dDrop = dvTrack1(0)("Pattern_Length") + Backup
            If Not dvTrack2 Is Nothing AndAlso dvTrack2.Count > 0 Then dEndConditionPlaceholder = dvTrack2(0)("Pattern_Length") + Backup

            Dim sMessage As String
            ' The message always shows track 1's position. It adds track 2's only when that is
            ' non-zero and different, so 122 and 98 give "MOVING TO LOAD POSITION:  122 & 98".
            If Not dDrop = 0 Then
                sMessage = "MOVING TO LOAD POSITION:  " & dDrop
                If Not (dEndConditionPlaceholder = 0 OrElse dEndConditionPlaceholder = dDrop) Then
                    sMessage = sMessage & " & " & dEndConditionPlaceholder
                End If
            Else
                sMessage = "MOVING TO LOAD POSITION:  " & dEndConditionPlaceholder
            End If

            Dim Drop1PreviousLength, Drop2PreviousLength As Double
            ' A halt anywhere in this loop restarts it from the move to load, so the operator is
            ' asked to load again. The loop ends only when all checks pass.
            Do
                lblStatus.Text = sMessage
                ' With track 1 empty, both pushers go to track 2's position; with track 2 empty,
                ' both go to track 1's; otherwise each goes to its own. Both moves are sent before
                ' either position check, with a 0.5 s wait in between.
                If dDrop = 0 Then
                    Yas1.Y_UnattendedMove(mPusher, dEndConditionPlaceholder, 0)
                    Yas1.Y_UnattendedMove(mPusher2, dEndConditionPlaceholder, 0)
                    Wait(0.5)
                    Yas1.CheckMotorPosition(mPusher, dEndConditionPlaceholder)
                    Yas1.CheckMotorPosition(mPusher2, dEndConditionPlaceholder)
                Else
                    Yas1.Y_UnattendedMove(mPusher, dDrop, 0)
                    If dEndConditionPlaceholder = 0 Then
                        Yas1.Y_UnattendedMove(mPusher2, dDrop, 0)
                        Wait(0.5)
                        Yas1.CheckMotorPosition(mPusher, dDrop)
                        Yas1.CheckMotorPosition(mPusher2, dDrop)
                    Else
                        Yas1.Y_UnattendedMove(mPusher2, dEndConditionPlaceholder, 0)
                        Wait(0.5)
                        Yas1.CheckMotorPosition(mPusher, dDrop)
                        Yas1.CheckMotorPosition(mPusher2, dEndConditionPlaceholder)
                    End If
                End If
                If Stop_Button(0) Then EStop() : Return False
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If

                ' The status asks the operator to load and press continue; then
                ' CALTENIX.FindContinue is called, followed by the stop and halt checks.
                sMessage = "LOAD MACHINE AND PRESS CONTINUE BUTTON!"
                lblStatus.Text = sMessage
                CALTENIX.FindContinue()
                If Stop_Button(0) Then EStop() : Return False
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If

                Yas1.SMStop(0, False)
                If Stop_Button(0) Then EStop() : Return False
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If

                ' -1 marks a track with no pieces. Otherwise each track's pattern length is read
                ' below and passed to CalculateFabRun.
                Drop1PreviousLength = -1 : Drop2PreviousLength = -1
                bMeasureStock = False
                If bMeasureStock Then
                    If Stop_Button(0) Then EStop() : Return False
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If
                    Exit Do
                End If

                If dvTrack1.Count > 0 Then Drop1PreviousLength = dvTrack1(0)("Pattern_Length")
                If Not dvTrack2 Is Nothing AndAlso dvTrack2.Count > 0 Then Drop2PreviousLength = dvTrack2(0)("Pattern_Length")
                Exit Do
            Loop

            ' CalculateFabRun returns the per-track list of cut rows that the cut loop reads by
            ' index.
            If dvTrack1.Count > 0 Then
                dvCalculateFabRunTrack1 = CalculateFabRun(dvTrack1, Drop1PreviousLength, dvTrack1(0)("Name"))
            End If
            If Not dvTrack2 Is Nothing AndAlso dvTrack2.Count > 0 Then
                dvCalculateFabRunTrack2 = CalculateFabRun(dvTrack2, Drop2PreviousLength, dvTrack2(0)("Name"))
            End If

            If dvTrack1.Count > 0 Then
                ' KerfAdd is looked up in EXTRUSION by part name, with any quote doubled for the
                ' SQL literal. With no matching row it stays 0.
                Dim dvKerf1 As DataView = GetDataView("SELECT PART_NAME, KerfAdd FROM EXTRUSION WHERE (PART_NAME = '" & Replace(NullCheckStr(dvTrack1(0)("Name")), "'", "''") & "')", DataDB, "", True)
                If dvKerf1.Count > 0 Then sngKerfAdd1 = NullCheckSingle(dvKerf1(0)("KerfAdd"))
                dvKerf1.Dispose() : dvKerf1 = Nothing
            End If
            If Not dvTrack2 Is Nothing AndAlso dvTrack2.Count > 0 Then
                Dim dvKerf2 As DataView = GetDataView("SELECT PART_NAME, KerfAdd FROM EXTRUSION WHERE (PART_NAME = '" & Replace(NullCheckStr(dvTrack2(0)("Name")), "'", "''") & "')", DataDB, "", True)
                If dvKerf2.Count > 0 Then sngKerfAdd2 = NullCheckSingle(dvKerf2(0)("KerfAdd"))
                dvKerf2.Dispose() : dvKerf2 = Nothing
            End If

            ' Runs from 0 through the total cuts, one more pass than there are cuts. Pass i uses
            ' row i+1 of each fab-run list, and a track takes part only while its list has more
            ' than i+1 rows. For example, total 3 uses rows 1 to 4 in passes 0 to 3.
            For i As Integer = 0 To Val(txtTotalCuts.Text)
                ' -1 means the track made no move this pass, so its position check is skipped.
                dCutPosition1 = -1 : dCutPosition2 = -1
                Do
                    ' Pass 0 moves to row 1's Length unchanged; later passes subtract KerfAdd, so
                    ' Length 36.5 with KerfAdd 0.125 gives 36.375. Both pushers are sent before
                    ' either is checked, so they travel together.
                    If Not dvCalculateFabRunTrack1 Is Nothing AndAlso dvCalculateFabRunTrack1.Count > i + 1 Then
                        If i > 0 Then
                            dCutPosition1 = dvCalculateFabRunTrack1(i + 1)("Length") - sngKerfAdd1
                        Else
                            dCutPosition1 = dvCalculateFabRunTrack1(i + 1)("Length")
                        End If
                        Yas1.Y_UnattendedMove(mPusher, dCutPosition1, 0)
                        lblStatus.Text = "MOVING TO CUT POSITION"
                    End If
                    If Not dvCalculateFabRunTrack2 Is Nothing AndAlso dvCalculateFabRunTrack2.Count > i + 1 Then
                        If i > 0 Then
                            dCutPosition2 = dvCalculateFabRunTrack2(i + 1)("Length") - sngKerfAdd2
                        Else
                            dCutPosition2 = dvCalculateFabRunTrack2(i + 1)("Length")
                        End If
                        Yas1.Y_UnattendedMove(mPusher2, dCutPosition2, 0)
                        lblStatus.Text = "MOVING TO CUT POSITION"
                    End If
                    If Not dCutPosition1 = -1 Then Yas1.CheckMotorPosition(mPusher, dCutPosition1)
                    If Stop_Button(0) Then EStop() : Return False
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If
                    If Not dCutPosition2 = -1 Then Yas1.CheckMotorPosition(mPusher2, dCutPosition2)
                    If Stop_Button(0) Then EStop() : Return False
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If
                    Exit Do
                Loop

                Do
                    ' A pusher closer than SawToVSawIn + 1 is sent back to SawToVSawIn + 3. With
                    ' SawToVSawIn 10, a pusher at 10.5 goes to 13, and one at 12 stays where it
                    ' is.
                    Dim dRetAddStocktoVSawDist As Double = SawToVSawIn + 3
                    Dim bMoveMadeT1, bMoveMadeT2 As Boolean : bMoveMadeT1 = False : bMoveMadeT2 = False
                    If Yas1.SMPosition(mPusher, False) < SawToVSawIn + 1 Then
                        Yas1.Y_UnattendedMove(mPusher, dRetAddStocktoVSawDist, 0)
                        lblStatus.Text = "BACKING PUSHER UP AWAY FROM CLAMP"
                        bMoveMadeT1 = True
                    End If
                    If Yas1.SMPosition(mPusher2, False) < SawToVSawIn + 1 Then
                        Yas1.Y_UnattendedMove(mPusher2, dRetAddStocktoVSawDist, 0)
                        lblStatus.Text = "BACKING PUSHER UP AWAY FROM CLAMP"
                        bMoveMadeT2 = True
                    End If
                    If bMoveMadeT1 Then Yas1.CheckMotorPosition(mPusher, dRetAddStocktoVSawDist)
                    If Stop_Button(0) Then EStop() : Return False
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If
                    If bMoveMadeT2 Then Yas1.CheckMotorPosition(mPusher2, dRetAddStocktoVSawDist)
                    If Stop_Button(0) Then EStop() : Return False
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If
                    Exit Do
                Loop

                'Start Parts
                Do
                    ' Clamp on, 0.5 s to settle, then the cut. A halt repeats both the clamp and
                    ' the cut.
                    lblStatus.Text = "CLAMPING PART"
                    Yas1.TurnOnOutput(CLAMP_SAW)
                    Wait(0.5)

                    lblStatus.Text = "EXECUTING CUT"
                    Yas1.RunUpcutSaw(3)
                    If Stop_Button(0) Then EStop() : Return False
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If
                    Exit Do
                Loop

                lblStatus.Text = "RELEASING CLAMPS"
                ' The clamp is released on every pass, including pass 0, with 0.25 s before the
                ' next step.
                Yas1.TurnOffOutput(CLAMP_SAW)
                Wait(0.25)

                ' Only passes after the first print labels, count the cut and advance the shown
                ' cut. Pass 0 cuts without any of these.
                If i > 0 Then
                    If Not dvCalculateFabRunTrack1 Is Nothing AndAlso dvCalculateFabRunTrack1.Count > i + 1 Then
                        ' For each track with a row in this pass, labels are printed for that
                        ' row's CutlistID. Its Cutlist QTY_CUT goes up by one, and a cut is logged
                        ' to the external server. The external log reads txtCurrentCut before it
                        ' is advanced below.
                        Call PrintLabels(dvCalculateFabRunTrack1(i + 1)("CutlistID"))
                        ExecuteSQL("UPDATE Cutlist SET QTY_CUT = QTY_CUT + 1 WHERE PKey = " & CInt(dvCalculateFabRunTrack1(i + 1)("CutlistID")), DataDB)
                        LogCutToExtServer(1)
                    End If

                    If Not dvCalculateFabRunTrack2 Is Nothing AndAlso dvCalculateFabRunTrack2.Count > i + 1 Then
                        Call PrintLabels(dvCalculateFabRunTrack2(i + 1)("CutlistID"))
                        ExecuteSQL("UPDATE Cutlist SET QTY_CUT = QTY_CUT + 1 WHERE PKey = " & CInt(dvCalculateFabRunTrack2(i + 1)("CutlistID")), DataDB)
                        LogCutToExtServer(2)
                    End If

                    'Check To See If Saw Is Up
                    If bRemoveEachPart Then
                        ' When the saw eye reports a part, the message stays up and SawEyeOut is
                        ' polled every 0.25 s. Polling ends when it clears, when ReturnKeyStr is
                        ' "NO", or on a stop. Otherwise a REMOVE PART prompt is shown.
                        If Yas1.SawEyeOut Then
                            SetOptMsg("WAITING FOR PART TO BE REMOVED")
                            Do While Yas1.SawEyeOut
                                If ReturnKeyStr = "NO" Then Exit Do
                                If Stop_Button(0) Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing : EStop() : Return False
                                Wait(0.25)
                            Loop
                            If Not frmOPTMSG Is Nothing Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing
                        Else
                            OPTMSG("REMOVE PART", False)
                            If Not frmOPTMSG Is Nothing Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing
                        End If
                    End If
                    ' Advances the shown cut, which recolours the bars. After pass i, cut i+1 is
                    ' highlighted, so after the last pass of 3 cuts all three sections are grey.
                    txtCurrentCut.Text = i + 1
                End If
            Next

            ' Any DROP row in a track's pull list removes a drop at that track's pattern length,
            ' when the track has pieces in this pattern. The DROP filter stays on the pull list
            ' afterwards.
            If Not CurctlFab3SelectPart245.dvTrack1PullList Is Nothing Then
                CurctlFab3SelectPart245.dvTrack1PullList.RowFilter = "RackType = 'DROP'"
                If CurctlFab3SelectPart245.dvTrack1PullList.Count > 0 AndAlso dvTrack1.Count > 0 Then
                    REMOVE_DROP(dvTrack1(0)("Pattern_Length"), dvTrack1(0)("Name"), dvTrack1(0)("Finish"))
                End If
            End If            'Remove drop part
            If Not CurctlFab3SelectPart245.dvTrack2PullList Is Nothing Then
                CurctlFab3SelectPart245.dvTrack2PullList.RowFilter = "RackType = 'DROP'"
                If CurctlFab3SelectPart245.dvTrack2PullList.Count > 0 AndAlso dvTrack2.Count > 0 Then
                    REMOVE_DROP(dvTrack2(0)("Pattern_Length"), dvTrack2(0)("Name"), dvTrack2(0)("Finish"))
                End If
            End If

            'Bottom Pushers Return
            Do
                Dim aPledgeList As New List(Of String) : Dim t As Double
                ' Each drop thread gets a List(Of String) in the order drop, part name, finish,
                ' pattern length, pusher. The values become strings as they are added, and the
                ' order is the same as in the in-turn path below.
                If bMultiThreading = True Then
                    InitializeFabThreads()
                    If Not dvTrack1 Is Nothing AndAlso dvTrack1.Count > 0 Then
                        ' The drop size is read from the first row of the track's pattern list,
                        ' filtered to the pattern on screen.
                        CurctlFab3SelectPart245.dvTrack1Patterns.RowFilter = "PatternNumber = " & Val(txtCurrentPattern.Text)
                        t = CurctlFab3SelectPart245.dvTrack1Patterns(0)("Drop")
                        aPledgeList.Add(t)
                        aPledgeList.Add(dvTrack1(0)("Name"))
                        aPledgeList.Add(dvTrack1(0)("Finish"))
                        aPledgeList.Add(dvTrack1(0)("Pattern_Length"))
                        aPledgeList.Add(mPusher)
                        t1.Start(aPledgeList)
                    End If
                    If Stop_Button(0) Then EStop() : Return False
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If

                    If Not dvTrack2 Is Nothing AndAlso dvTrack2.Count > 0 Then
                        CurctlFab3SelectPart245.dvTrack2Patterns.RowFilter = "PatternNumber = " & Val(txtCurrentPattern.Text)
                        t = CurctlFab3SelectPart245.dvTrack2Patterns(0)("Drop")
                        ' Track 2's thread gets a list of its own, with its own pusher.
                        aPledgeList = New List(Of String)
                        aPledgeList.Add(t)
                        aPledgeList.Add(dvTrack2(0)("Name"))
                        aPledgeList.Add(dvTrack2(0)("Finish"))
                        aPledgeList.Add(dvTrack2(0)("Pattern_Length"))
                        aPledgeList.Add(mPusher2)
                        t2.Start(aPledgeList)
                    End If

                    ' The joins wait for both drop threads, so this method returns only after both
                    ' drops are handled. Stop and halt are checked once each thread has ended.
                    If Not dvTrack1 Is Nothing AndAlso dvTrack1.Count > 0 Then
                        t1.Join()
                        If Stop_Button(0) Then EStop() : Return False
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                    End If


                    If Not dvTrack2 Is Nothing AndAlso dvTrack2.Count > 0 Then
                        t2.Join()
                        If Stop_Button(0) Then EStop() : Return False
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                    End If
                    Exit Do

                Else
                    ' Without multithreading, drops are handled in turn: track 1 on mPusher, then
                    ' track 2 on mPusher2, each after its stock is logged, with the same drop
                    ' routine and values the drop threads get.
                    If Not dvTrack1 Is Nothing AndAlso dvTrack1.Count > 0 Then
                        CurctlFab3SelectPart245.dvTrack1Patterns.RowFilter = "PatternNumber = " & Val(txtCurrentPattern.Text)
                        t = CurctlFab3SelectPart245.dvTrack1Patterns(0)("Drop")
                        LogStockToExtServer(1)
                        Yas1.ManageDropMultiThread(New List(Of String) From {t, dvTrack1(0)("Name"), dvTrack1(0)("Finish"), dvTrack1(0)("Pattern_Length"), mPusher})
                    End If
                    If Stop_Button(0) Then EStop() : Return False
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If

                    If Not dvTrack2 Is Nothing AndAlso dvTrack2.Count > 0 Then
                        CurctlFab3SelectPart245.dvTrack2Patterns.RowFilter = "PatternNumber = " & Val(txtCurrentPattern.Text)
                        t = CurctlFab3SelectPart245.dvTrack2Patterns(0)("Drop")
                        LogStockToExtServer(2)
                        Yas1.ManageDropMultiThread(New List(Of String) From {t, dvTrack2(0)("Name"), dvTrack2(0)("Finish"), dvTrack2(0)("Pattern_Length"), mPusher2})
                    End If
                    If Stop_Button(0) Then EStop() : Return False
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If
                    Exit Do
                End If
            Loop
            Return True
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stops saw jog, turns off the yellow light and dust, clears bFabRunning, saves the motion log
    ''' when bMotionLog is set, and releases all clamps. Stop_Button(0) is reset so the next run
    ''' does not stop at once; the main menu is then shown. Callers return False afterwards, which
    ''' ends DualPusherEngine without the next-batch step.
    ''' </summary>
    Public Sub EStop()
        Try
            Yas1.YasTriggerJog(SAW_MOTOR, False)
            Yas1.TurnOffOutput(YELLOW_LIGHT)
            bFabRunning = False

            If bMotionLog = True Then SaveMotionLog()
            Yas1.TurnOffOutput(DUST)
            Yas1.AllClampsOff()
            Stop_Button(0) = False

            ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Sub

    Private Sub PrintLabels(ByVal CutlistID As Integer)
        ' Nothing prints while Print_Tags is off. The label column in Options is chosen by the
        ' piece's PartFunction, and a PartFunction outside the four cases prints nothing.
        If Print_Tags = False Then Exit Sub
        Dim dvOptions As DataView = GetDataView("SELECT * FROM Options", DataDB, "", True)
        Dim dvCutlist As DataView = GetDataView("SELECT PartFunction FROM Cutlist WHERE PKey = " & CutlistID, DataDB, "", True)
        ' The loop prints each chosen label twice. A label setting containing both "PART" and
        ' "WELDER" prints both kinds, so "PART,WELDER" gives four labels per cut.
        For i = 1 To 2
            Select Case dvCutlist(0)("PartFunction")
                Case "LEFT JAMB"
                    If dvOptions(0)("LJambLabel").ToString.Contains("PART") Then PrintTorroLioRhino245(CutlistID)
                    If dvOptions(0)("LJambLabel").ToString.Contains("WELDER") Then PrintTorroLioRhino245Welder(CutlistID)
                Case "HEAD"
                    If dvOptions(0)("HeadLabel").ToString.Contains("PART") Then PrintTorroLioRhino245(CutlistID)
                    If dvOptions(0)("HeadLabel").ToString.Contains("WELDER") Then PrintTorroLioRhino245Welder(CutlistID)
                Case "RIGHT JAMB"
                    If dvOptions(0)("RJambLabel").ToString.Contains("PART") Then PrintTorroLioRhino245(CutlistID)
                    If dvOptions(0)("RJambLabel").ToString.Contains("WELDER") Then PrintTorroLioRhino245Welder(CutlistID)
                Case "SILL"
                    If dvOptions(0)("SillLabel").ToString.Contains("PART") Then PrintTorroLioRhino245(CutlistID)
                    If dvOptions(0)("SillLabel").ToString.Contains("WELDER") Then PrintTorroLioRhino245Welder(CutlistID)
            End Select
        Next
        dvCutlist.Dispose() : dvCutlist = Nothing
        dvOptions.Dispose() : dvOptions = Nothing
    End Sub
    Private Sub InitializeFabThreads()
        ' t1 runs ManageDropMultiThread on Yas1, and t2 runs YasPusherDLL.ManageDropMultiThread.
        t1 = New Threading.Thread(AddressOf Yas1.ManageDropMultiThread)
        t2 = New Threading.Thread(AddressOf YasPusherDLL.ManageDropMultiThread)
    End Sub

    Private Sub txtCurrentPattern_TextChanged(sender As Object, e As EventArgs)
        ' The tracks show the pieces of the pattern now on screen.
        If Val(txtCurrentPattern.Text) < 1 Then Exit Sub
        ' Empty or non-numeric text gives Val 0 and leaves the filters as they were.
        If dvTrack1 IsNot Nothing Then dvTrack1.RowFilter = "PatternNumber = " & CInt(Val(txtCurrentPattern.Text))
        If dvTrack2 IsNot Nothing Then dvTrack2.RowFilter = "PatternNumber = " & CInt(Val(txtCurrentPattern.Text))
        ' Redrawing also resets the current cut to 1.
        RefreshDisplay(1)
    End Sub

    ''' <summary>
    ''' Draws the pieces of the current pattern on both track bars, one section per piece sized by
    ''' its length, sets the number of cuts (the longer track's piece count) and makes CurrentCut
    ''' the cut shown.
    ''' </summary>
    Private Sub RefreshDisplay(ByVal CurrentCut As Integer)
        On Error GoTo EZError
        ShowTrack(tlpTrack1, dvTrack1)
        ShowTrack(tlpTrack2, dvTrack2)
        Dim iCuts As Integer = 0
        ' The total is the row count of the track with more pieces. For example, 4 pieces on track
        ' 1 and 6 on track 2 give 6 cuts.
        If dvTrack1 IsNot Nothing Then iCuts = dvTrack1.Count
        If dvTrack2 IsNot Nothing AndAlso dvTrack2.Count > iCuts Then iCuts = dvTrack2.Count
        txtTotalCuts.Text = iCuts.ToString
        txtCurrentCut.Text = CurrentCut.ToString
        ChangePanelColors()
        Exit Sub
EZError:
        SafelyDisplayError(Err.Description)
    End Sub

    Private Sub ShowTrack(ByVal tlpTrack As TableLayoutPanel, ByVal dvTrack As DataView)
        ' The bar is rebuilt from scratch: old sections and column widths are removed, and one
        ' column is added per piece.
        tlpTrack.SuspendLayout()
        tlpTrack.Controls.Clear()
        tlpTrack.ColumnStyles.Clear()
        tlpTrack.GrowStyle = TableLayoutPanelGrowStyle.AddColumns
        If dvTrack IsNot Nothing Then
            For i As Integer = 0 To dvTrack.Count - 1
                Dim dLength As Single = NullCheckSingle(dvTrack(i)("Cutlength"), 0)
                ' Column widths are percentages weighted by Cutlength, so 30 and 60 give one third
                ' and two thirds of the bar. A null, zero or negative length weighs 1, so its
                ' section still shows.
                tlpTrack.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, If(dLength <= 0, 1, dLength)))
                Dim oPanel As New Panel
                ' ChangePanelColors finds sections by this name, and the index matches the piece's
                ' row in the view.
                oPanel.Name = "panel" & i
                oPanel.Dock = DockStyle.Fill
                oPanel.BorderStyle = BorderStyle.FixedSingle
                oPanel.Margin = New Padding(1, 0, 1, 0)
                ' The piece's name and length; a section too narrow for it shows it on hover.
                Dim oLabel As New Label
                oLabel.Dock = DockStyle.Fill
                oLabel.TextAlign = ContentAlignment.MiddleCenter
                oLabel.Text = NullCheckStr(dvTrack(i)("Name")) & " " & dLength
                AddHandler oLabel.MouseHover, AddressOf Label_MouseHover
                oPanel.Controls.Add(oLabel)
                tlpTrack.Controls.Add(oPanel, i, 0)
            Next
        End If
        tlpTrack.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Colours the track sections: pieces already cut grey, the current cut blue, the rest green.
    ''' </summary>
    Private Sub ChangePanelColors()
        ' Cut numbers start at 1 and section indexes at 0. With cut 3, sections 0 and 1 turn grey,
        ' section 2 blue and the rest green; each bar is coloured up to its own number of
        ' sections.
        Dim iCut As Integer = CInt(Val(txtCurrentCut.Text))
        For Each tlpTrack As TableLayoutPanel In {tlpTrack1, tlpTrack2}
            For i As Integer = 0 To tlpTrack.Controls.Count - 1
                Dim ctl As Control = tlpTrack.Controls("panel" & i)
                If ctl Is Nothing Then Continue For
                If i + 1 < iCut Then
                    ctl.BackColor = Color.Gray
                ElseIf i + 1 = iCut Then
                    ctl.BackColor = Color.Blue
                Else
                    ctl.BackColor = Color.Green
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' After the last pattern of a batch: when the order still has pieces to cut the batch screen
    ''' comes back for the next batch, otherwise the order is marked complete and job select opens.
    ''' </summary>
    Private Sub GET_NEXT_BATCH_TO_CUT()
        On Error GoTo EZError
        ' Sums the pieces still to cut across the order's Cutlist rows that are not yet finished.
        Dim dvLeft As DataView = ParamView("SELECT SUM(QTY - QTY_CUT) AS QtyLeft FROM CUTLIST WHERE OrderID = @p0 AND QTY > QTY_CUT", DataDB, FabRun.OrderID)
        If dvLeft IsNot Nothing AndAlso dvLeft.Count > 0 AndAlso NullCheckLong(dvLeft(0)("QtyLeft")) > 0 Then
            OptOK("BATCH " & FabRun.Batch & " COMPLETED.")
            ' The screen stack is rebuilt so that going back from part select returns to job
            ' select and then to the main menu.
            ScreenStack.Clear()
            ScreenStack.Push(ShowScreenTypes.MainMenu)
            ScreenStack.Push(ShowScreenTypes.Fab1Job)
            ShowScreen(ShowScreenTypes.Fab3SelectPart)
        Else
            ' The order is marked complete only when no pieces remain.
            Dim cmd As New SqlClient.SqlCommand("UPDATE ORDERS SET IsComplete = 1 WHERE PKey = @PKey", DataDB)
            cmd.Parameters.AddWithValue("@PKey", FabRun.OrderID)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            OptOK(FabRun.OrderName & " COMPLETED.")
            ScreenStack.Clear()
            ScreenStack.Push(ShowScreenTypes.MainMenu)
            ShowScreen(ShowScreenTypes.Fab1Job)
        End If
        Exit Sub
EZError:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Takes the drop of Drop_Size the track pulled out of the drop library: one fewer of that part
    ''' and finish, and the row goes when it was the last one.
    ''' </summary>
    Private Sub REMOVE_DROP(ByVal Drop_Size As Single, ByVal PartName As String, ByVal Finish As String)
        On Error GoTo EZError
        ' Only a drop of the same length, part and finish with stock left is matched. With no
        ' match nothing changes.
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM DROPS WHERE LENGTH = @Length AND PARTNAME = @PartName AND FINISH = @Finish AND QTY > 0", DataDB)
        cmd.Parameters.AddWithValue("@Length", Drop_Size)
        cmd.Parameters.AddWithValue("@PartName", PartName)
        cmd.Parameters.AddWithValue("@Finish", Finish)
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        cmd.Dispose()
        If dt.Rows.Count = 0 Then Exit Sub
        ' Only the first matching row is used. A quantity of 3 becomes 2, while a quantity of 1 or
        ' less deletes the row.
        If NullCheckLong(dt.Rows(0)("QTY")) <= 1 Then
            cmd = New SqlClient.SqlCommand("DELETE FROM DROPS WHERE PKey = @PKey", DataDB)
        Else
            cmd = New SqlClient.SqlCommand("UPDATE DROPS SET QTY = QTY - 1 WHERE PKey = @PKey", DataDB)
        End If
        cmd.Parameters.AddWithValue("@PKey", dt.Rows(0)("PKey"))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Exit Sub
EZError:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Counts the piece just cut on a track in the external cut-list database (cuts: Qty,
    ''' FrameName), when one is set up.
    ''' </summary>
    Private Sub LogCutToExtServer(ByVal Track As Integer)
        On Error GoTo EZError
        ' Does nothing unless OpenExternalDB succeeds.
        If Not OpenExternalDB() Then Exit Sub
        Dim dvTrack As DataView = If(Track = 2, dvTrack2, dvTrack1)
        ' Called before the cut loop advances txtCurrentCut, so on pass i this reads row i-1 of
        ' the track, and pass 1 reads row 0. FrameName is left empty when that row or column does
        ' not exist.
        Dim iRow As Integer = CInt(Val(txtCurrentCut.Text)) - 1
        Dim sFrame As String = ""
        If dvTrack IsNot Nothing AndAlso iRow >= 0 AndAlso iRow < dvTrack.Count AndAlso dvTrack.Table.Columns.Contains("FrameName") Then sFrame = NullCheckStr(dvTrack(iRow)("FrameName"))
        Dim cmd As New SqlClient.SqlCommand("INSERT INTO cuts (Qty, FrameName) VALUES (@Qty, @FrameName)", ExtDB)
        cmd.Parameters.AddWithValue("@Qty", 1)
        cmd.Parameters.AddWithValue("@FrameName", sFrame)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Exit Sub
EZError:
        SafelyDisplayError(Err.Description, "LogCutToExtServer")
    End Sub

    ''' <summary>
    ''' Records the stick a track has finished (part, finish, pattern length) in the external
    ''' database's StockLog, when one is set up and has that table; only its columns are filled.
    ''' </summary>
    Private Sub LogStockToExtServer(ByVal Track As Integer)
        On Error GoTo EZError
        If Not OpenExternalDB() Then Exit Sub
        Dim dvTrack As DataView = If(Track = 2, dvTrack2, dvTrack1)
        If dvTrack Is Nothing OrElse dvTrack.Count = 0 Then Exit Sub
        ' The table list is sorted so Find can look up StockLog by name; without that table
        ' nothing is logged.
        Dim dvLookup As DataView = GetDataView("SELECT name FROM SYS.TABLES", ExtDB, "", True)
        dvLookup.Sort = "name"
        If dvLookup.Find("StockLog") = -1 Then Exit Sub
        ' WHERE 1 = 0 returns no rows but the table's columns. This gives a blank row shaped like
        ' StockLog, into which only the values whose column exists are copied.
        Dim dc As New DataCls("SELECT * FROM StockLog WHERE 1 = 0", ExtDB, False, True, False)
        Dim dr As DataRow = dc.DT.NewRow
        Dim vals As New Dictionary(Of String, Object) From {{"PartName", dvTrack(0)("Name")}, {"Finish", dvTrack(0)("Finish")}, {"Length", dvTrack(0)("Pattern_Length")}, {"Qty", 1}, {"OrderName", FabRun.OrderName}, {"Date", Now}}
        For Each kv As KeyValuePair(Of String, Object) In vals
            If dc.DT.Columns.Contains(kv.Key) Then dr(kv.Key) = kv.Value
        Next
        dc.DT.Rows.Add(dr)
        ' Inserts the single new row with Qty 1 and the current time, if those columns exist.
        dc.UpdateTable()
        dc.Dispose()
        Exit Sub
EZError:
        SafelyDisplayError(Err.Description, "LogStockToExtServer")
    End Sub

End Class
