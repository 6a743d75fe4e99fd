' Works out saw cut geometry and turns precomputed cutting patterns into saved patterns and a
' material pull list. angle95to135 derives kerf widths and top and bottom offsets for an angled
' cut and stores them in BevelParams. GetCutFabPos combines lead and fabrication angles, feed
' direction and the mBevel and mMiter settings into a top saw position. GetXOnCircle finds where a
' horizontal line crosses a circle. CreatePatternsFromGlobal copies the current FabRun's global
' pattern rows into the live Patterns and PatternDetails tables and renumbers them, then assigns
' stock and drops to each pattern length, lowering quantities in the shared dvUsableDrops view as
' drops are taken.
Partial Module modOptimize

	''' <summary>
	''' Drop rows whose Qty is lowered in memory as CreatePatternsFromGlobal assigns drops; when it
	''' is Nothing, drops are still assigned but no quantities here change.
	''' </summary>
	Private dvUsableDrops As DataView

  ''' <summary>
  ''' Writes AngleKerf, AngleToothKerf, BevelAdd, TopAdd, BottomAdd and TipLocation into BevelParams
  ''' as side effects and returns BevelAdd, so code reading BevelParams depends on this having run
  ''' first for the current angle.
  ''' </summary>
  Private Function angle95to135(ByVal sawOff As Single, ByVal zOff As Single, ByVal bladeTHK As Single, _
                                  ByVal sawTHK As Single, ByVal AngleRad As Single, ByVal stickHeight As Single, _
                                  ByVal bIsLeadAngle As Boolean) As Single


		Dim LowZ As Single
		Dim HiZ As Single
		Dim PTZ As Single
		Dim AngleKerf As Single
		Dim AngleToothKerf As Single
		Dim TopAdd As Single
		Dim BotAdd As Single
		Dim BevelAdd As Single

		' Blade thickness measured along the face grows by 1/sin of the angle; bladeTHK 0.125 at
		' 30 degrees (sin 0.5) gives 0.25.
		AngleKerf = bladeTHK / Math.Sin(AngleRad)
		BevelParams.AngleKerf = AngleKerf ' we need to use this for the toothbox offset
		' Half the extra width the saw takes over the blade at this angle; with sawTHK 0.15 at 30
		' degrees, (0.3 - 0.25) / 2 = 0.025.
		AngleToothKerf = (sawTHK / Math.Sin(AngleRad) - AngleKerf) / 2
		BevelParams.AngleToothKerf = AngleToothKerf ' we need to use this for the toothbox offset

		LowZ = sawOff

		PTZ = LowZ * Math.Tan(AngleRad)

		' HiZ projects the saw offset along the angle, PTZ is how far that lies above zOff, and
		' dividing a height by tan turns it into a horizontal run for TopAdd.
		HiZ = LowZ / Math.Cos(AngleRad)
		PTZ = HiZ - zOff
		TopAdd = PTZ / Math.Tan(AngleRad)
		Dim HipSaw_Kerf As Single = PTZ / Math.Sin(AngleRad)

		' The part of the stick height below the PTZ point gives the bottom run BotAdd.
		LowZ = stickHeight - PTZ
		BotAdd = LowZ / Math.Tan(AngleRad)
		Dim LowSaw_Kerf As Single = LowZ / Math.Sin(AngleRad)

		' The four cases cover every combination of the two flags, so exactly one sets
		' BevelParams; the tip is at the top for a lead angle feeding right to left or a trailing
		' angle feeding left to right, and at the bottom otherwise.
		Select Case True
			Case bIsLeadAngle And Not FEED_LEFT_TO_RIGHT
				BevelAdd = BotAdd - AngleKerf - AngleToothKerf
				BevelParams.BevelAdd = BevelAdd
				BevelParams.TopAdd = BevelAdd
				BevelParams.BottomAdd = -1 * (TopAdd + AngleKerf) - AngleToothKerf
				BevelParams.TipLocation = TipLocation.Top
			Case Not bIsLeadAngle And FEED_LEFT_TO_RIGHT
				BevelAdd = -BotAdd + AngleKerf + AngleToothKerf
				BevelParams.BevelAdd = BevelAdd
				BevelParams.TopAdd = BevelAdd
				BevelParams.BottomAdd = TopAdd + AngleKerf + AngleToothKerf
				BevelParams.TipLocation = TipLocation.Top
			Case Not bIsLeadAngle And Not FEED_LEFT_TO_RIGHT
				BevelAdd = -1 * TopAdd + AngleToothKerf
				BevelParams.BevelAdd = BevelAdd
				BevelParams.TopAdd = BotAdd + AngleToothKerf
				BevelParams.BottomAdd = BevelAdd
				BevelParams.TipLocation = TipLocation.Bottom
			Case bIsLeadAngle And FEED_LEFT_TO_RIGHT
				BevelAdd = TopAdd - AngleToothKerf
				BevelParams.BevelAdd = BevelAdd
				BevelParams.TopAdd = -1 * BotAdd - AngleToothKerf
				BevelParams.BottomAdd = BevelAdd
				BevelParams.TipLocation = TipLocation.Bottom
		End Select
		Return BevelAdd

	End Function

  ''' <summary>
  ''' get one x location on a circle
  ''' </summary>
  ''' <param name="Radius"></param>
  ''' <param name="CenterX"></param>
  ''' <param name="CenterY"></param>
  ''' <param name="Y">the Y location of the cutting line, X is what we are looking for</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function GetXOnCircle(Radius As Single, CenterX As Single, CenterY As Single, Y As Single)
    ' On any failure the error is shown and the function returns Nothing.
    On Error GoTo ErrHandler

    Dim A, B, c As Single
    Dim XT1, XT2 As Single

    ' Cut on circle
    'x*x + y*y = r*r
    'Solve the quadratic x*x + B*x + C = 0 for the given Y

    B = -1 * (2 * CenterX) 'start with B    ' this is only because we are starting with Y

    A = 1  'This assumes the coefficent of X in the equation = 1.
    ' Expanding (x - CenterX)^2 + (Y - CenterY)^2 = Radius^2 gives x^2 - 2*CenterX*x + c = 0, so B
    ' is -2*CenterX and c holds every term without x.
    c = (CenterX ^ 2) + ((Y - CenterY) ^ 2) - (Radius ^ 2)

    'Solving for X = -B + ((B*B) - 4AC) ^ (1/2) / 2A

    XT1 = ((-1 * B) + Math.Sqrt((B * B) - (4 * A * c))) / 2 * A
    ' XT1 is the larger root, right of center; Radius 5, center (10, 0), Y 3 gives B -20, c 84,
    ' discriminant 64, x = (20 + 8) / 2 = 14. If Y misses the circle the discriminant is negative
    ' and Math.Sqrt gives NaN, which is returned without an error.
    Return XT1

ErrHandler:
    SafelyDisplayError(Err.Description, "")
    Exit Function
    Resume

  End Function

  ''' <summary>
  ''' Returns True once patterns, details and pull list are written; False when there are no pattern
  ''' or detail rows, or after an error is shown.
  ''' </summary>
  Public Function CreatePatternsFromGlobal() As Boolean
    on error goto ErrHandler

    Dim obj As DataCls
    Dim objPatternDetails As DataCls
    Dim dr As DataRow
    Dim drPattern As DataRow
    Dim i As Integer
    Dim s As Integer
    Dim iRowIdx As Integer
    Dim lngPatternCount As Integer
    Dim dvStock As DataView
    Dim dvDrops As DataView
    Dim sngPatLen As Single
    Dim QtyAvailable, TotalQty As Integer
    Dim dvPatterns As DataView
    Dim x As Integer
    Dim dictPatternListIds As Dictionary(Of Integer, Integer)
    ' The patterns were created in the global tables.
    ' Now we just copy them into the live tables.
    ' Creating the patterns
    obj = New DataCls("SELECT * FROM Patterns", DataDB, True, True, True)
    ' In this way, everything will update correctly without me having to do anything special.
    AddHandler obj.DA.RowUpdated, AddressOf OnRowUpdated_PKey
    objPatternDetails = New DataCls("SELECT * FROM PatternDetails", DataDB, True, True, True)

    ' Columns are copied by position, so the live tables need at least the global tables' column
    ' count in the same order.
    For i = 0 To dvGlobalPatterns.Count - 1
      ' Using the patterns table now
      ' Create the pattern
      dr = obj.DT.NewRow
      For x = 0 To dvGlobalPatterns.Table.Columns.Count - 1
        dr(x) = dvGlobalPatterns.Item(i)(x)
      Next
      obj.AddRow(dr)
      ' Now the pattern details
      dvGlobalPatternDetails.RowFilter = "PatternNumber = " & dvGlobalPatterns.Item(i).Item("PatternNumber") & " AND OrderID = " _
                                        & FabRun.OrderID.ToString & " AND NAME = '" & FabRun.PartName.Replace("'", "''") & "' AND FINISH = '" & FabRun.Finish.Replace("'", "''") & "' AND BATCH = '" & FabRun.Batch.Replace("'", "''") & "'"
      ' Details are filtered to this pattern number and the current FabRun order, name, finish and
      ' batch; doubling single quotes keeps names that contain them valid in the filter
      ' expression.
      For s = 0 To dvGlobalPatternDetails.Count - 1 'detail
        drPattern = objPatternDetails.DT.NewRow
        For x = 0 To dvGlobalPatternDetails.Table.Columns.Count - 1
          drPattern(x) = dvGlobalPatternDetails.Item(s)(x)
        Next
        ' Each detail is tied to the new pattern row through its PKey as it stands after AddRow.
        drPattern("PatternID") = dr("PKey")
        objPatternDetails.DT.Rows.Add(drPattern)
      Next
    Next
    ' Now we have the correct patternIDs for the new PatternDetails table
    ' We will have create the correct index for the Patterns Table
    ' We will renumber the patterns as we add.
    dictPatternListIds = New Dictionary(Of Integer, Integer)
    ' Patterns are renumbered 1..n in view order: shortest first when Drops_First, otherwise
    ' longest first with the old PatternNumber breaking ties.
    If Drops_First Then
      obj.DT.DefaultView.Sort = "PatternLength"
    Else
      obj.DT.DefaultView.Sort = "PatternLength DESC, PatternNumber"
    End If
    For s = 0 To obj.DT.DefaultView.Count - 1
      obj.DT.DefaultView.Item(s)("PatternNumber") = s + 1
      ' Maps each pattern PKey to its new number; a repeated PKey makes Add throw into ErrHandler.
      dictPatternListIds.Add(NullCheckLong(obj.DT.DefaultView.Item(s)("PKey")), s + 1)
    Next
    For s = 0 To objPatternDetails.DT.Rows.Count - 1
      ' Each detail takes its parent's new number; a PatternID missing from the map also throws
      ' into ErrHandler.
      objPatternDetails.DT.Rows(s)("PatternNumber") = dictPatternListIds.Item(NullCheckLong(objPatternDetails.DT.Rows(s)("PatternID")))
    Next

    ' If either table is empty nothing is written and False is returned.
    If objPatternDetails.DT.Rows.Count = 0 Or obj.DT.Rows.Count = 0 Then
      objPatternDetails.Dispose()
      objPatternDetails = Nothing
      obj.Dispose()
      obj = Nothing
      dictPatternListIds = Nothing
      Return False
    End If
    objPatternDetails.UpdateTable()
    objPatternDetails.Dispose()
    objPatternDetails = Nothing
    obj.UpdateTable()
    obj.Dispose()
    obj = Nothing
    dictPatternListIds = Nothing

    ' We have the patterns, now we get a pull list.
    dvStock = GetDataView("SELECT * FROM STOCK WHERE PARTNAME = ('" & FabRun.PartName.Replace("'", "''") & "') AND (FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (QTY > 0)", DataDB, "", True)
    ' Only rows with QTY above 0 for this part and finish are loaded.
    dvStock.Sort = "LENGTH"
    dvDrops = GetDataView("SELECT * FROM DROPS WHERE PARTNAME = ('" & FabRun.PartName.Replace("'", "''") & "') AND (FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (QTY > 0)", DataDB, "", True)
    dvDrops.Sort = "LENGTH"
    obj = New DataCls("SELECT * FROM PullList", DataDB, False, True, False)
    ' One row per distinct PatternLength in the whole Patterns table; TotalQty is how many pieces
    ' of that length the loops below try to supply.
    dvPatterns = GetDataView("SELECT PatternLength, COUNT(PatternLength) AS TotalQty FROM Patterns GROUP BY PatternLength", DataDB, "", True)
    For i = 0 To dvPatterns.Count - 1
      TotalQty = NullCheckLong(dvPatterns.Item(i).Item("TotalQty"))
      lngPatternCount = TotalQty
      For s = 0 To dvStock.Count - 1
        sngPatLen = NullCheckSingle(dvPatterns.Item(i).Item("PatternLength"), 0)
        ' Lengths match when both format to the same four-decimal string, so tiny float
        ' differences still match.
        If sngPatLen.ToString("#.####") = NullCheckSingle(dvStock.Item(s).Item("LENGTH"), 0).ToString("#.####") Then
          QtyAvailable = NullCheckLong(dvStock.Item(s).Item("QTY"))
          If QtyAvailable < 1 Then Continue For
          ' A short bin is taken whole, otherwise only what is still needed; needing 5 with bins
          ' of 3 then 4 gives rows of 3 and 2 and stops.
          If QtyAvailable < lngPatternCount Then
            lngPatternCount -= QtyAvailable
          Else
            QtyAvailable = lngPatternCount
            lngPatternCount = 0
          End If
          dr = obj.DT.NewRow
          dr("Name") = FabRun.PartName
          dr("FINISH") = FabRun.Finish
          dr("LENGTH") = NullCheckSingle(dvPatterns.Item(i).Item("PatternLength"), 0)
          dr("QTY") = QtyAvailable
          dr("Rack") = NullCheckStr(dvStock.Item(s).Item("RACKNAME"))
          dr("BinNumber") = NullCheckLong(dvStock.Item(s).Item("BINNO"))
          dr("RackType") = "STOCK"
          dr("SourceID") = NullCheckLong(dvStock.Item(s).Item("PKey"))
          dr("OrderID") = FabRun.OrderID
          obj.DT.Rows.Add(dr)
          If lngPatternCount <= 0 Then Exit For
        End If
      Next
      ' What stock could not cover is sought in drops by the same rules; any amount still unmet
      ' after drops adds no row.
      If lngPatternCount > 0 Then
        ' Still more to go.
        If Not dvUsableDrops Is Nothing Then
          ' DataView.Find searches the Sort column, so sorting by PKey lets the drop's PKey locate
          ' its row below.
          dvUsableDrops.Sort = "PKey"
        End If
        For s = 0 To dvDrops.Count - 1
          sngPatLen = NullCheckSingle(dvPatterns.Item(i).Item("PatternLength"), 0)
          If sngPatLen.ToString("#.####") = NullCheckSingle(dvDrops.Item(s).Item("LENGTH"), 0).ToString("#.####") Then
            QtyAvailable = NullCheckLong(dvDrops.Item(s).Item("QTY"))
            If QtyAvailable < 1 Then Continue For
            If QtyAvailable < lngPatternCount Then
              lngPatternCount -= QtyAvailable
            Else
              QtyAvailable = lngPatternCount
              lngPatternCount = 0
            End If
            iRowIdx = -1
            If Not dvUsableDrops Is Nothing Then iRowIdx = dvUsableDrops.Find(dvDrops.Item(s).Item("PKey"))
            If iRowIdx <> -1 Then
              ' The usable-drop row keeps what remains after this take: QTY 4 with 2 taken leaves
              ' 2.
              dvUsableDrops.Item(iRowIdx).Item("Qty") = NullCheckLong(dvDrops.Item(s).Item("QTY")) - QtyAvailable
            End If
            dr = obj.DT.NewRow
            dr("Name") = FabRun.PartName
            dr("FINISH") = FabRun.Finish
            ' Drop rows store the length rounded to four decimals, while stock rows store the
            ' unrounded pattern length.
            dr("LENGTH") = CSng(NullCheckSingle(dvPatterns.Item(i).Item("PatternLength"), 0).ToString("#.####"))
            dr("QTY") = QtyAvailable
            dr("Rack") = NullCheckStr(dvDrops.Item(s).Item("RACKNAME"))
            dr("BinNumber") = NullCheckLong(dvDrops.Item(s).Item("BINNO"))
            dr("RackType") = "DROP"
            dr("SourceID") = NullCheckLong(dvDrops.Item(s).Item("PKey"))
            dr("OrderID") = FabRun.OrderID
            obj.DT.Rows.Add(dr)
            If lngPatternCount <= 0 Then Exit For
          End If
        Next
      End If
    Next
    obj.UpdateTable()
    obj.Dispose()
    obj = Nothing
    dvStock.Dispose()
    dvStock = Nothing
    dvDrops.Dispose()
    dvDrops = Nothing
    Return True

' Disposes whatever was created and returns False.
ErrHandler:
    SafelyDisplayError(Err.Description, "")
    If Not obj Is Nothing Then obj.Dispose()
    If Not objPatternDetails Is Nothing Then objPatternDetails.Dispose()
    If Not dvStock Is Nothing Then dvStock.Dispose()
    If Not dvDrops Is Nothing Then dvDrops.Dispose()
    If Not dvPatterns Is Nothing Then dvPatterns.Dispose()
    Exit Function
    Resume

  End Function

	' Return the Top Cut Postion For the front of mbeval
	Private Function GetCutFabPos(ByVal dLeadAngle As Single, ByVal sLeadAngleType As String, ByVal dLeadPosition As Single, _
																ByVal dLeadMiterAdd As Single, ByVal dLeadBevelAdd As Single, _
																ByVal dActualLAngle As Single, ByVal dActualTAngle As Single, _
																ByVal dFabYPos As Single, ByVal dFabAngle As Single, _
																ByVal sFabAngleType As String) As Single

    ' Saw_PosMBBot is built from the fabrication Y less the lead-side add mAdd and any hip-saw or
    ' miter add; the case-dependent angle terms are then taken with it from dLeadPosition to give
    ' the returned top position.
    Dim Saw_PosMBTOP, mAdd As Single
    Dim Saw_PosMBBot As Single
    ' With mBevel -1 every cut is treated as a miter; with mMiter -1 all angles become 90.
    If mBevel = -1 Then
      sFabAngleType = "MITER"
      sLeadAngleType = "MITER"
      dActualLAngle = dLeadAngle
    End If
    If mMiter = -1 Then
      dLeadAngle = 90
      dActualLAngle = 90
      dActualTAngle = 90
      dFabAngle = 90
    End If
    Try
      ' Non-bevel leads use the lead miter add; otherwise the tested side of 90 is below 90
      ' feeding left to right and above 90 feeding right to left, so the two halves mirror each
      ' other.
      If NullCheckStr(sLeadAngleType) <> "BEVEL" Then
				mAdd = dLeadMiterAdd
			Else
				If (NullCheckStr(sLeadAngleType) = "BEVEL") And NullCheckStr(dLeadAngle) = "90" And NullCheckStr(sFabAngleType) = "BEVEL" And NullCheckStr(dFabAngle) = "90" Then
					' mAdd keeps its initial 0 for a 90 degree bevel lead with a 90 degree bevel
					' fabrication.
					mAdd = mAdd
				Else
					If FEED_LEFT_TO_RIGHT = True Then
						If dLeadAngle < 90 Then
							If dFabAngle < 90 Then
								mAdd = BevelAdjust(dLeadAngle) - AngleKerf(dLeadAngle, BevelKerf)
							Else
								mAdd = dLeadBevelAdd + BevelAdjust(dLeadAngle)
								mAdd = mAdd - AngleKerf(dLeadAngle, BevelKerf)
							End If
						Else
							mAdd = BevelAdjust(dLeadAngle) + dLeadBevelAdd
						End If
					Else
						If dLeadAngle > 90 Then
							If dFabAngle > 90 Then
								mAdd = BevelAdjust(dLeadAngle) - AngleKerf(dLeadAngle, BevelKerf)
							Else
								mAdd = dLeadBevelAdd + BevelAdjust(dLeadAngle)
								mAdd = mAdd - AngleKerf(dLeadAngle, BevelKerf)
							End If
						Else
							mAdd = BevelAdjust(dLeadAngle) + dLeadBevelAdd
						End If
					End If
				End If
			End If
			' HipSaw_Kerf is AngleCutAdd over the part height only with bHasMiter and a
			' fabrication angle above 90 feeding left to right or below 90 feeding right to left.
			If mBevel <> -1 AndAlso NullCheckStr(sFabAngleType) = "BEVEL" Then
				Dim HipSaw_Kerf As Single = 0
        ' There may be some modifications here
        ' This means that it has a miter on the back end and the alternate will not work
				If bHasMiter Then
					If FEED_LEFT_TO_RIGHT = True Then
						If dFabAngle > 90 Then
							HipSaw_Kerf = AngleCutAdd(dFabAngle, FabRun.PartHeight, True)
						End If
					Else
						If dFabAngle < 90 Then
							HipSaw_Kerf = AngleCutAdd(dFabAngle, FabRun.PartHeight, True)
						End If
					End If
				Else
					HipSaw_Kerf = 0
				End If
        ' Figure the Saw_Kerf position
        Saw_PosMBBot = dFabYPos - HipSaw_Kerf - mAdd
        ' Bevels at both ends with actual angles within 0.01 of each other use one formula
        ' whatever the feed direction.
        If (NullCheckStr(sLeadAngleType) = "BEVEL") And (NullCheckStr(sFabAngleType) = "BEVEL") And Math.Abs(NullCheckNum(dActualLAngle, 0) - NullCheckNum(dActualTAngle, 0)) < 0.01 Then
          Saw_PosMBTOP = dLeadPosition - (dFabYPos - AngleCutAdd(dFabAngle, FabRun.PartHeight, True) + AngleKerf(dFabAngle, BevelKerf))
        Else
          If FEED_LEFT_TO_RIGHT = True Then
            If dFabAngle < 90 Then
              If sLeadAngleType = "BEVEL" Then
                ' With lead and fabrication angles both below 90 here, mAdd is added to the bottom
                ' point instead of subtracted, and BevelAdjust is subtracted rather than added.
                If dLeadAngle < 90 And dFabAngle < 90 Then
                  Saw_PosMBBot = dFabYPos - HipSaw_Kerf + mAdd
                  Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot - BevelAdjust(dFabAngle))
                Else
                  Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot + BevelAdjust(dFabAngle)) - YOffset(mBevelStroke)
                End If
              Else
                Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot + BevelAdjust(dFabAngle) - YOffset(mBevelStroke))
              End If
            Else
              If sLeadAngleType = "BEVEL" Then
                Saw_PosMBTOP = dLeadPosition - (AngleKerf(dFabAngle, BevelKerf) + Saw_PosMBBot + BevelAdjust(dFabAngle))
              Else
                Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot + BevelAdjust(dFabAngle) + AngleKerf(dFabAngle, BevelKerf) - YOffset(mBevelStroke))
              End If
            End If
          Else
            If dFabAngle > 90 Then
              If sLeadAngleType = "BEVEL" Then
                If dLeadAngle > 90 And dFabAngle > 90 Then
                  Saw_PosMBBot = dFabYPos - HipSaw_Kerf + mAdd
                  Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot - BevelAdjust(dFabAngle))
                Else
                  Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot + BevelAdjust(dFabAngle)) - YOffset(mBevelStroke)
                End If
              Else
                Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot + BevelAdjust(dFabAngle) - YOffset(mBevelStroke))
              End If
            Else
              If sLeadAngleType = "BEVEL" Then
                Saw_PosMBTOP = dLeadPosition - (AngleKerf(dFabAngle, BevelKerf) + Saw_PosMBBot + BevelAdjust(dFabAngle))
              Else
                Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot + BevelAdjust(dFabAngle) + AngleKerf(dFabAngle, BevelKerf) - YOffset(mBevelStroke))
              End If
            End If
          End If
        End If
      Else
        ' Nope doesn't have one, Now Figure the Saw_PosMBBot (with Miter)
        Saw_PosMBBot = 0
        ' There may be some modifications here
        ' This means that it has a miter on the back end and the alternate will not work
        If bHasMiter Then
          ' AngleCutAdd over PartDepth applies only with bHasMiter and an angle below 90 feeding
          ' left to right or above 90 feeding right to left.
          If FEED_LEFT_TO_RIGHT = True Then
            If dFabAngle < 90 Then
              Saw_PosMBBot = AngleCutAdd(dFabAngle, FabRun.PartDepth, False)
            End If
          Else
            If dFabAngle > 90 Then
              Saw_PosMBBot = AngleCutAdd(dFabAngle, FabRun.PartDepth, False)
            End If
          End If
        Else
          Saw_PosMBBot = 0
        End If
        ' Figure the Saw_Kerf position
        Saw_PosMBBot = dFabYPos - Saw_PosMBBot - mAdd

				Dim bMM62mm As Boolean = False
				If bMM62mm = True Then
					If mBevel <> -1 AndAlso NullCheckStr(sLeadAngleType) = "BEVEL" Then
						Saw_PosMBTOP = dLeadPosition - (AngleKerf(dFabAngle, -1) + Saw_PosMBBot + MiterAdjust(90, dFabAngle) + YOffset(mBevelStroke))
					ElseIf mMiter <> -1 Then
						Saw_PosMBTOP = dLeadPosition - (AngleKerf(dFabAngle, -1) + Saw_PosMBBot + MiterAdjust(dLeadAngle, dFabAngle))
					Else
						Saw_PosMBTOP = dLeadPosition - (Saw_Kerf + Saw_PosMBBot)
					End If
				Else
					' Bevel leads add MiterAdjust from 90 plus the bevel stroke Y offset, other
					' leads with a miter axis add MiterAdjust from the lead angle, and with
					' neither the top is the lead position less the bottom point.
					If mBevel <> -1 AndAlso NullCheckStr(sLeadAngleType) = "BEVEL" Then
						Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot + MiterAdjust(90, dFabAngle) + YOffset(mBevelStroke))
					ElseIf mMiter <> -1 Then
						Saw_PosMBTOP = dLeadPosition - (Saw_PosMBBot + MiterAdjust(dLeadAngle, dFabAngle))
					Else
						Saw_PosMBTOP = dLeadPosition - Saw_PosMBBot
					End If
				End If
      End If
      Return Saw_PosMBTOP
    Catch ex As Exception
      ' Reports the line from the exception's stack trace; the function then ends without a Return
      ' and yields 0.
      Dim st As New Diagnostics.StackTrace(ex, True)
      Dim sf As Diagnostics.StackFrame = st.GetFrame(0)
      Dim line As Integer = sf.GetFileLineNumber()
      SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
    End Try
  End Function

End Module
