' Groups three kinds of helpers: delimited-string searches, saw miter and kerf geometry, and
' machine waits, operator dialogs and drill clearance checks. EXTRACT_ locates a field by asking
' VB_FIND_EQ, which only reorders arguments for vbfindeq, for the delimiter positions on either
' side of it. The geometry routines read shared settings such as mMiter, FenceOffset, Saw_Kerf and
' FEED_LEFT_TO_RIGHT. MiterAdjust2 combines AngleCutAdd and AngleKerf to fill the shared
' MiterParams record as well as returning its result. The wait routines loop on Yas1 inputs and
' motion calls, pacing most polls with Wait, and most routines report run-time errors through
' SafelyDisplayError.
Imports C1.Win.C1FlexGrid

Partial Module CALTENIX


    ''' <summary>
    ''' Counts how often the character with code NN occurs in LST_ by comparing the string's length
    ''' before and after every copy of it is removed. A negative NN or an empty LST_ gives 0.
    ''' </summary>
    Function COUNT_(ByRef LST_ As String, ByVal NN As Integer) As Integer
        Dim Complete_Len As Integer
        On Error GoTo ErrHandler
5795:
        Complete_Len = Len(LST_)
        If NN < 0 Or Complete_Len = 0 Then
            COUNT_ = 0
            GoTo bye
        End If
        ' For LST_ "AB,CD,EF," and NN = Asc(","), removing the commas leaves "ABCDEF", so the
        ' result is 9 - 6 = 3.
        COUNT_ = Len(LST_) - Len(Replace(LST_, Chr(NN), ""))
        Exit Function

bye:
5821:
        Exit Function


ErrHandler:
        ' On a failure the error text is shown and the function returns 0, since COUNT_ is only
        ' assigned on the normal paths.
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Returns the NN-th field of LST_, counting from 1, where fields are separated by the string
    ''' CC_. A field is returned only when a delimiter follows it, so the third field of "AB,CD,EF"
    ''' comes back empty while "AB,CD,EF," yields "EF".
    ''' </summary>
    Function EXTRACT_(ByRef LST_ As String, NN As Integer, CC_ As String) As String
        Dim START_SCAN As Integer, END_SCAN As Integer, LEN_CC As Integer
        On Error GoTo L0
L0:
5135:
        If NN = 0 Or LST_ = "" Or CC_ = "" Then Return ""
5190:
        LEN_CC = Len(CC_)

        ' A negative NN is treated as the first field; zero was already rejected above.
        If NN < 1 Then NN = 1
        ' The start is the (NN-1)-th delimiter; for the first field this asks for occurrence 0,
        ' which vbfindeq answers with 0. Passing -1 for the first byte and byte count makes
        ' vbfindeq search the whole string for all of CC_ with step 1.
        START_SCAN = VB_FIND_EQ(LST_, -1, -1, CC_, 1, NN - 1)
        END_SCAN = VB_FIND_EQ(LST_, -1, -1, CC_, 1, NN)
        If END_SCAN = 0 Then Return ""
        ' Guards against an end delimiter that does not lie after the start delimiter.
        If END_SCAN < START_SCAN + 1 Then Return ""
5220:
        ' For the first field START_SCAN is 0, so adding 1 instead of the delimiter length starts
        ' at position 1 even for a multi-character CC_; for "AB,CD,EF," and NN 1 this gives
        ' Mid(LST_, 1, 3 - 1), which is "AB".
        If NN < 2 Then LEN_CC = 1
        ' The length is the gap between the two delimiters. For "AB,CD,EF," and NN 2 this is
        ' Mid(LST_, 4, 6 - 4), which is "CD".
        EXTRACT_ = Mid(LST_, START_SCAN + LEN_CC, END_SCAN - (START_SCAN + LEN_CC))
    End Function

    ''' <summary>
    ''' Takes its arguments as string, first byte, byte count, search text, step, occurrence and
    ''' forwards them to vbfindeq in that function's own order; the Long result is narrowed to
    ''' Integer.
    ''' </summary>
    Function VB_FIND_EQ(ByRef OR_STRING_ As String, BV_FIRST_BYTE1 As Integer, BV_NO_OF_BYTES1 As Integer, BV_SEARCH_FOR_ As String, BV_STEP_BY As Integer, X_COUNT As Integer) As Integer
        VB_FIND_EQ = vbfindeq(OR_STRING_, BV_SEARCH_FOR_, BV_FIRST_BYTE1, BV_NO_OF_BYTES1, BV_STEP_BY, X_COUNT)
    End Function

    ''' <summary>
    ''' Returns the position of the X_COUNT-th match of search_string_, or of its first NO_OF_BYTES
    ''' characters, in MBSTRING, searching forward from STARTING_BYTE and counting only matches
    ''' whose offset from STARTING_BYTE is a multiple of STEP_SIZE. It returns 0 when there are
    ''' fewer such matches. A STEP_SIZE below 1 switches the search to InStrRev.
    ''' </summary>
    Public Function vbfindeq(ByRef MBSTRING As String, ByRef search_string_ As String, Optional ByVal STARTING_BYTE As Integer = 1, Optional ByVal NO_OF_BYTES As Integer = 0, Optional ByVal STEP_SIZE As Integer = 1, Optional ByVal X_COUNT As Integer = 1) As Long
        Dim FIND_ As Integer, LAST_BYTE As Integer, FIRST_BYTE As Integer, search_for_ As String

        On Error GoTo ErrHandler
        ' Keeps the requested occurrence count, because X_COUNT itself is counted down inside the
        ' loop.
        REAL_X_COUNT = X_COUNT
        ' An empty search string or a count below 1 returns 0; EXTRACT_ depends on this for its
        ' first field.
        If Len(search_string_) = 0 Or X_COUNT < 1 Then
            vbfindeq = 0
            Exit Function
        End If
        If STARTING_BYTE < 1 Then STARTING_BYTE = 1
840:
        ' A byte count below 1 means the whole search string, and the reverse search then starts
        ' at the end of MBSTRING; with an explicit count, that same number is also the position
        ' InStrRev starts from.
        If NO_OF_BYTES < 1 Then
            NO_OF_BYTES = Len(search_string_)
            NO_OF_BYTES2 = Len(MBSTRING)
        Else
            NO_OF_BYTES2 = NO_OF_BYTES
        End If
        search_for_ = Mid(search_string_, 1, NO_OF_BYTES)

        ' LAST_BYTE, the position just before the start, is the base for the step alignment test;
        ' FIRST_BYTE is where the next forward search begins.
        LAST_BYTE = STARTING_BYTE - 1
        FIRST_BYTE = STARTING_BYTE
        Do
870:
            If STEP_SIZE < 1 Then
                FIND_ = InStrRev(MBSTRING, search_for_, NO_OF_BYTES2, CompareMethod.Binary)
            Else
                FIND_ = InStr(FIRST_BYTE, MBSTRING, search_for_, CompareMethod.Binary)
            End If
            If FIND_ = 0 Then
                vbfindeq = 0
                Exit Function
            End If
900:
            ' A match at or before LAST_BYTE lies ahead of the starting position and is passed
            ' over.
            If FIND_ <= LAST_BYTE Then
                FIRST_BYTE = FIND_ + 1
            Else
930:
                ' Rejects matches not aligned to the step. With STARTING_BYTE 1 and STEP_SIZE 3, a
                ' match at 5 gives (5 - 0 - 1) Mod 3 = 1 and the search resumes at 6, while a
                ' match at 7 gives 0 and is counted.
                If ((FIND_ - LAST_BYTE - 1) Mod STEP_SIZE) <> 0 Then
                    FIRST_BYTE = 1 + FIND_
                Else
960:
                    X_COUNT = X_COUNT - 1
                    If X_COUNT > 0 Then
                        ' The next search starts STEP_SIZE after the counted match, so with step 1
                        ' overlapping matches count: "AA" in "AAA" is found at 1 and then at 2, so
                        ' occurrence 2 returns 2.
                        FIRST_BYTE = FIND_ + STEP_SIZE
                    Else
                        Exit Do
                    End If
                End If
            End If
        Loop
990:
        vbfindeq = FIND_
        Exit Function

ErrHandler:
        ' On a failure the error is shown and 0 is returned, since the result is assigned only at
        ' the exits.
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Returns Tan(|90 - Angle|) * Side, which MiterAdjust2 uses as the difference between its
    ''' fence-side and non-fence-side adds. Angles above the upper limit, exactly 90, and non-bevel
    ''' angles below the lower limit give 0; a bevel skips only the lower test. For Angle 60 and
    ''' Side 3.5 this is Tan(30°) * 3.5, about 2.02, and Angle 120 gives the same.
    ''' </summary>
    Function AngleCutAdd(ByVal Angle As Single, ByVal Side As Single, Optional ByVal IsBevel As Boolean = False) As Single
        On Error GoTo ErrHandler
        Dim ACOS As Single
        Dim ANTRI As Integer, ANGLE_TEST1 As Single, ANGLE_TEST2 As Single

        ' The limits come from MinDim and MaxDim for the current mMiter; when mMiter is -1 the
        ' fixed range 45 to 135 is used instead.
        If mMiter <> -1 Then
            ANGLE_TEST1 = MinDim(mMiter)
            ANGLE_TEST2 = MaxDim(mMiter)
        Else
            ANGLE_TEST1 = 45
            ANGLE_TEST2 = 135
        End If
        ANTRI = 0

        If Not IsBevel AndAlso Angle < ANGLE_TEST1 Then ANTRI = 1
        If ANTRI Or Angle > ANGLE_TEST2 Or Angle = 90 Then
            ACOS = 0
        Else
            ACOS = System.Math.Tan(System.Math.Abs(90 - Angle) * System.Math.PI / 180) * Side
        End If
        AngleCutAdd = ACOS
        Exit Function

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Returns the saw kerf measured along the part at Angle, Kerf / Sin(Angle); leaving Kerf at -1
    ''' uses Saw_Kerf.
    ''' </summary>
    Function AngleKerf(ByVal Angle As Single, Optional ByVal Kerf As Single = -1) As Single
        On Error GoTo ErrHandler
        'DETERMINE IF WE'RE DOING A "BEVELCUT"
        Dim BEVEL_NOW As Boolean = False

        ' A kerf equal to BevelKerf selects the bevel rule, which divides at any angle but 90
        ' without checking the miter range. MiterAdjust2 passes Saw_Kerf explicitly, so it takes
        ' this branch whenever Saw_Kerf equals BevelKerf, while the default -1 never does.
        If Kerf <> -1 AndAlso Kerf = BevelKerf Then BEVEL_NOW = True

        Dim ANGLE_TEST1 As Single, ANGLE_TEST2 As Single

        If mMiter <> -1 Then
            ANGLE_TEST1 = MinDim(mMiter)
            ANGLE_TEST2 = MaxDim(mMiter)
        Else
            ANGLE_TEST1 = 45
            ANGLE_TEST2 = 135
        End If

        If Kerf = -1 Then Kerf = Saw_Kerf
        If BEVEL_NOW Then
            If Angle <> 90 Then
                AngleKerf = Kerf / System.Math.Sin(Angle * System.Math.PI / 180)
            Else
                AngleKerf = Kerf
            End If
            Exit Function
        End If

        ' Outside the miter range or at 90 the plain kerf is returned. Inside it, a kerf of 0.125
        ' at 45 degrees becomes 0.125 / 0.7071, about 0.177.
        If Angle <> 90 Then
            If Angle < ANGLE_TEST1 Or Angle > ANGLE_TEST2 Then
                AngleKerf = Kerf
            Else
                AngleKerf = Kerf / System.Math.Sin(Angle * System.Math.PI / 180)
            End If
        Else
            AngleKerf = Kerf
        End If
        Exit Function

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Returns the sum of a lead offset for Langle and a trail offset for Tangle. Each is
    ''' FenceOffset / |Tan(angle)| with a sign of +1 or -1, or 0 when that angle is 90 or outside
    ''' the miter range. The trail angle defaults to 90 and so adds nothing unless given.
    ''' </summary>
    Function MiterAdjust(Langle As Single, Optional Tangle As Single = 90) As Single
        On Error GoTo ErrHandler
        Dim i As Integer, J As Integer, MIter_A_ As Single, MITER_B As Single
        Dim ANGLE_TEST1 As Single, ANGLE_TEST2 As Single

        ' Unlike AngleCutAdd and AngleKerf, the fallback range here is 44 to 136 when mMiter is
        ' -1.
        If mMiter <> -1 Then
            ANGLE_TEST1 = MinDim(mMiter)
            ANGLE_TEST2 = MaxDim(mMiter)
        Else
            ANGLE_TEST1 = 44
            ANGLE_TEST2 = 136
        End If

        If Langle < ANGLE_TEST1 Or Langle > ANGLE_TEST2 Or Langle = 90 Then
            i = 0
        Else
            ' The sign depends on feed direction and on which side of 90 the angle lies: feeding
            ' left to right a lead angle under 90 is positive, feeding right to left one over 90
            ' is, and the trail angle uses the opposite rule.
            If FEED_LEFT_TO_RIGHT Then
                If Langle < 90 Then
                    i = 1
                Else
                    i = -1
                End If
            Else
                If Langle > 90 Then
                    i = 1
                Else
                    i = -1
                End If
                ' For RV.v545 with "MISS" in the upper-cased Mfg, right-to-left feed fixes the
                ' lead sign at -1 and the trail sign at +1 whatever the angle.
                If RhinoVersion = RV.v545 AndAlso Mfg.ToUpper.Contains("MISS") Then
                    i = -1
                End If
            End If
        End If
        If Tangle < ANGLE_TEST1 Or Tangle > ANGLE_TEST2 Or Tangle = 90 Then
            J = 0
        Else
            If FEED_LEFT_TO_RIGHT Then
                If Tangle > 90 Then
                    J = 1
                Else
                    J = -1
                End If
            Else
                If Tangle < 90 Then
                    J = 1
                Else
                    J = -1
                End If
                If RhinoVersion = RV.v545 AndAlso Mfg.ToUpper.Contains("MISS") Then
                    J = 1
                End If
            End If
        End If

        If i Then
            ' On these three versions, parts deeper than 20 use FenceOffset less SawExtend as the
            ' distance. For Langle 60, FenceOffset 2 and the plain branch, the lead offset is 2 /
            ' 1.732, about 1.155, and the default trail angle adds 0.
            If (RhinoVersion = RV.v545 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7Brivatia) And FabRun.PartDepth > 20 Then
                MIter_A_ = i * ((FenceOffset - SawExtend) / System.Math.Abs(System.Math.Tan(Langle * System.Math.PI / 180)))
            Else
                MIter_A_ = i * (FenceOffset / System.Math.Abs(System.Math.Tan(Langle * System.Math.PI / 180)))
            End If
        Else
            MIter_A_ = 0
        End If

        If J Then
            If (RhinoVersion = RV.v545 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7Brivatia) And FabRun.PartDepth > 20 Then
                MITER_B = J * ((FenceOffset - SawExtend) / System.Math.Abs(System.Math.Tan(Tangle * System.Math.PI / 180)))
            Else
                MITER_B = J * (FenceOffset / System.Math.Abs(System.Math.Tan(Tangle * System.Math.PI / 180)))
            End If
        Else
            MITER_B = 0
        End If

        MiterAdjust = MIter_A_ + MITER_B
        Exit Function

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Works out the length adjustment from blade and part geometry, then fills the shared
    ''' MiterParams with per-side adds, tip add and location, and the angled kerfs;
    ''' MiterParams.MiterAdd ends up equal to the returned value.
    ''' </summary>
    Function MiterAdjust2(ByVal Angle As Single, Optional ByVal bIsLeadAngle As Boolean = True) As Single
        'PRO CALCULATES A MITER ADD FOR A STRAIGHT MITER CUT
        'THIS ROUTINE ASSUMES THE BLADE DIAM IS LARGER THAN ENTIRE MITERED WOOD.
        On Error GoTo ErrHandler

        MiterParams.Angle = Angle

        MiterParams.MiterAdd = 0
        MiterParams.TipAdd = 0
        MiterParams.AngleKerf = 0
        MiterParams.NonFenceSideAdd = 0
        MiterParams.FenceSideAdd = 0
        MiterParams.TipLocation = TipLocationMiter.FenceSide
        MiterParams.IsLead = bIsLeadAngle
        MiterParams.AngleToothKerf = 0
        MiterParams.AngleKerf = 0

        ' Exiting here leaves MiterParams in the reset state above, with zero adds and the tip on
        ' the fence side, and returns 0.
        If mMiter = -1 Then
            Exit Function
        End If

        'CALCULATE TOP FRONT 	(TF)
        'CALCULATE BOTTOM FRONT 	(BF)
        'CALCULATE TOP BACK	(TB)
        'CALCULATE BOTTOM BACK	(BB)
        'SEE IF PART GEOMETRY INTERSECTS BLADE

        Dim dblConversionAngle As Single = Angle * System.Math.PI / 180

        'TOOTH LEADING EDGE
        Dim ToothHalfWidth As Single = (Saw_Kerf - MiterBladeThickness) / 2
        ' The part of the kerf beyond the blade body on one side, projected along the part by
        ' dividing by Sin(Angle). With Saw_Kerf 0.125 and MiterBladeThickness 0.1 at 45 degrees
        ' this is 0.0125 / 0.7071, about 0.0177, and the blade plane term below is 0.1 / 0.7071,
        ' about 0.141.
        Dim AngleToothKerf As Single = ToothHalfWidth / System.Math.Sin(dblConversionAngle)

        'IDEAL TOOTH WITH SIDES PARALLEL TO MITER PLANE
        Dim BladePlaneAngle As Single = MiterBladeThickness / System.Math.Sin(dblConversionAngle)

        'TOP FRONT
        Dim FrontSideAngle As Single = 90 - Angle

        ' Both deviation angles are measured from square; only the one that is positive for the
        ' current side of 90 is used below.
        Dim dblFrontSideAngleRadians As Single = FrontSideAngle * System.Math.PI / 180

        'TOP BACK
        Dim BackSideAngle As Single = Angle - 90

        Dim dblBackSideAngleRadians As Single = BackSideAngle * System.Math.PI / 180

        Dim FrontSideLength As Single, FrontSidePerpToMiterPlaneAdd As Single, FrontSideToMiterPlaneAdd As Single
        Dim BackSideLength As Single, BackSidePerpToMiterPlaneAdd As Single, BackSideToMiterPlaneAdd As Single

        ' Negating FenceOffset gives the fence-side distance used as FrontSideLength; the rest of
        ' the depth, PartDepth minus it, becomes BackSideLength.
        Dim dblFenceOffset As Single = FenceOffset * -1

        If Angle < 90 Then 'MITER ANGLE IS LESS THAN 90 DEGREES

            'TOP FRONT
            FrontSideLength = dblFenceOffset

            ' Each perpendicular add is how far the cut line shifts across that distance, the
            ' length times Tan of the deviation; a negated offset of 1 at 45 degrees gives 1 *
            ' Tan(45°) = 1, so a left-to-right lead cut yields 1 - 0.0177 = 0.9823 before the
            ' final sign flip.
            FrontSidePerpToMiterPlaneAdd = FrontSideLength * System.Math.Tan(dblFrontSideAngleRadians)

            FrontSideToMiterPlaneAdd = FrontSideLength / System.Math.Cos(dblFrontSideAngleRadians)
            'BOTTOM FRONT
            'IF THE TOP SIDE AND BOTTOM SIDE ARE PARALLEL BY 2004
            'THEN TAKE OUT THE FACTOR --> FRONTSIDELENGTH * TAN(FRONTSIDEANGLERADIANS)
            BackSideLength = FabRun.PartDepth - dblFenceOffset
            BackSidePerpToMiterPlaneAdd = BackSideLength * System.Math.Tan(dblFrontSideAngleRadians) 'perp
            BackSideToMiterPlaneAdd = BackSideLength / System.Math.Cos(dblFrontSideAngleRadians)

            'MITER ANGLE IS LESS THAN 90 DEGREES

            'SEE FIGURE 6.2.3-1
            If FEED_LEFT_TO_RIGHT AndAlso bIsLeadAngle Then 'IS LEAD ANGLE AND FEEDING LEFT TO RIGHT
                'TOP FRONT WHEN DOING  A LEAD ANGLE CUT ADD TO LENGTH
                MiterAdjust2 = FrontSidePerpToMiterPlaneAdd - AngleToothKerf
                'BOTTOM FRONT
            ElseIf FEED_LEFT_TO_RIGHT AndAlso Not bIsLeadAngle Then 'IS A TRAIL ANGLE LEFT TO RIGHT
                ' Trail cuts reverse the edge term and add both the blade plane width and the
                ' tooth kerf, so in the 45 degree example this is -BackSidePerpToMiterPlaneAdd +
                ' 0.141 + 0.0177.
                MiterAdjust2 = -1 * BackSidePerpToMiterPlaneAdd + BladePlaneAngle + AngleToothKerf
                'TOP BACK
            ElseIf Not FEED_LEFT_TO_RIGHT AndAlso bIsLeadAngle Then ' bIsLeadAngle RIGHT TO LEFT
                MiterAdjust2 = BackSidePerpToMiterPlaneAdd - AngleToothKerf
                'BOTTOM BACK
            ElseIf Not FEED_LEFT_TO_RIGHT AndAlso Not bIsLeadAngle Then 'bIsTrailAngle RIGHT TO LEFT
                MiterAdjust2 = AngleToothKerf - FrontSidePerpToMiterPlaneAdd + BladePlaneAngle
            End If

        Else '  MITER ANGLE IS GREATER THAN 90 DEGREES

            'TOP FRONT
            FrontSideLength = dblFenceOffset 'SHORTER DIST
            ' At exactly 90 the code takes this branch with a zero deviation, so both
            ' perpendicular adds are 0 and only the kerf terms remain; AngleCutAdd also returns 0
            ' there, so both sides end up equal.
            FrontSidePerpToMiterPlaneAdd = FrontSideLength * System.Math.Tan(dblBackSideAngleRadians) '<--perp
            FrontSideToMiterPlaneAdd = FrontSideLength / System.Math.Cos(dblBackSideAngleRadians)

            'BOTTOM FRONT
            BackSideLength = FabRun.PartDepth - dblFenceOffset
            BackSidePerpToMiterPlaneAdd = BackSideLength * System.Math.Tan(dblBackSideAngleRadians) '<--perp
            BackSideToMiterPlaneAdd = BackSideLength / System.Math.Cos(dblBackSideAngleRadians)

            'MITER ANGLE IS GREATER THAN 90 DEGREES

            'SEE FIGURE 6.2.3-2
            If FEED_LEFT_TO_RIGHT AndAlso bIsLeadAngle Then
                'THIS IS A LEAD ANGLE IN A LEFT TO RIGHT PARTFEED
                MiterAdjust2 = BackSidePerpToMiterPlaneAdd - AngleToothKerf

            ElseIf FEED_LEFT_TO_RIGHT AndAlso Not bIsLeadAngle Then
                'THIS IS A TRAIL ANGLE IN A LEFT TO RIGHT PARTFEED
                MiterAdjust2 = -1 * FrontSidePerpToMiterPlaneAdd + BladePlaneAngle + AngleToothKerf
                'TOP BACK
            ElseIf Not FEED_LEFT_TO_RIGHT AndAlso bIsLeadAngle Then
                'THIS IS A LEAD ANGLE IN A RIGHT TO LEFT PARTFEED
                MiterAdjust2 = -1 * (AngleToothKerf - FrontSidePerpToMiterPlaneAdd)
            ElseIf Not FEED_LEFT_TO_RIGHT AndAlso Not bIsLeadAngle Then
                'THIS IS A TRAIL ANGLE IN A RIGHT TO LEFT PARTFEED
                MiterAdjust2 = -1 * (BackSidePerpToMiterPlaneAdd - BladePlaneAngle - AngleToothKerf)
            End If

        End If

        'NOW WE WHAT  PERCENT THE MITER  IS			'LEFT TO RIGHT		'RIGTH TO LEFT

        If Not FEED_LEFT_TO_RIGHT Then
            'LEAD ANGLE
            If Angle <= 90 AndAlso bIsLeadAngle Then
                ' In every branch below, TipAdd equals the base value and TipLocation names the
                ' side that keeps that value, while the other side differs from it by AngleCutAdd
                ' over the full PartDepth.
                MiterParams.NonFenceSideAdd = MiterAdjust2
                MiterParams.FenceSideAdd = MiterAdjust2 - AngleCutAdd(Angle, FabRun.PartDepth)
                MiterParams.TipAdd = MiterAdjust2
                MiterParams.TipLocation = TipLocationMiter.NonFenceSide
                'TRAIL ANGLE
            ElseIf Angle <= 90 AndAlso Not bIsLeadAngle Then
                MiterParams.NonFenceSideAdd = MiterAdjust2 + AngleCutAdd(Angle, FabRun.PartDepth)
                MiterParams.FenceSideAdd = MiterAdjust2
                MiterParams.TipAdd = MiterAdjust2
                MiterParams.TipLocation = TipLocationMiter.FenceSide

                'LEAD ANGLE IN MITER BOX
            ElseIf Angle > 90 AndAlso bIsLeadAngle Then
                MiterParams.NonFenceSideAdd = MiterAdjust2 - AngleCutAdd(Angle, FabRun.PartDepth)
                MiterParams.FenceSideAdd = MiterAdjust2
                MiterParams.TipAdd = MiterAdjust2
                MiterParams.TipLocation = TipLocationMiter.FenceSide

                'TRAIL ANGLE IN MITER BOX
            ElseIf Angle > 90 AndAlso Not bIsLeadAngle Then
                MiterParams.NonFenceSideAdd = MiterAdjust2
                MiterParams.FenceSideAdd = MiterAdjust2 + AngleCutAdd(Angle, FabRun.PartDepth)
                MiterParams.TipAdd = MiterAdjust2
                MiterParams.TipLocation = TipLocationMiter.NonFenceSide
            End If
        Else 'IT'S ASSUMED IT'S LEFT TO RIGHT
            'LEAD ANGLE IN MITER BOX
            If Angle <= 90 AndAlso bIsLeadAngle Then
                ' For left-to-right feed each case puts the AngleCutAdd difference on the opposite
                ' side from the right-to-left case with the same angle and lead flag.
                MiterParams.NonFenceSideAdd = MiterAdjust2 - AngleCutAdd(Angle, FabRun.PartDepth)
                MiterParams.FenceSideAdd = MiterAdjust2
                MiterParams.TipAdd = MiterAdjust2
                MiterParams.TipLocation = TipLocationMiter.FenceSide
                'TRAIL ANGLE IN MITER BOX
            ElseIf Angle <= 90 AndAlso Not bIsLeadAngle Then
                MiterParams.NonFenceSideAdd = MiterAdjust2
                MiterParams.FenceSideAdd = MiterAdjust2 + AngleCutAdd(Angle, FabRun.PartDepth)
                MiterParams.TipAdd = MiterAdjust2
                MiterParams.TipLocation = TipLocationMiter.NonFenceSide

                'LEAD ANGLE IN MITER BOX
            ElseIf Angle > 90 AndAlso bIsLeadAngle Then
                MiterParams.NonFenceSideAdd = MiterAdjust2
                MiterParams.FenceSideAdd = MiterAdjust2 - AngleCutAdd(Angle, FabRun.PartDepth)
                MiterParams.TipAdd = MiterAdjust2
                MiterParams.TipLocation = TipLocationMiter.NonFenceSide

                'TRAIL ANGLE IN MITER BOX
            ElseIf Angle > 90 AndAlso Not bIsLeadAngle Then
                MiterParams.NonFenceSideAdd = MiterAdjust2 + AngleCutAdd(Angle, FabRun.PartDepth)
                MiterParams.FenceSideAdd = MiterAdjust2
                MiterParams.TipAdd = MiterAdjust2
                MiterParams.TipLocation = TipLocationMiter.FenceSide
            End If
        End If

        ' The result and every side add are negated only after the sides are derived, so the sums
        ' above work on the unflipped value; the 45 degree left-to-right lead example therefore
        ' returns about -0.9823.
        MiterAdjust2 = -1 * MiterAdjust2
        MiterParams.MiterAdd = MiterAdjust2
        MiterParams.NonFenceSideAdd = -1 * MiterParams.NonFenceSideAdd
        MiterParams.FenceSideAdd = -1 * MiterParams.FenceSideAdd
        MiterParams.TipAdd = -1 * MiterParams.TipAdd

        MiterParams.Angle = Angle

        MiterParams.AngleKerf = AngleKerf(Angle, Saw_Kerf)
        MiterParams.IsLead = bIsLeadAngle
        MiterParams.AngleToothKerf = AngleToothKerf
        Return MiterAdjust2

ErrHandler:
        ' On a failure 0 is returned, but MiterParams keeps whatever was written before the error.
        SafelyDisplayError(Err.Description, "")
        Return 0
        Resume
    End Function

    ''' <summary>
    ''' Blocks until the operator presses the continue switch. The halt flag and the latched
    ''' continue input are cleared first, so an earlier press or halt does not end the wait at once;
    ''' Demo returns immediately.
    ''' </summary>
    Sub FindContinue()
        On Error GoTo ErrHandler
StartWait:
        SystemHalt = False
        If Demo Then Return
        Dim TimeDelay As Single = 0.04

        'Do not halt here on Sigma 5. The wait with the continue switch blinking will halt the cycle
        Wait(TimeDelay)
        Input_Array(CONTINU) = False

        While Not Yas1.ContinueSwitch
            ' On every version except RV.v145 each pass also checks the pusher stop state, the
            ' stop button and Demo, returning early on any of them; RV.v145 polls only the switch,
            ' every 0.125 seconds.
            If RhinoVersion <> RV.v145 Then

                TimeDelay = 0.04
                Wait(TimeDelay)         '<-Don't want Contin_S to halt the motion
                If Yas1.SMStop(mPusher, False) Or Stop_Button(0) Or Demo Then Return
                ' A halt restarts from StartWait, which clears SystemHalt and the continue latch again.
                If SystemHalt Then GoTo StartWait
            End If

            TimeDelay = 0.125
            Wait(TimeDelay)
        End While
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Waits for the part-loaded input, refreshing the inputs through Yas1.Read_Inputs before each
    ''' check. No stop button or halt is tested in the loop, so it returns only once
    ''' Input_Array(PART_LOADED) is true or an error is raised.
    ''' </summary>
    Sub FindPartLoaded()
        On Error GoTo ErrHandler
        SystemHalt = False
        If Demo Then Exit Sub

        Yas1.Read_Inputs()

        Dim TimeDelay As Single = 0.125 '1/8 of a second
        Wait(TimeDelay)
        While Not Input_Array(PART_LOADED)
            Yas1.Read_Inputs()

            TimeDelay = 0.125
            Wait(TimeDelay)
        End While
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Jogs the pusher until Yas1.FabEyeIn reports true, then halts it. A stop button or halt flag
    ''' already set, or Demo, skips the move entirely.
    ''' </summary>
    Sub FindEyeIn()
        On Error GoTo ErrHandler
        If Stop_Button(0) Or SystemHalt Then Exit Sub
        If Demo Then Exit Sub
        Yas1.SMHalt(mPusher, True)
        Yas1.SMJog(mPusher, -2, 0) 'START PUSHER SO IT JOGS IN

        ' The loop polls without any Wait, so it reacts as soon as the sensor or a stop condition
        ' changes, and both ways out halt the pusher.
        While Not Yas1.FabEyeIn
            If Stop_Button(0) Or Demo Or Yas1.SMStop(mPusher, False) Then
                Yas1.SMHalt(mPusher, True) 'Halt vs. Stop
                Exit Sub
            End If
        End While

        Yas1.SMHalt(mPusher, True)
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Function SawMotorON() As Boolean
        SawMotorON = False
        Yas1.Read_Inputs()
    End Function

    ''' <summary>
    ''' Shows the shared frmOPTMSG modally with OK and SKIP buttons and the given message. Because
    ''' the default form instance is reused, the button settings made here stay on it after the
    ''' call.
    ''' </summary>
    Function AutoLoaderChkManual(ByRef strMSG As String) As Boolean
        On Error GoTo ErrHandler

        With frmOPTMSG
            .btnAffirmative.Visible = True
            .btnAffirmative.Text = "OK"
            .btnNegative.Visible = True
            .btnNegative.Text = "SKIP"
            .lblMessageLabel.Text = strMSG
        End With

        ' Only the exact value "NO" in ReturnKeyStr after the dialog closes gives False; any other
        ' value gives True.
        frmOPTMSG.ShowDialog(frmMain)

        'RESET STILL LAST PART AND NO MORE READY PARTS
        If ReturnKeyStr <> "NO" Then
            'LAST PART PASSED SENSOR
            AutoLoaderChkManual = True

        Else
            'LAST PART DID NOT PASS SENSOR
            AutoLoaderChkManual = False
        End If
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    Function AutoLoaderChk(ByRef strMSG As String) As String
        On Error GoTo ErrHandler
        Dim returnStr As String = ""

        Using myfrmConveyorMSG As New frmConveyorMSG

            myfrmConveyorMSG.lblMessageLabel.Text = strMSG
            myfrmConveyorMSG.ShowDialog()

            ' returnStr is read inside the Using block because the form is disposed when the block
            ' ends.
            returnStr = myfrmConveyorMSG.returnStr
        End Using

        AutoLoaderChk = returnStr

        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return ""
        Resume
    End Function

    ''' <summary>
    ''' Returns False when two drill centres are too close and True when they are clear. Each axis
    ''' distance is compared with the sum of the two radii, so this is a square test: diameters 0.5
    ''' and 0.5 give 0.5, offsets of 0.3 and 0.3 collide, and an offset of exactly 0.5 on either
    ''' axis is clear because the comparison is strict.
    ''' </summary>
    Function CollisionChecker(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal DrillDia1 As Single, ByVal DrillDia2 As Single) As Boolean
        On Error GoTo ErrHandler
        Dim DrillRadius As Double

        DrillRadius = (DrillDia1 + DrillDia2) / 2

        If Math.Abs(X1 - X2) < DrillRadius Then
            If Math.Abs(Y1 - Y2) < DrillRadius Then
                Return False
            End If
        End If
        Return True

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Checks whether a hole at Location on face FabLocation stays clear of the plane iPlane,
    ''' returning False when it would not or when the tool is not found, and True otherwise. The
    ''' tool must be in the given DataView or, when none is given, in the DrillLib table.
    ''' </summary>
    Function CollisionChecker2(ByVal FabLocation As String, ByVal Location As Single, ByVal PartHeight As Single, ByVal PartDepth As Single, ByVal DrillDepth As Single, ByVal ToolName As String, ByVal iPlane As Single, Optional ByVal dvDrillInfo As DataView = Nothing) As Boolean
        On Error GoTo ErrHandler
        Dim TempDepth As Single
        Dim TempLoc As Single
        Dim DrillRow As Integer
        Dim dblSlop As Single = 0.005 'DRILL CAN GO DOWN TO 0.0001 UNTIL IT TOUCHES THE FIXTURE
        Dim strMessage As String

        'FIND OUT WHAT HOLE DEPTH THE TOOL GOES DOWN TO
        If dvDrillInfo IsNot Nothing AndAlso dvDrillInfo.Count > 0 Then
            ' Find searches the sort column, so sorting on DrillName is what lets it look up
            ' ToolName, and the caller's view keeps this sort afterwards; Find returns -1 when no
            ' row matches.
            dvDrillInfo.Sort = "DrillName"
            DrillRow = dvDrillInfo.Find(ToolName)
            If DrillRow > -1 Then
                TempDepth = dvDrillInfo.Item(DrillRow).Item("DrillLen")
            Else
                strMessage = ToolName & " DOES NOT EXIST IN THE TOOL LIBRARY"
                OPTMSG(strMessage, False)
                Return False
            End If
        Else
            ' Doubling single quotes keeps a tool name that contains a quote inside the SQL string
            ' literal.
            dvDrillInfo = GetDataView("SELECT * FROM DrillLib WHERE DrillName = '" & Replace(ToolName, "'", "''") & "'", DataDB, "", True)
            dvDrillInfo.Sort = "DrillName"
            If dvDrillInfo.Count > 0 Then
                DrillRow = dvDrillInfo.Find(ToolName)
                If DrillRow > -1 Then
                    TempDepth = dvDrillInfo.Item(DrillRow).Item("DrillLen")
                Else
                    strMessage = ToolName & " DOES NOT EXIST IN THE TOOL LIBRARY"
                    OPTMSG(strMessage, False)
                    Return False
                End If
            Else
                strMessage = ToolName & " DOES NOT EXIST IN THE TOOL LIBRARY"
                OPTMSG(strMessage, False)
                Return False
            End If
        End If

        'DETERMINE WHAT THE ABSOLUTE LOCATION OF THE DRILL POINT IS
        'ASSUMING THE HOLE DEPTH IS FOR THE TOOL
        'EX: PUCK SENSOR WHEN YOU DRILL FROM THE BACK
        'EX: EYE IN SENSOR WHEN YOU DRILL FROM THE FRONT
        'EX: EDGE SENSOR ON THE SIDE OF THE MACHINE FOR TOP AND BOTTOM
        'AND END EFFECTOR SIDE DRILLS
        Select Case FabLocation
            ' TOP and FRONT reject holes more than dblSlop short of the plane measured from the
            ' far side: with PartHeight 3.5 and iPlane 1.5, Location 1.9 gives 1.9 - 2.0 = -0.1
            ' and returns False, while 2.0 passes.
            Case "TOP"
                TempLoc = Location - PartHeight
                'NEED TO PROTECT AGAINST HOLES THAT ARE TOUCHING THE TOP DOWEL
                If Location - CDec(PartHeight - iPlane) < (-1 * dblSlop) Then
                    Return False
                End If
            ' BOTTOM and BACK accept any Location at or below 0 and reject one more than dblSlop
            ' beyond iPlane: with iPlane 1.5, Location 1.504 passes and 1.51 returns False.
            Case "BOTTOM"
                TempLoc = Location
                If Location = 0 Or Location < 0 Then
                    Return True
                ElseIf Location - CDec(iPlane) > dblSlop Then
                    Return False
                End If
            Case "FRONT"
                TempLoc = Location - PartDepth
                'NEED TO PROTECT AGAINST HOLES THAT ARE IN LINE WITH THE TOP DOWEL OR LOCATION WHICH PUCK IS STUCK ON WHEN SPLITTER CHANGEOVER
                If Location - (PartDepth - iPlane) < (-1 * dblSlop) Then
                    Return False
                End If
            Case "BACK"
                TempLoc = Location
                If Location = 0 Or Location < 0 Then
                    Return True
                ElseIf Location - CDec(iPlane) > dblSlop Then
                    Return False
                End If
        End Select

        ' A FabLocation other than the four names, or a hole within its limit, is reported clear.
        Return True

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return False
        Resume
    End Function

End Module
