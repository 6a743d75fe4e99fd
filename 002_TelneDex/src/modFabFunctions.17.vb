Imports System.ServiceModel.Diagnostics
Imports ToggleSwitch
Imports TelneDex.YaskawaControls
Imports System.Windows.Forms

Partial Module modFabFunctions
    Public bPusherInPosition As Boolean
    Public bBackedUp As Boolean
    Public bFabRunning As Boolean
    Public bPlunged As Boolean
    Public bConveyorCurtainTripped As Boolean

    Dim tSaw As Threading.Thread
    Dim tPusher As Threading.Thread
    Dim tTop As Threading.Thread
    Dim tFront As Threading.Thread
    Dim tBottom As Threading.Thread
    Dim tBack As Threading.Thread

#Region "Estop START"
    'THIS MUST ALL BE IN MODULE TO BE ABLE TO HALT ALL FOR EMERGENCY STOP
    Public SystemHaltThread As New System.Threading.Thread(AddressOf ResetSystemHalt)
    Public HomeThreads As New List(Of Threading.Thread)
    ''' <summary>
    ''' aHomeStatus(30) has 31 slots, 0 to 30. dExtraRetract(4) has 5 slots, indexed by Locations
    ''' values and filled in CheckForPreDrillCollisions.
    ''' </summary>
    Public aHomeStatus(30) As String
    Public dExtraRetract(4) As Double
    Private bAskedToHome As Boolean
#End Region

    Public PrevOrientation As String

    'This fucntion works great for parts, but we need something for frames...
    Public Function RemovePart(Optional ByRef OutFeedCuts As Single = 0) As Boolean
        ' Releases the clamps after a cut, gets the part off the outfeed, records QTY_CUT and
        ' prints labels on the fab-job screen. The manual screen only releases and prompts.
        ' Returns False on an operator stop, a system halt, a duplicate cut or an exception, and
        ' True otherwise. OutFeedCuts carries the outfeed running length between calls and is
        ' reset to 0 whenever the operator is asked to clear the table.
        Dim sMessage As String
        Dim i As Integer
        Dim iMiterPart As Integer
        Dim iCutListID As Integer
        Dim lCutListID As Long
        Dim tempdv As DataView
        Dim dv As DataView
        Dim j As Integer
        Dim OpenPatternLineAsCut As DataView
        Dim sstopper As String
        Dim stopper As Single
        Dim k As Integer
        Dim StickID As String
        Dim sSqL As String
        Dim ctlHeader As String
        Dim sRemarks As String
        Dim sMaterialFlow As String
        Dim sCartNumber As String
        Dim sCartRow As String

        Try


            sMaterialFlow = ""
            sCartNumber = ""
            sCartRow = ""

            If RhinoVersion <> RV.vDoorMachine Then
                Yas1.TurnOffOutput(TENSION_ROLLER_OUT)
            End If

            If CurScreen = ShowScreenTypes.Fab6FabJob Then
                CurctlFab6FabJob.LogCutToExtServer()
                'This would have happened in clamp part...
                If bQCEnabled AndAlso QCType.ToUpper = "PARTS" Then CurQCAmount = CurQCAmount + 1
                CurctlFab6FabJob.lblStatus.Text = "RELEASING CLAMPS"
                Yas1.TurnOffOutput(ROLL_S_OUT)
                If RhinoVersion <> RV.vDoorMachine Then
                    Yas1.TurnOffOutput(TENSION_ROLLER_OUT)
                End If

                Yas1.ClampSawOff()
                CurctlFab6FabJob.lblStatus.Text = "REMOVE PART"
                Yas1.TurnOffOutput(YELLOW_LIGHT)
                Yas1.TurnOnOutput(GREEN_LIGHT)
                ' -1 means no linked cut-list row. The second QTY_CUT update and the linked-row
                ' label lookups are skipped while it holds.
                iCutListID = -1 'No Label will be printed, but this will allow I LIKE one variable for multi/mi 
                If FabRun.IsFrameJob Then
                    Dim sn As String = "SELECT * FROM Cutlist WHERE PKey = "
                    ' The grid row's CutListID is narrowed into an Integer here.
                    i = NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")) 'ordered by the PKey
                    OpenPatternLineAsCut = GetDataView(sn & i.ToString, DataDB)
                    If OpenPatternLineAsCut.Count > 0 Then iCutListID = OpenPatternLineAsCut.Item(0)("LinkID")
                End If

                ' When this branch matches, no removal prompt and no QTY_CUT update happen
                ' anywhere in this method. The cut-list lookup, the duplicate check and label
                ' printing below still run.
                If Mfg.ToUpper.Contains("TORROLIO") And RhinoVersion = RV.v145_Sigma7CW And Not bRemoveEachPart Then
                    'This is now done immediately after cutting the miter...Same reason as Alu.
                ElseIf RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 Then
                    'Revision, so normal pieces will not check to see if the outfeed bracket is down and to proceed...
                    If bRemoveEachPart Then
                        ' OutfeedTableLength * 12 + 5 is always 5 above the OutfeedTableLength *
                        ' 12 threshold tested below, e.g. 125 against 120. With bRemoveEachPart
                        ' set, every part therefore reaches the removal path for any nonnegative
                        ' lengths.
                        OutFeedCuts = OutfeedTableLength * 12 + 5
                    End If

                    If OutFeedCuts = 0 Then            'what a freaking hack, added to last line of party..
                        OutFeedCuts += NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "LENGTH"))
                    ElseIf CurctlFab6FabJob.fgPatternDetails.Row = 1 Then  'set to go with first piece of frame.
                        OutFeedCuts += NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "LENGTH"))
                    End If

                    ' OutFeedCuts is a running length on the outfeed table that includes the next
                    ' row ahead of time. With OutfeedTableLength 10 the threshold is 120. A first
                    ' call at row 1 with lengths 40 and 50 gives 40 + 50 = 90, so there is no
                    ' prompt. The next call adds only the following row, say 45, giving 135, so
                    ' the operator is prompted and the count goes back to 0.
                    If Not (CurctlFab6FabJob.fgPatternDetails.Row + 1) = CurctlFab6FabJob.fgPatternDetails.Rows.Count Then
                        OutFeedCuts += NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row + 1, "LENGTH"))
                    Else
                        ' On the last pattern row the total is forced over the threshold, so the
                        ' table is cleared when the pattern ends.
                        OutFeedCuts = OutfeedTableLength * 12 + 5
                    End If

                    ' Parts shorter than SawToHSawOut - 2 take the small-part branch, which never
                    ' polls SawEyeOut. Without a miter, a short part is prompted for only on the
                    ' last pattern row.
                    If NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "LENGTH")) < SawToHSawOut - 2 Then
                        If bHasMiter Then
                            If OutFeedCuts > OutfeedTableLength * 12 Then
                                ' mStroke goes to 0.25, and mBevelStroke to 0.125 when present,
                                ' before the prompt. An axis index of -1 is never moved.
                                Yas1.SMMove(0.25, mStroke)
                                If mBevelStroke <> -1 Then Yas1.SMMove(0.125, mBevelStroke)
                                ' The prompt is suppressed only when a test run also has
                                ' bSkipRemovePart set. Either flag being False shows it.
                                If TestSettings.bTestRun = False Or TestSettings.bSkipRemovePart = False Then
                                    sMessage = "REMOVE SMALL PART" : OPTMSG(sMessage)
                                End If
                                OutFeedCuts = 0
                            End If
                        ElseIf CurctlFab6FabJob.fgPatternDetails.Row = CurctlFab6FabJob.fgPatternDetails.Rows.Count - 1 Then
                            If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 Then
                                If OutFeedCuts > OutfeedTableLength * 12 Then
                                    If TestSettings.bTestRun = False Or TestSettings.bSkipRemovePart = False Then
                                        sMessage = "REMOVE SMALL PART" : OPTMSG(sMessage)
                                    End If
                                    OutFeedCuts = 0
                                End If
                            End If
                        End If
                    Else
                        If OutFeedCuts > OutfeedTableLength * 12 Then
                            ' While the saw-out eye stays covered, the loop polls every 0.25 until
                            ' it clears, the operator answers NO, or Stop_Button(0) is set.
                            ' OutFeedCuts is zeroed before the wait, so a NO answer also restarts
                            ' the count.
                            If Yas1.SawEyeOut = True Then
                                sMessage = "WAITING FOR PART TO BE REMOVED" : SetOptMsg(sMessage)
                                OutFeedCuts = 0
                                Do While Yas1.SawEyeOut = True
                                    If ReturnKeyStr = "NO" Then Exit Do
                                    ' Returning False here also skips the QTY_CUT update and
                                    ' labels for this part.
                                    If Stop_Button(0) = True Then Return False
                                    Wait(0.25)
                                Loop
                                If Not (frmOPTMSG Is Nothing) Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing
                            Else
                                If bHasMiter = True And TestSettings.bTestRun = False Then Yas1.SMMove(0.25, mStroke)
                                If mBevelStroke <> -1 Then Yas1.SMMove(0.125, mBevelStroke)
                                Yas1.TurnOnOutput(GREEN_LIGHT)
                                ' The eject question appears only for FabOnly runs. A test run
                                ' with bSkipEjectDrop goes to the Else, whose prompt also requires
                                ' bTestRun False, so it gets no prompt at all.
                                If FabOnly AndAlso Not (TestSettings.bTestRun AndAlso TestSettings.bSkipEjectDrop) Then
                                    sMessage = "EJECT PART?"
                                    If OptYesNo(sMessage) = True Then
                                        If RhinoVersion = RV.vDoorMachine Then SafeZoneCheckNew(MinDim(mPusher))
                                        If bHasMiter = True And TestSettings.bTestRun = False Then Yas1.SMMove(0.25, mStroke)
                                        If mBevelStroke <> -1 Then Yas1.SMMove(0.125, mBevelStroke)
                                        If bHasDrills Then Yas1.ParkDrills()
                                        ' TRAP_DOOR is switched on only when MASTER_POSITION(0)
                                        ' lies strictly between 2.5 and 16 on the three listed
                                        ' versions, after a half-second wait.
                                        If MASTER_POSITION(0) < 16 And MASTER_POSITION(0) > 2.5 And (RhinoVersion = RV.v1400 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7Brivatia) Then
                                            Wait(0.5)
                                            Yas1.TurnOnOutput(TRAP_DOOR)
                                        End If
                                        'need this crap here in case the last part is in the door with the pusher all the way back when the door reopens
                                        If MinDim(mPusher) < 0 Then
                                            Yas1.SMMove(0, mPusher, , , Home_Velocity(mPusher))
                                            If RhinoVersion = RV.v1400 Then ' it always sticks on first round, so try this
                                                Yas1.SMMove(MinDim(mPusher) + 0.125, mPusher, , , Home_Velocity(mPusher))
                                            End If
                                        Else
                                            Yas1.SMMove(MinDim(mPusher), mPusher, , , Home_Velocity(mPusher))
                                        End If

                                        ' Returning False at any of these stop or halt checks
                                        ' skips the QTY_CUT updates and labels below, so a part
                                        ' stopped here is not counted.
                                        If Stop_Button(0) = True Then Return False
                                        If SystemHalt = True Then Return False
                                        Yas1.TurnOffRollerDoor(mRoller1, True)
                                        Yas1.TurnOffRollerDoor(mRoller2, True)
                                        Yas1.TurnOffRollerDoor(mRoller3, True)
                                        Yas1.TurnOffRollerDoor(mRoller4, True)
                                        If Stop_Button(0) = True Then Return False
                                        If SystemHalt = True Then Return False
                                    Else
                                        ' The door machine turns rollers off in the order 1, 2, 4,
                                        ' 3. The block after this If then repeats rollers 4 and 3
                                        ' whichever answer was given, the last call without the
                                        ' second argument.
                                        If RhinoVersion = RV.vDoorMachine Then
                                            Yas1.TurnOffRollerDoor(mRoller1, True)
                                            Yas1.TurnOffRollerDoor(mRoller2, True)
                                            Yas1.TurnOffRollerDoor(mRoller4, True)
                                            Yas1.TurnOffRollerDoor(mRoller3, True)
                                        Else
                                            If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 And TestSettings.bTestRun = False Then
                                                If TestSettings.bTestRun = False Or TestSettings.bSkipRemovePart = False Then
                                                    sMessage = "REMOVE PART" : OPTMSG(sMessage)
                                                End If
                                            End If
                                        End If
                                    End If
                                    If RhinoVersion = RV.vDoorMachine Then
                                        Yas1.TurnOffRollerDoor(mRoller4, True)
                                        Yas1.TurnOffRollerDoor(mRoller3)
                                    End If
                                Else
                                    If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 And TestSettings.bTestRun = False Then
                                        If TestSettings.bTestRun = False Or TestSettings.bSkipRemovePart = False Then
                                            sMessage = "REMOVE PART" : OPTMSG(sMessage)
                                        End If
                                    End If
                                End If
                                Yas1.TurnOffOutput(GREEN_LIGHT)
                                OutFeedCuts = 0
                            End If
                        End If
                    End If
                    Yas1.TurnOffOutput(GREEN_LIGHT)

                    ' Frame jobs update two rows: the LinkID row found above and the grid row's
                    ' own CutListID, each by the grid row's QTY. With no link (iCutListID -1),
                    ' only the own row changes.
                    If FabRun.IsFrameJob Then
                        If iCutListID <> -1 Then
                            ExecuteSQL("UPDATE CUTLIST SET QTY_CUT = QTY_CUT + " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "QTY")).ToString & " WHERE PKey = " & iCutListID, DataDB)
                        End If
                    End If

                    ExecuteSQL("UPDATE CUTLIST SET QTY_CUT = QTY_CUT + " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "QTY")).ToString & " WHERE PKey = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString, DataDB)
                ElseIf Mfg.ToUpper.Contains("TORROLIO") And RhinoVersion = RV.v145_Sigma7CW Then
                    If FabRun.IsFrameJob Then
                        If iCutListID <> -1 Then
                            ExecuteSQL("UPDATE CUTLIST SET QTY_CUT = QTY_CUT + " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "QTY")).ToString & " WHERE PKey = " & iCutListID, DataDB)
                        End If
                    End If
                    ExecuteSQL("UPDATE CUTLIST SET QTY_CUT = QTY_CUT + " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "QTY")).ToString & " WHERE PKey = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString, DataDB)
                Else
                    If FabRun.IsFrameJob Then
                        If iCutListID <> -1 Then
                            ExecuteSQL("UPDATE CUTLIST SET QTY_CUT = QTY_CUT + 1 WHERE PKey = " & iCutListID, DataDB)
                        End If
                    End If
                    ExecuteSQL("UPDATE CUTLIST SET QTY_CUT = QTY_CUT + 1 WHERE PKey = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString, DataDB)
                End If
                CurctlFab6FabJob.lblStatus.Text = ""
                ' The row index is captured so every label below reads the same grid row.
                iMiterPart = CurctlFab6FabJob.fgPatternDetails.Row
                If FabRun.IsFrameJob Then
                    If iCutListID <> -1 Then
                        ' If the linked row no longer exists, the lookup falls back to the grid
                        ' row's own CutListID. The duplicate check and the labels then read that
                        ' row.
                        dv = GetDataView("SELECT * FROM CUTLIST WHERE PKEY = " & iCutListID, DataDB)
                        If dv.Count = 0 Then dv = GetDataView("SELECT * FROM CUTLIST WHERE PKEY = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString, DataDB)
                    Else
                        dv = GetDataView("SELECT * FROM CUTLIST WHERE PKEY = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString, DataDB)
                    End If
                Else
                    dv = GetDataView("SELECT * FROM CUTLIST WHERE PKEY = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString, DataDB)
                End If


                If dv.Count = 0 Then dv = GetDataView("SELECT * FROM CUTLIST WHERE PKEY = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString, DataDB)

                'Not allowed to cut over cut...
                If dv(0)("QTY") - dv(0)("QTY_CUT") < 0 Then
                    sMessage = "A DUPLICATE CUT MAY HAVE BEEN CREATED FOR STICK ID " & dv(0)("StickID") & ". CURRENT OPERATION WILL BE CANCELLED. PLEASE RETURN TO MAIN MENU AND TRY AGAIN."
                    OPTMSG(sMessage)
                    Stop_Button(0) = True
                    Return False
                End If
                ' The door machine prints labels only once no row sharing this DoorGUID still has
                ' QTY_CUT < QTY, i.e. after the last piece of that door. Quotes in the GUID are
                ' doubled for the SQL literal.
                If RhinoVersion = RV.vDoorMachine Then
                    tempdv = GetDataView("SELECT * FROM Cutlist WHERE DoorGUID = '" & dv(0)("DoorGUID").ToString.Replace("'", "''") & "' AND QTY_CUT < QTY", DataDB)
                    If tempdv.Count = 0 Then
                        bPrintFabOnlyLabels = True
                    Else
                        bPrintFabOnlyLabels = False
                    End If
                End If
                ' For FabOnly runs, printing depends on bPrintFabOnlyLabels, which this method
                ' sets only on the door machine. On other versions it keeps whatever value it last
                ' held.
                If Print_Tags = True And (FabOnly = False Or (FabOnly = True And bPrintFabOnlyLabels = True)) Then
                    If Mfg.ToUpper.Contains("EVLETIA") Or Mfg.ToUpper.Contains("BRIVATIA") Then
                        ' FabRun.LabelQuantity is changed in place here too, and the loop prints
                        ' that many labels. Frame rows with a link print for the linked row.
                        If DoubleLabels And FabRun.LabelQuantity = 1 Then FabRun.LabelQuantity = 2
                        If FabRun.LabelQuantity > 0 And FabRun.LabelQuantity > 0 Then FabRun.LabelQuantity = 1
                        For j = 1 To FabRun.LabelQuantity
                            If FabRun.IsFrameJob AndAlso iCutListID <> -1 Then
                                PrintStandardEvletiaLabel(iCutListID)
                            Else
                                PrintStandardEvletiaLabel(NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "CutListID")))
                            End If
                        Next
                    Else
                        ctlHeader = "" : sRemarks = ""
                        If dv.Count > 0 Then
                            'Quick Fix for bug 422
                            sRemarks = NullCheckStr(dv.Item(0)("REMARKS"))
                            sMaterialFlow = NullCheckStr(dv.Item(0)("MaterialFlow"))
                            sCartNumber = NullCheckStr(dv.Item(0)("CartNumber"))
                            sCartRow = NullCheckStr(dv.Item(0)("CartRow"))
                            ' When REMARKS holds no caret, a caret-separated record is built from
                            ' OrderName, FRAMESET, FRAMENAME, 0, 0, PartFunction, STICKID and a
                            ' final empty field, e.g. "ORD1^A^W2^0^0^HEAD^S17^^". REMARKS that
                            ' already contain a caret pass through unchanged.
                            If Not sRemarks.Contains("^") Then
                                sRemarks = NullCheckStr(dv.Item(0)("OrderName")) & "^"
                                sRemarks = sRemarks & NullCheckStr(dv.Item(0)("FRAMESET")) & "^"
                                sRemarks = sRemarks & NullCheckStr(dv.Item(0)("FRAMENAME")) & "^"
                                sRemarks = sRemarks & "0^" 'reveal depth
                                sRemarks = sRemarks & "0^" 'reveal width
                                sRemarks = sRemarks & NullCheckStr(dv.Item(0)("PartFunction")) & "^"
                                sRemarks = sRemarks & NullCheckStr(dv.Item(0)("STICKID")) & "^"
                                sRemarks = sRemarks & "^"
                            End If
                            ' STICKID "S17" with Barcode "88" gives "S17_88". Empty values still
                            ' leave the underscore.
                            ctlHeader = NullCheckStr(dv.Item(0)("STICKID")) & "_" & NullCheckStr(dv.Item(0)("Barcode"))
                            If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                                If RhinoVersion = RV.v100 Then
                                    If Mfg.ToUpper.Contains("TORROLIO JAC") Then
                                        PrintTorroLioPartLabelJac100(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("ToolingCode").ToString, dv.Item(0)("QASetting1").ToString, dv.Item(0)("ReinforcementCode").ToString, dv.Item(0)("PartDescription").ToString, dv.Item(0)("PartRouting").ToString)
                                    Else
                                        PrintTorroLioRhino100(NullCheckStr(FabRun.PartName), NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, NullCheckStr(dv.Item(0)("BIN_INFO")), sRemarks, NullCheckStr(dv.Item(0)("PartFunction")), NullCheckStr(dv.Item(0)("BATCH")), NullCheckStr(dv.Item(0)("FRAMESET")), NullCheckStr(dv.Item(0)("FRAMENAME")), "")
                                    End If
                                ElseIf RhinoVersion = RV.v145_Sigma7CW Then
                                    ' These lines rewrite FabRun.LabelQuantity itself, so the
                                    ' adjusted count carries into later parts of the run. A
                                    ' Multiplier above 1 replaces the count only when the row's
                                    ' QTY is above 1.
                                    If FabRun.LabelQuantity = 0 Then FabRun.LabelQuantity = 1
                                    If FabRun.Multiplier > 1 And NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")) > 1 Then FabRun.LabelQuantity = FabRun.Multiplier
                                    For k = 1 To FabRun.LabelQuantity
                                        PrintTorroLioRhino145(FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, NullCheckStr(dv.Item(0)("BIN_INFO")), NullCheckStr(dv.Item(0)("ToolingCode")), NullCheckStr(dv.Item(0)("ProductLine")), NullCheckStr(dv.Item(0)("ReinforcementCode")), NullCheckStr(dv.Item(0)("PartDescription")), NullCheckStr(dv.Item(0)("PartRouting")), NullCheckStr(dv.Item(0)("OrderLineWindow")))
                                    Next
                                    ' Rows whose MaterialFlow is SCREEN ONLY, compared
                                    ' case-insensitively, get one extra label after the loop.
                                    If dv.Item(0)("MaterialFlow").ToString.ToUpper = "SCREEN ONLY" Then PrintTorroLioRhino145SO(FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, NullCheckStr(dv.Item(0)("BIN_INFO")), NullCheckStr(dv.Item(0)("ToolingCode")), NullCheckStr(dv.Item(0)("ProductLine")), NullCheckStr(dv.Item(0)("ReinforcementCode")), NullCheckStr(dv.Item(0)("PartDescription")), NullCheckStr(dv.Item(0)("PartRouting")), NullCheckStr(dv.Item(0)("OrderLineWindow")))
                                ElseIf RhinoVersion = RV.vRhinoStop_2 Then
                                    PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                Else
                                    'not sure if we are using this one to print labels
                                    If Mfg.ToUpper.Contains("ELVOVIO") And RhinoVersion = RV.v1400 Then
                                        PrintTorroLioPartLabelElvovio1400(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("ToolingCode").ToString, dv.Item(0)("QASetting1").ToString, dv.Item(0)("ReinforcementCode").ToString, dv.Item(0)("PartDescription").ToString, dv.Item(0)("PartRouting").ToString)
                                    Else
                                        Dim mydv As DataView = GetDataView("SELECT * FROM Options", DataDB)
                                        If Not (mydv.Table.Columns.Contains("RJambLabel")) Then
                                            mydv.Dispose()
                                            mydv = Nothing
                                            mydv = GetDataView("SELECT * FROM Options", DataDB)
                                        End If
                                        ' PartFunction is compared exactly and case-sensitively.
                                        ' For LEFT JAMB, HEAD, RIGHT JAMB and SILL, a missing
                                        ' Options column prints both the part and the welder
                                        ' label. When the column exists, only the labels whose
                                        ' names it contains (PART, WELDER) print, and a value
                                        ' containing neither prints nothing. Only the first
                                        ' Options row is read, and an empty Options table makes
                                        ' mydv(0) throw. Other part functions print only on v645.
                                        sstopper = dv.Item(0)("PartFunction").ToString
                                        If sstopper = "LEFT JAMB" Then
                                            If Not (mydv.Table.Columns.Contains("LJambLabel")) Then
                                                PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                            Else
                                                If mydv(0)("LJambLabel").ToString.Contains("PART") Then
                                                    PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                End If
                                                If mydv(0)("LJambLabel").ToString.Contains("WELDER") Then
                                                    PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                End If

                                            End If
                                        ElseIf sstopper = "HEAD" Then
                                            If Not (mydv.Table.Columns.Contains("HeadLabel")) Then
                                                PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                            Else
                                                If mydv(0)("HeadLabel").ToString.Contains("PART") Then
                                                    PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                End If
                                                If mydv(0)("HeadLabel").ToString.Contains("WELDER") Then
                                                    PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                End If

                                            End If
                                        ElseIf sstopper = "RIGHT JAMB" Then
                                            If Not (mydv.Table.Columns.Contains("RJambLabel")) Then
                                                PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                            Else
                                                If mydv(0)("RJambLabel").ToString.Contains("PART") Then
                                                    PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                End If
                                                If mydv(0)("RJambLabel").ToString.Contains("WELDER") Then
                                                    PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                End If

                                            End If
                                        ElseIf sstopper = "SILL" Then
                                            If Not (mydv.Table.Columns.Contains("SillLabel")) Then
                                                PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                            Else
                                                If mydv(0)("SillLabel").ToString.Contains("PART") Then
                                                    PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                End If
                                                If mydv(0)("SillLabel").ToString.Contains("WELDER") Then
                                                    PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                                End If

                                            End If
                                        ElseIf RhinoVersion = RV.v645 Then
                                            PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, dv.Item(0)("BIN_INFO").ToString, sRemarks, CurctlFab6FabJob.txtFinish.Text, dv.Item(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), dv.Item(0)("PartFunction").ToString, -1, dv.Item(0)("ToolingCode").ToString, dv.Item(0)("OrderLineWindow").ToString, sCartRow)
                                        End If
                                        mydv.Dispose()
                                        mydv = Nothing
                                    End If
                                End If
                            Else
                                ' This path prints the CutLength column, while the branches above
                                ' print Length.
                                PrintZebraTag(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "CutLength")).ToString, ctlHeader, sRemarks, CurctlFab6FabJob.txtFinish.Text, CurctlFab6FabJob.txtCurrentPattern.Text, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), 0, NullCheckLong(dv.Item(0)("PKey")), sMaterialFlow, sCartNumber, sCartRow)
                                If DoubleLabels Then PrintZebraTag(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "CutLength")).ToString, ctlHeader, sRemarks, CurctlFab6FabJob.txtFinish.Text, CurctlFab6FabJob.txtCurrentPattern.Text, NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "QTY")), 0, NullCheckLong(dv.Item(0)("Pkey")), sMaterialFlow, sCartNumber, sCartRow)
                            End If
                            If bPrintMiterLabel Then
                                ' Val gives 0 for text without a leading number, and 0 counts as
                                ' "not 90" here.
                                If (RhinoVersion = RV.v900_2 Or RhinoVersion = RV.v900_3 Or RhinoVersion = RV.v900_2_5 Or RhinoVersion = RV.v950 Or RhinoVersion = RV.v1250 Or RhinoVersion = RV.v900_Sigma7) And (Val(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "LeadAngle")) <> 90 Or Val(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "TrailAngle")) <> 90) Then
                                    PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "CutLength")).ToString, ctlHeader, sRemarks)
                                    If DoubleLabels Then PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "CutLength")).ToString, ctlHeader, sRemarks)
                                End If
                                ' This check is independent of the one above, so a part with a
                                ' non-90 angle outside mMiter's MinDim..MaxDim range gets miter
                                ' labels from both blocks. This block prints Length rather than
                                ' CutLength. The lead angle goes through NullCheckSingle and the
                                ' trail angle through Val.
                                If mMiter <> -1 AndAlso (NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "LeadAngle")) > MaxDim(mMiter) Or
                                                       NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "LeadAngle")) < MinDim(mMiter) Or
                                                       Val(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "TrailAngle")) < MinDim(mMiter) Or
                                                       Val(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "TrailAngle")) > MaxDim(mMiter)) Then
                                    PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, ctlHeader, sRemarks)
                                    If DoubleLabels Then PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "Length")).ToString, ctlHeader, sRemarks)
                                End If
                            End If
                        Else
                            SafelyDisplayError("COULD NOT FIND CUTLIST ITEM WHEN PRINTING LABEL, CUTLIST ID: " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails(iMiterPart, "CutListID")).ToString)
                            sRemarks = ""
                        End If
                        dv.Dispose()
                        dv = Nothing
                    End If
                End If

                ' On the last pattern row the green light is switched off before returning.
                If CurctlFab6FabJob.fgPatternDetails.Row = (CurctlFab6FabJob.fgPatternDetails.Rows.Count - 1) Then
                    Yas1.TurnOffOutput(GREEN_LIGHT)
                    Return True
                End If
            ElseIf CurScreen = ShowScreenTypes.Manual Then
                CurctlManualCutting.lblStatusBar.Text = "RELEASING CLAMPS"
                Yas1.TurnOffOutput(ROLL_S_OUT)
                Yas1.ClampSawOff()
                CurctlManualCutting.lblStatusBar.Text = "REMOVE PART"
                Yas1.TurnOnOutput(GREEN_LIGHT)
                If NullCheckSingle(CurctlManualCutting.txtCutLength.Text) < SawToHSawOut - 2 Then
                    If bHasMiter Then
                        If TestSettings.bTestRun = False Then Yas1.SMMove(0.25, mStroke)
                        If TestSettings.bTestRun = False Or TestSettings.bSkipRemovePart = False Then
                            sMessage = "REMOVE SMALL PART" : OPTMSG(sMessage)
                        End If
                    Else
                        If NullCheckSingle(CurctlManualCutting.txtRepeat.Text) = 0 Then
                            If TestSettings.bTestRun = False Or TestSettings.bSkipRemovePart = False Then
                                sMessage = "REMOVE SMALL PART" : OPTMSG(sMessage)
                            End If
                        End If
                    End If
                Else
                    If Yas1.SawEyeOut = True Then
                        sMessage = "WAITING FOR PART TO BE REMOVED" : SetOptMsg(sMessage)
                        Do While Yas1.SawEyeOut = True
                            If ReturnKeyStr = "NO" Then Exit Do
                            If Stop_Button(0) = True Then Return False
                            Wait(0.25)
                        Loop
                        If Not (frmOPTMSG Is Nothing) Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing
                    Else
                        If bHasMiter = True And TestSettings.bTestRun = False Then Yas1.SMMove(0.25, mStroke)
                        Yas1.TurnOnOutput(GREEN_LIGHT)
                        If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 Then
                            If TestSettings.bTestRun = False Then
                                If TestSettings.bTestRun = False Or TestSettings.bSkipRemovePart = False Then
                                    sMessage = "REMOVE PART" : OPTMSG(sMessage)
                                End If
                            End If
                        End If
                        Yas1.TurnOffOutput(GREEN_LIGHT)
                    End If
                End If
                Yas1.TurnOffOutput(GREEN_LIGHT)

            End If

            Return True

        Catch ex As Exception
            ' GetFrame(0) is the frame that threw. Its line number is 0 when debug symbols are not
            ' available. After reporting, the method returns False just as for a stop.
            Dim st As New System.Diagnostics.StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message)
            Return False
        End Try
    End Function
    Public Sub CheckForPreDrillCollisions(dvTopExtremes As DataView, dvFrontExtremes As DataView, dvBottomExtremes As DataView, dvBackExtremes As DataView)
        ' For each head whose axis index is not -1, computes the axis position where the tool's
        ' reach ends PreDrillOffset from the part, plus a boundary in part coordinates on that
        ' head's side. Each extremes view is tested against every head except the one matching the
        ' view's name. Where a row's extent plus 0.125 crosses a boundary, that head is moved back
        ' by the overlap plus 0.125. dExtraRetract records the amount per Locations entry.
        Dim dTest As Double
        Dim i As Integer
        Dim dTestPosz As Double, dTestPosy As Double, dTestPosx As Double, dTestNegz As Double, dTestNegy As Double, dTestNegx As Double
        Dim mTZPosition As Double, mFXPosition As Double, mBZPosition As Double, mBackXPosition As Double
        Dim sMessage As String
        Dim iCurRowTopCT As Integer
        Dim iCurRowFrontCT As Integer
        Dim iCurRowBottomCT As Integer
        Dim iCurRowBackCT As Integer
        Try
            ' Example: ToolIndex 10, DrillLen 3, PreDrillOffset 0.25, PartHeight 2 and chuck Dim2
            ' 1 give mTZPosition 10 - 3 - 0.25 - 2 - 1 = 3.75.
            If mTZ <> -1 Then
                'if the top tool retracts and hits the part, stop
                mTZPosition = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - FabRun.PartHeight - chuck(1).Dim2
            End If
            If mFX <> -1 Then
                mFXPosition = ToolIndex(mFX) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2 - FabRun.PartDepth 'for surface only...
            End If
            If mBZ <> -1 Then
                mBZPosition = ToolIndex(mBZ) - tool(3).DrillLen - PreDrillOffset - chuck(3).Dim2 'If the Pfb_index down back tool reaches for the part, stop...
            End If
            If mBackX <> -1 Then
                mBackXPosition = ToolIndex(mBackX) - tool(4).DrillLen - PreDrillOffset - chuck(4).Dim2
            End If
            If mTZ <> -1 Then
                ' With PartHeight 2 and PreDrillOffset 0.25 the boundary is 2.25. An axis at 4.25
                ' sits 0.5 past 3.75, which lowers the boundary to 1.75.
                dTestPosz = FabRun.PartHeight + PreDrillOffset 'Dont go smaller than this, or it hits the part
                If Yas1.SMPosition(mTZ) > mTZPosition Then
                    dTestPosz = dTestPosz - (Yas1.SMPosition(mTZ) - mTZPosition)
                End If
            End If
            If mFX <> -1 Then
                dTestPosy = FabRun.PartDepth + PreDrillOffset
                If Yas1.SMPosition(mFX) > mFXPosition Then
                    dTestPosy = dTestPosy - (Yas1.SMPosition(mFX) - mFXPosition)
                End If
            End If
            If mBZ <> -1 Then
                ' Negative-side boundaries start at -PreDrillOffset and rise by however far the
                ' axis sits past its computed position.
                dTestNegz = (-1 * PreDrillOffset)
                If Yas1.SMPosition(mBZ) > mBZPosition Then
                    dTestNegz = dTestNegz + (Yas1.SMPosition(mBZ) - mBZPosition)
                End If
            End If
            If mBackX <> -1 Then
                dTestNegy = (-1 * PreDrillOffset)
                If Yas1.SMPosition(mBackX) > mBackXPosition Then
                    dTestNegy = dTestNegy + (Yas1.SMPosition(mBackX) - mBackXPosition)
                End If
            End If
            If Not dvTopExtremes Is Nothing AndAlso dvTopExtremes.Count > 0 Then
                For iCurRowTopCT = 0 To dvTopExtremes.Count - 1
                    If Not mBZ = -1 Then
                        ' Example: MinZ -0.5 against dTestNegz -0.25 crosses, since -0.625 <
                        ' -0.25. The retract is then -0.25 + 0.5 + 0.125 = 0.375.
                        If dvTopExtremes(iCurRowTopCT)("MinZ") - 0.125 < dTestNegz Then
                            ' The retract is taken from the position read at this moment, so when
                            ' several rows cross, each one moves the head again from wherever it
                            ' then is. dExtraRetract keeps the last amount, not the largest.
                            dExtraRetract(Locations.mtBack) = dTestNegz - dvTopExtremes(iCurRowTopCT)("MinZ") + 0.125
                            If dExtraRetract(Locations.mtBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            ' In Demo, the computed position is used in place of the axis reading.
                            If Demo Then
                                dTest = mBZPosition - dExtraRetract(Locations.mtBack)
                            Else
                                dTest = Yas1.SMPosition(mBZ) - dExtraRetract(Locations.mtBack)
                            End If
                            ' A target below the axis minimum is raised to MinDim + 0.015625
                            ' (1/64), so the head never reaches its minimum.
                            If dTest < MinDim(mBZ) Then dTest = MinDim(mBZ) + 0.015625
                            Yas1.SMMove(dTest, mBZ)
                        End If
                    End If
                    If Not mFX = -1 Then
                        If dvTopExtremes(iCurRowTopCT)("MaxX") + 0.125 > dTestPosy Then
                            dExtraRetract(Locations.mtLeft) = (dvTopExtremes(iCurRowTopCT)("MaxX") - dTestPosy) + 0.125
                            If dExtraRetract(Locations.mtLeft) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mFXPosition - dExtraRetract(Locations.mtLeft)
                            Else
                                dTest = Yas1.SMPosition(mFX) - dExtraRetract(Locations.mtLeft)
                            End If
                            If dTest < MinDim(mFX) Then dTest = MinDim(mFX) + 0.015625
                            Yas1.SMMove(dTest, mFX)
                        End If
                    End If
                    If Not mBackX = -1 Then
                        If dvTopExtremes(iCurRowTopCT)("MinX") - 0.125 < dTestNegy Then
                            dExtraRetract(Locations.mtLeftBack) = dTestNegy - dvTopExtremes(iCurRowTopCT)("MinX") + 0.125
                            If dExtraRetract(Locations.mtLeftBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBackXPosition - dExtraRetract(Locations.mtLeftBack)
                            Else
                                dTest = Yas1.SMPosition(mBackX) - dExtraRetract(Locations.mtLeftBack)
                            End If
                            If dTest < MinDim(mBackX) Then dTest = MinDim(mBackX) + 0.015625
                            Yas1.SMMove(dTest, mBackX)
                        End If
                    End If
                Next
            End If
            If Not dvFrontExtremes Is Nothing AndAlso dvFrontExtremes.Count > 0 Then
                For iCurRowFrontCT = 0 To dvFrontExtremes.Count - 1
                    If Not mTZ = -1 Then
                        If dvFrontExtremes(iCurRowFrontCT)("MaxZ") + 0.125 > dTestPosz Then
                            dExtraRetract(Locations.mtTop) = (dvFrontExtremes(iCurRowFrontCT)("MaxZ") - dTestPosz) + 0.125
                            If dExtraRetract(Locations.mtTop) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            Else
                                If Demo Then
                                    dTest = mTZPosition - dExtraRetract(Locations.mtTop)
                                Else
                                    dTest = Yas1.SMPosition(mTZ) - dExtraRetract(Locations.mtTop)
                                End If
                                If dTest < MinDim(mTZ) Then dTest = MinDim(mTZ) + 0.015625
                                Yas1.SMMove(dTest, mTZ)
                            End If
                        End If
                    End If
                    If Not mBZ = -1 Then
                        If dvFrontExtremes(iCurRowFrontCT)("MinZ") - 0.125 < dTestNegz Then
                            dExtraRetract(Locations.mtBack) = dTestNegz - dvFrontExtremes(iCurRowFrontCT)("MinZ") + 0.125
                            If dExtraRetract(Locations.mtBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBZPosition - dExtraRetract(Locations.mtBack)
                            Else
                                dTest = Yas1.SMPosition(mBZ) - dExtraRetract(Locations.mtBack)
                            End If
                            If dTest < MinDim(mBZ) Then dTest = MinDim(mBZ) + 0.015625
                            Yas1.SMMove(dTest, mBZ)
                        End If
                    End If
                    If Not mBackX = -1 Then
                        If dvFrontExtremes(iCurRowFrontCT)("MinX") - 0.125 < dTestNegy Then
                            dExtraRetract(Locations.mtLeftBack) = dTestNegy - dvFrontExtremes(iCurRowFrontCT)("MinX") + 0.125
                            If dExtraRetract(Locations.mtLeftBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBackXPosition - dExtraRetract(Locations.mtLeftBack)
                            Else
                                dTest = Yas1.SMPosition(mBackX) - dExtraRetract(Locations.mtLeftBack)
                            End If
                            If dTest < MinDim(mBackX) Then dTest = MinDim(mBackX) + 0.015625
                            Yas1.SMMove(dTest, mBackX)
                        End If
                    End If
                Next
            End If
            If Not dvBottomExtremes Is Nothing AndAlso dvBottomExtremes.Count > 0 Then
                For iCurRowBottomCT = 0 To dvBottomExtremes.Count - 1
                    If Not mTZ = -1 Then
                        If dvBottomExtremes(iCurRowBottomCT)("MaxZ") + 0.125 > dTestPosz Then
                            dExtraRetract(Locations.mtTop) = (dvBottomExtremes(iCurRowBottomCT)("MaxZ") - dTestPosz) + 0.125
                            If dExtraRetract(Locations.mtTop) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            Else
                                If Demo Then
                                    dTest = mTZPosition - dExtraRetract(Locations.mtTop)
                                Else
                                    dTest = Yas1.SMPosition(mTZ) - dExtraRetract(Locations.mtTop)
                                End If
                                If dTest < MinDim(mTZ) Then dTest = MinDim(mTZ) + 0.015625
                                Yas1.SMMove(dTest, mTZ)
                            End If
                        End If
                    End If
                    If Not mFX = -1 Then
                        If dvBottomExtremes(iCurRowBottomCT)("MaxX") + 0.125 > dTestPosy Then
                            dExtraRetract(Locations.mtLeft) = (dvBottomExtremes(iCurRowBottomCT)("MaxX") - dTestPosy) + 0.125
                            If dExtraRetract(Locations.mtLeft) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mFXPosition - dExtraRetract(Locations.mtLeft)
                            Else
                                dTest = Yas1.SMPosition(mFX) - dExtraRetract(Locations.mtLeft)
                            End If
                            If dTest < MinDim(mFX) Then dTest = MinDim(mFX) + 0.015625
                            Yas1.SMMove(dTest, mFX)
                        End If
                    End If
                    If Not mBackX = -1 Then
                        If dvBottomExtremes(iCurRowBottomCT)("MinX") - 0.125 < dTestNegy Then
                            dExtraRetract(Locations.mtLeftBack) = dTestNegy - dvBottomExtremes(iCurRowBottomCT)("MinX") + 0.125
                            If dExtraRetract(Locations.mtLeftBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBackXPosition - dExtraRetract(Locations.mtLeftBack)
                            Else
                                dTest = Yas1.SMPosition(mBackX) - dExtraRetract(Locations.mtLeftBack)
                            End If
                            If dTest < MinDim(mBackX) Then dTest = MinDim(mBackX) + 0.015625
                            Yas1.SMMove(dTest, mBackX)
                        End If
                    End If
                Next
            End If
            If Not dvBackExtremes Is Nothing AndAlso dvBackExtremes.Count > 0 Then
                For iCurRowBackCT = 0 To dvBackExtremes.Count - 1
                    If Not mTZ = -1 Then
                        If dvBackExtremes(iCurRowBackCT)("MaxZ") + 0.125 > dTestPosz Then
                            dExtraRetract(Locations.mtTop) = (dvBackExtremes(iCurRowBackCT)("MaxZ") - dTestPosz) + 0.125
                            If dExtraRetract(Locations.mtTop) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            Else
                                If Demo Then
                                    dTest = mTZPosition - dExtraRetract(Locations.mtTop)
                                Else
                                    dTest = Yas1.SMPosition(mTZ) - dExtraRetract(Locations.mtTop)
                                End If
                                If dTest < MinDim(mTZ) Then dTest = MinDim(mTZ) + 0.015625
                                Yas1.SMMove(dTest, mTZ)
                            End If
                        End If
                    End If
                    If Not mFX = -1 Then
                        If dvBackExtremes(iCurRowBackCT)("MaxX") + 0.125 > dTestPosy Then
                            dExtraRetract(Locations.mtLeft) = (dvBackExtremes(iCurRowBackCT)("MaxX") - dTestPosy) + 0.125
                            If dExtraRetract(Locations.mtLeft) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mFXPosition - dExtraRetract(Locations.mtLeft)
                            Else
                                dTest = Yas1.SMPosition(mFX) - dExtraRetract(Locations.mtLeft)
                            End If
                            If dTest < MinDim(mFX) Then dTest = MinDim(mFX) + 0.015625
                            Yas1.SMMove(dTest, mFX)
                        End If
                    End If
                    If Not mBZ = -1 Then
                        If dvBackExtremes(iCurRowBackCT)("MinZ") - 0.125 < dTestNegz Then
                            dExtraRetract(Locations.mtBack) = dTestNegz - dvBackExtremes(iCurRowBackCT)("MinZ") + 0.125
                            If dExtraRetract(Locations.mtBack) < 0 Then
                                sMessage = "ERROR WHEN CHECKING FOR COLLISIONS"
                                OPTMSG(sMessage)
                                Exit Sub
                            End If
                            If Demo Then
                                dTest = mBZPosition - dExtraRetract(Locations.mtBack)
                            Else
                                dTest = Yas1.SMPosition(mBZ) - dExtraRetract(Locations.mtBack)
                            End If
                            If dTest < MinDim(mBZ) Then dTest = MinDim(mBZ) + 0.015625
                            Yas1.SMMove(dTest, mBZ)
                        End If
                    End If
                Next
            End If


        Catch ex As Exception
            Dim st As New System.Diagnostics.StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns three integer points on a circle of radius R about (CX, CY): at THET1, at the midway
    ''' angle (THET1 + THET3) / 2, and at THET3, all in radians. CInt rounds to nearest, e.g. R 10
    ''' about (0,0) from 0 to π/2 gives (10,0), (7,7) and (0,10).
    ''' </summary>
    Public Sub ARCTANG(ByRef x1 As Integer, ByRef X2 As Integer, ByRef X3 As Integer, ByVal R As Double, ByVal CX As Double, ByVal CY As Double, ByVal THET1 As Double, ByVal THET2 As Double, ByVal THET3 As Double, Optional ByRef Y1 As Integer = 0, Optional ByRef Y2 As Integer = 0, Optional ByRef Y3 As Integer = 0)

        Y1 = CInt(CY + R * Math.Sin(THET1))
        x1 = CInt(CX + R * Math.Cos(THET1))
        Y2 = CInt(CY + R * Math.Sin((THET1 + THET3) / 2))
        X2 = CInt(CX + R * Math.Cos((THET1 + THET3) / 2))
        Y3 = CInt(CY + R * Math.Sin(THET3))
        X3 = CInt(CX + R * Math.Cos(THET3))
    End Sub
#Region "Structures"


#End Region
    ''' <summary>
    ''' DataView.Find searches dvFabList's Sort key, so the view must be sorted on the column
    ''' holding FabID. An unknown FabID changes nothing. When both times are given, only StartTime
    ''' is written. Other writers to dvFabList must lock the same view object.
    ''' </summary>
    Public Sub UpdateFabLog(ByVal FabID As Integer, Optional ByVal StartTime As String = "", Optional ByVal EndTime As String = "")
        Dim FabListIndex As Integer
        Dim bLocked As Boolean


        SyncLock CurctlFab6FabJob.dvFabList
            FabListIndex = CurctlFab6FabJob.dvFabList.Find(FabID)
            If FabListIndex <> -1 Then
                If StartTime <> "" Then
                    CurctlFab6FabJob.dvFabList(FabListIndex)("StartTime") = StartTime
                    CurctlFab6FabJob.dvFabList(FabListIndex).EndEdit()
                ElseIf EndTime <> "" Then
                    CurctlFab6FabJob.dvFabList(FabListIndex)("IsComplete") = True
                    CurctlFab6FabJob.dvFabList(FabListIndex)("EndTime") = EndTime
                    CurctlFab6FabJob.dvFabList(FabListIndex).EndEdit()
                End If
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Returns Nothing. The lock excludes only code that locks this same DataRowView object.
    ''' </summary>
    Public Function MarkFabTestFabComplete(drv As DataRowView)
        SyncLock drv
            drv("IsComplete") = True
        End SyncLock
    End Function

#Region "Sync Objects"
    Public SyncObjectCheckForUsableDrops As New Object
    Public SyncObjectStoreDrops As New Object
#End Region

    ''' <summary>
    ''' Adds DrillDepth and PreDrillOffset to the path the tool centre travels. A rectangle of 2 by
    ''' 1 with T-Diameter 0.25 adds 1.75*2 + 0.75*2 = 5. A slot adds half that, and a circle of
    ''' C-Diameter 1 adds 0.75π ≈ 2.36. DRILL, STEP, CTSK and unknown types add nothing beyond the
    ''' depth.
    ''' </summary>
    Public Function GetInchesTraveled(drvFabData As DataRowView) As Double
        Dim d As Double
        d = drvFabData("DrillDepth") + PreDrillOffset
        Select Case drvFabData("Type").ToString.ToUpper
            Case "DRILL", "STEP", "CTSK"
            Case "RECTANGLE"
                d += (drvFabData("Width") - drvFabData("T-Diameter")) * 2
                d += (drvFabData("Height") - drvFabData("T-Diameter")) * 2
            Case "SLOT"
                d += (drvFabData("Width") - drvFabData("T-Diameter"))
                d += (drvFabData("Height") - drvFabData("T-Diameter"))
            Case "CIRCLE"
                d += (drvFabData("C-Diameter") - drvFabData("T-Diameter")) * Math.PI 'I think there should also be some amount of distance past the edge of each arc... 
        End Select
        Return d
    End Function

    ''' <summary>
    ''' Sort is set on every call because Find depends on it, which also reorders dvGlobalOutputs
    ''' for any other reader. The Name column stays empty for an output number that is not listed.
    ''' </summary>
    Public Sub LogOutput(OutputNumber As Integer, State As Boolean)
        Dim drvRow As DataRowView
        Dim i As Integer
        ' The log view is created on first use.
        If dvOutputLog Is Nothing Then dvOutputLog = CreateDataView("Number, Name, State, Time", "I,S,B,S")
        dvGlobalOutputs.Sort = "OutputNumber"
        i = dvGlobalOutputs.Find(OutputNumber)
        drvRow = dvOutputLog.AddNew
        drvRow("Number") = OutputNumber
        If i <> -1 Then drvRow("Name") = dvGlobalOutputs(i)("OutputName")
        drvRow("State") = State
        drvRow("Time") = Now.ToString
        drvRow.EndEdit()

    End Sub

    ''' <summary>
    ''' Merges TOP/BOTTOM features, using ZLocation, and FRONT/BACK features, using XLocation, into
    ''' one view with a SurfaceLocation column. Only cut-list rows with Qty - QTY_CUT &gt; 0
    ''' contribute, and dvTop holds the FRONT and BACK rows.
    ''' </summary>
    Public Function GetUniqueFabDV() As DataView
        Dim dvFab As DataView
        Dim dvTop As DataView
        Dim dvBottom As DataView
        Dim i As Integer
        Dim j As Integer
        Dim uniqueGUID As Guid
        Dim drvRow As DataRowView

        dvFab = GetDataView("SELECT DISTINCT Depth, ZLocation, FabLocation, ActionDescriptor, Width, Height, Diameter, Steps, [2ndPass], Pocket, Tap, Skip, Clockwise, SRaC, UniqueFabID, Fabdata.SortOrder FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (FabData.FabLocation = 'TOP' OR FabData.FabLocation = 'BOTTOM') AND (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') AND CUTLIST.Qty - CUTLIST.QTY_CUT > 0 ORDER BY FabLocation DESC", DataDB)
        dvTop = GetDataView("SELECT DISTINCT Depth, XLocation, FabLocation, ActionDescriptor, Width, Height, Diameter, Steps, [2ndPass], Pocket, Tap, Skip, Clockwise, SRaC, UniqueFabID, Fabdata.SortOrder FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (FabData.FabLocation = 'FRONT' OR FabData.FabLocation = 'BACK') AND (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') AND CUTLIST.Qty - CUTLIST.QTY_CUT > 0 ORDER BY FabLocation DESC", DataDB)
        ' PKey = -1 returns no rows and only supplies the column layout for the merged view.
        dvBottom = GetDataView("SELECT DISTINCT Depth, FabLocation, ActionDescriptor, Width, Height, Diameter, Steps, [2ndPass], Pocket, Tap, Skip, Clockwise, SRaC, UniqueFabID, Fabdata.SortOrder FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (Cutlist.PKey = -1) ORDER BY FabLocation DESC", DataDB)
        AddDataViewColumns(dvBottom, "SurfaceLocation", "D")
        For i = 0 To dvFab.Count - 1
            If NullCheckStr(dvFab(i)("UniqueFabID")) = "" Then
                ' A new GUID is written back to every FabData row of this order, part and batch
                ' that matches on location, depth, action, size and Z or X. Matching rows then
                ' share one UniqueFabID on later calls.
                uniqueGUID = Guid.NewGuid
                'update querry needs to test part info
                ExecuteSQL("UPDATE FabData SET UniqueFabID = '" & uniqueGUID.ToString & "' WHERE OrderID = " & FabRun.OrderID & " AND PartName = '" & FabRun.PartName.Replace("'", "''") & "' AND Batch = '" & FabRun.Batch.Replace("'", "''") & "' AND FabLocation = '" & dvFab(i)("FabLocation").ToString.Replace("'", "''") & "' AND Depth = " & dvFab(i)("Depth") & " AND ActionDescriptor = '" & dvFab(i)("ActionDescriptor").ToString.Replace("'", "''") & "' AND Height = " & NullCheckNum(dvFab(i)("Height"), 0) & " AND Width = " & NullCheckNum(dvFab(i)("Width"), 0) & " AND Diameter = " & NullCheckNum(dvFab(i)("Diameter"), 0) & " AND ZLocation = " & NullCheckNum(dvFab(i)("ZLocation"), 0), DataDB)
            Else
                uniqueGUID = dvFab(i)("UniqueFabID")
            End If
            drvRow = dvBottom.AddNew
            For j = 0 To dvFab.Table.Columns.Count - 1
                If dvFab.Table.Columns(j).ColumnName = "ZLocation" Then
                    ' A null location becomes 4.
                    drvRow("SurfaceLocation") = NullCheckNum(dvFab(i)(j), 4)
                Else
                    drvRow(dvFab.Table.Columns(j).ColumnName) = dvFab(i)(j)
                End If
            Next
            drvRow("UniqueFabID") = uniqueGUID
            drvRow.EndEdit()
        Next
        For i = 0 To dvTop.Count - 1
            If NullCheckStr(dvTop(i)("UniqueFabID")) = "" Then
                uniqueGUID = Guid.NewGuid
                'update querry needs to test part info
                ExecuteSQL("UPDATE FabData SET UniqueFabID = '" & uniqueGUID.ToString & "' WHERE OrderID = " & FabRun.OrderID & " AND PartName = '" & FabRun.PartName.Replace("'", "''") & "' AND Batch = '" & FabRun.Batch.Replace("'", "''") & "' AND FabLocation = '" & dvTop(i)("FabLocation").ToString.Replace("'", "''") & "' AND Depth = " & dvTop(i)("Depth") & " AND ActionDescriptor = '" & dvTop(i)("ActionDescriptor").ToString.Replace("'", "''") & "' AND Height = " & NullCheckNum(dvTop(i)("Height"), 0) & " AND Width = " & NullCheckNum(dvTop(i)("Width"), 0) & " AND Diameter = " & NullCheckNum(dvTop(i)("Diameter"), 0) & " AND XLocation = " & NullCheckNum(dvTop(i)("XLocation"), 0), DataDB)
            Else
                uniqueGUID = dvTop(i)("UniqueFabID")
            End If
            drvRow = dvBottom.AddNew
            For j = 0 To dvTop.Table.Columns.Count - 1
                If dvTop.Table.Columns(j).ColumnName = "XLocation" Then
                    drvRow("SurfaceLocation") = NullCheckNum(dvTop(i)(j), 4)
                Else
                    drvRow(dvTop.Table.Columns(j).ColumnName) = dvTop(i)(j)
                End If
            Next
            drvRow("UniqueFabID") = uniqueGUID
            drvRow.EndEdit()
        Next
        Return dvBottom

    End Function

    ''' <summary>
    ''' TRUNCATE keeps at most one resume row. An exception after it leaves the table empty, and
    ''' with no Try here the exception reaches the caller.
    ''' </summary>
    Public Sub SaveEstopResume()
        Dim DC As DataCls
        Dim dr As DataRow

        ExecuteSQL("TRUNCATE TABLE EstopResume", DataDB)
        ' ID = -1 yields an empty table carrying the EStopResume schema for the new row.
        DC = New DataCls("SELECT * FROM EStopResume WHERE ID = -1", DataDB, True, True, True)
        dr = DC.DT.NewRow
        dr("PatternNumber") = EStopResume.iPatternNumber
        dr("PatternDetailsID") = EStopResume.iPatternDetailsID
        dr("PatternRow") = EStopResume.iPatternRow
        dr("OrderID") = EStopResume.OrderID
        dr("PartName") = EStopResume.PartName
        dr("Finish") = EStopResume.Finish
        dr("CurrentPartLength") = EStopResume.CurrentPartLength
        dr("SquareFeed") = EStopResume.SquareFeed
        dr("MiterFeed") = EStopResume.MiterFeed
        dr("BevelFeed") = EStopResume.BevelFeed
        dr("Patterns") = DataTableToSerializedDataSet(EStopResume.dvPatterns.Table.Copy)
        dr("PatternDetails") = DataTableToSerializedDataSet(EStopResume.dvPatternDetails.Table.Copy)
        dr("FabList") = DataTableToSerializedDataSet(EStopResume.dvFabList.Table.Copy.Copy)
        DC.AddRow(dr)
        DC.Dispose()
        DC = Nothing
    End Sub

    ''' <summary>
    ''' Only the first row is read. An empty table leaves EStopResume unchanged, and a NULL in any
    ''' column throws because values are assigned without null checks.
    ''' </summary>
    Public Sub GetEstopResumeFromDB()
        Dim DV As DataView

        DV = GetDataView("SELECT * FROM EstopResume", DataDB)
        If DV.Count > 0 Then
            EStopResume.iPatternNumber = DV(0)("PatternNumber")
            EStopResume.iPatternDetailsID = DV(0)("PatternDetailsID")
            EStopResume.iPatternRow = DV(0)("PatternRow")
            EStopResume.OrderID = DV(0)("OrderID")
            EStopResume.PartName = DV(0)("PartName")
            EStopResume.Finish = DV(0)("Finish")
            EStopResume.CurrentPartLength = DV(0)("CurrentPartLength")
            EStopResume.dvPatterns = SerializedDataSetToDataTable(DV(0)("Patterns")).DefaultView
            EStopResume.dvPatternDetails = SerializedDataSetToDataTable(DV(0)("PatternDetails")).DefaultView
            EStopResume.SquareFeed = DV(0)("SquareFeed")
            EStopResume.MiterFeed = DV(0)("MiterFeed")
            EStopResume.BevelFeed = DV(0)("BevelFeed")
            EStopResume.dvFabList = SerializedDataSetToDataTable(DV(0)("FabList")).DefaultView
        End If
        DV.Dispose()
        DV = Nothing
    End Sub

End Module
