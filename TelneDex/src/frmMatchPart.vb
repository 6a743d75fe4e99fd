' Shows up to three die images for the part numbers packed into FabRun.MatchPart, pipe-separated.
' The first slot is always filled. The second and third slots are hidden first and revealed only
' when the split yields enough entries. Each image is read from a DIES folder under the
' application path and named after its part number plus ".jpg". The OK button only closes the
' form.
Imports System.IO

Public Class frmMatchPart

    Private Sub frmMatchPart_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The string converts to a one-character array, so "|" is the only separator; "A|B" gives
        ' two entries, and any entries past the third are never shown.
        Dim aPart() As String = FabRun.MatchPart.Split(CType("|", Char()))


        CenterOnPrimaryScreen(Me)


        ' Slots 2 and 3 start hidden so a single-part value shows just one picture and box.
        picDie2.Visible = False
        picDie3.Visible = False
        txtPartNumber2.Visible = False
        txtPartNumber3.Visible = False

        Dim sPart As String = aPart(0)
        Me.txtPartNumber1.Text = sPart
        Dim Img As Image
        ' A part with no matching .jpg still shows its number, but its picture is cleared.
        If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & sPart & ".jpg") Then
            Dim stream As Stream = File.OpenRead(GetAppPath(True) & "\DIES\" & sPart & ".jpg")
            ' The Finally disposes the stream even if ImageFromStreamCopy throws, so the file is
            ' released before the image is assigned.
            Try
                Img = ImageFromStreamCopy(stream)
                stream.Close()
            Finally
                If stream IsNot Nothing Then DirectCast(stream, IDisposable).Dispose()
            End Try

            Me.picDie1.Image = Img
        Else
            Me.picDie1.Image = Nothing
        End If

        ' Count is the number of split entries, e.g. "A|B" gives 2, which reveals the second slot.
        If aPart.Count > 1 Then
            picDie2.Visible = True
            txtPartNumber2.Visible = True
            sPart = aPart(1)
            Me.txtPartNumber2.Text = sPart
            If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & sPart & ".jpg") Then
                Dim stream As Stream = File.OpenRead(GetAppPath(True) & "\DIES\" & sPart & ".jpg")
                Try
                    Img = ImageFromStreamCopy(stream)
                    stream.Close()
                Finally
                    If stream IsNot Nothing Then DirectCast(stream, IDisposable).Dispose()
                End Try

                Me.picDie2.Image = Img
            Else
                Me.picDie2.Image = Nothing
            End If
            ' Nested inside the second-slot branch, so the third slot is only considered once a
            ' second entry exists.
            If aPart.Count > 2 Then
                picDie3.Visible = True
                txtPartNumber3.Visible = True
                sPart = aPart(2)
                Me.txtPartNumber3.Text = sPart
                If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & sPart & ".jpg") Then
                    Dim stream As Stream = File.OpenRead(GetAppPath(True) & "\DIES\" & sPart & ".jpg")
                    Try
                        Img = ImageFromStreamCopy(stream)
                        stream.Close()
                    Finally
                        If stream IsNot Nothing Then DirectCast(stream, IDisposable).Dispose()
                    End Try
                    Me.picDie3.Image = Img
                Else
                    Me.picDie3.Image = Nothing
                End If
            End If
        End If


    End Sub

    Private Sub btnAffirmative_Click(sender As Object, e As EventArgs) Handles btnAffirmative.Click
        Me.Close()
    End Sub

End Class
