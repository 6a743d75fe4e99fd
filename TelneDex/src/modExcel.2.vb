''' <summary>
''' When the AutoExport setting is neither "None" nor "Every Job", one background thread running
''' AutoExportFabLog is started, and repeat calls do nothing once it exists.
''' </summary>
Module modExcel

    Public tAutoExport As Threading.Thread

    Public Sub StartAutoExportThread()

        If AutoExport <> "None" And AutoExport <> "Every Job" Then
            If tAutoExport Is Nothing Then
                tAutoExport = New Threading.Thread(AddressOf AutoExportFabLog)
                tAutoExport.Name = "Auto Export"
                tAutoExport.IsBackground = True
                tAutoExport.Start()
            End If
        End If

    End Sub

End Module
