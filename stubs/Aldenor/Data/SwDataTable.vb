' Stand-in for the maker's Aldenor.Data.SwDataTable: a DataTable written as CSV text.
Imports System.Globalization
Imports System.Text

Namespace Aldenor.Data

    Public Class SwDataTable

        ''' <summary>
        ''' CSV text: a header row of column names (unless omitHeader), then one line per row from
        ''' firstRow to lastRow (-1 is the last row). columnNames picks and orders the columns (Nothing
        ''' is all). Fields holding a comma, quote, line break or edge spaces are quoted with "" escapes;
        ''' DBNull is empty; values are written in the invariant culture. Lines end with CR LF.
        ''' </summary>
        Public Shared Function ToCsvString(ByVal table As DataTable, ByVal columnNames As IEnumerable(Of String), ByVal omitHeader As Boolean, ByVal firstRow As Integer, ByVal lastRow As Integer) As String
            Dim columns As New List(Of DataColumn)
            If columnNames Is Nothing Then
                For Each column As DataColumn In table.Columns
                    columns.Add(column)
                Next
            Else
                For Each name As String In columnNames
                    columns.Add(table.Columns(name))
                Next
            End If

            Dim csv As New StringBuilder()
            If Not omitHeader Then
                csv.Append(String.Join(",", columns.Select(Function(column) CsvField(column.ColumnName)))).Append(vbCrLf)
            End If
            If lastRow < 0 OrElse lastRow > table.Rows.Count - 1 Then lastRow = table.Rows.Count - 1
            For rowIndex As Integer = Math.Max(firstRow, 0) To lastRow
                Dim row As DataRow = table.Rows(rowIndex)
                csv.Append(String.Join(",", columns.Select(Function(column) CsvField(Convert.ToString(row(column), CultureInfo.InvariantCulture))))).Append(vbCrLf)
            Next
            Return csv.ToString()
        End Function

        Private Shared Function CsvField(ByVal text As String) As String
            If text Is Nothing Then Return String.Empty
            If text.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 OrElse text <> text.Trim() Then
                Return """" & text.Replace("""", """""") & """"
            End If
            Return text
        End Function

    End Class

End Namespace
