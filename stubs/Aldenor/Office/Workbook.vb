' Stand-in for Microsoft.Office.Interop.Excel.Workbook (Excel is not installed): a CSV file opened as a workbook with one sheet named after the file.
Namespace Microsoft.Office.Interop.Excel

    Public Class Workbook
        ''' <summary>The full path of the opened file.</summary>
        Public ReadOnly Property FullName As String
        Public ReadOnly Property SheetNames As New List(Of String)

        Public Sub New(ByVal fullName As String)
            Me.FullName = fullName
            SheetNames.Add(System.IO.Path.GetFileNameWithoutExtension(fullName))
        End Sub

        ''' <summary>
        ''' Nothing to release: the file is not held open.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

End Namespace
