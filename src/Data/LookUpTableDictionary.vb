' Builds named lookup tables from the Enumerations table and keeps them in one shared dictionary
' keyed by the lower-cased property name. LoadLookUpTables must run before FindLookUpTable returns
' any table, and Reset empties the set until the next load. Names are lowered both when stored and
' when found, so lookups ignore case.
Namespace Data
    Public Class LookUpTableDictionary
        Inherits Dictionary(Of String, LookUpTable)

        Public Shared Property LookUpTables As LookUpTableDictionary

        ''' <summary>
        ''' Reads every value once, ordered by PropertyName and Value, then groups the values per
        ''' distinct name with an in-memory Select, so each table keeps its values in ascending
        ''' Value order. If either query returns Nothing, the current LookUpTables is left as it
        ''' was.
        ''' </summary>
        Public Shared Sub LoadLookUpTables(ByVal connDest As Aldenor.Data.SwDbConnection)
            Dim strSql As String = "SELECT * FROM Enumerations ORDER BY PropertyName, Value"
            Dim strError As String = String.Empty
            Dim dt As DataTable = connDest.ExecuteDataTable(strSql, "Enumerations", strError)
            If dt IsNot Nothing Then
                strSql = "SELECT DISTINCT PropertyName FROM Enumerations"
                Dim dtPropertyNames As DataTable = connDest.ExecuteDataTable(strSql, "PropertyNames", strError)
                If dtPropertyNames IsNot Nothing Then
                    Dim tables As New LookUpTableDictionary
                    For Each dr As DataRow In dtPropertyNames.Rows
                        Dim strTableName As String = Aldenor.Data.SwDataRow.GetStringValue(dr, "PropertyName", "", "")
                        ' An empty name ends the whole load before the assignment below, so tables
                        ' built so far are dropped and the previous set stays in place.
                        If strTableName = String.Empty Then
                            Exit Sub
                        End If
                        Dim drValues() As DataRow = dt.Select("PropertyName='" & strTableName & "'")
                        If drValues.Length <> 0 Then
                            Dim table As New LookUpTable
                            table.TableName = strTableName
                            For Each dr2 As DataRow In drValues
                                Dim value As New LookUpValue(dr2)
                                table.Add(value)
                            Next
                            tables.Add(table.TableName.ToLower, table)
                        End If
                    Next
                    ' The finished set replaces the old one in a single assignment, so
                    ' FindLookUpTable never sees a partly filled dictionary.
                    LookUpTables = tables
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returns Nothing for an unknown name, and while no tables are loaded.
        ''' </summary>
        Public Shared Function FindLookUpTable(ByVal strTableName As String) As LookUpTable
            strTableName = strTableName.ToLower
            If LookUpTables IsNot Nothing AndAlso LookUpTables.ContainsKey(strTableName.ToLower) Then
                Return LookUpTables.Item(strTableName)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Finds the table by name as above and returns the result of FilterByRegion for the
        ''' region; an unknown name gives Nothing without any filtering.
        ''' </summary>
        Public Shared Function FindLookUpTable(ByVal strTableName As String, ByVal intRegion As Aldenor.Dalvirix.DalvirixRegion) As LookUpTable
            Dim tbl As LookUpTable = FindLookUpTable(strTableName)
            If tbl IsNot Nothing Then
                Return tbl.FilterByRegion(intRegion)
            End If
            Return Nothing
        End Function

        Public Shared Sub Reset()
            LookUpTables = Nothing
        End Sub
    End Class
End Namespace
