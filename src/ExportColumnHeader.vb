''' <summary>
''' Describes one export column and a list of them. The custom name replaces the display text only
''' when UseCustomName is set and the name is non-empty. A header named "Qty" over "Quantity" shows
''' as "Qty (Quantity)" and exports as "Qty".
''' </summary>
Public Class ExportColumnHeader
    Public Property DisplayText As String = String.Empty
    Public Property UseCustomName As Boolean
    Public Property CustomName As String = String.Empty
    Public Property Checked As Boolean
    Public Property Hidden As Boolean

    Public Overrides Function ToString() As String
        If UseCustomName AndAlso CustomName <> String.Empty Then
            Return CustomName + " (" + DisplayText + ")"
        Else
            Return DisplayText
        End If
    End Function

    Public Function GetHeaderText() As String
        If UseCustomName AndAlso CustomName <> String.Empty Then
            Return CustomName
        Else
            Return DisplayText
        End If
    End Function
End Class

Public Class ExportColumnHeaderList
    Inherits List(Of ExportColumnHeader)

    Public Function Find(ByVal ColumnHeaderDisplayText As String) As ExportColumnHeader
        For Each ch As ExportColumnHeader In Me
            ' The first match wins, so later duplicates are never returned; Nothing is returned
            ' when none matches.
            If ch.DisplayText = ColumnHeaderDisplayText Then Return ch
        Next
        Return Nothing
    End Function
End Class
