' Stand-in for the maker's Aldenor.Data.SwLookupTable: finds a table's row by a column's value through a dictionary index.
Imports System.Globalization

Namespace Aldenor.Data

    Public Class SwLookupTable

        Private ReadOnly mTable As DataTable
        Private ReadOnly mIndexes As New Dictionary(Of String, Dictionary(Of String, DataRow))(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal table As DataTable)
            mTable = table
        End Sub

        ''' <summary>Indexes the rows by the column's value as text; the first row with a value wins.</summary>
        Public Sub CreateIndex(ByVal columnName As String, ByVal caseSensitive As Boolean)
            Dim index As New Dictionary(Of String, DataRow)(If(caseSensitive, StringComparer.Ordinal, StringComparer.OrdinalIgnoreCase))
            For Each row As DataRow In mTable.Rows
                Dim key As String = Convert.ToString(row(columnName), CultureInfo.InvariantCulture)
                If Not index.ContainsKey(key) Then index.Add(key, row)
            Next
            mIndexes(columnName) = index
        End Sub

        ''' <summary>The first row whose column holds the value, or Nothing (the column is indexed on first use).</summary>
        Public Function FindRow(ByVal columnName As String, ByVal value As Object) As DataRow
            If Not mIndexes.ContainsKey(columnName) Then CreateIndex(columnName, False)
            Dim row As DataRow = Nothing
            mIndexes(columnName).TryGetValue(Convert.ToString(value, CultureInfo.InvariantCulture), row)
            Return row
        End Function

    End Class

End Namespace
