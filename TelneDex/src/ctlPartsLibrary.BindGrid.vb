' Loads the EXTRUSION parts table into the fg1 grid and lays out its columns for the configured
' machine. It first saves any pending edits through the current dcExtrusion, then disposes it and
' binds a fresh one. It sets a default set of captions and visible columns, then applies
' RhinoVersion-specific widths and positions, then overrides from Mfg and the feature flags. It
' fills the CustomLabel drop-down from the Labels table and sets the navigation buttons according
' to PartToAdd, PullPart and ScreenStack. All grid changes happen between BeginUpdate and
' EndUpdate, and the error handler also calls EndUpdate so the grid repaints after a failure.
Imports System
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid


Partial Public Class ctlPartsLibrary
    Inherits BaseUC


    ''' <summary>
    ''' Rebuilds the parts grid from the database. Pending edits must be saved before the old data
    ''' object is disposed, and the layout must be applied after DataSource is set, because the
    ''' columns only exist once the grid is bound.
    ''' </summary>
    Sub PartLibraryBind()
        Dim strCombo As String
        Dim v1 As DataView
        Dim i, c As Integer
        Dim cm As CurrencyManager
        ' Reset on every rebind, before the error handler is armed, so it is False even if a later
        ' step fails.
        bFixValues = False
        ' Any runtime error from here on jumps to myerror, which skips every remaining layout and
        ' navigation step.
        On Error GoTo myerror
        ' Commits the open cell editor so its value reaches the bound row before the save below.
        fg1.FinishEditing()

        ' The order matters: EndCurrentEdit pushes the current grid row into the DataTable, and
        ' only then can UpdateTable write it. Without these steps, unsaved edits would be lost
        ' when dcExtrusion is disposed.
        If DataChanged Then
            cm = BindingContext.Item(fg1.DataSource, fg1.DataMember)
            cm.EndCurrentEdit()
            dcExtrusion.UpdateTable()   'update database
        End If

        ' Skipped on the first call, when no data object exists yet.
        If dcExtrusion IsNot Nothing Then
            dcExtrusion.Dispose()
            dcExtrusion = Nothing
            'clear the display grid just in case the first select stmt returns no records
            fg1.DataSource = Nothing
            ' Leaves only the fixed header row, so an empty result from the new query shows no
            ' stale rows.
            fg1.Rows.Count = 1
        End If

        ' Cleared because the new data is the full unfiltered table.
        txtFilter.Text = ""

        ' ORDER BY PART_NAME gives the grid alphabetical order on every rebind.
        dcExtrusion = New DataCls("SELECT * FROM EXTRUSION ORDER BY PART_NAME", DataDB, True, True, True)


        With fg1
            ' Suspends repainting while many column properties change. It pairs with EndUpdate at
            ' the end and in the error handler.
            .BeginUpdate()
            .DataSource = dcExtrusion.DT

            .AllowDelete = True
            .AllowAddNew = True
            .AllowEditing = True

            ' With no fixed columns, index 0 is the first data column, so the Move indexes below
            ' count from the first bound field.
            .Cols.Fixed = 0
            .Rows.Fixed = 1

            .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Light

            ' Default caption is the field name upper-cased. The lines that follow override only
            ' selected columns.
            For i = 0 To fg1.Cols.Count - 1
                .Cols(i).Caption = .Cols(i).Name.ToUpper
            Next

            ' "Name".ToUpper yields "NAME".
            .Cols("PART_NAME").Caption = "Name".ToUpper
            .Cols("IPLANEFRONT").Caption = "F-IPLANE".ToUpper
            .Cols("IPLANETOP").Caption = "T-IPLANE".ToUpper
            .Cols("IPLANEBOTTOM").Caption = "BT-IPLANE".ToUpper
            .Cols("IPLANEBACK").Caption = "BK-IPLANE".ToUpper

            .Cols("STOCK_SIZE").Caption = "STOCK SIZE"

            .Cols("STOCK_WEIGHT").Caption = "STOCK WEIGHT"
            .Cols("SAW_kerf").Caption = "SAW KERF"
            .Cols("STOCK_SIZE").Caption = "STOCK SIZE"

            ' This caption is replaced by "SQUARE-FEED" further down, so the later value is what
            ' shows.
            .Cols("StrokeSpeed").Caption = "SAW FEED"
            .Cols("SawHeight").Caption = "SAW HEIGHT"

            .Cols("LeadTrim").Caption = "L-TRIM"
            .Cols("TrailTrim").Caption = "T-TRIM"

            '2.2.78.2 changed labeloffset to lbl offset and "LabelQuantity to lbl qty to make column width smaller
            .Cols("LabelOffset").Caption = "LBL OFFSET"
            .Cols("LabelQuantity").Caption = "LBL QTY"
            .Cols("MatchPart").Caption = "MATCH PART"
            .Cols("MatchFinish").Caption = "MATCH FINISH"
            .Cols("Multiplier").Caption = "MULTIPLIER"

            .Cols("Depth").Caption = "DEPTH"
            .Cols("HEIGHT").Caption = "HEIGHT"
            .Cols("BottomRetract").Caption = "BOT-RETRACT"
            .Cols("TrimFeed").Caption = "TRIM-FEED"
            .Cols("StrokeSpeed").Caption = "SQUARE-FEED"
            .Cols("BevelFeed").Caption = "BEVEL-FEED"
            .Cols("MiterFeed").Caption = "MITER-FEED"

            ' Stretches the last column to fill the spare grid width. CustomLabel is moved to the
            ' end below, so it takes that space.
            .ExtendLastCol = True

            ' Baseline visibility. Later branches and flags show some of these columns again, so a
            ' column's final state is set by the last assignment that runs for it.
            .Cols("GroupID").Visible = False
            .Cols("PKey").Visible = False

            .Cols("Stock_Size").Visible = False
            .Cols("Quantity").Visible = False
            .Cols("SAW_Kerf").Visible = False
            .Cols("Offset").Visible = False
            .Cols("Tolerance").Visible = False
            .Cols("Stock_weight").Visible = False
            .Cols("MAX_MULTIPLES").Visible = False
            .Cols("REMARKS").Visible = False
            .Cols("OPTIMIZE").Visible = False
            .Cols("INFO").Visible = False
            .Cols("strTEMP").Visible = False
            .Cols("TRIM").Visible = False
            .Cols("LabelOffset").Visible = False
            .Cols("Multiplier").Visible = False
            .Cols("LabelQuantity").Visible = False
            ' Always visible. The drop-down list for it is filled at the end of the layout.
            .Cols("CustomLabel").Visible = True
            .Cols("MatchFinish").Visible = False 'keep the match finish off the labels
            .Cols("MatchPart").Visible = False
            .Cols("Multiples").Visible = False


            .Cols("ALOffset").Visible = False
            .Cols("BevelFeed").Visible = False
            .Cols("MiterFeed").Visible = False
            .Cols("RollerTorque").Visible = False
            .Cols("UseEyeToMeasure").Visible = False


            'moved the sort column to second screen. after sort mode is selected
            If bUseSecondScreen Then
                .Cols("SortOrder").Visible = True
            Else
                .Cols("SortOrder").Visible = False
            End If


            ' Feed and saw-height columns depend on whether a miter is fitted. The version
            ' branches and the bHasMiter check further down can override these settings.
            If bHasMiter = True Then
                .Cols("StrokeSpeed").Visible = True
                .Cols("SawHeight").Visible = False
                .Cols("TrimFeed").Visible = True 'need these for sawhead with miter but make maintenance easier with fewer variations
            Else
                .Cols("StrokeSpeed").Visible = False
                .Cols("SawHeight").Visible = True
                .Cols("TrimFeed").Visible = False
            End If

            ' Superseded further down by a check that also requires bUseUnloader, so this setting
            ' does not survive to display.
            If OffloaderSystem = True Then
                .Cols("UseUnloader").Visible = True
            Else
                .Cols("UseUnloader").Visible = False
            End If

            .Cols("AccelMultiplier").Visible = False
            ' Count - 1 is the last index. Later Move calls that target low indexes shift only the
            ' columns between the old and new positions, so CustomLabel stays last unless it is
            ' moved itself.
            .Cols("CustomLabel").Move(.Cols.Count - 1)

            ' Each branch below sets widths as fractions of the grid's current Width. For a
            ' 1000-pixel grid, 0.22 gives 220 pixels, and the Double result is converted
            ' implicitly to an Integer width. Only the first matching branch runs.
            If RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoPusher_2 Or RhinoVersion = RV.vRhinoStop_2 Then
                .Cols("PART_NAME").Width = .Width * 0.22
                .Cols("LeadTrim").Width = .Width * 0.19
                .Cols("TrailTrim").Width = .Width * 0.19

                ' part name, LeadTrim,  TRAILTRIM,  SECTIONID,  IPLANEFRONT,  IPLANETOP,  IPLANEBOTTOM,  DEPTH,   
                '  HEIGHT,    SAWHEIGHT,     OIL,  MITER,  STROKESPEED,  LABEL QTY,   MATCHPART, FEEDTROLLER,  REAR-IPLANE,  FRONT-IPLANE,  DIE
                .Cols("IPLANEFRONT").Visible = False
                ' All four IPLANE columns are hidden in this branch, but they are still moved to
                ' fixed positions so the ordering of the visible columns stays predictable.
                .Cols("IPLANETOP").Visible = False
                .Cols("IPLANEBOTTOM").Visible = False
                .Cols("IPLANEBACK").Visible = False

                .Cols("DEPTH").Width = .Width * 0.19
                .Cols("HEIGHT").Width = .Width * 0.19
                .Cols("OIL").Visible = False

                .Cols("StrokeSpeed").Visible = False
                .Cols("SawHeight").Visible = False
                ' Move(n) places a column at index n and shifts the columns in between by one. A
                ' column placed earlier can therefore be pushed right by a later Move, so the
                ' sequence of Move calls determines the final order.
                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)
                .Cols("Saw_Kerf").Visible = True
                ' Moved again because this branch's Move calls run after the earlier move to the
                ' last position.
                .Cols("CustomLabel").Move(.Cols.Count - 1)
                .Cols("Multiples").Visible = True
                .Cols("LabelQuantity").Visible = True
            ElseIf RhinoVersion = RV.v1400 Or RhinoVersion = RV.v1450 Or RhinoVersion = RV.v1400_30 Then
                ' SortOrder gets a width here because bUseSecondScreen may have made it visible.
                .Cols("SortOrder").Width = .Width * 0.04
                .Cols("PART_NAME").Width = .Width * 0.16
                .Cols("LeadTrim").Width = .Width * 0.06
                .Cols("TrailTrim").Width = .Width * 0.06
                .Cols("IPLANEFRONT").Width = .Width * 0.08
                .Cols("IPLANETOP").Width = .Width * 0.08
                .Cols("IPLANEBOTTOM").Width = .Width * 0.09
                .Cols("IPLANEBACK").Width = .Width * 0.08
                .Cols("DEPTH").Width = .Width * 0.07
                .Cols("HEIGHT").Width = .Width * 0.07
                .Cols("OIL").Width = .Width * 0.03
                .Cols("StrokeSpeed").Width = .Width * 0.07
                .Cols("ALOffset").Width = .Width * 0.05
                .Cols("MiterFeed").Width = .Width * 0.07
                .Cols("MiterFeed").Visible = True

                ' BOTTOM and BACK are placed first, then the moves to 2–5 that follow push them
                ' rightward, which puts them after FRONT and TOP.
                .Cols("IPLANEBOTTOM").Move(4)
                .Cols("IPLANEBACK").Move(5)
                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("SAWHEIGHT").Move(12)
                .Cols("SortOrder").Caption = "SORT"

                .Cols("OIL").Move(13)
                ' Resizes the columns to fit their contents, which replaces the percentage widths
                ' set above for this branch. Only the widths set again after the version block
                ' survive.
                .AutoSizeCols()
            ElseIf RhinoVersion = RV.v1350 Then
                .Cols("IPLANEBACK").Visible = False
                .Cols("BevelFeed").Visible = True
                .Cols("MiterFeed").Visible = True   ' it is shared with beval feed
                ' Runs before the Move calls. It sizes the columns by content and does not depend
                ' on their order.
                .AutoSizeCols()
                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)
                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)

                .Cols("DEPTH").Move(7)
                .Cols("HEIGHT").Move(8)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)
            ElseIf RhinoVersion = RV.v1650 Then
                .Cols("PART_NAME").Width = .Width * 0.17
                .Cols("LeadTrim").Width = .Width * 0.065
                .Cols("TrailTrim").Width = .Width * 0.065
                .Cols("IPLANEFRONT").Width = .Width * 0.075
                .Cols("IPLANETOP").Width = .Width * 0.075
                .Cols("IPLANEBOTTOM").Width = .Width * 0.08
                .Cols("IPLANEBACK").Width = .Width * 0.08
                .Cols("IPLANEBACK").Visible = True
                .Cols("DEPTH").Width = .Width * 0.065
                .Cols("HEIGHT").Width = .Width * 0.065
                .Cols("OIL").Width = .Width * 0.035
                .Cols("StrokeSpeed").Width = .Width * 0.07
                .Cols("MiterFeed").Width = .Width * 0.07
                .Cols("BevelFeed").Visible = True
                .Cols("MiterFeed").Visible = True

                .Cols("BevelFeed").Width = .Width * 0.07
                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)
                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)
                .Cols("IPLANEBACK").Move(7)
                .Cols("DEPTH").Move(8)
                .Cols("HEIGHT").Move(9)
                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)
            ElseIf RhinoVersion = RV.v1100 Or RhinoVersion = RV.v1150 Or RhinoVersion = RV.v1100_Sigma7 Then
                .Cols("PART_NAME").Width = .Width * 0.17
                .Cols("LeadTrim").Width = .Width * 0.07
                .Cols("TrailTrim").Width = .Width * 0.07
                .Cols("IPLANEFRONT").Width = .Width * 0.085
                .Cols("IPLANETOP").Width = .Width * 0.085
                .Cols("IPLANEBOTTOM").Width = .Width * 0.09
                .Cols("IPLANEBACK").Visible = False
                .Cols("DEPTH").Width = .Width * 0.07
                .Cols("HEIGHT").Width = .Width * 0.07
                .Cols("OIL").Width = .Width * 0.04
                .Cols("StrokeSpeed").Width = .Width * 0.065
                .Cols("MiterFeed").Width = .Width * 0.07
                .Cols("SawHeight").Visible = False
                .Cols("ALOffset").Width = .Width * 0.06
                .Cols("MiterFeed").Visible = True
                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)

                .Cols("DEPTH").Move(7)
                .Cols("HEIGHT").Move(8)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)
            ElseIf RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7 Or RhinoVersion = RV.v145_Sigma7Brivatia Then
                ' A second split inside this version group, keyed on the manufacturer string. The
                ' two paths differ mainly in Multiplier being shown here and ALOffset being
                ' hidden.
                If Mfg.ToUpper.Contains("TORROLIO") Then

                    .Cols("PART_NAME").Width = .Width * 0.21
                    .Cols("LeadTrim").Width = .Width * 0.07
                    .Cols("TrailTrim").Width = .Width * 0.07
                    .Cols("IPLANEFRONT").Visible = False
                    .Cols("IPLANETOP").Visible = False
                    .Cols("IPLANEBOTTOM").Visible = False
                    .Cols("IPLANEBACK").Visible = False
                    .Cols("ALoffset").Visible = False

                    .Cols("DEPTH").Width = .Width * 0.08
                    .Cols("HEIGHT").Width = .Width * 0.08
                    .Cols("OIL").Width = .Width * 0.04

                    .Cols("StrokeSpeed").Width = .Width * 0.08
                    .Cols("MiterFeed").Visible = True
                    .Cols("MiterFeed").Width = .Width * 0.08
                    .Cols("SawHeight").Width = .Width * 0.05
                    .Cols("Multiplier").Width = .Width * 0.08
                    .Cols("Multiplier").Visible = True
                    .Cols("LeadTrim").Move(2)
                    .Cols("TrailTrim").Move(3)
                    .Cols("IPLANEFRONT").Move(4)
                    .Cols("IPLANETOP").Move(5)
                    .Cols("IPLANEBOTTOM").Move(6)
                    .Cols("DEPTH").Move(7)
                    .Cols("HEIGHT").Move(8)
                    .Cols("SAWHEIGHT").Move(12)
                    .Cols("OIL").Move(13)
                    .Cols("CutSteps").Width = .Width * 0.07
                Else
                    .Cols("PART_NAME").Width = .Width * 0.21
                    .Cols("LeadTrim").Width = .Width * 0.07
                    .Cols("TrailTrim").Width = .Width * 0.07
                    .Cols("CutSteps").Width = .Width * 0.07
                    .Cols("IPLANEFRONT").Visible = False
                    .Cols("IPLANETOP").Visible = False
                    .Cols("IPLANEBOTTOM").Visible = False
                    .Cols("IPLANEBACK").Visible = False
                    .Cols("DEPTH").Width = .Width * 0.08
                    .Cols("HEIGHT").Width = .Width * 0.08
                    .Cols("OIL").Width = .Width * 0.04
                    .Cols("StrokeSpeed").Width = .Width * 0.08
                    .Cols("MiterFeed").Visible = True
                    .Cols("MiterFeed").Width = .Width * 0.08
                    .Cols("SawHeight").Width = .Width * 0.05
                    .Cols("ALOffset").Width = .Width * 0.08
                    .Cols("LeadTrim").Move(2)
                    .Cols("TrailTrim").Move(3)
                    .Cols("IPLANEFRONT").Move(4)
                    .Cols("IPLANETOP").Move(5)
                    .Cols("IPLANEBOTTOM").Move(6)
                    .Cols("DEPTH").Move(7)
                    .Cols("HEIGHT").Move(8)
                    .Cols("SAWHEIGHT").Move(12)
                    .Cols("OIL").Move(13)
                End If

            ElseIf RhinoVersion = RV.v545_2 Or RhinoVersion = RV.v345 Then
                .Cols("PART_NAME").Width = .Width * 0.21
                .Cols("LeadTrim").Width = .Width * 0.07
                .Cols("TrailTrim").Width = .Width * 0.07
                .Cols("IPLANEFRONT").Visible = False
                .Cols("IPLANETOP").Visible = False
                .Cols("IPLANEBOTTOM").Visible = False
                .Cols("IPLANEBACK").Visible = False
                .Cols("DEPTH").Width = .Width * 0.08
                .Cols("HEIGHT").Width = .Width * 0.08
                .Cols("OIL").Width = .Width * 0.04
                .Cols("StrokeSpeed").Width = .Width * 0.08
                .Cols("MiterFeed").Visible = True
                .Cols("MiterFeed").Width = .Width * 0.07
                .Cols("SawHeight").Width = .Width * 0.05
                .Cols("ALOffset").Width = .Width * 0.08
                .Cols("StrokeSpeed").Width = .Width * 0.06
                ' The same check runs again after the version block, so the result for BevelFeed
                ' is the same either way. The width set here is replaced there.
                If mBevel = -1 Then
                    .Cols("BevelFeed").Visible = False
                Else
                    .Cols("BevelFeed").Visible = True
                    .Cols("BevelFeed").Width = .Width * 0.07
                End If
                .Cols("MiterFeed").Visible = True
                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)
                .Cols("DEPTH").Move(7)
                .Cols("HEIGHT").Move(8)
                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)
            ElseIf RhinoVersion = RV.v1250 Then
                .Cols("PART_NAME").Width = .Width * 0.2
                .Cols("LeadTrim").Width = .Width * 0.06
                .Cols("TrailTrim").Width = .Width * 0.06
                .Cols("IPLANEFRONT").Width = .Width * 0.08
                .Cols("IPLANETOP").Width = .Width * 0.08
                .Cols("IPLANEBOTTOM").Width = .Width * 0.09
                .Cols("IPLANEBACK").Width = .Width * 0.08
                .Cols("IPLANEBACK").Visible = True
                .Cols("DEPTH").Width = .Width * 0.08
                .Cols("HEIGHT").Width = .Width * 0.08
                .Cols("OIL").Width = .Width * 0.04
                .Cols("StrokeSpeed").Width = .Width * 0.05
                .Cols("SawHeight").Width = .Width * 0.05
                .Cols("ALOffset").Width = .Width * 0.05

                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)

                .Cols("DEPTH").Move(7)
                .Cols("HEIGHT").Move(8)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)
            ElseIf RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS Then
                ' IPLANEFRONT is shown only when mFZ is not -1. The bHasDrills check further down
                ' can still hide it.
                If mFZ <> -1 Then
                    .Cols("IPLANEFRONT").Visible = True
                Else
                    .Cols("IPLANEFRONT").Visible = False
                End If

                .Cols("IPLANETOP").Width = .Width * 0.1
                .Cols("IPLANEBOTTOM").Width = .Width * 0.1
                .Cols("IPLANEBACK").Width = .Width * 0.1
                .Cols("DEPTH").Width = .Width * 0.1
                .Cols("HEIGHT").Width = .Width * 0.1
                .Cols("RollerTorque").Width = .Width * 0.11
                .Cols("CustomLabel").Width = .Width * 0.08
                .Cols("OIL").Width = .Width * 0.06
                .Cols("Part_Name").Width = .Width * 0.2
                .Cols("StrokeSpeed").Visible = False
                .Cols("SawHeight").Visible = False
                .Cols("ALOffset").Visible = False
                .Cols("CutSteps").Visible = False
                .Cols("LeadTrim").Visible = False
                .Cols("TrailTrim").Visible = False
                .Cols("RollerTorque").Visible = True

                ' In this branch the name column is placed at 1 and the dimension columns follow
                ' it, which differs from the LeadTrim/TrailTrim layout of the other branches.
                .Cols("Part_Name").Move(1)
                .Cols("DEPTH").Move(2)
                .Cols("HEIGHT").Move(3)

                .Cols("IPLANETOP").Move(4)
                .Cols("IPLANEBOTTOM").Move(5)
                .Cols("IPLANEBACK").Move(6)
                .Cols("OIL").Move(13)


            ElseIf RhinoVersion = RV.v9600 Or RhinoVersion = RV.v9600FS Or RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9700FS Then
                'the 9700 moves card everything in front of the stock material
                '    PartType, QTY, Part_Name, LeadTrim, TrailTrim, INFO, Depth, Height, IPLANETOP, IPLANEBOTTOM, 
                'IPLANEBACK, OIL, GROUPID, SAW_KERF, CYCLES, DATEENTERED, DATEUPDATED, MAX_MULTIPLES, STOCK_SIZE, 
                'STOCK_WEIGHT, OFFSET, REMARKS, SHELFLIFE, TOLERANCE, OPTIMIZE, SortOrder, AccelMultiplier, 
                'SawHeight, StrokeSpeed, MiterFeed, IPLANEFRONT 
                .Cols("PART_NAME").Width = .Width * 0.21
                .Cols("LeadTrim").Width = .Width * 0.07
                .Cols("TrailTrim").Width = .Width * 0.07
                .Cols("IPLANEFRONT").Width = .Width * 0.09
                .Cols("IPLANETOP").Width = .Width * 0.09
                .Cols("IPLANEBOTTOM").Width = .Width * 0.09
                .Cols("IPLANEBACK").Width = .Width * 0.09
                .Cols("IPLANEBACK").Visible = True
                ' Same pattern as the mFZ check above, using mTZ for this machine group.
                If mTZ <> -1 Then
                    .Cols("IPLANEFRONT").Visible = True
                Else
                    .Cols("IPLANEFRONT").Visible = False
                End If

                .Cols("DEPTH").Width = .Width * 0.08
                .Cols("HEIGHT").Width = .Width * 0.08
                .Cols("OIL").Width = .Width * 0.04
                .Cols("StrokeSpeed").Width = .Width * 0.07
                .Cols("SawHeight").Width = .Width * 0.05
                .Cols("ALOffset").Width = .Width * 0.05
                .Cols("RollerTorque").Visible = True

                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)
                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)
                .Cols("IPLANEBACK").Move(7)
                .Cols("DEPTH").Move(8)
                .Cols("HEIGHT").Move(9)
                ' Uses 13 and 14 rather than 12 and 13, because IPLANEBACK at index 7 pushes DEPTH
                ' and HEIGHT one place to the right.
                .Cols("SAWHEIGHT").Move(13)
                .Cols("OIL").Move(14)

                .Cols("UseEyeToMeasure").Caption = "Use Eye To Measure"
                .Cols("UseEyeToMeasure").Width = .Width * 0.15
                .Cols("UseEyeToMeasure").Visible = True
                'new sigma 7 update to add Use Eye to Measure checkbox and the vision system data
            Else
                .Cols("PART_NAME").Width = .Width * 0.21

                .Cols("LeadTrim").Width = .Width * 0.07
                .Cols("TrailTrim").Width = .Width * 0.07

                .Cols("IPLANEFRONT").Width = .Width * 0.09
                .Cols("IPLANETOP").Width = .Width * 0.09
                .Cols("IPLANEBOTTOM").Width = .Width * 0.09
                .Cols("IPLANEBACK").Visible = False
                .Cols("DEPTH").Width = .Width * 0.08
                .Cols("HEIGHT").Width = .Width * 0.08
                .Cols("OIL").Width = .Width * 0.04
                .Cols("StrokeSpeed").Width = .Width * 0.07
                .Cols("SawHeight").Width = .Width * 0.05
                .Cols("ALOffset").Width = .Width * 0.05

                .Cols("LeadTrim").Move(2)
                .Cols("TrailTrim").Move(3)

                .Cols("IPLANEFRONT").Move(4)
                .Cols("IPLANETOP").Move(5)
                .Cols("IPLANEBOTTOM").Move(6)

                .Cols("DEPTH").Move(7)
                .Cols("HEIGHT").Move(8)

                .Cols("SAWHEIGHT").Move(12)
                .Cols("OIL").Move(13)

            End If

            ' Manufacturer overrides are applied after the version layout, so they take precedence
            ' over any branch above.
            If Mfg.ToUpper.Contains("BRIVATIA") Then
                .Cols("ALOffset").Visible = True
            ElseIf Mfg.ToUpper.Contains("EVLETIA") Then
                ' This path rearranges the label-related columns and hides the dimension and feed
                ' columns. Its Move calls run after the version moves, so they set the final
                ' positions of these columns.
                .Cols("PART_NAME").Width = .Width * 0.2
                .Cols("Offset").Width = .Width * 0.07
                .Cols("LeadTrim").Width = .Width * 0.06
                .Cols("TrailTrim").Width = .Width * 0.06
                .Cols("Multiplier").Width = .Width * 0.1
                .Cols("MatchPart").Width = .Width * 0.12
                .Cols("LabelQuantity").Width = .Width * 0.08
                .Cols("LabelOffset").Width = .Width * 0.1
                .Cols("MatchFinish").Width = .Width * 0.12
                .Cols("Offset").Move(2)
                .Cols("Multiplier").Move(5)
                .Cols("MatchPart").Move(6)
                .Cols("LabelQuantity").Move(8)
                .Cols("LabelOffset").Move(9)
                .Cols("MatchFinish").Move(7)

                .Cols("MatchFinish").Visible = True        'evletia label
                .Cols("LabelOffset").Visible = True
                .Cols("Multiplier").Visible = True
                .Cols("MatchPart").Visible = True
                .Cols("IPLANEFRONT").Visible = False
                .Cols("IPLANETOP").Visible = False

                '"STOCK_SIZE, OFFSET, LEADTRIM, TRAILTRIM, REMARKS, SAW_Kerf, INFO, CYCLES, DATEENTERED, 
                'DATEUPDATED, Multiplier, STOCK_WEIGHT, DEPTH, HEIGHT, IPLANEFRONT, IPlaneTop, IPlaneBottom, IPlaneBack, OIL,"
                .Cols("Offset").Visible = True
                .Cols("OIL").Visible = False 'WHY

                .Cols("StrokeSpeed").Visible = False
                .Cols("SawHeight").Visible = False
                .Cols("LeadTrim").Visible = True
                .Cols("TrailTrim").Visible = True

                .Cols("DEPTH").Visible = False
                .Cols("HEIGHT").Visible = False
                .Cols("SawHeight").Visible = False
                ' A ComboList of "..." makes the cell show an ellipsis button instead of a
                ' drop-down list.
                .Cols("MatchPart").ComboList = "..."

            End If

            ' Final word on UseUnloader: both the offloader system and bUseUnloader must be True.
            If OffloaderSystem = True And bUseUnloader = True Then
                .Cols("UseUnloader").Visible = True
            Else
                .Cols("UseUnloader").Visible = False
            End If

            ' CutSteps follows bHasMiter regardless of version. MiterFeed is only forced on here
            ' and is not hidden when bHasMiter is False.
            If bHasMiter = True Then
                .Cols("MiterFeed").Visible = True
                .Cols("CutSteps").Visible = True
            Else
                .Cols("CutSteps").Visible = False
            End If

            ' Without drills, every IPLANE column and BottomRetract is hidden, whatever the
            ' version branches or the mFZ/mTZ checks set.
            If bHasDrills = False Then
                .Cols("IPlaneFront").Visible = False
                .Cols("IPlaneTop").Visible = False
                .Cols("IPlaneBottom").Visible = False
                .Cols("IPlaneBack").Visible = False
                .Cols("BottomRetract").Visible = False
            End If
            ' The else path hides KerfAdd for every other version. The v214/v645 block below must
            ' come after this to show it again.
            If RhinoVersion = RV.v245 Then
                .Cols("SawHeight").Visible = False
                .Cols("LeadTrim").Width = .Width * 0.15
                .Cols("TrailTrim").Width = .Width * 0.15

                .Cols("Depth").Width = .Width * 0.15
                .Cols("Height").Width = .Width * 0.15
                .Cols("KerfAdd").Caption = "KERF ADD"
                .Cols("KerfAdd").Width = .Width * 0.17
                .Cols("KerfAdd").Visible = True
                .Cols("Oil").Visible = False
            Else

                .Cols("KerfAdd").Visible = False
            End If

            If RhinoVersion = RV.v100_Sigma5 Then

                .Cols("SawHeight").Visible = False

            End If
            ' Shows KerfAdd again, after the hide above, for these versions, and shows the track
            ' offset column.
            If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
                .Cols("MiterFeed").Visible = True
                .Cols("KerfAdd").Caption = "KERF ADD"
                .Cols("KerfAdd").Width = .Width * 0.17
                .Cols("KerfAdd").Visible = True
                .Cols("SawHeight").Visible = False

                .Cols("DualMiterTrackOffset").Caption = "TRACK OFFSET"
                .Cols("DualMiterTrackOffset").Width = .Width * 0.17
                .Cols("DualMiterTrackOffset").Visible = True
            End If
            ' Applies to every version and repeats the v545_2/v345 branch check. The width set
            ' here is replaced by the fixed widths below.
            If mBevel = -1 Then
                .Cols("BevelFeed").Visible = False
            Else
                .Cols("BevelFeed").Visible = True
                .Cols("BevelFeed").Width = .Width * 0.07
            End If
            ' Fixed widths applied after all version logic, so they are final for these six
            ' columns even where a branch or AutoSizeCols set them.
            .Cols("TrimFeed").Width = .Width * 0.1
            .Cols("StrokeSpeed").Width = .Width * 0.12
            .Cols("BevelFeed").Width = .Width * 0.11
            .Cols("MiterFeed").Width = .Width * 0.11
            .Cols("CutSteps").Width = .Width * 0.095
            .Cols("RollerTorque").Width = .Width * 0.14

            ' Final visibility for DualMiterTrackOffset. It matches the v214/v645 block above and
            ' also adds v1500.
            If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Or RhinoVersion = RV.v1500 Then
                .Cols("DualMiterTrackOffset").Visible = True
            Else
                .Cols("DualMiterTrackOffset").Visible = False
            End If
            .Refresh()
            '**********************STEP 2 bind data to screen*********************************
            v1 = GetDataView("SELECT * FROM Labels", DataDB, "", True)
            strCombo = "NONE|"
            For c = 0 To v1.Count - 1
                strCombo = strCombo & v1.Item(c)("LabelName").ToString & "|"
            Next c
            .Cols("CustomLabel").ComboList = strCombo
        End With

        ' Calls the event handler directly with no sender or arguments, so the handler must accept
        ' Nothing for both. It refreshes anything that depends on the current row after the
        ' rebind.
        fg1_RowColChange(Nothing, Nothing)

        btnSelect.Visible = False
        ' The select button appears only when the screen was opened to pick a part.
        If SelectPartBool = True Then

            btnSelect.Visible = True
        End If
        ' Cleared on every rebind so no earlier selection carries over.
        SelectedPart = ""
        ' Navigation buttons are hidden before jumping to the part. PartToAdd is not cleared here,
        ' unlike PullPart below.
        If PartToAdd <> "" Then
            'hide buttons before leaving
            ctlMainMenuButton1.Visible = False
            ctlBackButton1.Visible = False
            btnExit.Visible = False
            GoToPart(PartToAdd)

        Else
            If PullPart <> "" Then
                ' Checks which screen sits at index 1 of ScreenStack. Only the Fab4LoadTools case
                ' restores the exit and main-menu buttons after the jump.
                If ScreenStack(1) = ShowScreenTypes.Fab4LoadTools Then
                    GoToPart(PullPart)
                    ' Cleared after use so the next rebind does not jump to the same part again.
                    PullPart = ""
                    btnExit.Visible = True
                    ctlMainMenuButton1.Visible = True
                Else
                    'this calls the add to working list routine and takes us to the parts screen 
                    GoToPart(PullPart)
                    PullPart = ""
                    btnExit.Visible = False
                    ctlMainMenuButton1.Visible = False
                End If

            Else
                ' Normal entry with no part to jump to: all navigation buttons are shown.
                ctlMainMenuButton1.Visible = True
                ctlBackButton1.Visible = True
                btnExit.Visible = True
            End If
        End If
        ' Matches BeginUpdate and repaints the grid with the whole layout applied at once.
        fg1.EndUpdate()
        Exit Sub
myerror:

        ' Shows the error message, then ends the update so the grid does not stay frozen after a
        ' partial layout.
        SafelyDisplayError(Err.Description, "")
        fg1.EndUpdate()
        Exit Sub
        Resume
    End Sub

End Class
