' Shows the state of up to 24 digital inputs as button colours, lets the user flip each of 32
' outputs by clicking a button, and starts or stops one drill motor. Every output handler follows
' one pattern. It skips the click when Demo is set, inverts the cached bit in Output_Array, sends
' the new value with Yas1.Yas_WriteOutput at the same index, and then calls Wait(0.01).
' update_inputs only reads INPUT_DIR and repaints buttons; it fetches no values itself. Each
' method traps errors with On Error, reports Err.Description through SafelyDisplayError, and
' exits.
Imports System.IO.Ports
Imports System.ComponentModel
Imports YaskawaControls
Partial Public Class ctlIOTesting1400
    Inherits BaseUC

#Region "Fields"
#End Region


#Region "methods"

    ''' <summary>
    ''' Repaints btnINPUT1 to btnINPUT24 from INPUT_DIR: index n drives button n+1, green when True
    ''' and dim grey when False. Only indices 0 to 23 have a case, so if Max_Inputs exceeds 24 the
    ''' extra indices match nothing and are skipped. If Max_Inputs is 0 or less, the loop body never
    ''' runs and no button changes. The colours are only as current as INPUT_DIR is when this runs.
    ''' </summary>
    Private Sub update_inputs()

        ' Any runtime error, such as INPUT_DIR holding fewer than Max_Inputs elements, jumps to
        ' Err_. Buttons already repainted keep their new colour and later ones keep their old
        ' colour.
        On Error GoTo Err_

        Dim n As Integer
        For n = 0 To Max_Inputs - 1
            ' Example: n = 5 lands in Case 5, tests INPUT_DIR(5) and colours btnINPUT6, so the
            ' button number is always one above the array index.
            Select Case n
                Case 0
                    If INPUT_DIR(n) Then
                        btnINPUT1.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT1.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 1
                    If INPUT_DIR(n) Then
                        btnINPUT2.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT2.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 2
                    If INPUT_DIR(n) Then
                        btnINPUT3.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT3.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 3
                    If INPUT_DIR(n) Then
                        btnINPUT4.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT4.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 4
                    If INPUT_DIR(n) Then
                        btnINPUT5.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT5.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 5
                    If INPUT_DIR(n) Then
                        btnINPUT6.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT6.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 6
                    If INPUT_DIR(n) Then
                        btnINPUT7.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT7.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 7
                    If INPUT_DIR(n) Then
                        btnINPUT8.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT8.BackColor = System.Drawing.Color.DimGray
                    End If

                Case 8
                    If INPUT_DIR(n) Then
                        btnINPUT9.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT9.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 9
                    If INPUT_DIR(n) Then
                        btnINPUT10.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT10.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 10
                    If INPUT_DIR(n) Then
                        btnINPUT11.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT11.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 11
                    If INPUT_DIR(n) Then
                        btnINPUT12.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT12.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 12
                    If INPUT_DIR(n) Then
                        btnINPUT13.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT13.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 13
                    If INPUT_DIR(n) Then
                        btnINPUT14.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT14.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 14
                    If INPUT_DIR(n) Then
                        btnINPUT15.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT15.BackColor = System.Drawing.Color.DimGray
                    End If
                Case 15
                    If INPUT_DIR(n) Then
                        btnINPUT16.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT16.BackColor = System.Drawing.Color.DimGray
                    End If

                Case 16
                    If INPUT_DIR(n) Then
                        btnINPUT17.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT17.BackColor = System.Drawing.Color.DimGray
                    End If

                Case 17
                    If INPUT_DIR(n) Then
                        btnINPUT18.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT18.BackColor = System.Drawing.Color.DimGray
                    End If

                Case 18
                    If INPUT_DIR(n) Then
                        btnINPUT19.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT19.BackColor = System.Drawing.Color.DimGray
                    End If

                Case 19
                    If INPUT_DIR(n) Then
                        btnINPUT20.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT20.BackColor = System.Drawing.Color.DimGray
                    End If

                Case 20
                    If INPUT_DIR(n) Then
                        btnINPUT21.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT21.BackColor = System.Drawing.Color.DimGray
                    End If

                Case 21
                    If INPUT_DIR(n) Then
                        btnINPUT22.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT22.BackColor = System.Drawing.Color.DimGray
                    End If

                Case 22
                    If INPUT_DIR(n) Then
                        btnINPUT23.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT23.BackColor = System.Drawing.Color.DimGray
                    End If

                Case 23
                    If INPUT_DIR(n) Then
                        btnINPUT24.BackColor = System.Drawing.Color.Green
                    Else
                        btnINPUT24.BackColor = System.Drawing.Color.DimGray
                    End If
            End Select
        Next

        ' Normal exit; without it, control would run on into Err_ and call SafelyDisplayError even
        ' when nothing failed.
        Exit Sub

        Err_:
        ' Err.Description carries the text of the trapped error; the second argument is passed
        ' empty here, as in every method of this file.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' The Handles clause decides the wiring, not the method name: this handler serves btnOUTPUT1
    ''' and drives output index 0. The button's colour is never changed here, so it does not reflect
    ''' the output state.
    ''' </summary>
    Private Sub btnVclampFabIn_Click(ByVal sender As System.Object,
                    ByVal e As System.EventArgs) Handles btnOUTPUT1.Click

        On Error GoTo Err_

        ' In demo mode the click is ignored entirely: Output_Array is not flipped and nothing is
        ' written, so the cached state stays as it was.
        If Demo Then Exit Sub

        ' The cached bit is inverted before the write, so a click always requests the opposite of
        ' what was last commanded, e.g. False becomes True and True is sent. If Yas_WriteOutput
        ' raises, the array keeps the inverted value while the handler goes to Err_.
        Output_Array(0) = Not Output_Array(0)
        Yas1.Yas_WriteOutput(0, Output_Array(0))
        ' Wait(0.01) is reached only after a write that returned without error; an error in the
        ' write skips it.
        Wait(0.01)

        Exit Sub

        ' Errors from the toggle or the write are reported once and the handler returns without
        ' retrying.
        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Serves btnOUTPUT2 and toggles index 1, one below the button number, as in every output
    ''' handler here.
    ''' </summary>
    Private Sub btnVclampFabOut_Click(ByVal sender As System.Object,
                    ByVal e As System.EventArgs) Handles btnOUTPUT2.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(1) = Not Output_Array(1)
        Yas1.Yas_WriteOutput(1, Output_Array(1))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT3 toggles Output_Array(2) and writes that same index.
    ''' </summary>
    Private Sub btnVclampSaw_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles btnOUTPUT3.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(2) = Not Output_Array(2)
        Yas1.Yas_WriteOutput(2, Output_Array(2))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Bound to btnOUTPUT4; flips and sends index 3.
    ''' </summary>
    Private Sub btnHclampFabIn_Click(ByVal sender As System.Object,
                    ByVal e As System.EventArgs) Handles btnOUTPUT4.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(3) = Not Output_Array(3)
        Yas1.Yas_WriteOutput(3, Output_Array(3))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT5 toggles index 4; two quick clicks send opposite values, each followed by
    ''' Wait(0.01).
    ''' </summary>
    Private Sub btnHclampFabOut_Click(ByVal sender As System.Object,
                    ByVal e As System.EventArgs) Handles btnOUTPUT5.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(4) = Not Output_Array(4)
        Yas1.Yas_WriteOutput(4, Output_Array(4))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT6 drives index 5; while Demo is set the next real click toggles from the unchanged
    ''' cached value.
    ''' </summary>
    Private Sub btnHclampSawIn_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles btnOUTPUT6.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(5) = Not Output_Array(5)
        Yas1.Yas_WriteOutput(5, Output_Array(5))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT7 toggles and writes index 6.
    ''' </summary>
    Private Sub btnHclampSawOut_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles btnOUTPUT7.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(6) = Not Output_Array(6)
        Yas1.Yas_WriteOutput(6, Output_Array(6))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT8 handles index 7.
    ''' </summary>
    Private Sub btnBlowoff_Click(ByVal sender As System.Object,
                          ByVal e As System.EventArgs) Handles btnOUTPUT8.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(7) = Not Output_Array(7)
        Yas1.Yas_WriteOutput(7, Output_Array(7))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT9 toggles index 8; in each handler the array index and the index passed to
    ''' Yas_WriteOutput are the same literal.
    ''' </summary>
    Private Sub btnOilSaw_Click(ByVal sender As System.Object,
                         ByVal e As System.EventArgs) Handles btnOUTPUT9.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(8) = Not Output_Array(8)
        Yas1.Yas_WriteOutput(8, Output_Array(8))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT10 maps to index 9.
    ''' </summary>
    Private Sub btnOilTop_Click(ByVal sender As System.Object,
                  ByVal e As System.EventArgs) Handles btnOUTPUT10.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(9) = Not Output_Array(9)
        Yas1.Yas_WriteOutput(9, Output_Array(9))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT11 maps to index 10; Output_Array needs at least 11 elements or the toggle raises
    ''' and goes to Err_.
    ''' </summary>
    Private Sub btnOilFront_Click(ByVal sender As System.Object,
                            ByVal e As System.EventArgs) Handles btnOUTPUT11.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(10) = Not Output_Array(10)
        Yas1.Yas_WriteOutput(10, Output_Array(10))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT12 toggles index 11.
    ''' </summary>
    Private Sub btnOilBottom_Click(ByVal sender As System.Object,
                             ByVal e As System.EventArgs) Handles btnOUTPUT12.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(11) = Not Output_Array(11)
        Yas1.Yas_WriteOutput(11, Output_Array(11))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT13 toggles index 12.
    ''' </summary>
    Private Sub btnPlunger_Click(ByVal sender As System.Object,
                             ByVal e As System.EventArgs) Handles btnOUTPUT13.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(12) = Not Output_Array(12)
        Yas1.Yas_WriteOutput(12, Output_Array(12))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT14 toggles index 13; from the next handler on, method names match their button
    ''' names.
    ''' </summary>
    Private Sub btnConveyorLift_Click(ByVal sender As System.Object,
                     ByVal e As System.EventArgs) Handles btnOUTPUT14.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(13) = Not Output_Array(13)
        Yas1.Yas_WriteOutput(13, Output_Array(13))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT15 toggles index 14.
    ''' </summary>
    Private Sub btnOUTPUT15_Click(ByVal sender As System.Object,
                         ByVal e As System.EventArgs) Handles btnOUTPUT15.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(14) = Not Output_Array(14)
        Yas1.Yas_WriteOutput(14, Output_Array(14))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT16 toggles index 15.
    ''' </summary>
    Private Sub btnOUTPUT16_Click(ByVal sender As System.Object,
                             ByVal e As System.EventArgs) Handles btnOUTPUT16.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(15) = Not Output_Array(15)
        Yas1.Yas_WriteOutput(15, Output_Array(15))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT17 toggles index 16.
    ''' </summary>
    Private Sub btnOUTPUT17_Click(ByVal sender As System.Object,
                     ByVal e As System.EventArgs) Handles btnOUTPUT17.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(16) = Not Output_Array(16)
        Yas1.Yas_WriteOutput(16, Output_Array(16))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT18 toggles index 17.
    ''' </summary>
    Private Sub btnOUTPUT18_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT18.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(17) = Not Output_Array(17)
        Yas1.Yas_WriteOutput(17, Output_Array(17))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT19 toggles index 18.
    ''' </summary>
    Private Sub btnOUTPUT19_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT19.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(18) = Not Output_Array(18)
        Yas1.Yas_WriteOutput(18, Output_Array(18))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT20 toggles index 19.
    ''' </summary>
    Private Sub btnOUTPUT20_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT20.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(19) = Not Output_Array(19)
        Yas1.Yas_WriteOutput(19, Output_Array(19))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT21 toggles index 20.
    ''' </summary>
    Private Sub btnOUTPUT21_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT21.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(20) = Not Output_Array(20)
        Yas1.Yas_WriteOutput(20, Output_Array(20))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' btnOUTPUT22 toggles index 21.
    ''' </summary>
    Private Sub btnOUTPUT22_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT22.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(21) = Not Output_Array(21)
        Yas1.Yas_WriteOutput(21, Output_Array(21))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT23 toggles index 22.
    ''' </summary>
    Private Sub btnOUTPUT23_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT23.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(22) = Not Output_Array(22)
        Yas1.Yas_WriteOutput(22, Output_Array(22))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' btnOUTPUT24 toggles index 23, the highest index that also has an input button in
    ''' update_inputs.
    ''' </summary>
    Private Sub btnOUTPUT24_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT24.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(23) = Not Output_Array(23)
        Yas1.Yas_WriteOutput(23, Output_Array(23))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT25 toggles index 24; Output_Array needs at least 25 elements here.
    ''' </summary>
    Private Sub btnOUTPUT25_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT25.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(24) = Not Output_Array(24)
        Yas1.Yas_WriteOutput(24, Output_Array(24))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT26 toggles index 25.
    ''' </summary>
    Private Sub btnOUTPUT26_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT26.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(25) = Not Output_Array(25)
        Yas1.Yas_WriteOutput(25, Output_Array(25))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT27 toggles index 26.
    ''' </summary>
    Private Sub btnOUTPUT27_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT27.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(26) = Not Output_Array(26)
        Yas1.Yas_WriteOutput(26, Output_Array(26))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT28 toggles index 27.
    ''' </summary>
    Private Sub btnOUTPUT28_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT28.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(27) = Not Output_Array(27)
        Yas1.Yas_WriteOutput(27, Output_Array(27))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT29 toggles index 28.
    ''' </summary>
    Private Sub btnOUTPUT29_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT29.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(28) = Not Output_Array(28)
        Yas1.Yas_WriteOutput(28, Output_Array(28))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT30 toggles index 29.
    ''' </summary>
    Private Sub btnOUTPUT30_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT30.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(29) = Not Output_Array(29)
        Yas1.Yas_WriteOutput(29, Output_Array(29))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT31 toggles index 30.
    ''' </summary>
    Private Sub btnOUTPUT31_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT31.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(30) = Not Output_Array(30)
        Yas1.Yas_WriteOutput(30, Output_Array(30))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' btnOUTPUT32 toggles index 31, so Output_Array must hold at least 32 elements for every
    ''' output button to work.
    ''' </summary>
    Private Sub btnOUTPUT32_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles btnOUTPUT32.Click

        On Error GoTo Err_

        If Demo Then Exit Sub

        Output_Array(31) = Not Output_Array(31)
        Yas1.Yas_WriteOutput(31, Output_Array(31))
        Wait(0.01)

        Exit Sub

        Err_:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' RhinoVersion picks one of two paths. For RV.v214 and RV.v645, the click toggles SAW_MOTOR2
    ''' based on its read velocity; otherwise it toggles drill 1 using the D1on flag and the text
    ''' box. In both paths a click while running stops, and a click while stopped starts with the
    ''' number in txtTopDrill.
    ''' </summary>
    Private Sub btnTopDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopDrill.Click
        'This button turns the top drill on and off:
        Dim nFWD_SPeed As Integer
        On Error GoTo Err_

        ' Both listed versions take the same path, because the Select Case has only Case Else, so
        ' the divide by 23 applies to each.
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            Select Case RhinoVersion
                Case Else
                    ' Example: "460" gives 460 / 23 = 20, so the jog speed is 20, while "11" gives
                    ' about 0.48, which CInt rounds to 0, so nothing starts. CInt rounds halves to
                    ' even, so "11.5" (exactly 0.5) gives 0 and "34.5" (1.5) gives 2. Val reads
                    ' leading digits only, so "460x" still gives 460, and empty text gives 0. A
                    ' result too big for Integer raises and goes to Err_.
                    nFWD_SPeed = CInt(Val(txtTopDrill.Text) / 23)
            End Select

            'This button turns top drill forward at High speed. the drill plunges:
            If Yas1.YasReadVelocity(SAW_MOTOR2) > 1 Then
                ' Reached only when the velocity reading is above 1, so this click stops the motor
                ' whatever txtTopDrill holds. A reading of 1 or less, negatives included, goes on
                ' to the start path. The jog is set to 0 before the trigger is released.
                Yas1.SMJog(SAW_MOTOR2, 0, 0) 'Stop the motor
                Yas1.YasTriggerJog(SAW_MOTOR2, False)
                btnTopDrill.BackColor = System.Drawing.Color.DimGray
                ' Returning here keeps the start code below from running in the same click.
                Exit Sub
            End If

            ' A speed of 0 or less releases the jog trigger and leaves without starting the motor.
            If nFWD_SPeed < 1 Then
                Yas1.YasTriggerJog(SAW_MOTOR2, False)
                Exit Sub
            End If
            ' The button turns green after this call returns.
            Yas1.SMJog(SAW_MOTOR2, nFWD_SPeed, 0)

            ' The start path calls only SMJog; YasTriggerJog appears here only with False, on the
            ' stop and zero-speed paths. If SMJog raises, control goes to Err_ and the button
            ' keeps its previous colour.
            btnTopDrill.BackColor = System.Drawing.Color.Green
        Else 'Old kuka version
            ' When the drill is marked on, the box is overwritten so the test below turns it off;
            ' the speed typed earlier is lost and must be retyped before the next start.
            If D1on = True Then txtTopDrill.Text = "0" 'This zeros it
            ' Any text Val reads as 0, including an empty box or "0.0", means off. Other text
            ' sets D1on, and Drill_ON is called with whatever Val reads from it.
            If Val(txtTopDrill.Text) = 0 Then D1on = False Else D1on = True
            ' If Drill_ON raises, the button stays LimeGreen and D1on stays True, since Err_
            ' undoes neither.
            btnTopDrill.BackColor = System.Drawing.Color.LimeGreen

            If D1on = True Then
                ' Example: with D1on False and the box holding "1500", D1on becomes True and
                ' Drill_ON(1, 1500, True, False) is called. A negative entry such as "-5" is also
                ' nonzero and is passed as -5.
                Yas1.Drill_ON(1, CSng(Val(txtTopDrill.Text)), True, False)
                btnTopDrill.BackColor = System.Drawing.Color.LimeGreen
            Else
                ' A click made while D1on was True always lands here, because the box was just
                ' forced to "0".
                Yas1.Drill_OFF(1)
                btnTopDrill.BackColor = System.Drawing.Color.Gray
            End If

        End If
        ' Normal exit so the error block runs only after a trapped error.
        Exit Sub

        Err_:
        ' Any error in either path is reported here, and state set before the failure, such as
        ' D1on or a button colour, is not undone.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


#End Region


End Class
