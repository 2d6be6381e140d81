' Stand-in for the maker's Aldenor.Data.SwDataRow: typed reads of a DataRow's column with defaults, also as extension methods (row.GetDecimalValue(...)).
Imports System.Globalization
Imports System.Runtime.CompilerServices

Namespace Aldenor.Data

    Public Module SwDataRow

        ''' <summary>The value as text; defaultValue when the row or column is missing, nullValue when DBNull.</summary>
        <Extension()>
        Public Function GetStringValue(ByVal row As DataRow, ByVal columnName As String, ByVal defaultValue As String, ByVal nullValue As String) As String
            Dim value As Object = Nothing
            If Not TryGetValue(row, columnName, value) Then Return defaultValue
            If value Is DBNull.Value Then Return nullValue
            Return Convert.ToString(value)
        End Function

        ''' <summary>The value as a whole number; defaultValue when missing or not a number, nullValue when DBNull.</summary>
        <Extension()>
        Public Function GetIntegerValue(ByVal row As DataRow, ByVal columnName As String, ByVal defaultValue As Integer, ByVal nullValue As Integer) As Integer
            Dim value As Object = Nothing
            If Not TryGetValue(row, columnName, value) Then Return defaultValue
            If value Is DBNull.Value Then Return nullValue
            Dim result As Integer
            If TypeOf value Is String Then
                If Integer.TryParse(CStr(value).Trim(), NumberStyles.Integer Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, result) Then Return result
                Return defaultValue
            End If
            Try
                Return Convert.ToInt32(value)
            Catch
                Return defaultValue
            End Try
        End Function

        ''' <summary>The value as a Decimal; defaultValue when missing or not a number, nullValue when DBNull.</summary>
        <Extension()>
        Public Function GetDecimalValue(ByVal row As DataRow, ByVal columnName As String, ByVal defaultValue As Decimal, ByVal nullValue As Decimal) As Decimal
            Dim value As Object = Nothing
            If Not TryGetValue(row, columnName, value) Then Return defaultValue
            If value Is DBNull.Value Then Return nullValue
            Dim result As Decimal
            If TypeOf value Is String Then
                If Decimal.TryParse(CStr(value).Trim(), NumberStyles.Any, CultureInfo.CurrentCulture, result) Then Return result
                Return defaultValue
            End If
            Try
                Return Convert.ToDecimal(value)
            Catch
                Return defaultValue
            End Try
        End Function

        Private Function TryGetValue(ByVal row As DataRow, ByVal columnName As String, ByRef value As Object) As Boolean
            If row Is Nothing OrElse Not row.Table.Columns.Contains(columnName) Then Return False
            value = row(columnName)
            If value Is Nothing Then value = DBNull.Value
            Return True
        End Function

    End Module

End Namespace
