' Stand-in for the maker's Aldenor.Office.SwExcel: opening a workbook and listing its sheets, CSV files only (no Excel here).
Namespace Aldenor.Office

    Public Class SwExcel

        Public Class Application

            ''' <summary>
            ''' Opens a CSV file as a workbook with one sheet named after the file. Returns Nothing
            ''' with errorText set when the file is missing or is not a CSV file. The file is only
            ''' read, so openReadOnly changes nothing.
            ''' </summary>
            Public Shared Function OpenWorkbook(ByVal path As String, ByVal openReadOnly As Boolean, ByRef errorText As String) As Global.Microsoft.Office.Interop.Excel.Workbook
                errorText = String.Empty
                Dim fullName As String = path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
                If Not System.IO.File.Exists(fullName) Then
                    errorText = "File not found: " & path
                    Return Nothing
                End If
                If Not String.Equals(System.IO.Path.GetExtension(fullName), ".csv", StringComparison.OrdinalIgnoreCase) Then
                    errorText = "Only CSV files can be opened without Excel: " & path
                    Return Nothing
                End If
                Return New Global.Microsoft.Office.Interop.Excel.Workbook(fullName)
            End Function

            ''' <summary>
            ''' No Excel process is ever started here, so there is none to end.
            ''' </summary>
            Public Shared Sub KillAllDeadInstances()
            End Sub

        End Class

        Public Class Workbook

            ''' <summary>The workbook's sheet names in order.</summary>
            Public Shared Function GetWorksheetList(ByVal book As Global.Microsoft.Office.Interop.Excel.Workbook) As List(Of String)
                Return New List(Of String)(book.SheetNames)
            End Function

        End Class

    End Class

End Namespace
