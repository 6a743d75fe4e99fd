''' <summary>
''' Text box that shows a hint (WaterMarkText, in WaterMarkColor) while it is empty and has no focus.
''' Used by the drop-down lists ddPartList and ddColorList as their search box.
''' </summary>
Public Class WaterMarkTextBox
    Inherits TextBox

    Private sWaterMarkText As String = ""
    Private clrWaterMark As Color = Color.Gray

    Public Property WaterMarkText() As String
        Get
            Return sWaterMarkText
        End Get
        Set(ByVal value As String)
            sWaterMarkText = value
            Invalidate()
        End Set
    End Property

    Public Property WaterMarkColor() As Color
        Get
            Return clrWaterMark
        End Get
        Set(ByVal value As Color)
            clrWaterMark = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' WM_PAINT: the hint is drawn over the empty box after the box has painted itself.
        If m.Msg = &HF AndAlso Me.TextLength = 0 AndAlso Not Me.Focused AndAlso sWaterMarkText <> "" Then
            Using g As Graphics = Me.CreateGraphics()
                TextRenderer.DrawText(g, sWaterMarkText, Me.Font, Me.ClientRectangle, clrWaterMark, Me.BackColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub
End Class
