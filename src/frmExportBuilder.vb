Imports System.Text
Imports Aldenor.IO

''' <summary>
''' Writes data tables to a workbook file for the spreadsheet program.
''' </summary>
Public Class frmExportBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the tables as one SpreadsheetML workbook (strFileName & ".xml"), one sheet per name, and opens it with the
    ''' system's program when boolOpen is set. Returns the workbook's path; strError is set when it can't be written.
    ''' </summary>
    Public Shared Function OpenWorkbookFromDataTables(ByVal listTables As List(Of DataTable), ByVal strFileName As String, ByVal strTemplate As String, ByVal listSheetNames As List(Of String), ByVal boolOpen As Boolean, ByRef strError As String) As String
        Dim sb As New StringBuilder
        sb.AppendLine("<?xml version=""1.0""?>")
        sb.AppendLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        For intTable As Integer = 0 To listTables.Count - 1
            Dim dt As DataTable = listTables(intTable)
            sb.AppendLine("<Worksheet ss:Name=""" & System.Security.SecurityElement.Escape(listSheetNames(intTable)) & """><Table>")
            sb.Append("<Row>")
            For Each col As DataColumn In dt.Columns
                sb.Append("<Cell><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(col.ColumnName) & "</Data></Cell>")
            Next
            sb.AppendLine("</Row>")
            For Each dr As DataRow In dt.Rows
                sb.Append("<Row>")
                For Each col As DataColumn In dt.Columns
                    Dim value As Object = dr(col)
                    If IsDBNull(value) Then
                        sb.Append("<Cell/>")
                    ElseIf TypeOf value Is String OrElse TypeOf value Is Boolean OrElse TypeOf value Is Date Then
                        sb.Append("<Cell><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(value.ToString) & "</Data></Cell>")
                    Else
                        sb.Append("<Cell><Data ss:Type=""Number"">" & Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture) & "</Data></Cell>")
                    End If
                Next
                sb.AppendLine("</Row>")
            Next
            sb.AppendLine("</Table></Worksheet>")
        Next
        sb.AppendLine("</Workbook>")

        Dim strPath As String = strFileName & ".xml"
        strError = SwFile.FileWriteAll(strPath, sb.ToString)
        If strError = String.Empty AndAlso boolOpen Then SwFile.FileLaunch(strPath, "")
        Return strPath
    End Function
End Class
