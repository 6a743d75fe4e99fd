' Imports delimited cut-list text files into the database as one new order per file. Each file
' yields an ORDERS row and one CUTLIST row per accepted part line, and the MergeInfo path can also
' add FabData rows for machining operations. MergeUsingMergeInfo finds field positions in the
' MergeInfo row whose extension matches the file, or falls back to a fixed comma layout, and can
' unpack a caret-separated remarks field holding frame, angle, size and fabrication details.
' MergeUsingMergeProfile maps fields to CUTLIST columns by name through the profile picked in
' cboMergeProfiles, and it moves the file into MergeBak. Both write through DataCls tables opened
' empty, store the order first so its PKey can become the OrderID of the child rows, and end with
' VERIFY_CUTLIST_DATA on that order.
Imports C1.C1Excel
Imports TelneDex.FabCode
Imports C1.Win.C1FlexGrid

Partial Public Class ctlFab1JobSelect
    Inherits BaseUC

#Region " Edit MERGE files here"


    ''' <summary>
    ''' Creates one order from a file the user picks. The order row is written on the first accepted
    ''' line, and each accepted line then stores its CUTLIST row at once. Returns True on success,
    ''' on cancel and after the circle-diameter abort. Returns False only from the error handler.
    ''' </summary>
    Private Function MergeUsingMergeInfo()

        ' Holds the ORDERS PKey, not a cut-list key. It stays 0 until the order row is stored, and
        ' once it is nonzero no further order is created.
        Dim CurrentCutListID As Long
        ' PKey of the most recently stored CUTLIST row. It becomes the CutListID of that row's
        ' FabData records.
        Dim NewCutListID As Long
        Dim SkipLine As Boolean
        Dim FileExt As String
        ' The F_ variables hold 0-based field positions within a split line. A value of -1 means
        ' the file has no such field and it is never read.
        Dim F_Order As Integer
        Dim F_Name As Integer
        Dim F_Finish As Integer
        Dim F_Quantity As Integer
        Dim F_Length As Integer
        Dim F_Bin As Integer
        Dim F_Remarks As Integer
        Dim F_Batch As Integer
        Dim F_Machine As Integer
        Dim F_Barcode As Integer
        Dim F_STICKID As Integer
        Dim F_FrameSet As Integer
        Dim F_FrameName As Integer
        Dim F_Panel As Integer
        Dim F_Row As Integer
        Dim F_Function As Integer

        On Error GoTo ErrorHandler

        Dim OpenFileDialog1 As New OpenFileDialog
        Dim FileData As String = ""
        Dim SPFILE() As String
        Dim FAB1Data() As String
        Dim FabData() As String
        Dim PartNum As String
        Dim QTY As Integer
        Dim FINISH As String
        Dim BIN_INFO As String = ""
        Dim RecordsPer As Integer = 1
        Dim DTCtls() As Single
        Dim Length As Single
        Dim CutLength As Single
        Dim PartDepth As Single
        Dim PartHeight As Single
        Dim MaxClr As Single
        Dim MinClr As Single
        Dim FrameDepth As Single
        Dim FrameWidth As Single
        Dim OD As Single
        Dim ID As Single
        Dim TrailAngle As Single
        Dim LeadAngle As Single
        Dim LeadLength As Single
        Dim TrailLength As Single
        Dim VertDepth As Single
        Dim Batch As String
        Dim DataRow3 As DataRow
        Dim DataRow2 As DataRow
        Dim BlockAdjust As Single
        Dim FindRow As Integer
        Dim AxisLock As String
        Dim Orientation As String
        Dim CutListBarcode As String
        Dim FixtureClampOD1 As Single
        Dim MfrClampOD1 As Single
        Dim ExtraCutLength As Single
        Dim PartHeightHorizFace As Single
        Dim ColorCode As String
        Dim SQL As String
        Dim M As Integer
        Dim RemarksData() As String
        Dim Damage As String
        Dim HardwareDepth As Single
        Dim HardwareHeight As Single
        Dim FabDataSplit() As String
        Dim FabDataArray() As String
        Dim FabDataItemNum As Integer
        Dim FrameMember As Single
        Dim MilsHeight As Single
        Dim MilsDepth As Single
        Dim FixtureName As String
        Dim MrfName As String
        Dim DVOrderInfo As DataView
        ' Numbers parts 0, 1, 2 and so on within one call when the file has no stick-id field.
        Dim RuleStick As Integer
        Dim DC As DataCls = Nothing
        Dim DC2 As DataCls = Nothing
        Dim DC3 As DataCls = Nothing
        Dim DVExtrusions As DataView = Nothing


        FileExt = ""
        FileData = ""
        PartNum = ""
        FINISH = ""
        ColorCode = ""
        SQL = ""
        BIN_INFO = ""
        Dim MachineCaption As String
        RuleStick = 0
        ' Every field starts as absent, so only the profile or the defaults below can enable one.
        F_Order = -1
        F_Name = -1
        F_Finish = -1
        F_Quantity = -1
        F_Length = -1
        F_Bin = -1
        F_Remarks = -1
        F_Batch = -1
        F_Machine = -1
        F_Barcode = -1
        F_STICKID = -1
        F_FrameSet = -1
        F_FrameName = -1
        F_Panel = -1
        F_Row = -1
        F_Function = -1

        OpenFileDialog1.InitialDirectory = MergeLocation
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            frmMain.Cursor = Cursors.WaitCursor
            My.Application.DoEvents()
            FileData = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName, System.Text.Encoding.Default)
            ' Takes the last four characters of the path, so "C:\Jobs\A1.csv" gives ".csv". A
            ' three-letter extension therefore has to be stored in MergeInfo.FileExtension with
            ' its dot.
            FileExt = OpenFileDialog1.FileName.Substring(OpenFileDialog1.FileName.Length - 4, 4)

            ' PKey = -1 loads no rows, so these tables only carry inserts. The RowUpdated handler
            ' is attached before any UpdateTable so that the new keys can be read from the rows
            ' afterwards.
            DC = New DataCls("SELECT * FROM ORDERS WHERE PKey = -1", DataDB, True, True, False)
            AddHandler DC.DA.RowUpdated, AddressOf OnRowUpdated_PKey
            ' Sorting by NAME is what makes DefaultView.Find usable for order-name lookups.
            DC.DT.DefaultView.Sort = "NAME"

            DC2 = New DataCls("SELECT * FROM CUTLIST WHERE PKey = -1", DataDB, True, True, False)
            AddHandler DC2.DA.RowUpdated, AddressOf OnRowUpdated_PKey

            DC3 = New DataCls("SELECT * FROM FabData WHERE PKey = -1", DataDB, True, True, False)
            AddHandler DC3.DA.RowUpdated, AddressOf OnRowUpdated_PKey

            ' The whole EXTRUSION table is loaded once and sorted by PART_NAME, so every line
            ' finds its part dimensions with DataView.Find instead of a query per line.
            DVExtrusions = GetDataView("SELECT * FROM EXTRUSION", DataDB, "", True)
            DVExtrusions.Sort = "PART_NAME"
            ' Single quotes are doubled so the extension stays one SQL string literal.
            Dim DVMerge As DataView = GetDataView("SELECT * FROM MergeInfo WHERE FileExtension = '" & FileExt.Replace("'", "''") & "'", DataDB, "", True)

            If DVMerge.Count > 0 Then
                ' The profile stores 1-based positions. A stored 5 gives index 4, and a null
                ' becomes 0 and then -1, which marks the field absent.
                F_Order = NullCheckNum(DVMerge.Item(0).Item("F_Order"), 0) - 1
                F_Name = NullCheckNum(DVMerge.Item(0).Item("F_Name"), 0) - 1
                F_Finish = NullCheckNum(DVMerge.Item(0).Item("F_Finish"), 0) - 1
                F_Quantity = NullCheckNum(DVMerge.Item(0).Item("F_Quantity"), 0) - 1
                F_Length = NullCheckNum(DVMerge.Item(0).Item("F_Length"), 0) - 1
                F_Bin = NullCheckNum(DVMerge.Item(0).Item("F_Bin"), 0) - 1
                F_Remarks = NullCheckNum(DVMerge.Item(0).Item("F_Remarks"), 0) - 1
                F_Batch = NullCheckNum(DVMerge.Item(0).Item("F_Batch"), 0) - 1
                F_Machine = NullCheckNum(DVMerge.Item(0).Item("F_Machine"), 0) - 1
                F_Barcode = NullCheckNum(DVMerge.Item(0).Item("F_Barcode"), 0) - 1
                F_STICKID = NullCheckNum(DVMerge.Item(0).Item("F_StickID"), 0) - 1
                F_FrameSet = NullCheckNum(DVMerge.Item(0).Item("F_FrameSet"), 0) - 1
                F_FrameName = NullCheckNum(DVMerge.Item(0).Item("F_FrameName"), 0) - 1
                F_Panel = NullCheckNum(DVMerge.Item(0).Item("F_Panel"), 0) - 1
                F_Row = NullCheckNum(DVMerge.Item(0).Item("F_Row"), 0) - 1
                F_Function = NullCheckNum(DVMerge.Item(0).Item("F_Function"), 0) - 1

            Else
                ' With no profile the file is treated as comma-separated with this fixed layout.
                ' Here bin and barcode both read the eighth field, and batch, stick id, frame,
                ' panel, row and function are absent.
                F_Order = 0
                F_Name = 1
                F_Finish = 2
                F_Quantity = 3
                F_Length = 4
                F_Bin = 7
                F_Remarks = 6
                F_Batch = -1
                F_Machine = 9
                F_Barcode = 7
                F_STICKID = -1
                F_FrameSet = -1
                F_FrameName = -1
                F_Panel = -1
                F_Row = -1
                F_Function = -1
            End If

            SPFILE = Split(FileData, vbNewLine)
            CurrentCutListID = 0

            ' break each body into a single element of an array
            For J As Integer = 0 To SPFILE.Count - 1
                'figure out what type of line it is
                If SPFILE(J).Trim = "" Then Continue For
                If DVMerge.Count = 0 Then
                    FAB1Data = Split(SPFILE(J), ",") ' break each field into a single element of an array
                Else
                    FAB1Data = Split(SPFILE(J), DVMerge.Item(0).Item("F_Delimiter").ToString.Trim)
                    If J = 0 AndAlso NullCheckBool(DVMerge.Item(0).Item("SkipLine")) Then Continue For
                End If
                If FAB1Data.Count < 5 Then Continue For 'CANNOT HAVE A PART WITHOUT A QUANTITY AND A WIDTH!!


                ' Only the first accepted line can create the order. After that CurrentCutListID
                ' is nonzero and this condition fails for the rest of the file.
                If CurrentCutListID = 0 AndAlso DC.DT.DefaultView.Find(FAB1Data(0)) = -1 Then
                    'this is a new line, add new line to database
                    DataRow2 = DC.DT.NewRow

                    SPFILE(0) = FAB1Data(F_Order)
                    DVOrderInfo = GetDataView("SELECT * FROM Orders WHERE NAME = '" & SPFILE(0).Replace("'", "''") & "'", DataDB, "", True)
                    If DVOrderInfo.Count > 0 Then
                        Dim PromptText As String = "AN ORDER BY THIS NAME ALREADY EXISTS, WOULD YOU LIKE TO CHANGE THE ORDER NAME?"
                        ' Declining keeps the duplicate name, and the order is inserted either
                        ' way.
                        If OptYesNo(PromptText, False, 0) Then
                            SPFILE(0) = InputBox("NEW ORDER NAME", "CHANGE ORDER NAME", SPFILE(0))
                        End If
                    End If
                    DVOrderInfo.Dispose()
                    DVOrderInfo = Nothing

                    DataRow2("NAME") = SPFILE(0)
                    DataRow2("LoadDate") = Now().ToString
                    Dim X As Integer = 0
                    ' Val reads leading digits, so "3A" gives 3. An absent machine field stores 0
                    ' on the order.
                    If F_Machine <> -1 Then X = Val(FAB1Data(F_Machine))
                    DataRow2("MACHINE") = X

                    DC.DT.Rows.Add(DataRow2)

                    ' The order is stored immediately so its PKey exists before any CUTLIST row
                    ' refers to it.
                    DC.UpdateTable()
                    CurrentCutListID = NullCheckLong(DataRow2("PKey"))
                End If




                DataRow3 = DC2.DT.NewRow

                DataRow3("OrderID") = CurrentCutListID

                'PART NAME
                PartNum = FAB1Data(F_Name)
                ' Names over 50 characters are cut to their first 49 and trimmed. Dots are then
                ' removed, so "12.5-A" becomes "125-A", and an empty result becomes "PART". This
                ' cleaned name is also the key for the EXTRUSION lookups.
                If PartNum.Length > 50 Then PartNum = PartNum.Substring(0, 49).Trim
                PartNum = PartNum.Replace(".", "")
                If PartNum = "" Then PartNum = "PART"
                DataRow3("NAME") = PartNum

                'FINISH
                If FAB1Data(F_Finish).Trim = "" Then FAB1Data(F_Finish) = "NONE"
                DataRow3("FINISH") = FAB1Data(F_Finish)

                'QUANTITY and QTY_CUT and QtyUsed
                DataRow3("QTY") = CInt(Val(FAB1Data(F_Quantity)))
                DataRow3("QTY_CUT") = 0
                DataRow3("QtyUsed") = 0

                'LENGTH
                Length = Val(FAB1Data(F_Length))
                ' Lengths are kept to four decimals, so 100.123456 becomes 100.1235.
                Length = Math.Round(Length, 4)
                DataRow3("LENGTH") = Length

                'BIN
                If F_STICKID > -1 Then
                    ' With a stick-id field, the bin becomes the stick id joined to the bin by an
                    ' underscore, so "7" and "B2" give "7_B2". A blank bin leaves "7", and both
                    ' blank give "NONE".
                    BIN_INFO = FAB1Data(F_STICKID)
                    If F_Bin <> -1 Then
                        If FAB1Data(F_Bin).Trim <> "" Then
                            BIN_INFO &= "_" & FAB1Data(F_Bin).Trim
                        End If
                    End If
                    If BIN_INFO = "" Then BIN_INFO = "NONE"
                    DataRow3("BIN_INFO") = BIN_INFO

                Else
                    If F_Bin <> -1 Then
                        DataRow3("BIN_INFO") = FAB1Data(F_Bin)
                    End If
                End If

                If F_FrameSet <> -1 Then DataRow3("FrameSet") = NullCheckStr(FAB1Data(F_FrameSet))
                If F_FrameName <> -1 Then DataRow3("FrameName") = NullCheckStr(FAB1Data(F_FrameName))
                If F_Function <> -1 Then DataRow3("PartFunction") = NullCheckStr(FAB1Data(F_Function))

                If F_Remarks <> -1 Then DataRow3("REMARKS") = FAB1Data(F_Remarks)
                If F_Remarks <> -1 Then
                    ' A remarks value split on "^" into five or more fields selects the detailed
                    ' branch below.
                    RemarksData = Split(FAB1Data(F_Remarks), "^")
                Else
                    ' With no remarks field, a caret-separated summary is built from the values
                    ' already on the row, plus panel and row numbers that default to "0", and is
                    ' stored as Remarks.
                    Batch = NullCheckStr(DataRow3("OrderName")) & "^"
                    Batch &= NullCheckStr(DataRow3("FRAMESET")) & "^"
                    Batch &= NullCheckStr(DataRow3("FRAMENAME")) & "^"

                    Dim PanelNum As String = "0"
                    Dim RowNum As String = "0"
                    If F_Panel <> -1 Then PanelNum = FAB1Data(F_Panel)
                    If F_Row <> -1 Then RowNum = FAB1Data(F_Row)

                    Batch &= PanelNum & "^"
                    Batch &= RowNum & "^"
                    Batch &= NullCheckStr(DataRow3("PartFunction")) & "^"
                    Batch &= NullCheckStr(DataRow3("STICKID")) & "^"
                    Batch &= "^"
                    DataRow3("Remarks") = Batch
                    ' Splitting an empty string gives one empty element, so RemarksData.Count is 1
                    ' and the simple branch runs.
                    RemarksData = Split("", "^")
                End If

                'get part information
                If RemarksData.Count < 5 Then
                    'if Remarks is Empty, then set Bin, Machine and order to fab1 data
                    If F_Bin > -1 AndAlso F_STICKID = -1 Then
                        ' Simple branch. The bin is taken straight from its field only when there
                        ' is no stick-id field, because otherwise BIN_INFO was already composed
                        ' above.
                        BIN_INFO = FAB1Data(F_Bin).Trim
                        DataRow3("BIN_INFO") = BIN_INFO
                    End If
                    ' Here a missing machine field stores 1, unlike the 0 stored on the order row.
                    If F_Machine > -1 Then
                        DataRow3("MACHINE") = CInt(Val(FAB1Data(F_Machine)))
                    Else
                        DataRow3("MACHINE") = 1
                    End If
                    DataRow3("OrderLineWindow") = FAB1Data(F_Order)
                    If F_Barcode <> -1 Then DataRow3("barcode") = FAB1Data(F_Barcode)
                    If F_Batch <> -1 Then
                        ' A batch field goes through GetFabBatch, and without one every part is
                        ' placed in batch "A".
                        Batch = GetFabBatch(FAB1Data(F_Batch))
                        DataRow3("BATCH") = Batch
                    Else
                        DataRow3("BATCH") = "A"
                    End If
                    DataRow3("PROJECTNAME") = FAB1Data(F_Order)

                    ' Replaces any PartFunction set from F_Function with the text before Chr(251)
                    ' in remarks field 0. That text is empty when the remarks were built above.
                    DataRow3("PartFunction") = RemarksData(0).Split(Chr(251))(0)

                    ' A part that is not in EXTRUSION gets depth and height 0.
                    FindRow = DVExtrusions.Find(PartNum)
                    If FindRow = -1 Then
                        PartDepth = 0
                        PartHeight = 0
                    Else
                        PartDepth = NullCheckSingle(DVExtrusions.Item(FindRow).Item("Depth"), 0)
                        PartHeight = NullCheckSingle(DVExtrusions.Item(FindRow).Item("Height"), 0)
                    End If

                    ' The Mils values are zeroed here, so the extrusion dimensions (or 0) are what
                    ' get stored in this branch. The EXTRUSION write-back paths act only on
                    ' nonzero Mils values.
                    MilsHeight = 0
                    MilsDepth = 0

                    'if there isn't mils data, then use the mils in the file
                    If MilsHeight = 0 Then
                        If PartHeight <> 0 Then
                            MilsHeight = PartHeight
                        End If
                    Else
                        If PartHeight = 0 Then
                            SQL = "UPDATE EXTRUSION SET HEIGHT = " & MilsHeight & " WHERE PART_NAME = '" & PartNum.Replace("'", "''") & "'"
                            ExecuteSQL(SQL, DataDB)
                        End If
                    End If
                    If MilsDepth = 0 Then
                        If PartDepth <> 0 Then
                            MilsDepth = PartDepth
                        End If
                    Else
                        If PartDepth = 0 Then
                            SQL = "UPDATE EXTRUSION SET DEPTH = " & MilsDepth & " WHERE PART_NAME = '" & PartNum.Replace("'", "''") & "'"
                            ExecuteSQL(SQL, DataDB)
                        End If
                    End If

                    DataRow3("PartDepth") = MilsDepth
                    DataRow3("PartHeight") = MilsHeight

                    ' In this branch ends are always square and the cut length equals the rounded
                    ' length.
                    DataRow3("LeadAngle") = 90
                    DataRow3("TrailAngle") = 90

                    CutLength = Length
                    CutLength = Math.Round(CutLength, 4)
                    DataRow3("CutLength") = CutLength

                    ' Without a stick-id field, RuleStick numbers the parts 0, 1, 2 and so on in
                    ' file order.
                    If F_STICKID = -1 Then
                        DataRow3("StickID") = RuleStick
                        RuleStick += 1
                    Else
                        DataRow3("StickID") = FAB1Data(F_STICKID)
                    End If
                    DC2.DT.Rows.Add(DataRow3)

                    ' Each part row is written as soon as it is built, which makes one update per
                    ' line.
                    DC2.UpdateTable()
                    NewCutListID = NullCheckLong(DataRow3("PKey"))

                Else
                    'Remarks is not empty, use mills and other data from there
                    If F_Machine <> -1 Then DataRow3("MACHINE") = CInt(Val(FAB1Data(F_Machine)))
                    DataRow3("LoadDate") = Now().ToString


                    ' Uses the order name as stored, including any rename made at the prompt.
                    DataRow3("OrderName") = SPFILE(0)
                    DataRow3("OrderLineWindow") = FAB1Data(F_Order)
                    If F_Barcode <> -1 Then DataRow3("barcode") = FAB1Data(F_Barcode)
                    DataRow3("PROJECTNAME") = FAB1Data(F_Order)

                    If RemarksData Is Nothing Then
                        DC2.DT.Rows.Add(DataRow3)
                        DC2.UpdateTable()
                    Else
                        ' Remarks layout read here: 1 frame set, 2 frame name, 5 function, 6 stick
                        ' id, 7 height, 8 fab data, 10 block, 11 and 12 lead and trail angles, 13
                        ' orientation, 14 depth.
                        DataRow3("FRAMESET") = RemarksData(1)
                        DataRow3("FRAMENAME") = RemarksData(2)
                        DataRow3("STICKID") = RemarksData(6)
                        If RemarksData.Count > 8 Then DataRow3("FABDATA") = RemarksData(8)

                        DataRow3("PartFunction") = RemarksData(5)
                        If RemarksData.Count > 14 Then DataRow3("PartDepth") = Val(RemarksData(14))
                        If RemarksData.Count > 10 Then DataRow3("BlockAdd") = RemarksData(10)

                        If RemarksData.Count > 7 Then DataRow3("PartHeight") = Val(RemarksData(7))

                        ' Both outcomes store "MITER" as the orientation. A BEVEL value also
                        ' appends "MITER" to BATCH and sets Miter False, and any other value sets
                        ' Miter True.
                        If RemarksData.Count > 13 Then
                            Orientation = RemarksData(13).Trim
                            If Orientation.Contains("BEVEL") Then
                                Orientation = "MITER"
                                DataRow3("Orientation") = Orientation
                                DataRow3("BATCH") = NullCheckStr(DataRow3("BATCH")) & Orientation
                                DataRow3("Miter") = False
                            Else
                                Orientation = "MITER"
                                DataRow3("Orientation") = Orientation
                                DataRow3("Miter") = True
                            End If
                        End If


                        FindRow = DVExtrusions.Find(PartNum)
                        If FindRow = -1 Then
                            PartDepth = 0
                            PartHeight = 0
                        Else
                            PartDepth = NullCheckSingle(DVExtrusions.Item(FindRow).Item("Depth"), 0)
                            PartHeight = NullCheckSingle(DVExtrusions.Item(FindRow).Item("Height"), 0)
                        End If

                        ' Needs all fifteen remarks fields. Otherwise the angles, block and stored
                        ' dimensions keep whatever the previous line left.
                        If RemarksData.Count > 14 Then
                            MilsHeight = Val(RemarksData(7))
                            MilsDepth = Val(RemarksData(14))
                            ' Remarks dimensions outside 0 to 11 count as missing, so a height of
                            ' 12 becomes 0 and falls back to the extrusion height.
                            If MilsHeight < 0 Or MilsHeight > 11 Then MilsHeight = 0
                            If MilsDepth < 0 Or MilsDepth > 11 Then MilsDepth = 0

                            'if there isn't mils data, then use the mils in the file
                            If MilsHeight = 0 Then
                                If PartHeight <> 0 Then
                                    MilsHeight = PartHeight
                                End If
                            Else
                                ' A remarks height is written to EXTRUSION only when the stored
                                ' height is 0. For example, remarks 2.5 with extrusion 0 runs
                                ' UPDATE EXTRUSION SET HEIGHT = 2.5. For a part missing from
                                ' EXTRUSION the UPDATE matches no row.
                                If PartHeight = 0 Then
                                    SQL = "UPDATE EXTRUSION SET HEIGHT = " & MilsHeight & " WHERE PART_NAME = '" & PartNum.Replace("'", "''") & "'"
                                    ExecuteSQL(SQL, DataDB)
                                End If
                            End If
                            If MilsDepth = 0 Then
                                If PartDepth <> 0 Then
                                    MilsDepth = PartDepth
                                End If
                            Else
                                If PartDepth = 0 Then
                                    SQL = "UPDATE EXTRUSION SET DEPTH = " & MilsDepth & " WHERE PART_NAME = '" & PartNum.Replace("'", "''") & "'"
                                    ExecuteSQL(SQL, DataDB)
                                End If
                            End If

                            DataRow3("PartDepth") = MilsDepth
                            DataRow3("PartHeight") = MilsHeight

                            ' The file angle becomes |90 − x| rounded to three places, then values
                            ' below 44 become 45 and values above 136 become 135. For example 0
                            ' gives 90, 45 gives 45, −30 gives 120, 60 gives 30 and so 45, and 90
                            ' gives 0 and so 45. Values from 44 to 45 pass unchanged.
                            LeadAngle = Val(RemarksData(11))
                            LeadAngle = Math.Abs(Math.Round((90 - LeadAngle), 3))
                            If LeadAngle < 44 Then LeadAngle = 45
                            If LeadAngle > 136 Then LeadAngle = 135
                            DataRow3("LeadAngle") = LeadAngle

                            TrailAngle = Val(RemarksData(12))
                            TrailAngle = Math.Abs(Math.Round((90 - TrailAngle), 3))
                            If TrailAngle < 44 Then TrailAngle = 45
                            If TrailAngle > 136 Then TrailAngle = 135
                            DataRow3("TrailAngle") = TrailAngle


                            ' A negative block is taken as 0, and anything above 10 is set to 1,
                            ' not 10.
                            BlockAdjust = Val(RemarksData(10))
                            If BlockAdjust < 0 Then BlockAdjust = 0
                            If BlockAdjust > 10 Then BlockAdjust = 1

                        End If


                        ' One block adjustment comes off per non-square end, e.g. length 100, lead
                        ' 45, trail 90 and block 0.5 give 99.5. With fourteen or fewer remarks
                        ' fields, angles and block keep the previous line's values.
                        CutLength = Length
                        If LeadAngle <> 90 Then CutLength -= BlockAdjust
                        If TrailAngle <> 90 Then CutLength -= BlockAdjust

                        CutLength = Math.Round(CutLength, 4)
                        DataRow3("CutLength") = CutLength

                        ' Create new detail record in database
                        DC2.DT.Rows.Add(DataRow3)

                        ' The part row is stored before its operations so that its PKey can be
                        ' their CutListID.
                        DC2.UpdateTable()
                        NewCutListID = NullCheckLong(DataRow3("PKey"))


                        If RemarksData.Count > 8 Then
                            ' Operations are separated by Chr(255) and their fields by Chr(250). A
                            ' record with fewer than 15 fields is skipped, and field 13 is split
                            ' again on Chr(252).
                            FabDataSplit = Split(RemarksData(8), Chr(255))
                            For M = 0 To FabDataSplit.Count - 1
                                If FabDataSplit(M).Trim = "" Then Continue For
                                FabDataArray = Split(FabDataSplit(M), Chr(250))
                                If FabDataArray.Count < 15 Then Continue For

                                DataRow2 = DC3.DT.NewRow
                                ' OrderID takes the order key and CutListID takes the part row
                                ' just stored.
                                DataRow2("OrderID") = CurrentCutListID
                                DataRow2("CutListID") = NewCutListID
                                DataRow2("XLocation") = FabDataArray(0)
                                DataRow2("YLocation") = FabDataArray(1)
                                DataRow2("ZLocation") = FabDataArray(2)
                                DataRow2("FabLocation") = FabDataArray(3).ToString.Trim
                                DataRow2("Tool") = FabDataArray(4)
                                DataRow2("ToolDia") = NullCheckNum(FabDataArray(5), 0)
                                DataRow2("Depth") = Val(FabDataArray(6))
                                DataRow2("MaxDepth") = NullCheckNum(FabDataArray(7), 0)
                                DataRow2("MaterialHeight") = FabDataArray(8)
                                DataRow2("MaterialWidth") = FabDataArray(9)
                                DataRow2("TopIPlane") = FabDataArray(10)
                                DataRow2("FrontIPlane") = NullCheckSingle(FabDataArray(11), 0)
                                DataRow2("FabCode") = FabDataArray(12)
                                DataRow2("ActionDescriptor") = FabDataArray(14)

                                ' Geometry is stored only when there are more than five subfields:
                                ' center X, center Y, width, height, diameter and pattern.
                                FabData = Split(FabDataArray(13), Chr(252))
                                If FabData.Count > 5 Then
                                    DataRow2("CenterX") = FabData(0)
                                    DataRow2("CenterY") = FabData(1)
                                    DataRow2("Width") = FabData(2)
                                    DataRow2("Height") = FabData(3)
                                    ' For FabCode "CL", a diameter more than 0.005 below the tool
                                    ' diameter stops the import. A diameter of 0.25 with tool 0.26
                                    ' gives −0.01 and aborts, while 0.25 with tool 0.254 gives
                                    ' −0.004 and passes.
                                    If FabDataArray(12) = "CL" And Val(FabData(4)) - Val((NullCheckNum(FabDataArray(5), 0))) < -0.005 Then
                                        Dim ErrorText As String = "ERROR: CIRCLE DIAMETER IS SMALLER THAN TOOL DIAMETER ON PART " & DataRow3("NAME") & " AND STICK ID " & DataRow3("STICKID")
                                        OPTMSG(ErrorText, False)

                                        ' On abort the tables are released and the order, its
                                        ' CUTLIST rows and its FabData rows are deleted by
                                        ' OrderID. The merge button is re-enabled and True is
                                        ' returned, the same as on success.
                                        If DC IsNot Nothing Then DC.Dispose() : DC = Nothing
                                        If DC2 IsNot Nothing Then DC2.Dispose() : DC2 = Nothing
                                        If DC3 IsNot Nothing Then DC3.Dispose() : DC3 = Nothing
                                        If DVExtrusions IsNot Nothing Then DVExtrusions.Dispose() : DVExtrusions = Nothing

                                        ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & CurrentCutListID, DataDB)
                                        ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & CurrentCutListID.ToString, DataDB)
                                        ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & CurrentCutListID.ToString, DataDB)
                                        Me.btnMergeList.Enabled = True
                                        frmMain.Cursor = Cursors.Default
                                        Return True

                                    End If
                                    DataRow2("Diameter") = FabData(4)
                                    DataRow2("PatternData") = FabData(5)
                                End If

                                DC3.DT.Rows.Add(DataRow2)
                            Next
                            ' Each line's operations are sent in one update, after the loop has
                            ' added all of them.
                            DC3.UpdateTable()
                        End If
                    End If

                End If

            Next

            DC.Dispose()
            DC = Nothing

            DC2.Dispose()
            DC2 = Nothing

            DC3.Dispose()
            DC3 = Nothing

            DVExtrusions.Dispose()
            DVExtrusions = Nothing

        End If

        ' Sits outside the dialog check, so it also runs after a cancel, with CurrentCutListID
        ' still 0.
        VERIFY_CUTLIST_DATA(CurrentCutListID)

        Return True

ErrorHandler:
        ' Releases whichever tables exist. Rows already written by UpdateTable stay in the
        ' database.
        If DC IsNot Nothing Then DC.Dispose() : DC = Nothing
        If DC2 IsNot Nothing Then DC2.Dispose() : DC2 = Nothing
        If DC3 IsNot Nothing Then DC3.Dispose() : DC3 = Nothing
        If DVExtrusions IsNot Nothing Then DVExtrusions.Dispose() : DVExtrusions = Nothing
        SafelyDisplayError(Err.Description, "")

        Return False
        Resume

    End Function

    ''' <summary>
    ''' Imports one cut-list file as a new order through the merge profile chosen in cboMergeProfiles
    ''' (MergeProfiles: delimiter and header row; MergeProfileDetails: which 1-based field fills
    ''' which CUTLIST column). An empty path opens a file prompt; cancelling returns False. The file
    ''' is moved to MergeBak, the order is named after the file, and the order is sorted into
    ''' batches. Returns False after an error.
    ''' </summary>
    Private Function MergeUsingMergeProfile(Optional ByVal sFilePath As String = "") As Boolean
        On Error GoTo ErrorHandler

        Dim dvProfile As DataView
        Dim dvDetails As DataView
        Dim sFileContents As String
        Dim sLines() As String
        Dim sFields() As String
        Dim sDelimiter As String
        Dim sOrderName As String
        Dim CurrentOrderID As Long
        Dim RowData As DataRow
        Dim i As Integer
        Dim j As Integer
        Dim iField As Integer
        Dim sColumn As String
        Dim sValue As String

        ' The combo text is passed as parameter @p0. A missing profile shows a message and returns
        ' False before any file is opened.
        dvProfile = ParamView("SELECT * FROM MergeProfiles WHERE ProfileName = @p0", DataDB, cboMergeProfiles.Text)
        If dvProfile Is Nothing OrElse dvProfile.Count = 0 Then
            OPTMSG("MERGE PROFILE " & cboMergeProfiles.Text & " NOT FOUND", False)
            Return False
        End If
        ' Each detail row maps a CUTLIST ColumnName to a 1-based ColumnNumber in the file.
        dvDetails = ParamView("SELECT * FROM MergeProfileDetails WHERE MergeProfileID = @p0", DataDB, dvProfile(0)("ID"))

        ' A caller-supplied path skips the prompt.
        If sFilePath = "" Then
            Dim dlgOpen As New System.Windows.Forms.OpenFileDialog()
            dlgOpen.InitialDirectory = MergeLocation
            If dlgOpen.ShowDialog() <> DialogResult.OK Then Return False
            sFilePath = dlgOpen.FileName
        End If
        frmMain.Cursor = Cursors.WaitCursor
        My.Application.DoEvents()
        ' The whole file is read before it is moved away below.
        sFileContents = My.Computer.FileSystem.ReadAllText(sFilePath, System.Text.Encoding.Default)

        ' The order takes the file name without its extension; the file is archived in MergeBak.
        sOrderName = System.IO.Path.GetFileNameWithoutExtension(sFilePath)
        ' An older copy with the same name in MergeBak is deleted first, because File.Move will
        ' not overwrite. The file leaves MergeLocation before any database write, so after a later
        ' error it is found only in MergeBak.
        If Not My.Computer.FileSystem.DirectoryExists(MergeLocation & "\MergeBak\") Then My.Computer.FileSystem.CreateDirectory(MergeLocation & "\MergeBak\")
        If System.IO.File.Exists(MergeLocation & "\MergeBak\" & System.IO.Path.GetFileName(sFilePath)) Then System.IO.File.Delete(MergeLocation & "\MergeBak\" & System.IO.Path.GetFileName(sFilePath))
        System.IO.File.Move(sFilePath, MergeLocation & "\MergeBak\" & System.IO.Path.GetFileName(sFilePath))

        Dim dv As DataView = ParamView("SELECT * FROM Orders WHERE NAME = @p0", DataDB, sOrderName)
        If dv.Count > 0 Then
            If OptYesNo("AN ORDER BY THIS NAME ALREADY EXISTS, WOULD YOU LIKE TO CHANGE THE ORDER NAME?", False, 0) Then
                sOrderName = InputBox("NEW ORDER NAME", "CHANGE ORDER NAME", sOrderName)
            End If
        End If
        dv.Dispose()

        ' Only ORDERS gets the RowUpdated handler, because the CUTLIST keys are never read back in
        ' this method.
        Dim DC As New DataCls("SELECT * FROM ORDERS WHERE PKey = -1", DataDB, True, True, False)
        AddHandler DC.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        Dim DC2 As New DataCls("SELECT * FROM CUTLIST WHERE PKey = -1", DataDB, True, True, False)

        RowData = DC.DT.NewRow
        RowData("NAME") = sOrderName
        RowData("LoadDate") = Now.ToString
        RowData("MACHINE") = 0
        DC.DT.Rows.Add(RowData)
        DC.UpdateTable()
        ' The stored order's PKey becomes the OrderID of every part row.
        CurrentOrderID = NullCheckLong(RowData("PKey"))

        ' A blank profile delimiter falls back to a comma.
        sDelimiter = NullCheckStr(dvProfile(0)("Delimiter")).Trim
        If sDelimiter = "" Then sDelimiter = ","
        sLines = Split(sFileContents, vbCrLf)

        For i = 0 To sLines.Count - 1
            If i = 0 AndAlso NullCheckBool(dvProfile(0)("SkipHeader")) Then Continue For
            If sLines(i).Trim = "" Then Continue For
            sFields = Split(sLines(i), sDelimiter)

            RowData = DC2.DT.NewRow
            ' These preset columns can be overwritten if a profile detail maps the same column
            ' name.
            RowData("OrderID") = CurrentOrderID
            RowData("OrderName") = sOrderName
            RowData("QTY_CUT") = 0
            RowData("QtyUsed") = 0
            ' Square ends unless the file gives the angles, as the default merge does.
            RowData("LeadAngle") = 90
            RowData("TrailAngle") = 90
            For j = 0 To dvDetails.Count - 1
                sColumn = NullCheckStr(dvDetails(j)("ColumnName"))
                ' ColumnNumber "3" gives field index 2. A value of 0, a blank or a non-numeric
                ' value gives -1 and that detail is skipped.
                iField = CInt(Val(NullCheckStr(dvDetails(j)("ColumnNumber")))) - 1
                ' A mapping is ignored when its column name is empty, its field is beyond this
                ' line's fields, or CUTLIST has no such column.
                If sColumn = "" OrElse iField < 0 OrElse iField > sFields.Count - 1 OrElse Not DC2.DT.Columns.Contains(sColumn) Then Continue For
                sValue = sFields(iField).Trim
                ' Values are converted by column type. Integer columns use CInt(Val), so "3.7"
                ' gives 4 and "12 ft" gives 12. Floating columns round to four places, so
                ' "12.34567" gives 12.3457. Text is stored trimmed, and other types are set only
                ' when the value is not blank.
                Select Case Type.GetTypeCode(DC2.DT.Columns(sColumn).DataType)
                    Case TypeCode.String
                        RowData(sColumn) = sValue
                    Case TypeCode.Boolean
                        RowData(sColumn) = NullCheckBool(sValue)
                    Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Byte
                        RowData(sColumn) = CInt(Val(sValue))
                    Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                        RowData(sColumn) = Math.Round(Val(sValue), 4)
                    Case Else
                        If sValue <> "" Then RowData(sColumn) = sValue
                End Select
            Next
            ' Name and finish get the same defaults as the MergeInfo import, applied after
            ' mapping.
            If NullCheckStr(RowData("NAME")).Trim = "" Then RowData("NAME") = "PART"
            If NullCheckStr(RowData("FINISH")).Trim = "" Then RowData("FINISH") = "NONE"
            DC2.DT.Rows.Add(RowData)
        Next
        ' All part rows are inserted in a single update after the loop.
        DC2.UpdateTable()

        ' Batches are formed from the stored parts, so this runs after the cut-list update.
        CALTENIX.SortIntoBatches(CurrentOrderID, True)
        VERIFY_CUTLIST_DATA(CurrentOrderID)

        ' Cursor is reset only after both tables are released.
        DC.Dispose()
        DC2.Dispose()
        frmMain.Cursor = Cursors.Default
        Return True

ErrorHandler:
        ' Resets the cursor and shows the error. By this point the file may already be in MergeBak
        ' and the order row may already exist.
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Return False
    End Function

#End Region

End Class
