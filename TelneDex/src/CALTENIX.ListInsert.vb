' Writes CC8_ into the NNth C_-separated field of LST_, replacing that field's old text.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module CALTENIX


	Public Sub INSERT(ByRef CC8_ As String, ByRef LST_ As String, NN As Integer, C_ As String)
		Dim PP As Integer
		Dim QQ, RR As Integer
		On Error GoTo ErrHandler
		
		'. PLACE CC8_ AS THE NNth STRING INTO LST_ SEPARATED BY CHAR "C_"
5400:	If Len(LST_) = 0 And Len(CC8_) = 0 Or Len(C_) = 0 Or NN = 0 Then Exit Sub
		' Each pass appends one separator to LST_ until the second search returns a position of at
		' least 1.
		Do 
5430:		QQ = Len(C_)
			K3 = Len(CC8_) + QQ
			RR = VB_FIND_EQ(LST_, - 1, - 1, C_, 1, NN - 1)
5431:		K2 = VB_FIND_EQ(LST_, - 1, - 1, C_, 1, NN)
			If K2 < 1 Then
				K2 = InStrRev(LST_, C_)
				LST_ = LST_ & C_
			Else
				Exit Do
			End If
		Loop 
5490:	PP = QQ
		' With no earlier separator, the field starts at position 1.
		If RR = 0 Then PP = 1
		If Not RR + PP > K2 - 2 + QQ Then
			
			LST_ = lef_(LST_, RR + PP - 1) & rit_(LST_, Len(LST_) - (K2 + QQ - (RR + PP) + RR + PP - 1 -1))
		End If
5520:	LST_ = lef_(LST_, RR + PP - 1) & CC8_ & rit_(LST_, Len(LST_) - (RR + PP - 1))
		
5538:	Exit Sub
ErrHandler: 
		' Reports the error text; any change already made to LST_ stays.
		SafelyDisplayError(Err.Description, "")
		Exit Sub
		Resume
	End Sub
	
End Module
