' Stand-in for the maker's Aldenor.IO.SwDirectory: folder helpers over System.IO; every path has its "\" turned into the platform separator.
Namespace Aldenor.IO

    Public Class SwDirectory

        ''' <summary>Creates the folder (and its parents) when missing. Returns "" or the error text.</summary>
        Public Shared Function DirectoryEnsureExists(ByVal path As String) As String
            Try
                System.IO.Directory.CreateDirectory(SwFile.PlatformPath(path))
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Shared Function DirectoryExists(ByVal path As String) As Boolean
            Return System.IO.Directory.Exists(SwFile.PlatformPath(path))
        End Function

        ''' <summary>Moves the folder to the new path. Returns "" or the error text.</summary>
        Public Shared Function DirectoryMove(ByVal sourcePath As String, ByVal destinationPath As String) As String
            Try
                System.IO.Directory.Move(SwFile.PlatformPath(sourcePath), SwFile.PlatformPath(destinationPath))
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>
        ''' Copies the folder's files matching the pattern ("" is all files), subfolders included, into
        ''' the destination; existing files are replaced unless skipExisting. Each copied file's
        ''' destination path is added to copiedFiles when it is not Nothing. Returns "" or the error
        ''' text.
        ''' </summary>
        Public Shared Function DirectoryCopy(ByVal sourcePath As String, ByVal destinationPath As String, ByVal skipExisting As Boolean, ByVal filePattern As String, ByVal copiedFiles As List(Of String)) As String
            Dim source As String = SwFile.PlatformPath(sourcePath)
            Dim destination As String = SwFile.PlatformPath(destinationPath)
            If filePattern = String.Empty Then filePattern = "*"
            Try
                System.IO.Directory.CreateDirectory(destination)
                For Each sourceFile As String In System.IO.Directory.GetFiles(source, filePattern)
                    Dim destinationFile As String = System.IO.Path.Combine(destination, System.IO.Path.GetFileName(sourceFile))
                    If skipExisting AndAlso System.IO.File.Exists(destinationFile) Then Continue For
                    System.IO.File.Copy(sourceFile, destinationFile, True)
                    If copiedFiles IsNot Nothing Then copiedFiles.Add(destinationFile)
                Next
                For Each sourceFolder As String In System.IO.Directory.GetDirectories(source)
                    Dim errorText As String = DirectoryCopy(sourceFolder, System.IO.Path.Combine(destination, System.IO.Path.GetFileName(sourceFolder)), skipExisting, filePattern, copiedFiles)
                    If errorText <> String.Empty Then Return errorText
                Next
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

    End Class

End Namespace
