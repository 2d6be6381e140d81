' Stand-in for the maker's Aldenor.IO.SwFileInfo: a file's name, size and date as listed by a server.
Namespace Aldenor.IO

    Public Class SwFileInfo
        Public Property FileName As String = String.Empty
        Public Property FileSize As Long
        Public Property LastModifiedDate As Date = Aldenor.Types.SwDate.EmptyDate
    End Class

End Namespace
