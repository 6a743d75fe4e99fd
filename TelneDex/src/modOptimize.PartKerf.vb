' Reads one part's extrusion row by name and copies its dimensions, offsets, oil flag, miter feed
' and kerf addition into shared module settings for later optimizing.
Imports System.Data.SqlClient

Partial Module modOptimize


#Region "PREPROCESS"

    Public Sub set_part_kerf(ByVal Part_name As String)

        On Error GoTo db_error

        Dim dv As DataView = GetDataView("SELECT * FROM EXTRUSION WHERE PART_NAME = '" & Replace(Part_name, "'", "''") & "'", DataDB, "", True)
        ' With no matching row, earlier values stay unchanged.
        If dv.Count > 0 Then

            database_part_height = NullCheckSingle(dv(0)("height"), 0)
            database_part_depth = NullCheckSingle(dv(0)("depth"), 0)
            DualMiterTrackOffset = NullCheckSingle(dv(0)("DualMiterTrackOffset"), 0)
            If dv.Table.Columns.Contains("Oil") Then database_part_oil = NullCheckBool(dv(0)("Oil"))
            ' Miter feed is left as it was under v214.
            If Not RhinoVersion = RV.v214 Then
                MiterFeed = NullCheckSingle((dv(0)("Miterfeed")), 0)
            End If
            GlobalKerf_add = NullCheckSingle(NullCheckSingle(dv(0)("KerfAdd"), 0), 0)

        End If
        dv.Dispose()
        dv = Nothing
        Exit Sub

' Fields set before a failure keep their new values.
db_error:   SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

#End Region


End Module
