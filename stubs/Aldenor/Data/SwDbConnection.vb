' Stand-in for the maker's Aldenor.Data.SwDbConnection: SQL on a database file through SQLite (Mono.Data.Sqlite), or a CSV file read as the OLE DB Excel driver would read a sheet; errors come back in errorText, never thrown.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports Aldenor.Types

Namespace Aldenor.Data

    Public Class SwDbConnection

        Public Sub New(ByVal filePath As String)
            Me.FileName = Aldenor.IO.SwFile.PlatformPath(filePath)
        End Sub

        ''' <summary>The database (or, for SwOleDb, the CSV) file.</summary>
        Public Property FileName As String

        Public Property NetProvider As SwDbNetProvider = SwDbNetProvider.SwSqlite

        ''' <summary>The query's rows, or Nothing with errorText set. Parameters are bound by name (@name).</summary>
        Public Function ExecuteDataTable(ByVal sql As String, ByRef errorText As String, ByVal ParamArray parameters() As SwParameter) As DataTable
            Return ExecuteDataTable(sql, "Table", errorText, parameters)
        End Function

        ''' <summary>The query's rows in a table of that name, or Nothing with errorText set.</summary>
        Public Function ExecuteDataTable(ByVal sql As String, ByVal tableName As String, ByRef errorText As String, ByVal ParamArray parameters() As SwParameter) As DataTable
            errorText = String.Empty
            Try
                If NetProvider = SwDbNetProvider.SwOleDb Then Return ReadSheet(sql, tableName)
                Using connection As SqliteConnection = OpenConnection()
                    Using command As SqliteCommand = CreateCommand(connection, sql, parameters)
                        Using reader As SqliteDataReader = command.ExecuteReader()
                            Return ReadTable(reader, tableName)
                        End Using
                    End Using
                End Using
            Catch ex As Exception
                errorText = ex.Message
                Return Nothing
            End Try
        End Function

        ''' <summary>The query's first row, or Nothing with errorText set when there is none or on error.</summary>
        Public Function ExecuteDataRow(ByVal sql As String, ByRef errorText As String, ByVal ParamArray parameters() As SwParameter) As DataRow
            Dim table As DataTable = ExecuteDataTable(sql, "Table", errorText, parameters)
            If table Is Nothing Then Return Nothing
            If table.Rows.Count = 0 Then
                errorText = "No data was found."
                Return Nothing
            End If
            Return table.Rows(0)
        End Function

        ''' <summary>The first row's first value as text, or the default when there is none, it is NULL, or on error.</summary>
        Public Function ExecuteScalarString(ByVal sql As String, ByRef errorText As String, ByVal defaultValue As String, ByVal ParamArray parameters() As SwParameter) As String
            Dim table As DataTable = ExecuteDataTable(sql, "Table", errorText, parameters)
            If table Is Nothing OrElse table.Rows.Count = 0 OrElse table.Columns.Count = 0 OrElse table.Rows(0).IsNull(0) Then Return defaultValue
            Return Convert.ToString(table.Rows(0)(0), CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Runs the statement; returns the rows changed, or -1 with errorText set.</summary>
        Public Function ExecuteNonQuery(ByVal sql As String, ByRef errorText As String, ByVal ParamArray parameters() As SwParameter) As Integer
            errorText = String.Empty
            Try
                If NetProvider = SwDbNetProvider.SwOleDb Then Throw New NotSupportedException("The sheet file can only be read (SELECT * FROM [sheet$]).")
                Using connection As SqliteConnection = OpenConnection()
                    Using command As SqliteCommand = CreateCommand(connection, sql, parameters)
                        Return command.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                errorText = ex.Message
                Return -1
            End Try
        End Function

        ''' <summary>One connection per call; a missing file is an error, never created.</summary>
        Private Function OpenConnection() As SqliteConnection
            Dim builder As New SqliteConnectionStringBuilder()
            builder.DataSource = FileName
            builder.FailIfMissing = True
            Dim connection As New SqliteConnection(builder.ConnectionString)
            Try
                connection.Open()
            Catch
                connection.Dispose()
                Throw
            End Try
            Return connection
        End Function

        Private Shared Function CreateCommand(ByVal connection As SqliteConnection, ByVal sql As String, ByVal parameters() As SwParameter) As SqliteCommand
            Dim command As SqliteCommand = connection.CreateCommand()
            command.CommandText = sql
            If parameters IsNot Nothing Then
                For Each parameter As SwParameter In parameters
                    Dim name As String = parameter.ParameterName
                    If Not (name.StartsWith("@") OrElse name.StartsWith(":") OrElse name.StartsWith("$")) Then name = "@" & name
                    command.Parameters.AddWithValue(name, If(parameter.ParameterValue, DBNull.Value))
                Next
            End If
            Return command
        End Function

        ''' <summary>
        ''' Copies the reader's rows into a table. Each column's type follows its values (whole numbers
        ''' Long, other numbers Double, mixed numbers Double, anything else mixed String); a column
        ''' without values takes the declared type (TEXT String, INTEGER Long, REAL Double). No column
        ''' is read-only.
        ''' </summary>
        Private Shared Function ReadTable(ByVal reader As SqliteDataReader, ByVal tableName As String) As DataTable
            Dim fieldCount As Integer = reader.FieldCount
            Dim declaredTypes(fieldCount - 1) As Type
            For index As Integer = 0 To fieldCount - 1
                Try
                    declaredTypes(index) = reader.GetFieldType(index)
                Catch
                    declaredTypes(index) = Nothing
                End Try
            Next

            Dim records As New List(Of Object())
            While reader.Read()
                Dim values(fieldCount - 1) As Object
                For index As Integer = 0 To fieldCount - 1
                    values(index) = reader.GetValue(index)
                    ' Mono.Data.Sqlite hands REAL columns back as Single; the stored value is a double.
                    If TypeOf values(index) Is Single Then values(index) = reader.GetDouble(index)
                Next
                records.Add(values)
            End While

            Dim table As New DataTable(tableName)
            For index As Integer = 0 To fieldCount - 1
                Dim columnType As Type = Nothing
                For Each values As Object() In records
                    Dim value As Object = values(index)
                    If value Is Nothing OrElse value Is DBNull.Value Then Continue For
                    Dim valueType As Type = NormalType(value.GetType())
                    If columnType Is Nothing Then
                        columnType = valueType
                    ElseIf columnType IsNot valueType Then
                        If IsNumberType(columnType) AndAlso IsNumberType(valueType) Then
                            columnType = GetType(Double)
                        Else
                            columnType = GetType(String)
                            Exit For
                        End If
                    End If
                Next
                If columnType Is Nothing Then columnType = NormalType(declaredTypes(index))
                If columnType Is Nothing OrElse columnType Is GetType(Object) OrElse columnType Is GetType(DBNull) Then columnType = GetType(String)

                Dim name As String = reader.GetName(index)
                Dim uniqueName As String = name
                Dim suffix As Integer = 1
                While table.Columns.Contains(uniqueName)
                    uniqueName = name & suffix.ToString()
                    suffix += 1
                End While
                table.Columns.Add(uniqueName, columnType)
            Next

            table.BeginLoadData()
            For Each values As Object() In records
                For index As Integer = 0 To fieldCount - 1
                    Dim value As Object = values(index)
                    If value Is Nothing OrElse value Is DBNull.Value Then
                        values(index) = DBNull.Value
                    ElseIf table.Columns(index).DataType Is GetType(String) Then
                        values(index) = Convert.ToString(value, CultureInfo.InvariantCulture)
                    ElseIf value.GetType() IsNot table.Columns(index).DataType Then
                        values(index) = Convert.ChangeType(value, table.Columns(index).DataType, CultureInfo.InvariantCulture)
                    End If
                Next
                table.Rows.Add(values)
            Next
            table.EndLoadData()
            table.AcceptChanges()
            Return table
        End Function

        Private Shared Function NormalType(ByVal valueType As Type) As Type
            If valueType Is GetType(Integer) OrElse valueType Is GetType(Short) OrElse valueType Is GetType(Byte) OrElse
               valueType Is GetType(SByte) OrElse valueType Is GetType(UShort) OrElse valueType Is GetType(UInteger) Then Return GetType(Long)
            If valueType Is GetType(Single) Then Return GetType(Double)
            Return valueType
        End Function

        Private Shared Function IsNumberType(ByVal valueType As Type) As Boolean
            Return valueType Is GetType(Long) OrElse valueType Is GetType(Double) OrElse valueType Is GetType(Decimal)
        End Function

        ''' <summary>
        ''' The OLE DB Excel driver's stand-in: for SELECT * FROM [sheet$] the connection's file is read
        ''' as CSV (first row the column names, "" escapes, commas and line breaks inside quotes) into
        ''' String columns; empty cells are DBNull and unnamed columns F1, F2, ... as the driver names them.
        ''' </summary>
        Private Function ReadSheet(ByVal sql As String, ByVal tableName As String) As DataTable
            ' The bracketed sheet name is matched but never used, so the whole file is read
            ' whatever sheet is named. The OLE DB Excel driver reads only the named sheet and
            ' fails on a sheet that does not exist. It also accepts other SELECT forms, such as
            ' column lists and WHERE clauses, which this pattern refuses.
            If Not Regex.IsMatch(sql, "^\s*SELECT\s+\*\s+FROM\s+\[[^\]]*\$\]\s*;?\s*$", RegexOptions.IgnoreCase) Then
                Throw New NotSupportedException("The sheet file can only be read with SELECT * FROM [sheet$].")
            End If
            Dim records As List(Of List(Of String)) = ParseCsv(System.IO.File.ReadAllText(FileName))
            Dim table As New DataTable(tableName)
            If records.Count = 0 Then Return table
            ' Every column is created as String here. The OLE DB Excel driver instead types a
            ' column from its cells, so a column holding only numbers comes back as Double there.
            For index As Integer = 0 To records(0).Count - 1
                Dim name As String = records(0)(index).Trim()
                If name = String.Empty Then name = "F" & (index + 1).ToString()
                table.Columns.Add(name, GetType(String))
            Next
            table.BeginLoadData()
            For recordIndex As Integer = 1 To records.Count - 1
                Dim record As List(Of String) = records(recordIndex)
                If record.Count = 1 AndAlso record(0) = String.Empty Then Continue For
                Dim values(table.Columns.Count - 1) As Object
                For index As Integer = 0 To table.Columns.Count - 1
                    If index < record.Count AndAlso record(index) <> String.Empty Then
                        values(index) = record(index)
                    Else
                        values(index) = DBNull.Value
                    End If
                Next
                table.Rows.Add(values)
            Next
            table.EndLoadData()
            table.AcceptChanges()
            Return table
        End Function

        Private Shared Function ParseCsv(ByVal text As String) As List(Of List(Of String))
            Dim records As New List(Of List(Of String))
            Dim record As New List(Of String)
            Dim field As New StringBuilder()
            Dim inQuotes As Boolean = False
            Dim index As Integer = 0
            While index < text.Length
                Dim c As Char = text(index)
                If inQuotes Then
                    If c = """"c Then
                        If index + 1 < text.Length AndAlso text(index + 1) = """"c Then
                            field.Append(""""c)
                            index += 1
                        Else
                            inQuotes = False
                        End If
                    Else
                        field.Append(c)
                    End If
                ElseIf c = """"c Then
                    inQuotes = True
                ElseIf c = ","c Then
                    record.Add(field.ToString())
                    field.Clear()
                ElseIf c = ControlChars.Cr OrElse c = ControlChars.Lf Then
                    If c = ControlChars.Cr AndAlso index + 1 < text.Length AndAlso text(index + 1) = ControlChars.Lf Then index += 1
                    record.Add(field.ToString())
                    field.Clear()
                    records.Add(record)
                    record = New List(Of String)
                Else
                    field.Append(c)
                End If
                index += 1
            End While
            If field.Length > 0 OrElse record.Count > 0 Then
                record.Add(field.ToString())
                records.Add(record)
            End If
            Return records
        End Function

    End Class

End Namespace
