Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ServiceModel
Imports System.Xml.Linq

Partial Module CALTENIX
	
	Public Sub VERIFY_CUTLIST_DATA(ByVal iOrderID As Long)
		On Error GoTo ErrHandler
		
		' ****************************************************************************
		' This procedure cleans up the Cutlist table data to fix problems caused by
		' earlier versions of the RFIS.NET cutlist and NamedUnit routines.
		' It is used as retrofit when re-processing early fiberglass orders.
		' *****************************************************************************
				
		Dim i, m, j, k, Inx, RecCnt, LowerInx As Integer
		Dim tmpStr, sSql As String
		Dim GLetter As Integer
		Dim X As Integer
		Dim Temp, Startcode, UnitBatch As String
		Dim Column1, Column2, Column3 As String
		Dim UnitNameAr(), UnitFinishAr(), BatchCodeAr(), CorrectedBatch() As String
		Dim rs, drs As DataView
		Dim TempAr(), TempCA(), Tempa(), BatchAr(), UnitBatchAr() As String
		Dim BatComp, Ctr, CtrLimit As Integer
		Dim Dupe, Change As Boolean
		
		sSql = "SELECT DISTINCT Name, Finish FROM CUTLIST " & "WHERE OrderID = " & iOrderID
		drs = GetDataView(sSql, DataDB, "", True)
		RecCnt = drs.Count
		ReDim UnitNameAr(RecCnt)
		ReDim UnitFinishAr(RecCnt)
		For m = 0 To drs.Count - 1
			UnitNameAr(m + 1) = NullCheckStr(drs(m)("Name"))
			UnitFinishAr(m + 1) = NullCheckStr(drs(m)("Finish"))
		Next 
		drs.Dispose()
		drs = Nothing
		
		
		For Inx = 1 To RecCnt
			' get all the distinct batch codes for each unit
			sSql = "SELECT DISTINCT Batch FROM CUTLIST " & "WHERE (OrderID = " & iOrderID & ") AND (Name = '" & Replace(UnitNameAr(Inx), "'", "''") & "') AND (Finish = '" & Replace(UnitFinishAr(Inx), "'", "''") & "')"
			rs = GetDataView(sSql, DataDB, "", True)
			LowerInx = rs.Count
			ReDim BatchCodeAr(LowerInx)
			m = 1
			For i = 0 To rs.Count - 1
				BatchCodeAr(m) = NullCheckStr(rs(i)("Batch"))
				Ctr = 0
				' Count the non-empty backtick fields (at most three) and prefix the count, e.g.
				' "A``C" becomes "2 A``C", so the sort can rank codes by how many fields they
				' fill.
				If TEXTRACT(BatchCodeAr(m), 1, "`") <> "" Then Ctr = Ctr + 1
				If TEXTRACT(BatchCodeAr(m), 2, "`") <> "" Then Ctr = Ctr + 1
				If TEXTRACT(BatchCodeAr(m), 3, "`") <> "" Then Ctr = Ctr + 1
				BatchCodeAr(m) = CStr(Ctr) & " " & BatchCodeAr(m)
				m = m + 1
			Next 
			rs.Dispose()
			rs = Nothing
			
			' sort the batch codes in descending order
			For k = LowerInx - 1 To 1 Step -1
				For m = 1 To k
					' Compares only the one-digit count prefix, so codes with more filled fields
					' come first and start the groups.
					If Val(Left(BatchCodeAr(m), 1)) < Val(Left(BatchCodeAr(m + 1), 1)) Then
						tmpStr = BatchCodeAr(m)
						BatchCodeAr(m) = BatchCodeAr(m + 1)
						BatchCodeAr(m + 1) = tmpStr
					End If
				Next 
			Next
			For m = 1 To LowerInx
				' Strips the two-character count prefix ("2 ") added above.
				BatchCodeAr(m) = Right(BatchCodeAr(m), Len(BatchCodeAr(m)) - 2)
			Next 
			ReDim CorrectedBatch(LowerInx + 1)
			ReDim UnitBatchAr(LowerInx + 1)
			' Chr(65) is "A"; each pass of the loop below moves to the next letter.
			GLetter = 65
			UnitBatchAr(1) = Chr(GLetter)
			X = 1
			m = 1
			Do 
				Column1 = TEXTRACT(BatchCodeAr(m), 1, "`")
				Column2 = TEXTRACT(BatchCodeAr(m), 2, "`")
				Column3 = TEXTRACT(BatchCodeAr(m), 3, "`")
				CorrectedBatch(X) = BatchCodeAr(m)
				UnitBatchAr(X) = Chr(GLetter)
				X = X + 1
				
				' always clear the current array item after processing it
				BatchCodeAr(m) = ""
				
				' search through the array for other combinations that contain
				' one or more characters of the current batch
				m = 0
				Change = False
				For i = 1 To LowerInx
					If BatchCodeAr(i) <> "" Then
						Temp = TEXTRACT(BatchCodeAr(i), 1, "`")
						' An empty field on either side matches anything. For "A`B`", "A``C" and
						' "`D`", "A``C" joins group A and "`D`" (D against B) starts group B.
						If Temp = "" Or Column1 = "" Or Temp = Column1 Then
							Temp = TEXTRACT(BatchCodeAr(i), 2, "`")
							If Temp = "" Or Column2 = "" Or Temp = Column2 Then
								Temp = TEXTRACT(BatchCodeAr(i), 3, "`")
								If Temp = "" Or Column3 = "" Or Temp = Column3 Then
									' if here then there are no conflicts
									CorrectedBatch(X) = BatchCodeAr(i)
									UnitBatchAr(X) = Chr(GLetter)
									X = X + 1
									' Fill the group's empty fields from the merged code, so later
									' codes must also agree with them.
									If Column1 = "" Then Column1 = TEXTRACT(BatchCodeAr(i), 1, "`")
									If Column2 = "" Then Column2 = TEXTRACT(BatchCodeAr(i), 2, "`")
									If Column3 = "" Then Column3 = TEXTRACT(BatchCodeAr(i), 3, "`")
									BatchCodeAr(i) = ""
								Else
									Change = True
									If m = 0 Then
										m = i
									End If
								End If
							Else
								Change = True
								If m = 0 Then
									m = i
								End If
							End If
						Else
							Change = True
							If m = 0 Then
								m = i
							End If
						End If
					End If
				Next 
				GLetter = GLetter + 1
			Loop While Change
			
			' Each old batch code's rows are first moved to a temporary value, so a later UPDATE
			' cannot match rows already rewritten by an earlier one.
			For m = 1 To LowerInx
				SyncLock SyncObjectExecuteSQL
					Dim cmdTemp As New SqlClient.SqlCommand("UPDATE CUTLIST SET Batch = @Temp WHERE (OrderID = @OrderID) AND (Name = @Name) AND (Finish = @Finish) AND (Batch = @Batch)", DataDB)
					cmdTemp.Parameters.AddWithValue("@Temp", Chr(1) & CStr(m))
					cmdTemp.Parameters.AddWithValue("@OrderID", iOrderID)
					cmdTemp.Parameters.AddWithValue("@Name", UnitNameAr(Inx))
					cmdTemp.Parameters.AddWithValue("@Finish", UnitFinishAr(Inx))
					cmdTemp.Parameters.AddWithValue("@Batch", CorrectedBatch(m))
					cmdTemp.ExecuteNonQuery()
					cmdTemp.Dispose()
				End SyncLock
			Next
			' Custom window orders get the code's position number instead of its group letter.
			For m = 1 To LowerInx
				If (Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("PELLA")) And FabRun.IsCustom = True Then
					sSql = "UPDATE CUTLIST SET Batch = '" & CStr(m) & "' WHERE (OrderID = " & iOrderID.ToString & ") AND (Name = '" & Replace(UnitNameAr(Inx), "'", "''") & "') AND (Finish = '" & Replace(UnitFinishAr(Inx), "'", "''") & "') AND (Batch = '" & Chr(1) & CStr(m) & "')"
				Else
					sSql = "UPDATE CUTLIST SET Batch = '" & UnitBatchAr(m) & "' WHERE (OrderID = " & iOrderID.ToString & ") AND (Name = '" & Replace(UnitNameAr(Inx), "'", "''") & "') AND (Finish = '" & Replace(UnitFinishAr(Inx), "'", "''") & "') AND (Batch = '" & Chr(1) & CStr(m) & "')"
				End If
				ExecuteSQL(sSql, DataDB)
			Next 
		Next 
		
		If drs IsNot Nothing Then drs.Dispose()
		drs = Nothing
CleanUp: 
		Exit Sub
		
ErrHandler: 
		SafelyDisplayError(Err.Description, "")
		Resume CleanUp
	End Sub
	
End Module
