' Borderless dropdown form whose key handler flags Enter or Tab and lets Tab close it, with a
' helper that bracket-escapes [, ], % and * and doubles quotes in filter text.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Public Class ddPartList
    Inherits DropDownForm

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BorderStyle = Windows.Forms.BorderStyle.None

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub ddPartList_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                bUsedEnterKey = True
            ' Tab sets the same flag as Enter, then is marked handled and closes the dropdown with
            ' True.
            Case Keys.Tab
                bUsedEnterKey = True
                e.Handled = True
                CloseDropDown(True)

        End Select

    End Sub
    Public Function CheckValue(value As String) As String

        Dim strRange1 As String = Nothing
        Dim strRange2 As String = Nothing

        ' Scanning stops at the second unused code point. The earlier one stands in for "]" and
        ' the later one for "[".
        For i As Integer = 0 To 255
            If value.IndexOf(ChrW(i)) < 0 Then
                strRange1 = strRange2
                strRange2 = New String(ChrW(i), 1)
                If strRange1 IsNot Nothing Then
                    Exit For
                End If
            End If
        Next

        If strRange1 IsNot Nothing Then

            Dim g As String = Nothing
            ' Escaping through placeholders matters here. Replacing "[" directly would put a "]"
            ' into the result that the next Replace would escape again.
            g = value.Replace("[", strRange2).Replace("]", strRange1).Replace(strRange2, "[[]").Replace(strRange1, "[]]")

            g = g.Replace("'", "''")
            ' Single quotes become two quotes, so "O'Neil" gives "O''Neil". The % and * characters
            ' are wrapped in brackets.
            g = g.Replace("%", "[%]").Replace("*", "[*]")

            Return g
        Else
            Return ""
        End If

    End Function
End Class
