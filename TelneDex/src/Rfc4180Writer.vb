' Writes a DataTable as comma-separated text: an optional header line of column names, then one
' line per row. Every value is wrapped in double quotes, and any quote inside a value is doubled.
Option Explicit On
Option Strict On

Imports System.IO

Public NotInheritable Class Rfc4180Writer

    Public Shared Sub WriteDataTable(ByVal sourceTable As DataTable, ByVal writer As TextWriter, ByVal includeHeaders As Boolean)
        If includeHeaders Then
            Dim headerValues As IEnumerable(Of String) = sourceTable.Columns.OfType(Of DataColumn).Select(Function(column) QuoteValue(column.ColumnName))
            writer.WriteLine(String.Join(",", headerValues))
        End If
        Dim items As IEnumerable(Of String) = Nothing
        For Each row As DataRow In sourceTable.Rows
            items = row.ItemArray.Select(Function(o) QuoteValue(o.ToString()))
            writer.WriteLine(String.Join(",", items))
        Next

        writer.Flush()
    End Sub

    Private Shared Function QuoteValue(ByVal value As String) As String
        ' For example, ab"c becomes "ab""c", so a comma or quote inside a value never splits it
        ' into two fields.
        Return String.Concat("""", value.Replace("""", """"""), """")
    End Function
End Class
