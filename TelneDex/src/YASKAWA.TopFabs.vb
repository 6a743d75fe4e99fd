' Runs the top spindle over the rows of a DataView of top-face fabrications, one row at a time,
' skipping rows already marked IsComplete. For each remaining row it picks a start point from the
' sizes and fab code and works out a Z approach and first depth, sometimes from a probed surface.
' It then plunges and runs a shape-specific hole, slot, rectangle, pocket or circle cut, repeated
' over Steps depth passes. Finished rows share the end_drill_part block for logging, dust outputs
' and retraction. Most motion failures park the drills and set the row's f_flag, while a system
' halt jumps back to findheight to retry the current row.
Imports C1.Win.C1Input
Imports Microsoft.VisualBasic.DateAndTime
Imports TelneDex.FileIO
Imports Google.Apis.Sheets.v4

Partial Public Class YASKAWA

	''' <summary>
	''' Reads each row's columns by name and shares state with the rest of the class through fields
	''' such as Stop_Button(0), SystemHalt, bPlunged, PlungerAdjustment and bTopRunning.
	''' Stop_Button(0) is checked after nearly every motion, and when True the method leaves at
	''' once.
	''' </summary>
	Public Sub RunTopFabs(dvTopFabs As DataView)

		' Any runtime error jumps to errorhandler, which reports it, clears bTopRunning and
		' optionally stops the spindle.
		On Error GoTo errorhandler
		Dim i, dPartWidth, fabsize, drillsize, PartLength As Single, j, Steps, count, drill_count As Integer
		Dim dPartLength As Double
		Dim FabCode As String
		Dim IsRout As Boolean, IsHog As Boolean, bOneDepth As Boolean
		Dim dx, dy, dz, dtz As Single, fail_count As Integer
		Dim X, Y, StopZ, Depth As Single, errmsg As String
		Dim force_rout As Boolean, convert_hog As Boolean
		Dim skip_part As Boolean, bolt_part As Boolean, delayed_bolt As Boolean
		Dim OnEnterDelay As Boolean
		' Keys are exact Single StopZ values, so only rows whose computed approach height is
		' bit-for-bit equal share a probe result; the dictionary lives for one call only.
		Dim bounds As New Dictionary(Of Single, Single)
		' f_flag has one slot per row present at entry, and is empty when there are no rows. True
		' marks a row that failed or had invalid data, so the outer loop does not retry it.
		Dim dStep As Single, ZShift As Single, ZHeight As Single, f_flag(dvTopFabs.Count - 1) As Boolean, RackHeightEnd As Single
		Dim dCurTapDepth As Single, dTapDepth As Single
		Dim rack_height As Boolean
		Dim drill_depth As Single, fail_reason As String
		Dim PocketType As String, Rout2ndPass As Boolean
		'PROBE_MODS - begin (1 of 2)
		Dim tempPocketDepth As Single
		Dim dDrillFeed As Single
		'PROBE_MODS - end (1 of 2)
		Dim bIntEnabled As Boolean
		Dim bStepDrill As Boolean
		Dim iStepCount As Integer, fastdrill_stopper As Single, fastdrill_z As Single, fastdrill_amt, num_runs As Integer

		' bTopRunning stays True while rows are processed and is cleared on the normal exit and in
		' the error handler.
		modFabFunctions.bTopRunning = True
		modFabFunctions.TopFabStatus = "TOP FAB STARTED"

		' When a Sigma7 drive is configured but its controller object does not exist yet, it is
		' initialised before any motion.
		If (bIsSigma7 And YasControlSigma7 Is Nothing) Then
			InitializeYaskawa()
		End If

		' These optional columns are read later through NCBool, NCStr and NCLong. Adding them when
		' absent lets a view without them run, and the values those helpers return for empty cells
		' become the defaults.
		If Not dvTopFabs.Table.Columns.Contains("SRaC") Then
			AddDataViewColumns(dvTopFabs, "SRaC", "B")
		End If
		If Not dvTopFabs.Table.Columns.Contains("Clockwise") Then
			AddDataViewColumns(dvTopFabs, "Clockwise", "B")
		End If
		If Not dvTopFabs.Table.Columns.Contains("Tap") Then
			AddDataViewColumns(dvTopFabs, "Tap", "B")
		End If
		If Not dvTopFabs.Table.Columns.Contains("2ndPass") Then
			AddDataViewColumns(dvTopFabs, "2ndPass", "B")
		End If
		If Not dvTopFabs.Table.Columns.Contains("Pocket") Then
			AddDataViewColumns(dvTopFabs, "Pocket", "S")
		End If
		If Not dvTopFabs.Table.Columns.Contains("Steps") Then
			AddDataViewColumns(dvTopFabs, "Steps", "I")
		End If


		' Each pass of this loop is one sweep over all rows. It ends through Exit While after the
		' sweep unless the screen check sends it to top_loop for another sweep.
		While True
			'Set part cut flag to false
			For j = 0 To dvTopFabs.Count - 1
				' Per-row state is reset first so that flags from the previous row cannot leak
				' into this one.
				rack_height = False
				bOneDepth = False
				skip_part = False
				delayed_bolt = False
				OnEnterDelay = False
				fail_reason = ""
				'Ignor part if complete flag is true
				If NCBool(dvTopFabs.Item(j).Item("IsComplete")) Then Continue For
				'Set part variables
				PartLength = NCSingle(dvTopFabs.Item(j).Item("Width"))
				' Width feeds PartLength, which the position maths applies along Y, and Height
				' feeds dPartWidth, which is applied along X.
				dPartWidth = NCSingle(dvTopFabs.Item(j).Item("Height"))
				fabsize = NCSingle(dvTopFabs.Item(j).Item("C-Diameter"))

				IsRout = NCBool(dvTopFabs.Item(j).Item("SRaC"))
				' ClockwiseTop, SkipTopTap1 and SecondPassRoutTOP1 are fields rather than locals,
				' so the last row's values remain after the call. SkipTopTap1 is the inverse of
				' the Tap column.
				ClockwiseTop = NCBool(dvTopFabs.Item(j).Item("Clockwise"))
				SkipTopTap1 = Not NCBool(dvTopFabs.Item(j).Item("Tap"))
				SecondPassRoutTOP1 = NCBool(dvTopFabs.Item(j).Item("2ndPass"))
				PocketType = NCStr(dvTopFabs.Item(j).Item("Pocket"))
				' Steps is the number of depth passes; a zero is turned into one below.
				Steps = NCLong(dvTopFabs.Item(j).Item("Steps"))

				'PROBE_MODS - begin (2 of 2)
				If PocketType <> "" And PocketType <> "N/A" Then IsRout = True
				'PROBE_MODS - end (2 of 2)

				IsHog = False
				' bIntEnabled only becomes True in the non-rout rectangle start case, when the
				' part is shorter than two drill diameters.
				bIntEnabled = False
				'Begin drill run on top fab
				If Not CurctlFab6FabJob Is Nothing And CurScreen = ShowScreenTypes.Fab6FabJob Then UpdateFabLog(NCLong(dvTopFabs.Item(j).Item("FabID")), Now.ToString("MM/dd/yyyy HH:mm:ss"))

				' If the pusher is already in place, the plunger is probed here, before dx is
				' computed, so dx includes the distance directly. Otherwise the later probe after
				' positioning adds it to dx and X.
				If bPusherInPosition And bUsePlunger And Not bPlunged Then
					FabClampsOn()
					PlungerAdjustment = GetProbDistance()
					bPlunged = True
				End If
				drill_count = 0
				' A zero Height is taken as one drill diameter, so a part given only by its length
				' still matches the single-hole or slot cases.
				If dPartWidth = 0 Then dPartWidth = tool(1).DrillDia
				dPartLength = 0
				' dx and dy are machine coordinates: the row offsets plus the axis ToolIndex, and
				' for X also the plunger distance. dy is only updated when a Y axis exists (mTY
				' not -1); otherwise it keeps its previous value.
				dx = NCSingle(dvTopFabs.Item(j).Item("XPosition")) + ToolIndex(mTX) + PlungerAdjustment
				If mTY <> -1 Then dy = (NCSingle(dvTopFabs.Item(j).Item("YShift")) + ToolIndex(mTY))
				dz = NCSingle(dvTopFabs.Item(j).Item("ZPosition"))
				drill_depth = NCSingle(dvTopFabs.Item(j).Item("DrillDepth"))
				' For a countersink with a known angle, the DrillDepth column is read as the
				' countersink's top diameter and turned into a Z depth: StepLen plus the radial
				' excess over the drill divided by tan(half angle). Example: DrillDia 0.25,
				' DrillDepth 0.5, CSAngle 90 and StepLen 0.1 give 0.1 + 0.125/tan(45°) ≈ 0.225.
				' Any other type uses DrillDepth as the depth itself.
				If NCStr(dvTopFabs.Item(j).Item("Type")).ToUpper.Trim = "CTSK" AndAlso tool(1).CSAngle > 0 Then
					drill_depth = tool(1).StepLen + (drill_depth - tool(1).DrillDia) / 2 / Math.Tan(tool(1).CSAngle / 2 * (3.14159 / 180))
				Else
					drill_depth = NCSingle(dvTopFabs.Item(j).Item("DrillDepth"))
				End If
				If Steps = 0 Then Steps = 1
				' Depth per pass, e.g. drill_depth 0.6 with Steps 3 gives 0.2; with Steps 1 the
				' whole depth is cut in one plunge.
				dStep = drill_depth / Steps

' Every "If SystemHalt Then GoTo findheight" lands here and restarts the current row, keeping j,
' from the halt wait through the IPlane check and start-point choice.
findheight:
				' Runs once per halt. It clears every failure flag so all unfinished rows become
				' eligible again, moves Z to 0.125 and clears SystemHalt. It also rechecks the
				' pusher except on the FabTestNew screen.
				While SystemHalt  ' System halted - Clear Everthing then wait
					For count = 0 To f_flag.Count - 1
						f_flag(count) = False
					Next
					'checks Z for part loading opperation and sets z drills home
					SMMove(0.125, mTZ)
					TopFabStatus = "SYSTEM HALT"
					TopFabStatus = "TOP FAB RESUMED"
					SystemHalt = False
					If CurScreen <> ShowScreenTypes.FabTestNew Then CheckPusherPosition()
				End While

				'IPlane checking
				If IPlane(1) > 0 Then
					' The left side has the same form as StopZ, but with the current Z position in
					' place of the part Z. StopZ still holds the previous row's approach at this
					' point. When that height is below StopZ minus the IPlane(1) clearance, Z is
					' first raised to that plane.
					rack_height = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - SMPosition(mTZ) - chuck(1).Dim2 < StopZ - IPlane(1)
				End If


				If rack_height Then
					RackHeightEnd = StopZ - IPlane(1)
					' Clamped to 0.125 past MinDim(mTZ), the same floor the retract moves use.
					' Smaller Z is higher, since cut depths are added to StopZ.
					If RackHeightEnd < MinDim(mTZ) + 0.125 Then RackHeightEnd = MinDim(mTZ) + 0.125
					SMMove(RackHeightEnd, mTZ)
				End If
				If Stop_Button(0) Then Exit Sub
				If SystemHalt Then GoTo findheight

				' PA rows start at the reference point and are cut later by RunPattern. Other rows
				' take the first matching case, comparing sizes to tool(1).DrillDia with a 0.001
				' tolerance.
				If NCStr(dvTopFabs.Item(j).Item("FabCode")).ToUpper.Trim = "PA" Then
					bolt_part = True
					X = dx
					Y = dy
				Else
					'Use 1 drill set
					Select Case True

						' All three sizes equal the drill diameter within 0.001: a plain hole at
						' the reference point.
						Case (Math.Abs((dPartWidth - tool(1).DrillDia)) < 0.001 And
						 Math.Abs((PartLength - tool(1).DrillDia)) < 0.001 And (fabsize - tool(1).DrillDia) < 0.001)  ' use one drill
							bolt_part = True
							X = dx
							Y = dy

						' Length exceeds the drill: a slot along Y starting at the far end.
						' Example: dy 10, length 1.0 and drill 0.25 give Y = 10.75, and the cut
						' later routs back to dy.
						Case (Math.Abs((dPartWidth - tool(1).DrillDia)) < 0.001 And (PartLength - tool(1).DrillDia) > 0.001 And (fabsize - tool(1).DrillDia) < 0.001) ' Slot to the right
							bolt_part = True
							X = dx
							Y = dy + PartLength - tool(1).DrillDia

						' Width exceeds the drill: a slot along X starting at dx + W/2 - D/2.
						' Example: W 1.0 and D 0.25 give dx + 0.375, and the cut routs to dx -
						' 0.375, so the slot is centred on dx.
						Case ((dPartWidth - tool(1).DrillDia) > 0.001 And Math.Abs((PartLength - tool(1).DrillDia)) < 0.001 And (fabsize - tool(1).DrillDia) < 0.001) ' Slot up
							bolt_part = True
							X = dx + (dPartWidth / 2) - (tool(1).DrillDia / 2)
							Y = dy

						' Rectangle. For a rout, X starts on the edge dx + W/2 - D/2. Y starts at
						' the far end when FEED_LEFT_TO_RIGHT equals ClockwiseTop, and at dy
						' otherwise. With a second pass the start is pulled in by twice
						' FirstPassDeduction to match the smaller outline cut first.
						Case (Math.Abs((dPartWidth - tool(1).DrillDia)) > 0.001 And Math.Abs((PartLength - tool(1).DrillDia)) > 0.001) ' Slot up and right
							If IsRout Then
								bOneDepth = False
								If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
									If SecondPassRoutTOP1 Then 'Add first pass variable for second pass preference
										X = dx + (dPartWidth / 2) - (tool(1).DrillDia / 2) - (FirstPassDeduction * 2)
										Y = PartLength - tool(1).DrillDia - (FirstPassDeduction * 2) + dy
									Else
										X = dx + (dPartWidth / 2) - (tool(1).DrillDia / 2)
										Y = PartLength - tool(1).DrillDia + dy
									End If
								Else
									If SecondPassRoutTOP1 Then 'Add first pass variable for second pass preference
										X = dx + (dPartWidth / 2) - (tool(1).DrillDia / 2) - (FirstPassDeduction * 2)
										Y = dy + (FirstPassDeduction * 2)
									Else
										X = dx + (dPartWidth / 2) - (tool(1).DrillDia / 2)
										Y = dy
									End If
								End If
							Else
								' Non-rout rectangles set bOneDepth when the diameter differs from
								' the drill, and bIntEnabled when the length is under two
								' diameters. Example: L 0.4 and D 0.25 set bIntEnabled, so Y = dy
								' + 0.075, the middle of the usable length. Otherwise Y is half a
								' diameter in from the end chosen by feed direction and
								' ClockwiseTop, less 2×FirstPassDeduction for a second pass.
								If Math.Abs(fabsize - tool(1).DrillDia) > 0.001 Then
									bOneDepth = True
								End If
								If PartLength < tool(1).DrillDia * 2 Then
									bIntEnabled = True
								End If
								X = dx
								If bIntEnabled Then
									Y = dy + (PartLength - tool(1).DrillDia) / 2
								Else
									If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
										If SecondPassRoutTOP1 Then
											Y = PartLength + dy - (tool(1).DrillDia * 1.5) - (FirstPassDeduction * 2)
										Else
											Y = PartLength + dy - (tool(1).DrillDia * 1.5)
										End If
									Else
										If SecondPassRoutTOP1 Then
											Y = dy + (FirstPassDeduction * 2) + (tool(1).DrillDia / 2)
										Else
											Y = dy + tool(1).DrillDia / 2
										End If
									End If
								End If
							End If

						' A circle needs the CL fab code and a diameter above the drill; it starts
						' at Y = dy + fabsize - D.
						Case (fabsize - tool(1).DrillDia > 0.001 And NCStr(dvTopFabs.Item(j).Item("FabCode")).ToUpper.Trim = "CL")   'Circle
							bolt_part = True
							X = dx
							Y = fabsize + dy - tool(1).DrillDia

						' Any other size combination is reported, flagged in f_flag and skipped
						' without moving.
						Case Else
							errmsg = "INVALID FAB DATA, CHECK HEIGHT/WIDTH/DIAMETER OF A TOP " & dvTopFabs.Item(j).Item("Type")
							OPTMSG(errmsg)
							f_flag(j) = True
							GoTo part_skip

					End Select

				End If

				'Move to first point
				If Not SMDualMove(mTY, Y, mTX, X) Then
					If Stop_Button(0) Then Exit Sub
					If SystemHalt Then GoTo findheight
					ParkDrills("TOP")
					f_flag(j) = True
					GoTo part_skip
				End If

				If Stop_Button(0) Then Exit Sub
				If SystemHalt Then GoTo findheight

				' On the job screen with multithreading, this waits for the first fab thread to
				' finish before the pusher check and clamping.
				If Not CurctlFab6FabJob Is Nothing And CurScreen = ShowScreenTypes.Fab6FabJob Then
					If CurctlFab6FabJob.FabThreads.Count > 0 AndAlso bMultiThreading Then
						If CurctlFab6FabJob.FabThreads(0).IsAlive Then
							CurctlFab6FabJob.FabThreads(0).Join()
						End If
					End If
				End If
				' The pusher check is skipped when multithreading without ordered fabs, and always
				' on the FABTest screen.
				If (Not bMultiThreading Or FabRun.bOrderedFabs) AndAlso CurScreen <> ShowScreenTypes.FABTest Then CheckPusherPosition()
				FabClampsOn()
				If bHasDoorMachineCabinet Then
					Wait(1)
				End If

				' If the plunger was not probed before positioning, it is probed here and dx
				' and X shift by the probed distance.
				If Not bPlunged Then
					PlungerAdjustment = GetProbDistance()
					bPlunged = True
					dx += PlungerAdjustment
					X += PlungerAdjustment
				End If
				' Example: ToolIndex 20, DrillLen 4, PreDrillOffset 0.5, dz 3 and Dim2 1 give an
				' approach Z of 11.5.
				StopZ = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - dz - chuck(1).Dim2
				' With tapping, the spindle is stopped and the part surface is probed. When
				' bTapOncePerFaceHeight is set, the result is cached per StopZ, so each face
				' height is probed only once. The first plunge then goes one step below the
				' probed surface, or the full drill_depth with a single step.
				If Not SkipTopTap1 Then
					If bTapOncePerFaceHeight AndAlso bounds.ContainsKey(StopZ) Then
						dTapDepth = bounds(StopZ)
					Else
						' The spindle is switched off and CheckDrillVelocity is called, with
						' waits, before Z goes to the approach height. SMFindPartNew then probes,
						' and dTapDepth gives the surface Z used below.
						Drill_OFF(1)
						Wait(1)
						CheckDrillVelocity(1)
						Wait(4)
						SMMove(StopZ, mTZ)
						If Stop_Button(0) Then Exit Sub
						If SystemHalt Then GoTo findheight
						SMFindPartNew(mTZ, 0.5, dTapDepth)
						If bTapOncePerFaceHeight AndAlso Not bounds.ContainsKey(StopZ) Then
							bounds.Add(StopZ, dTapDepth)
						End If
					End If
					' Z ends PreDrillOffset above the probed surface, and StopZ becomes that
					' actual position, so retracts between passes return here rather than to the
					' computed approach.
					SMMove(dTapDepth - PreDrillOffset, mTZ)
					If Stop_Button(0) Then Exit Sub
					If SystemHalt Then GoTo findheight
					'Point Z, put up .03 above the part(set stop to determine drill on speed)
					StopZ = SMPosition(mTZ)
					If Not TestSettings.bTestRun Then
						' A failed spindle start is handled like a motion failure; in a test run
						' the spindle is not started at all.
						If Not Drill_ON(1, tool(1).DrillRPM, True) Then
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight
							ParkDrills("TOP")
							f_flag(j) = True
							GoTo part_skip
						End If
					End If
					Depth = dTapDepth + If(Steps > 1, dStep, drill_depth)
				Else
					' Example without tapping: StopZ 11.5, PreDrillOffset 0.5, drill_depth 0.6 and
					' Steps 3 give a first Depth of 12.2. Later passes add 0.2 each, ending at
					' 12.6 = StopZ + PreDrillOffset + drill_depth.
					StopZ = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - dz - chuck(1).Dim2
					If Steps > 1 Then
						Depth = StopZ + dStep + PreDrillOffset
					Else
						Depth = StopZ + drill_depth + PreDrillOffset
					End If
				End If


				' Unlike motion failures, a spindle that cannot reach speed stops the whole run:
				' Stop_Button(0) is set and the method returns.
				If Not TestSettings.bTestRun Then
					If Not CheckDrillVelocity(1, tool(1).DrillRPM) Then
						errmsg = "TOP SPINDLE UNABLE TO GET TO SPEED."
						OPTMSG(errmsg)
						Stop_Button(0) = True
						Exit Sub
					End If
				End If
				If mTY <> -1 Then
					' Repositions only when either axis is more than 0.003 off target, for example
					' after the plunger probe shifted X.
					If Math.Abs(SMPosition(mTY) - Y) > 0.003 Or Math.Abs(SMPosition(mTX) - X) > 0.003 Then
						If Not SMDualMove(mTX, X, mTY, Y) Then
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight
							ParkDrills("TOP")
							f_flag(j) = True
							GoTo part_skip
						End If
						If Stop_Button(0) Then Exit Sub
						If SystemHalt Then GoTo findheight
					End If
				End If
				If NCStr(dvTopFabs.Item(j).Item("FabCode")).ToUpper.Trim = "PA" Then
					' RunPattern receives the row, approach, first depth, start point and step
					' data and does the whole cut. Flow then joins the common end steps.
					RunPattern(dvTopFabs.Item(j), StopZ, Depth, X, Y, Steps, dStep)
					GoTo end_drill_part
				End If

				If Not SMMove(StopZ, mTZ) Then  'off part, move down pressure point
					If Stop_Button(0) Then Exit Sub
					If SystemHalt Then GoTo findheight
					ParkDrills("TOP")
					f_flag(j) = True
					GoTo part_skip
				End If


				If Stop_Button(0) Then Exit Sub
				If SystemHalt Then GoTo findheight
				'Begin step drill

				If NCStr(dvTopFabs.Item(j).Item("Type")).ToUpper.Trim = "STEP" And drill_depth > tool(1).StepLen Then
					' Step drill, used when the hole is deeper than the tool's step length. It
					' feeds at DrillFeed to StopZ + PreDrillOffset + StepLen, then continues to
					' Depth at StepFeed and StepRPM; otherwise one plunge to Depth uses the drill
					' settings.
					If Not SMDrillMove(mTZ, _
					  StopZ + PreDrillOffset + tool(1).StepLen, _
					  tool(1).DrillFeed, _
					  tool(1).DrillRPM, _
					  DRILL_TOP) Then
						If Stop_Button(0) Then Exit Sub
						If SystemHalt Then GoTo findheight
						ParkDrills("TOP")
						f_flag(j) = True
						GoTo part_skip
					End If
					If Stop_Button(0) Then Exit Sub
					If SystemHalt Then GoTo findheight
					If SMDrillMove(mTZ, Depth, tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP) = False Then
						If Stop_Button(0) Then Exit Sub
						If SystemHalt Then GoTo findheight
						ParkDrills("TOP")
						f_flag(j) = True
						GoTo part_skip
					End If
				ElseIf Not SMDrillMove(mTZ, Depth, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP) Then
					If Stop_Button(0) Then Exit Sub
					If SystemHalt Then GoTo findheight
					ParkDrills("TOP")
					f_flag(j) = True
					GoTo part_skip
				End If

				If Stop_Button(0) Then Exit Sub
				If SystemHalt Then GoTo findheight
				' Re-tests the size cases to cut from the depth now reached. Inside pass loops a
				' failure uses Exit Select, which still runs end_drill_part (log, marking,
				' retract), while failures outside loops go to part_skip and bypass it.
				Select Case True

					Case (Math.Abs((dPartWidth - tool(1).DrillDia)) < 0.001 And
					  Math.Abs((PartLength - tool(1).DrillDia)) < 0.001 And Math.Abs(fabsize) - tool(1).DrillDia < 0.001)  ' use one drill
						' Example with Steps 3 and dStep 0.2: after the first plunge to +0.2, each
						' pass retracts to StopZ. The first two passes drill to +0.4 and then
						' +0.6, and the third only retracts.
						If Steps > 1 Then
							For num_runs = 1 To Steps Step 1
								If Not SMMove(StopZ, mTZ) Then  'off part, move down pressure point
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									ParkDrills("TOP")
									f_flag(j) = True
									Exit Select
								End If
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
								If Steps > 1 And num_runs < Steps Then
									Depth += dStep
									If Not SMDrillMove(mTZ, Depth, tool(1).DrillFeed, _
									  tool(1).DrillRPM, DRILL_TOP) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										Exit Select
									End If
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
								End If
							Next
						End If


					Case (Math.Abs((dPartWidth - tool(1).DrillDia)) < 0.001 And (PartLength - tool(1).DrillDia) > 0.001 And Math.Abs(fabsize) - tool(1).DrillDia < 0.001) ' Slot to the right
						' The first cut routs along Y from the far end to dy. In later passes, odd
						' ones rout Y to dy and X to dx. Between passes Z plunges dStep deeper and
						' the cut runs back along Y to the far end.
						If Not RoutSlot(mTY, dy, tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP) Then
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight
							ParkDrills("TOP")
							f_flag(j) = True
							GoTo part_skip
						End If
						If Stop_Button(0) Then Exit Sub
						If SystemHalt Then GoTo findheight
						For num_runs = 1 To Steps Step 1
							If num_runs Mod 2 > 0 Then
								If Not RoutSlot(mTY, dy, tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP) Then
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									ParkDrills("TOP")
									f_flag(j) = True
									Exit Select
								End If
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
								If Not RoutSlot(mTX, dx, tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP) Then
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									ParkDrills("TOP")
									f_flag(j) = True
									Exit Select
								End If
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
							End If
							If Steps > 1 And num_runs < Steps Then
								Depth += dStep

								If Not SMDrillMove(mTZ, Depth, tool(1).DrillFeed, _
								  tool(1).DrillRPM, DRILL_TOP) Then
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									ParkDrills("TOP")
									f_flag(j) = True
									Exit Select
								End If
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight

								If Not SMDrillMove(mTY, _
								  dy + PartLength - tool(1).DrillDia, _
								  tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP) Then
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									ParkDrills("TOP")
									f_flag(j) = True
									Exit Select
								End If

								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
							End If
						Next


					Case ((dPartWidth - tool(1).DrillDia) > 0.001 And Math.Abs(PartLength - tool(1).DrillDia) < 0.001 And Math.Abs(fabsize) - tool(1).DrillDia < 0.001) ' Slot up
						' Routs X to the low edge dx - W/2 + D/2. Odd passes repeat that leg, and
						' between passes Z plunges dStep deeper and cuts back to the high edge dx
						' + W/2 - D/2.
						If Not RoutSlot(mTX, dx - dPartWidth / 2 + tool(1).DrillDia / 2, _
						  tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP) Then
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight
							ParkDrills("TOP")
							f_flag(j) = True
							GoTo part_skip
						End If
						If Stop_Button(0) Then Exit Sub
						If SystemHalt Then GoTo findheight
						For num_runs = 1 To Steps Step 1
							If num_runs Mod 2 > 0 Then
								If Not RoutSlot(mTX, dx - dPartWidth / 2 + tool(1).DrillDia / 2, _
								  tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP) Then
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									ParkDrills("TOP")
									f_flag(j) = True
									Exit Select
								End If
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
							End If
							If Steps > 1 And num_runs < Steps Then
								Depth += dStep
								If Not SMDrillMove(mTZ, Depth, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP) Then
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									ParkDrills("TOP")
									f_flag(j) = True
									Exit Select
								End If
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight

								If Not SMDrillMove(mTX, dx + dPartWidth / 2 - tool(1).DrillDia / 2, _
								  tool(1).StepFeed, tool(1).StepRPM, DRILL_TOP) Then
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									ParkDrills("TOP")
									f_flag(j) = True
									Exit Select
								End If

								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
							End If
						Next

					Case (dPartWidth - tool(1).DrillDia > 0.001 And PartLength - tool(1).DrillDia > 0.001)
						' IsRout is always True here, since a set PocketType forced it when the
						' row was read. Each pass cuts RoutRectanglePocket on the outline less one
						' drill diameter each way. Between passes XY returns to the start and Z
						' goes one dStep deeper.
						If Not (PocketType = "" Or PocketType = "N/A") Then 'ROUT SLOT/POCKET PRECEDENCE
							If IsRout Then
								For num_runs = 1 To Steps
									If Not RoutRectanglePocket("TOP", PartLength - tool(1).DrillDia, _
											dPartWidth - tool(1).DrillDia, PocketType, tool(1).StepFeed, tool(1).StepRPM) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										Exit Select
									End If
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight

									If Steps > 1 And num_runs < Steps Then
										If Not SMDualMove(mTX, X, mTY, Y) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											Exit Select
										End If
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										Depth += dStep
										If Not SMDrillMove(mTZ, Depth, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											Exit Select
										Else
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
										End If
									End If
								Next
							End If
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight
						ElseIf SecondPassRoutTOP1 Then
							' All Steps passes cut the outline shrunk by 2×FirstPassDeduction in
							' each size, returning to the inset start between passes. Afterwards
							' XY moves to the full-size start and one full-size pass runs at the
							' final depth. Example: L 3, W 2, D 0.25 and deduction 0.05 give
							' passes of 2.65 × 1.65, then 2.75 × 1.75.
							For num_runs = 1 To Steps
								' IsRout uses RoutRectangle. Otherwise bIntEnabled selects
								' RoutRectangleCenter over RoutRectangleNew, and bOneDepth adds
								' True and fabsize/2 as extra arguments.
								If bOneDepth Then
									If bIntEnabled Then
										If Not RoutRectangleCenter("TOP", PartLength - tool(1).DrillDia - (2 * FirstPassDeduction), dPartWidth - tool(1).DrillDia - (2 * FirstPassDeduction), tool(1).StepFeed, tool(1).StepRPM, True, fabsize / 2) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											Exit Select
										End If
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									Else
										If Not RoutRectangleNew("TOP", PartLength - tool(1).DrillDia - (2 * FirstPassDeduction), dPartWidth - tool(1).DrillDia - (2 * FirstPassDeduction), tool(1).StepFeed, tool(1).StepRPM, True, fabsize / 2) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											Exit Select
										End If
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									End If
								Else
									If IsRout Then
										If Not RoutRectangle("TOP", PartLength - tool(1).DrillDia - (2 * FirstPassDeduction), dPartWidth - tool(1).DrillDia - (2 * FirstPassDeduction), tool(1).StepFeed, tool(1).StepRPM, False) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											Exit Select
										End If
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									Else
										If bIntEnabled Then
											If Not RoutRectangleCenter("TOP", PartLength - tool(1).DrillDia - (2 * FirstPassDeduction), dPartWidth - tool(1).DrillDia - (2 * FirstPassDeduction), tool(1).StepFeed, tool(1).StepRPM, False) Then
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
												ParkDrills("TOP")
												f_flag(j) = True
												Exit Select
											End If
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
										Else
											If Not RoutRectangleNew("TOP", PartLength - tool(1).DrillDia - (2 * FirstPassDeduction), dPartWidth - tool(1).DrillDia - (2 * FirstPassDeduction), tool(1).StepFeed, tool(1).StepRPM, False) Then
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
												ParkDrills("TOP")
												f_flag(j) = True
												Exit Select
											End If
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
										End If
									End If
								End If

								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
								If Steps > 1 And num_runs < Steps Then
									If IsRout Then
										bOneDepth = False
										If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
											If Not SMDualMove(mTX, dx + (dPartWidth / 2) - (tool(1).DrillDia / 2) - (FirstPassDeduction * 2), _
												 mTY, PartLength - tool(1).DrillDia - (FirstPassDeduction * 2) + dy) Then
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
												ParkDrills("TOP")
												f_flag(j) = True
												Exit Select
											Else
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
											End If
										Else
											If Not SMDualMove(mTX, dx + (dPartWidth / 2) - (tool(1).DrillDia / 2) - (FirstPassDeduction * 2), _
												 mTY, dy + (FirstPassDeduction * 2)) Then
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
												ParkDrills("TOP")
												f_flag(j) = True
												Exit Select
											Else
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
											End If
										End If
									Else
										If bIntEnabled Then
											If Not SMDualMove(mTX, dx, _
												 mTY, dy + (PartLength - tool(1).DrillDia) / 2) Then
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
												ParkDrills("TOP")
												f_flag(j) = True
												Exit Select
											Else
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
											End If
										Else
											If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
												If Not SMDualMove(mTX, dx, mTY, dy + PartLength - (tool(1).DrillDia * 1.5) - (FirstPassDeduction * 2)) Then
													If Stop_Button(0) Then Exit Sub
													If SystemHalt Then GoTo findheight
													ParkDrills("TOP")
													f_flag(j) = True
													Exit Select
												Else
													If Stop_Button(0) Then Exit Sub
													If SystemHalt Then GoTo findheight
												End If
											Else
												If Not SMDualMove(mTX, dx, mTY, dy + (FirstPassDeduction * 2) + (tool(1).DrillDia / 2)) Then
													If Stop_Button(0) Then Exit Sub
													If SystemHalt Then GoTo findheight
													ParkDrills("TOP")
													f_flag(j) = True
													Exit Select
												Else
													If Stop_Button(0) Then Exit Sub
													If SystemHalt Then GoTo findheight
												End If
											End If
										End If
									End If
									Depth += dStep
									If Not SMDrillMove(mTZ, Depth, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										Exit Select
									Else
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									End If
								End If
							Next
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight

							If IsRout Then
								bOneDepth = False
								If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
									If Not SMDualMove(mTX, dx + (dPartWidth / 2) - (tool(1).DrillDia / 2), _
										 mTY, PartLength - tool(1).DrillDia + dy) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										GoTo part_skip
									Else
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									End If
								Else
									If Not SMDualMove(mTX, dx + (dPartWidth / 2) - (tool(1).DrillDia / 2), _
										 mTY, dy) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										GoTo part_skip
									Else
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									End If
								End If
							Else
								If bIntEnabled Then
									If Not SMDualMove(mTX, dx, mTY, dy + ((PartLength - tool(1).DrillDia) / 2)) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										GoTo part_skip
									Else
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									End If
								Else
									If (FEED_LEFT_TO_RIGHT And ClockwiseTop) Or (Not FEED_LEFT_TO_RIGHT And Not ClockwiseTop) Then
										If Not SMDualMove(mTX, dx, mTY, dy + PartLength - (tool(1).DrillDia * 1.5)) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											GoTo part_skip
										Else
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
										End If
									Else
										If Not SMDualMove(mTX, dx, mTY, dy + tool(1).DrillDia / 2) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											GoTo part_skip
										Else
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
										End If
									End If
								End If
							End If
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight
							If IsRout Then
								If Not RoutRectangle("TOP", PartLength - tool(1).DrillDia, _
								  dPartWidth - tool(1).DrillDia, _
								  tool(1).StepFeed, tool(1).StepRPM, False) Then
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									ParkDrills("TOP")
									f_flag(j) = True
									GoTo part_skip
								End If
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
							Else
								If bOneDepth Then
									If bIntEnabled Then
										If Not RoutRectangleCenter("TOP", PartLength - tool(1).DrillDia, _
											dPartWidth - tool(1).DrillDia, _
											tool(1).StepFeed, tool(1).StepRPM, True, fabsize / 2) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											GoTo part_skip
										End If
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									Else
										If Not RoutRectangleNew("TOP", PartLength - tool(1).DrillDia, _
											dPartWidth - tool(1).DrillDia, _
											tool(1).StepFeed, tool(1).StepRPM, True, fabsize / 2) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											GoTo part_skip
										End If
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									End If
								Else
									If bIntEnabled Then
										If Not RoutRectangleCenter("TOP", PartLength - tool(1).DrillDia, _
											dPartWidth - tool(1).DrillDia, _
											tool(1).StepFeed, tool(1).StepRPM, False) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											GoTo part_skip
										End If
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									Else
										If Not RoutRectangleNew("TOP", PartLength - tool(1).DrillDia, _
											dPartWidth - tool(1).DrillDia, _
											tool(1).StepFeed, tool(1).StepRPM, False) Then
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
											ParkDrills("TOP")
											f_flag(j) = True
											GoTo part_skip
										End If
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									End If
								End If
							End If
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight
						Else
							' Without a second pass, every pass cuts the full-size outline;
							' between passes XY returns to (X, Y) and Z plunges one dStep deeper.
							For num_runs = 1 To Steps
								If IsRout Then
									If Not RoutRectangle("TOP", PartLength - tool(1).DrillDia, dPartWidth - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, False) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										Exit Select
									End If
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
								Else
									If bOneDepth Then
										If bIntEnabled Then
											If Not RoutRectangleCenter("TOP", PartLength - tool(1).DrillDia, dPartWidth - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, True, fabsize / 2) Then
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
												ParkDrills("TOP")
												f_flag(j) = True
												Exit Select
											End If
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
										Else
											If Not RoutRectangleNew("TOP", PartLength - tool(1).DrillDia, dPartWidth - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, True, fabsize / 2) Then
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
												ParkDrills("TOP")
												f_flag(j) = True
												Exit Select
											End If
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
										End If
									Else
										If bIntEnabled Then
											If Not RoutRectangleCenter("TOP", PartLength - tool(1).DrillDia, dPartWidth - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, False) Then
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
												ParkDrills("TOP")
												f_flag(j) = True
												Exit Select
											End If
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
										Else
											If Not RoutRectangleNew("TOP", PartLength - tool(1).DrillDia, dPartWidth - tool(1).DrillDia, tool(1).StepFeed, tool(1).StepRPM, False) Then
												If Stop_Button(0) Then Exit Sub
												If SystemHalt Then GoTo findheight
												ParkDrills("TOP")
												f_flag(j) = True
												Exit Select
											End If
											If Stop_Button(0) Then Exit Sub
											If SystemHalt Then GoTo findheight
										End If
									End If
								End If

								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
								If Steps > 1 And num_runs < Steps Then
									If Not SMDualMove(mTX, X, mTY, Y) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										Exit Select
									End If
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
									Depth += dStep
									If Not SMDrillMove(mTZ, Depth, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										Exit Select
									End If
									If Stop_Button(0) Then Exit Sub
									If SystemHalt Then GoTo findheight
								End If
							Next
						End If


					' Circles are cut with RoutCircle at radius fabsize/2 - D/2 through -360, e.g.
					' fabsize 2 with D 0.5 gives 0.75. With a second pass, the Steps passes use
					' ((fabsize - FirstPassDeduction)/2) - D/2, which is 0.7 for a deduction of
					' 0.1. A final full-radius circle then runs from the start point.
					Case (fabsize > tool(1).DrillDia And NCStr(dvTopFabs.Item(j).Item("FabCode")).ToUpper.Trim = "CL")  'use hole saw
						If SecondPassRoutTOP1 Then
							For num_runs = 1 To Steps
								RoutCircle(mTX, ((fabsize - FirstPassDeduction) / 2) - (tool(1).DrillDia / 2), _
								  tool(1).StepFeed, -360)
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
								If Steps > 1 And num_runs < Steps Then
									Depth += dStep
									If Not SMDrillMove(mTZ, Depth, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										Exit Select
									Else
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									End If
								End If
							Next
							If Not SMDualMove(mTX, dx, mTY, fabsize + dy - tool(1).DrillDia) Then
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
								ParkDrills("TOP")
								f_flag(j) = True
								GoTo part_skip
							End If
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight
							RoutCircle(mTX, (fabsize / 2) - (tool(1).DrillDia / 2), _
							  tool(1).StepFeed, -360)
							If Stop_Button(0) Then Exit Sub
							If SystemHalt Then GoTo findheight
						Else
							For num_runs = 1 To Steps
								RoutCircle(mTX, (fabsize / 2) - (tool(1).DrillDia / 2), _
								  tool(1).StepFeed, -360)
								If Stop_Button(0) Then Exit Sub
								If SystemHalt Then GoTo findheight
								If Steps > 1 And num_runs < Steps Then
									Depth += dStep
									If Not SMDrillMove(mTZ, Depth, tool(1).DrillFeed, tool(1).DrillRPM, DRILL_TOP) Then
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
										ParkDrills("TOP")
										f_flag(j) = True
										Exit Select
									Else
										If Stop_Button(0) Then Exit Sub
										If SystemHalt Then GoTo findheight
									End If
								End If
							Next
						End If

					Case Else
						Stop
				End Select

				'********************END OF RETRACT CODE ***************************************
end_drill_part:
				'Update fab complete
				If Not CurctlFab6FabJob Is Nothing And CurScreen = ShowScreenTypes.Fab6FabJob Then UpdateFabLog(NCLong(dvTopFabs.Item(j).Item("FabID")), "", Now.ToString("MM/dd/yyyy HH:mm:ss"))
				'Update part in list to cut
				If Not CurctlFabTestNew Is Nothing And CurScreen = ShowScreenTypes.FabTestNew Then
					' On the FabTestNew screen the row is handed to MarkFabTestFabComplete.
					MarkFabTestFabComplete(dvTopFabs.Item(j))
				End If
				If Stop_Button(0) Then Exit Sub
				If SystemHalt Then GoTo findheight
				' On BRIVATIA machines the fab dust output is used only when dDustFabTime is
				' positive.
				If Mfg.ToUpper.Contains("BRIVATIA") Then
					If dDustFabTime > 0.0 Then TurnOnOutput(DUST_FAB)
				Else
					' On other machines, the fab dust output is turned on when configured (-1
					' means none), together with the general dust output.
					If Not DUST_FAB = -1 Then TurnOnOutput(DUST_FAB)
					TurnOnOutput(DUST)
				End If
				'Adjust Z up if too close to part
				ZHeight = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - SMPosition(mTZ) - chuck(1).Dim2
				If ZHeight < StopZ - IPlane(1) Then
					ZShift = StopZ - IPlane(1)
					If ZShift < MinDim(mTZ) + 0.125 Then ZShift = MinDim(mTZ) + 0.125
					SMMove(ZShift, mTZ)
				Else
					If FabRun.PartHeight > dz Then
						ZShift = ToolIndex(mTZ) - tool(1).DrillLen - PreDrillOffset - _
						  FabRun.PartHeight - chuck(1).Dim2
						If ZShift < MinDim(mTZ) + 0.125 Then ZShift = MinDim(mTZ) + 0.125
						SMMove(ZShift, mTZ)
					Else
						ZShift = ToolIndex(mTZ) - tool(1).DrillLen - _
						  PreDrillOffset - dz - chuck(1).Dim2
						If ZShift < MinDim(mTZ) + 0.125 Then ZShift = MinDim(mTZ) + 0.125
						SMMove(ZShift, mTZ)
					End If
				End If
				If Stop_Button(0) Then Exit Sub
				' A halt here repeats the retract block rather than recutting the row.
				If SystemHalt Then GoTo end_drill_part

				' A nonzero ExtraRetract lifts Z further by that amount, but never past
				' MinDim(mTZ).
				If NCSingle(dvTopFabs.Item(j).Item("ExtraRetract")) <> 0 Then
					If SMPosition(mTZ) - NCSingle(dvTopFabs.Item(j).Item("ExtraRetract")) > MinDim(mTZ) Then
						SMMove(SMPosition(mTZ) - NCSingle(dvTopFabs.Item(j).Item("ExtraRetract")), mTZ)
					Else
						SMMove(MinDim(mTZ), mTZ)
					End If
				End If

				If Stop_Button(0) Then Exit Sub
				If SystemHalt Then GoTo end_drill_part

				OilPulseOff(OIL_TOP)
				' A halt still pending here is cleared, and Z moves one unit above StopZ before
				' the row finishes.
				If SystemHalt Then SystemHalt = False : SMMove(StopZ - 1, mTZ)
				' The stop button turns both dust outputs off before leaving.
				If Stop_Button(0) Then  'halt code system
					TurnOffOutput(DUST)
					TurnOffOutput(DUST_FAB)
					Exit Sub
				End If
				' For BRIVATIA machines other than v1250, the dust outputs are left as they are
				' here.
				If Mfg.ToUpper.Contains("BRIVATIA") And Not RhinoVersion = RV.v1250 Then
				Else
					' This branch turns DUST_FAB on and DUST off.
					If Not DUST_FAB = -1 Then TurnOnOutput(DUST_FAB)
					TurnOffOutput(DUST)
				End If
				'will turn off dust when the fab is complete
				TurnOffOutput(DUST)
				' DUST is switched off after every finished row in every case. DUST_FAB is
				' switched off only when dDustFabTime is zero, so with a positive time it stays
				' on.
				If Not DUST_FAB = -1 And dDustFabTime = 0 Then TurnOffOutput(DUST_FAB)
				' swDustFab restarts at the end of each finished row, so it measures time since
				' the last completed fab.
				swDustFab.Restart()

' Failed and invalid rows jump here, bypassing the completion log, dust handling and retract.
part_skip:
			Next

			' After each sweep, spindle 1 is stopped if bTurnOffDrillsBetweenSets is set.
			If bTurnOffDrillsBetweenSets Then Drill_OFF(1)
			'End drill part
			If CurScreen = ShowScreenTypes.Fab6FabJob Or
			  CurScreen = ShowScreenTypes.FabTestNew Then
				' On the two job screens, any row neither complete nor flagged starts another
				' sweep; on other screens one sweep is all. Completion is read from the IsComplete
				' column, which this method does not set itself.
				For count = 0 To dvTopFabs.Count - 1
					If Not NCBool(dvTopFabs.Item(count).Item("IsComplete")) And Not f_flag(count) Then GoTo top_loop
				Next
			End If
			Exit While
' top_loop sits at the end of the While body, so jumping here begins the next sweep.
top_loop:
		End While

		' This path and errorhandler clear bTopRunning.
		bTopRunning = False
		Exit Sub
errorhandler:
		' Shows the error text, clears bTopRunning and stops spindle 1 when drills are turned off
		' between sets.
		SafelyDisplayYasError(Err.Description)
		bTopRunning = False
		If bTurnOffDrillsBetweenSets Then Drill_OFF(1)
		Exit Sub
		Resume
		Resume Next
	End Sub


End Class
