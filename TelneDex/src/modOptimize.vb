Option Strict Off
Option Explicit On
Imports C1.C1Excel
Imports System.Math
Partial Module modOptimize

	Private Sub PRE_SORT_WINOPT()

        Dim i As Integer
		Dim iNextLineNum As Integer
		Dim WinOPT() As String
		Dim tmpstr As String
		Dim OptNum As Integer
		Dim J As Integer
		Dim num As Integer
		
		' Holds at most 5001 lines, counting the header and the marker.
		ReDim WinOPT(5000)

TryAgain:
        If Dir(My.Application.Info.DirectoryPath & "\winopt.cut") = "" Then
            FileCopy(My.Application.Info.DirectoryPath & "\canopt.cut", My.Application.Info.DirectoryPath & "\WinOPT.cut")
            Wait((0.1))

            Application.DoEvents()

            GoTo TryAgain
        End If

        iNextLineNum = 0

        FileClose()

        i = FreeFile()

        FileOpen(i, My.Application.Info.DirectoryPath & "\winopt.cut", OpenMode.Input)


        WinOPT(iNextLineNum) = LineInput(i)

        OptNum = NullCheckLong(WinOPT(iNextLineNum))

        If OptNum = 0 Then
            FileClose(i)
            Exit Sub
        End If

        Do
            'read the lines up to the end marker
            iNextLineNum = iNextLineNum + 1
            WinOPT(iNextLineNum) = LineInput(i)
            ' Stops at the first line containing either marker, and that line is kept as the last
            ' entry. Without a marker, LineInput fails at end of file.
            If InStr(1, WinOPT(iNextLineNum), "END OF RUN") Or InStr(1, WinOPT(iNextLineNum), "OUT OF STOCK") Then Exit Do
        Loop

        'close file winopt.cut
        FileClose(i)

        'sort the lines with a bubble sort on the barrel fields
        If Not Drops_First Then

            '1st sort is done with the left barrel matching
            For num = 1 To 2
                For J = 2 To iNextLineNum - 1
                    'Compare the left barrel of one string to the left barrel of other strings
                    If (Val(TEXTRACT(WinOPT(J), 2, "\")) > Val(TEXTRACT(WinOPT(J - 1), 2, "\"))) Then
                        'swap string
                        tmpstr = WinOPT(J)
                        WinOPT(J) = WinOPT(J - 1)
                        WinOPT(J - 1) = tmpstr
                        ' Resetting J makes Next J resume at 3, restarting the scan near the front
                        ' after each swap.
                        J = 2
                    End If
                Next J
            Next num

            '2nd sort is done with the right barrel matching
            For num = 1 To 2
                ' This pass runs last, so field 1 is the main key. It swaps only on a strict
                ' difference, so lines with equal field 1 keep their field-2 order.
                For J = 2 To iNextLineNum - 1
                    'Compare the right barrel of one string to the right barrel of other strings
                    If (Val(TEXTRACT(WinOPT(J), 1, "\")) > Val(TEXTRACT(WinOPT(J - 1), 1, "\"))) Then
                        'swap string
                        tmpstr = WinOPT(J)
                        WinOPT(J) = WinOPT(J - 1)
                        WinOPT(J - 1) = tmpstr
                        J = 2
                    End If
                Next J
            Next num
        Else
            ' Same two passes with <, giving ascending order.
            For num = 1 To 2
                For J = 2 To iNextLineNum - 1
                    'Compare the left barrel of one string to the left barrel of other strings
                    If (Val(TEXTRACT(WinOPT(J), 2, "\")) < Val(TEXTRACT(WinOPT(J - 1), 2, "\"))) Then
                        'swap string
                        tmpstr = WinOPT(J)
                        WinOPT(J) = WinOPT(J - 1)
                        WinOPT(J - 1) = tmpstr
                        J = 2
                    End If
                Next J
            Next num

            '2nd sort is done with the right barrel matching
            For num = 1 To 2
                For J = 2 To iNextLineNum - 1
                    'Compare the right barrel of one string to the right barrel of other strings
                    If (Val(TEXTRACT(WinOPT(J), 1, "\")) < Val(TEXTRACT(WinOPT(J - 1), 1, "\"))) Then
                        'swap string
                        tmpstr = WinOPT(J)
                        WinOPT(J) = WinOPT(J - 1)
                        WinOPT(J - 1) = tmpstr
                        J = 2
                    End If
                Next J
            Next num
        End If

        'write the sorted lines back to winopt.cut
        i = FreeFile()

        FileOpen(i, My.Application.Info.DirectoryPath & "\winopt.cut", OpenMode.Output)

        ' Lines after the marker in the original file are not written back.
        For J = 0 To iNextLineNum
            PrintLine(i, WinOPT(J))
        Next J

        'close file winopt.cut
        FileClose(i)

        Application.DoEvents()


    End Sub


End Module
