' Builds cutting patterns for the current fabrication run and computes bevel saw offsets for
' angled cuts. PreOptimizedRun214 reads the extrusion settings for FabRun's part and takes the
' cutlist lines still left to cut. It writes one Patterns header per distinct Pattern value, with
' a PatternDetails row per line, then groups the new headers into STOCK PullList rows. BevelAdjust
' returns a single offset, while BevelAdjust2 resets the shared BevelParams, runs one angle-range
' helper, then negates and completes what that helper stored.
Option Strict Off
Option Explicit On

Partial Module modOptimize
  ''' <summary>
  ''' Counts detail rows added to the current pattern; it is reset at each new header in
  ''' PreOptimizedRun214 and keeps its value after the run.
  ''' </summary>
  Private iCount As Integer
  ''' <summary>
  ''' Trim value copied into every pattern header's Trim column.
  ''' </summary>
  Private sngTrim As Single
  ''' <summary>
  ''' Kerf for the current run: it starts from the global Saw_Kerf and is replaced by the
  ''' extrusion's own Saw_kerf when that is above 0.01.
  ''' </summary>
  Private optSAW_KERF As Single
  ''' <summary>
  ''' Usable drop copied into each header's UsableDrop column.
  ''' </summary>
  Private Useable_Drop As Single

#Region "Perimeter Optimization Methods"

  ''' <summary>
  ''' Turns the order's cutlist into patterns as given, without optimizing: each Pattern value
  ''' present becomes one header, and each remaining cutlist line becomes a detail under it. Any
  ''' error shows its message, disposes the open tables and returns without raising.
  ''' </summary>
  Public Sub PreOptimizedRun214()
    On Error GoTo pErr
    Dim pKey As Integer, dLength As Single
    Dim PaternHeaderCount As Integer, PatternDetailCount As Integer, CLPattern As Integer
    Dim Yield As Single
    Dim DR As DataRow, dv As DataView, cv As DataView
    Dim HDT As DataCls, CDT As DataCls, lDT As DataCls, HDR As DataRow
    Dim DTLength As Single, LengthAdd As Single
    Dim runKeys As String = ""

    PaternHeaderCount = 0
    PatternDetailCount = 0
    CLPattern = 0
    Yield = 1
    optSAW_KERF = Saw_Kerf
    cv = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(FabRun.PartName, "'", "''") &
                      "'", DataDB, "", True)
    If cv.Count > 0 Then
      ' A kerf of 0.01 or less, including a null column read as 0, keeps the global Saw_Kerf.
      If NullCheckNum(cv(0)("Saw_kerf"), 0) > 0.01 Then
        optSAW_KERF = CType(NullCheckNum(cv(0)("Saw_kerf"), 0), Single)
      End If

      ' A missing or zero multiplier leaves FabRun.Multiplier as it was; it is forced to 1 below
      ' only if that value is 0.
      If NullCheckNum(cv(0)("Multiplier"), 0) > 0 Then
        FabRun.Multiplier = CType(cv(0)("Multiplier"), Integer)
      End If
      FabRun.MatchPart = NullCheckStr(cv(0)("MatchPart"))
      FabRun.MatchFinish = NullCheckStr(cv(0)("MatchFinish"))
      FabRun.Offset = NullCheckNum(cv(0)("Offset"), 0)
      FabRun.LabelOffset = NullCheckNum(cv(0)("LabelOffset"), 0)
      FabRun.LabelQuantity = NullCheckNum(cv(0)("LabelQuantity"), 0)
      FabRun.Multiples = NullCheckNum(cv(0)("Multiples"), 0)
      If FabRun.MatchPart <> "" Then
        ' Each listed part's multiplier is appended to FabRun.MatchMultiplier in the same order
        ' and with the same separator, so "A|B" with multipliers 2 and 3 adds "2|3"; a name not
        ' found in Extrusion leaves its slot empty, as in "2|".
        Dim MultiArray() As String = FabRun.MatchPart.Split("|"c)
        For i As Integer = 0 To MultiArray.Count - 1
          cv = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(MultiArray(i), "'", "''") & "'", DataDB, "", True)
          If cv.Count > 0 Then
            FabRun.MatchMultiplier &= CStr(NullCheckNum(cv(0)("Multiplier"), 0))
          End If
          If Not i = MultiArray.Count - 1 Then
            FabRun.MatchMultiplier &= "|"
          End If
        Next
      End If

      If FabRun.Multiplier = 0 Then
        FabRun.Multiplier = 1
      End If
      ' Labels scale with the multiplier: LabelQuantity 3 and Multiplier 2 give 6.
      FabRun.LabelQuantity = FabRun.LabelQuantity * FabRun.Multiplier
    End If

    ' For v214, a blank part and finish take every outstanding line of the order; otherwise only
    ' lines matching both are taken. Other versions always filter by part, finish and batch.
    If RhinoVersion = RV.v214 Then
      If FabRun.PartName.Trim = "" AndAlso FabRun.Finish.Trim = "" Then
        dv = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID &
                         " AND (QTY - QTY_CUT > 0)", DataDB, "", True)
      Else
        dv = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID &
                         " AND (QTY - QTY_CUT > 0) AND (Name = '" & Replace(FabRun.PartName, "'", "''") &
                         "') AND (Finish = '" & Replace(FabRun.Finish, "'", "''") & "')", DataDB, "", True)
      End If
    Else
      dv = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID &
              " AND (QTY - QTY_CUT > 0) AND Name = '" & Replace(FabRun.PartName, "'", "''") & "' AND Finish = '" & Replace(FabRun.Finish, "'", "''") &
              "' AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "'", DataDB, "", True)
    End If

    ' Sorting makes each pattern's lines contiguous, which the header test below relies on, since
    ' a header starts only when Pattern differs from the previous row.
    dv.Sort = "Pattern, SortOrder"
    ' Headers go through AddRow one at a time because their keys are needed by their details;
    ' details are only collected in CDT and are saved together by UpdateTable after the loop.
    HDT = New DataCls("SELECT * FROM Patterns", DataDB, True, True, True)
    AddHandler HDT.DA.RowUpdated, AddressOf OnRowUpdated_PKey
    CDT = New DataCls("SELECT * FROM PatternDetails", DataDB, True, True, True)

    LengthAdd = 0
    For i As Integer = 0 To dv.Count - 1
      dLength = DTLength
      LengthAdd += dv(i)("Length") + optSAW_KERF
      ' Patterns 7, 7, 9 give two headers: PatternNumber 1 with two details and PatternNumber 2
      ' with one. PatternNumber is this run's sequence, not the cutlist Pattern value.
      If (i = 0) OrElse (NullCheckLong(dv(i)("Pattern")) <> CLPattern) Then
        PaternHeaderCount += 1
        PatternDetailCount += 1
        CLPattern = NullCheckLong(dv(i)("Pattern"))
        LengthAdd = dv(i)("Length")
        HDR = HDT.DT.NewRow
        HDR("OrderID") = FabRun.OrderID
        HDR("ORDER") = FabRun.OrderName
        HDR("PartName") = NullCheckStr(dv(i)("NAME"))  ' 1.0.1.7 Part Name
        HDR("Finish") = NullCheckStr(dv(i)("FINISH"))
        HDR("DateCreated") = Now.ToString
        HDR("BATCH") = FabRun.Batch
        HDR("MinLength") = 0
        ' Yield is fixed at 1 here, so TotalYield holds the text "1".
        HDR("TotalYield") = Left(Yield, 5)
        HDR("Trim") = sngTrim
        HDR("Drop") = 0
        HDR("SawKerf") = optSAW_KERF
        HDR("PatternNumber") = PatternDetailCount
        HDR("UsableDrop") = Useable_Drop
        DTLength = NullCheckSingle(dv(i)("LENGTH"), 0)
        HDR("PatternLength") = NullCheckSingle(dv(i)("PATTERN_LENGTH"), 0)
        HDR("Yield") = 1
        HDT.AddRow(HDR)

        ' The key is read right after AddRow and becomes PatternID for every detail of this
        ' pattern. It is also collected into runKeys, e.g. "12,13,14", to find this run's headers
        ' for the pull list.
        pKey = NullCheckLong(HDR("PKey"))
        runKeys = runKeys & IIf(runKeys = "", "", ",") & pKey
        iCount = 0
      End If
      iCount += 1

      DR = CDT.DT.NewRow
      DR("OrderID") = FabRun.OrderID
      DR("NAME") = NullCheckStr(dv(i)("NAME"))
      DR("FINISH") = NullCheckStr(dv(i)("FINISH"))
      ' Length is rounded to four decimals through FormatNumber, so 36.123456 is stored as
      ' 36.1235.
      DR("LENGTH") = CSng(FormatNumber(NullCheckSingle(dv(i)("Length"), 0), 4))
      ' Only the uncut quantity is carried: QTY 10 with QTY_CUT 4 gives 6.
      DR("QTY") = NullCheckLong(dv(i)("QTY")) - NullCheckLong(dv(i)("QTY_CUT"))
      DR("POSITION") = 0
      DR("PatternID") = pKey
      DR("PatternNumber") = PatternDetailCount
      DR("CutListID") = NullCheckLong(dv(i)("PKey"))
      DR("PartFunction") = NullCheckStr(dv(i)("PartFunction"))
      DR("FrameName") = dv(i)("FrameName")
      DR("FrameSetName") = NullCheckStr(dv(i)("FRAMESET"))
      DR("StickID") = NullCheckStr(dv(i)("StickID"))
      DR("LeadAngle") = NullCheckSingle(dv(i)("LeadAngle"), 0)
      DR("TrailAngle") = NullCheckSingle(dv(i)("TrailAngle"), 0)
      DR("PartDepth") = NullCheckSingle(dv(i)("PartDepth"), 0)
      DR("PartHeight") = NullCheckSingle(dv(i)("PartHeight"), 0)
      DR("BlockAdd") = NullCheckSingle(dv(i)("BlockAdd"), 0)
      ' A null or zero CutLength falls back to the rounded Length just set.
      If NullCheckSingle(dv(i)("CutLength"), 0) = 0 Then
        DR("CutLength") = DR("Length")
      Else
        DR("CutLength") = NullCheckSingle(dv(i)("CutLength"), 0)
      End If
      DR("Barcode") = NullCheckSingle(dv(i)("Barcode"), 0)
      DR("Orientation") = NullCheckStr(dv(i)("Orientation"))
      DR("CutlistName") = NullCheckStr(dv(i)("OrderLineWindow"))
      DR("Batch") = NullCheckStr(dv(i)("Batch"))
      DR("LeadAngleType") = NullCheckStr(dv(i)("LeadAngleType"))
      DR("TrailAngleType") = NullCheckStr(dv(i)("TrailAngleType"))
      DR("BIN_INFO") = NullCheckStr(dv(i)("BIN_INFO"))

      CDT.DT.Rows.Add(DR)

    Next
    ' Setting each table to Nothing after disposing it keeps the error handler from disposing it
    ' again.
    HDT.Dispose()
    HDT = Nothing
    CDT.UpdateTable()
    CDT.Dispose()
    CDT = Nothing

    'Create Extrusion Pulllist Report
    lDT = New DataCls("SELECT * FROM PullList", DataDB, False, True, False)
    ' One stock bar per pattern header of this run, so QTY is the number of its headers sharing
    ' part, finish and pattern length; three headers of 240 give QTY 3.
    cv = GetDataView("SELECT PartName, Finish, PatternLength, COUNT(PatternLength) AS TotalQty FROM Patterns WHERE PKey IN (" & IIf(runKeys = "", "0", runKeys) & ") GROUP BY PartName, Finish, PatternLength", DataDB, "", True)
    ' Each grouped row becomes one STOCK PullList row for the order, and all are saved by one
    ' UpdateTable. An empty runKeys becomes IN (0), which keeps the query valid.
    For k As Integer = 0 To cv.Count - 1
      Dim TotalQty As Integer = NullCheckLong(cv(k)("TotalQty"))
      HDR = lDT.DT.NewRow
      HDR("Name") = cv(k)("PartName")
      HDR("FINISH") = cv(k)("Finish")
      HDR("LENGTH") = cv(k)("PatternLength")
      HDR("QTY") = TotalQty
      HDR("RackType") = "STOCK"
      HDR("OrderID") = FabRun.OrderID

      lDT.DT.Rows.Add(HDR)

    Next
    lDT.UpdateTable()
    lDT.Dispose()
    lDT = Nothing


    Exit Sub
pErr:
    ' Errors are shown, not rethrown, so the caller continues; each table still open is disposed.
    SafelyDisplayError(Err.Description, "")
    If HDT IsNot Nothing Then HDT.Dispose()
    If CDT IsNot Nothing Then CDT.Dispose()
    If lDT IsNot Nothing Then lDT.Dispose()
  End Sub

#End Region

  ''' <summary>
  ''' Single offset from the bevel axis offset and dBevelZOffset, leaving BevelParams untouched.
  ''' With no bevel axis (mBevel = -1), or on an error, it returns 0.
  ''' </summary>
  Public Function BevelAdjust(ByVal Angle As Single) As Single
    On Error GoTo pErr
    Dim sngAngle As Single, sngBevelAdjust As Single, bOffset As Single, zOffset As Single
    Dim BlockHeight As Single, TriggerOffset As Single, Toffset As Single
    Dim BevelTrigger As Single '1.0.2.0f New optimization changes
    If mBevel = -1 Then Exit Function ' MM2015

    sngAngle = Angle
    ' Obtuse angles are mirrored, so 120 is computed as 60; only the sign step below tells the two
    ' apart.
    If Angle > 90 Then sngAngle = 180 - Angle ' 1.0.4.3g
    bOffset = YOffset(mBevel)
    TriggerOffset = dBevelZOffset
    BlockHeight = YOffset(mBevelStroke)
    ' Worked case: bOffset 2, dBevelZOffset 1 and angle 45 give BevelTrigger 1.414, Toffset 1.414,
    ' zOffset (1 - 1.414) x 1 = -0.414 and a result of 1.828. At 90 the tangent is 0, so the
    ' result is just bOffset.
    BevelTrigger = bOffset * Math.Cos((90 - sngAngle) * Math.PI / 180)
    Toffset = bOffset * Math.Sin((90 - sngAngle) * Math.PI / 180)
    zOffset = (TriggerOffset - Toffset) * Math.Tan((90 - sngAngle) * Math.PI / 180)
    sngBevelAdjust = BevelTrigger - zOffset

    ' Feeding left to right, angles below 90 are negated, so 45 gives -1.828; otherwise angles
    ' above 90 are negated. An angle of exactly 90 keeps its sign.
    If FEED_LEFT_TO_RIGHT Then
      If Angle < 90 Then sngBevelAdjust *= -1
    Else
      If Angle > 90 Then sngBevelAdjust *= -1
    End If
    Return sngBevelAdjust
pErr:
    SafelyDisplayError(Err.Description, "")
  End Function

  ''' <summary>
  ''' Fills the shared BevelParams for one cut end and returns its BevelAdd, using blade thickness,
  ''' kerf and FabRun.PartHeight. Returns 0 with no bevel axis or on an error.
  ''' </summary>
  Public Function BevelAdjust2(ByVal Angle As Single, Optional ByVal bIsLeadAngle As Boolean = True) As Single
    On Error GoTo pErr
    Dim AdjustedBevel As Single, AngleRad As Single
    Dim sAngle As Single, bOffset As Single, zOffset As Single, BlockHeight As Single

    If mBevel = -1 Then Return 0 ' 1.0.3.2g MM2015

    sAngle = Angle
    If Angle > 90 Then sAngle = 180 - Angle ' 1.0.4.3g
    AngleRad = sAngle * Math.PI / 180

    bOffset = YOffset(mBevel)   ' Y Offset represents Z Used to be Y Offset
    zOffset = dBevelZOffset
    BlockHeight = YOffset(mBevelStroke)
    ' Each field is reset first, so an angle outside every range leaves BevelAdd, TopAdd and
    ' BottomAdd at zero rather than at the previous call's values.
    BevelParams.Angle = Angle
    BevelParams.BevelAdd = 0
    BevelParams.AngleKerf = 0
    BevelParams.TopAdd = 0
    BevelParams.BottomAdd = 0
    BevelParams.TipLocation = TipLocation.Top
    BevelParams.IsLead = bIsLeadAngle
    BevelParams.AngleToothKerf = 0
    BevelParams.AngleKerf = 0

    ' Ranges are tested on the unmirrored Angle, while the helpers get the mirrored AngleRad: 92
    ' goes to angle90to95 as 88 degrees, and 100 goes to angle95to135 as 80. Angles outside MinDim
    ' to MaxDim match no branch and give 0.
    If Angle >= MinDim(mMiter) And Angle < 85 Then  ' MM2015
      AdjustedBevel = angle45to85(bOffset, zOffset, BevelBladeThickness, BevelKerf, AngleRad, FabRun.PartHeight, bIsLeadAngle)
    ElseIf Angle >= 85 And Angle < 90 Then
      AdjustedBevel = angle85to90(bOffset, zOffset, BevelBladeThickness, BevelKerf, AngleRad, FabRun.PartHeight, bIsLeadAngle)
    ElseIf Angle >= 90 And Angle <= 95 Then
      AdjustedBevel = angle90to95(bOffset, zOffset, BevelBladeThickness, BevelKerf, AngleRad, FabRun.PartHeight, bIsLeadAngle)
    ElseIf Angle > 95 And Angle <= MaxDim(mMiter) Then ' MM2015
      AdjustedBevel = angle95to135(bOffset, zOffset, BevelBladeThickness, BevelKerf, AngleRad, FabRun.PartHeight, bIsLeadAngle)
    End If
    AdjustedBevel = -1 * AdjustedBevel    ' Multiply by -1 for positive Bevel in Perimeter Machine
    BevelParams.BevelAdd = AdjustedBevel
    ' The helper's TopAdd and BottomAdd get the same sign flip as the bevel. TipAdd then copies
    ' whichever add the helper marked as the tip.
    BevelParams.TopAdd = BevelParams.TopAdd * -1
    BevelParams.BottomAdd = BevelParams.BottomAdd * -1
    If BevelParams.TipLocation = TipLocation.Top Then
      BevelParams.TipAdd = BevelParams.TopAdd
    Else
      BevelParams.TipAdd = BevelParams.BottomAdd
    End If

    ' This replaces the helper's blade-based AngleKerf with the full kerf along the cut: BevelKerf
    ' 0.125 stays 0.125 at 90 degrees and becomes 0.144 at 60 degrees.
    BevelParams.AngleKerf = BevelKerf / Math.Sin(AngleRad)
    Return AdjustedBevel
pErr:
    SafelyDisplayError(Err.Description, "")
  End Function

  ''' <summary>
  ''' Handles angles from MinDim up to 85 degrees. It uses the column offset sawOff/cos(angle) less
  ''' zOff, spread along the angle, and the stick base stickHeight/tan(angle). For example, sawOff
  ''' 2, zOff 1 and 60 degrees give sColOff 4, x2 3 and displ2 1.732, and stickHeight 3 gives
  ''' stickBase 1.732.
  ''' </summary>
  Private Function angle45to85(ByVal sawOff As Single, ByVal zOff As Single, ByVal bladeTHK As Single, ByVal sawTHK As Single, ByVal AngleRad As Single, ByVal stickHeight As Single, ByVal bIsLeadAngle As Boolean) As Single
    Dim AngleKerf As Single, ToothKerf As Single, angleX As Single, Z2 As Single, stickBase As Single
    Dim bevelA As Single, x2 As Single

    ' Compute angular kerf and Tooth kerf
    AngleKerf = bladeTHK / Math.Sin(AngleRad)
    BevelParams.AngleKerf = AngleKerf
    ' Tooth kerf is half of the amount by which the kerf exceeds the blade, taken along the cut:
    ' kerf 0.125 and blade 0.1 at 90 degrees give AngleKerf 0.1 and ToothKerf 0.0125.
    ToothKerf = (sawTHK / Math.Sin(AngleRad) - AngleKerf) / 2
    BevelParams.AngleToothKerf = ToothKerf

    angleX = sawOff * Math.Tan(AngleRad)    ' This calculations takes care of the first exception

    'Second Exception Check
    'Part resting higher than sawOff
    Dim displ2 As Single, displ3 As Single, sColOff As Single
    sColOff = sawOff / Math.Cos(AngleRad)
    x2 = sColOff - zOff
    displ2 = x2 / Math.Tan(AngleRad)
    displ3 = x2 / Math.Sin(AngleRad)
    Z2 = stickHeight
    stickBase = Z2 / Math.Tan(AngleRad)
    Dim h As Single
    h = Z2 / Math.Sin(AngleRad) ' 1.0.2.9f

    'Apply Geometry to properly calculate bevel
    If bIsLeadAngle And Not FEED_LEFT_TO_RIGHT Then
      ' The four branches cover each pairing of lead or trail with feed direction, so bevelA is
      ' always set. Lead cuts fed right to left and trail cuts fed left to right put the tip at
      ' the bottom and use displ2 alone; the other two put it at the top and add AngleKerf.
      bevelA = displ2 - ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = -1 * (stickBase - displ2) - ToothKerf
      BevelParams.BottomAdd = bevelA
      BevelParams.TipLocation = TipLocation.Bottom
    ElseIf Not bIsLeadAngle And FEED_LEFT_TO_RIGHT Then
      bevelA = (-1 * displ2) + ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = stickBase - displ2 + ToothKerf
      BevelParams.BottomAdd = bevelA
      BevelParams.TipLocation = TipLocation.Bottom
    ElseIf Not bIsLeadAngle And Not FEED_LEFT_TO_RIGHT Then
      bevelA = -1 * (stickBase - displ2) + AngleKerf + ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = bevelA
      BevelParams.BottomAdd = displ2 + AngleKerf + ToothKerf
      BevelParams.TipLocation = TipLocation.Top
    ElseIf bIsLeadAngle And FEED_LEFT_TO_RIGHT Then
      bevelA = (stickBase - displ2) - AngleKerf - ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = bevelA
      BevelParams.BottomAdd = -1 * (displ2 + AngleKerf + ToothKerf)
      BevelParams.TipLocation = TipLocation.Top
    End If

    Return bevelA
  End Function

  ''' <summary>
  ''' Handles 85 up to 90 degrees, splitting the saw offset into its components along the angle. It
  ''' has its own handler and returns 0 after showing an error. At 90 degrees Ycol and the tangent
  ''' terms fall to near zero, so displ2 and bevelThk both approach sawOff.
  ''' </summary>
  Private Function angle85to90(ByVal sawOff As Single, ByVal zOff As Single, ByVal bladeTHK As Single, ByVal sawTHK As Single, ByVal AngleRad As Single, ByVal stickHeight As Single, ByVal bIsLeadAngle As Boolean) As Single
    On Error GoTo pErr
    Dim AngleKerf As Single, ToothKerf As Single, XCol As Single, Ycol As Single
    Dim displ As Single, displ2 As Single, displ3 As Single, stickBase As Single, Yp As Single
    Dim Tangent As Single, sColOff As Single, eAngleKerf As Single
    Dim bevelA As Single, bevelThk As Single, x2 As Single

    ' Compute angular kerf and Tooth kerf
    AngleKerf = bladeTHK / Math.Sin(AngleRad)
    BevelParams.AngleKerf = AngleKerf
    ToothKerf = (sawTHK / Math.Sin(AngleRad) - AngleKerf) / 2
    BevelParams.AngleToothKerf = ToothKerf

    ' AngleX Depends on the AngleActual Position on Centerline on Slider
    ' This calculation takes care of the first exception

    sColOff = sawOff
    XCol = sColOff * Math.Sin(AngleRad)
    Ycol = sColOff * Math.Cos(AngleRad)
    eAngleKerf = XCol

    'Second Exception Check
    'Part resting higher than sawOff
    displ = (zOff - Ycol)
    x2 = displ / Math.Sin(AngleRad)
    Tangent = displ / Math.Tan(AngleRad)
    displ2 = XCol - Tangent

    'Part resting lower than sawOff
    Yp = stickHeight
    stickBase = displ2
    displ3 = x2 * Yp / displ
    Dim Toffset As Single
    Toffset = Yp / Math.Tan(AngleRad)
    ' displ2 is the offset at the stick base, and bevelThk the offset at its top once
    ' stickHeight/tan(angle) is removed; each branch uses one as BevelAdd and the other as the
    ' opposite add.
    bevelThk = stickBase - Toffset

    ' Calculate Final Bevel Adjust
    If bIsLeadAngle And Not FEED_LEFT_TO_RIGHT Then
      ' The split is the same as in angle45to85: lead fed right to left and trail fed left to
      ' right give bottom tips.
      bevelA = (displ2) - ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = bevelThk - ToothKerf
      BevelParams.BottomAdd = bevelA
      BevelParams.TipLocation = TipLocation.Bottom
    ElseIf Not bIsLeadAngle And FEED_LEFT_TO_RIGHT Then
      bevelA = -displ2 + ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = -bevelThk + ToothKerf
      BevelParams.BottomAdd = bevelA
      BevelParams.TipLocation = TipLocation.Bottom
    ElseIf Not bIsLeadAngle And Not FEED_LEFT_TO_RIGHT Then
      bevelA = bevelThk + AngleKerf + ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = bevelA
      BevelParams.BottomAdd = displ2 + AngleKerf + ToothKerf
      BevelParams.TipLocation = TipLocation.Top
    ElseIf bIsLeadAngle And FEED_LEFT_TO_RIGHT Then
      bevelA = -1 * (bevelThk + AngleKerf) - ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = bevelA
      BevelParams.BottomAdd = -1 * (displ2 + AngleKerf) - ToothKerf
      BevelParams.TipLocation = TipLocation.Top
    End If

    Return bevelA
pErr:
    SafelyDisplayError(Err.Description, "")
  End Function

  ''' <summary>
  ''' Handles 90 to 95 degrees and receives the mirrored angle, so 93 arrives as 87. The geometry
  ''' matches angle85to90: XCol here equals displ2 there, and displ2 here equals bevelThk there.
  ''' </summary>
  Private Function angle90to95(ByVal sawOff As Single, ByVal zOff As Single, ByVal bladeTHK As Single, ByVal sawTHK As Single, ByVal AngleRad As Single, ByVal stickHeight As Single, ByVal bIsLeadAngle As Boolean) As Single
    Dim AngleKerf As Single, ToothKerf As Single, XCol As Single, Ycol As Single
    Dim displ As Single, displ2 As Single, stickBase As Single, Xp As Single, Yp As Single
    Dim displY As Single, sColOff As Single, eAngleKerf As Single
    Dim bevelA As Single, x2 As Single, stickBottomY As Single

    ' Compute angular kerf and Tooth kerf
    AngleKerf = bladeTHK / Math.Sin(AngleRad)
    BevelParams.AngleKerf = AngleKerf
    ToothKerf = (sawTHK / Math.Sin(AngleRad) - AngleKerf) / 2
    BevelParams.AngleToothKerf = ToothKerf

    ' AngleX Depends on the AngleActual Position on Centerline on Slider
    ' This calculation takes care of the first exception

    sColOff = sawOff
    Xp = sColOff * Math.Sin(AngleRad)
    Ycol = sColOff * Math.Cos(AngleRad)
    eAngleKerf = Xp

    'Second Exception Check
    'Part resting higher than sawOff
    displ = (zOff - Ycol)
    x2 = displ / Math.Sin(AngleRad)
    displY = displ / Math.Tan(AngleRad)
    XCol = Xp - displY

    'Part resting lower than sawOff
    Yp = stickHeight
    stickBase = XCol
    stickBottomY = (Yp / Math.Sin(AngleRad))

    Dim integ As Single
    integ = Yp / Math.Tan(AngleRad)
    displ2 = stickBase - integ

    ' Calculate Final Bevel Adjust
    If bIsLeadAngle And Not FEED_LEFT_TO_RIGHT Then
      ' Each branch equals the angle85to90 formula for the opposite feed direction; this lead case
      ' fed right to left is that function's lead case fed left to right, with the tip at the top.
      bevelA = (-1 * (displ2 + AngleKerf)) - ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = bevelA
      BevelParams.BottomAdd = -1 * (XCol + AngleKerf) - ToothKerf
      BevelParams.TipLocation = TipLocation.Top
    ElseIf Not bIsLeadAngle And FEED_LEFT_TO_RIGHT Then
      bevelA = displ2 + AngleKerf + ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = bevelA
      BevelParams.BottomAdd = XCol + AngleKerf + ToothKerf
      BevelParams.TipLocation = TipLocation.Top
    ElseIf Not bIsLeadAngle And Not FEED_LEFT_TO_RIGHT Then
      bevelA = -XCol + ToothKerf
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = -displ2 + ToothKerf
      BevelParams.BottomAdd = bevelA
      BevelParams.TipLocation = TipLocation.Bottom
    ElseIf bIsLeadAngle And FEED_LEFT_TO_RIGHT Then
      bevelA = (XCol - ToothKerf)
      BevelParams.BevelAdd = bevelA
      BevelParams.TopAdd = displ2 - ToothKerf
      BevelParams.BottomAdd = bevelA
      BevelParams.TipLocation = TipLocation.Bottom
    End If
    Return bevelA
  End Function

End Module
