' Stand-in for the maker's Aldenor.IO.SwFile: file helpers over System.IO; every path has its "\" turned into the platform separator.
Imports System.Configuration

Namespace Aldenor.IO

    Public Class SwFile

        Private Shared mApplicationPath As String = Nothing

        ''' <summary>Turns "\" into the platform's separator, so Windows-style paths work under Mono.</summary>
        Friend Shared Function PlatformPath(ByVal path As String) As String
            If path Is Nothing Then Return Nothing
            Return path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        End Function

        ''' <summary>
        ''' The executable's folder, or the folder given to ApplicationPathSet: format 1 ends with
        ''' the separator, format 2 does not.
        ''' </summary>
        Public Shared Function ApplicationPath(ByVal intFormat As Integer) As String
            Dim folder As String = mApplicationPath
            If folder Is Nothing Then folder = AppDomain.CurrentDomain.BaseDirectory
            folder = folder.TrimEnd(System.IO.Path.DirectorySeparatorChar)
            If intFormat = 1 Then Return folder & System.IO.Path.DirectorySeparatorChar
            Return folder
        End Function

        Public Shared Sub ApplicationPathSet(ByVal path As String)
            mApplicationPath = PlatformPath(path)
        End Sub

        Public Shared Function FileExists(ByVal path As String) As Boolean
            Return System.IO.File.Exists(PlatformPath(path))
        End Function

        ''' <summary>Returns "" or the error text.</summary>
        Public Shared Function FileCopy(ByVal sourcePath As String, ByVal destinationPath As String, ByVal overwrite As Boolean) As String
            Try
                System.IO.File.Copy(PlatformPath(sourcePath), PlatformPath(destinationPath), overwrite)
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>
        ''' Returns "" or the error text (errorPrefix in front). A missing file is an error only
        ''' when failIfMissing is True.
        ''' </summary>
        Public Shared Function FileDelete(ByVal path As String, ByVal failIfMissing As Boolean, ByVal errorPrefix As String) As String
            Dim fullPath As String = PlatformPath(path)
            Try
                If Not System.IO.File.Exists(fullPath) Then
                    If failIfMissing Then Return errorPrefix & "File not found: " & fullPath
                    Return String.Empty
                End If
                System.IO.File.Delete(fullPath)
                Return String.Empty
            Catch ex As Exception
                Return errorPrefix & ex.Message
            End Try
        End Function

        ''' <summary>The file's last write time, or SwDate.EmptyDate when it does not exist.</summary>
        Public Shared Function FileGetLastWriteTime(ByVal path As String) As Date
            Dim fullPath As String = PlatformPath(path)
            If Not System.IO.File.Exists(fullPath) Then Return Aldenor.Types.SwDate.EmptyDate
            Return System.IO.File.GetLastWriteTime(fullPath)
        End Function

        ''' <summary>Returns "" or the error text.</summary>
        Public Shared Function FileSetLastWriteTime(ByVal path As String, ByVal lastWriteTime As Date) As String
            Try
                System.IO.File.SetLastWriteTime(PlatformPath(path), lastWriteTime)
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>The file's text, or "" with errorText set.</summary>
        Public Shared Function FileReadAll(ByVal path As String, ByRef errorText As String) As String
            errorText = String.Empty
            Try
                Return System.IO.File.ReadAllText(PlatformPath(path))
            Catch ex As Exception
                errorText = ex.Message
                Return String.Empty
            End Try
        End Function

        ''' <summary>Writes (replaces) the file's text. Returns "" or the error text.</summary>
        Public Shared Function FileWriteAll(ByVal path As String, ByVal text As String) As String
            Try
                System.IO.File.WriteAllText(PlatformPath(path), text)
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>Returns "" or the error text.</summary>
        Public Shared Function FileSetReadOnly(ByVal path As String, ByVal readOnlyOn As Boolean) As String
            Try
                Dim info As New System.IO.FileInfo(PlatformPath(path))
                info.IsReadOnly = readOnlyOn
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>The name part of a path, e.g. "C:\a\b.txt" gives "b.txt".</summary>
        Public Shared Function FileSpecFileName(ByVal path As String) As String
            Return System.IO.Path.GetFileName(PlatformPath(path))
        End Function

        ''' <summary>The folder part of a path, with or without the trailing separator.</summary>
        Public Shared Function FileSpecPath(ByVal path As String, ByVal withTrailingSlash As Boolean) As String
            Dim folder As String = System.IO.Path.GetDirectoryName(PlatformPath(path))
            If folder Is Nothing Then folder = String.Empty
            If withTrailingSlash Then Return FileSpecWithTrailingSlash(folder)
            Return folder
        End Function

        ''' <summary>The path with one trailing separator; "" stays "".</summary>
        Public Shared Function FileSpecWithTrailingSlash(ByVal path As String) As String
            Dim fullPath As String = PlatformPath(path)
            If String.IsNullOrEmpty(fullPath) Then Return String.Empty
            If fullPath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then Return fullPath
            Return fullPath & System.IO.Path.DirectorySeparatorChar
        End Function

        ''' <summary>
        ''' The version number after the last separator, e.g. ("Dalvirix PIV Modeling Tool v1.0.113.zip",
        ''' " v") gives "1.0.113"; "" when the separator is not there.
        ''' </summary>
        Public Shared Function FileSpecVersionNumber(ByVal fileName As String, ByVal separator As String) As String
            Dim position As Integer = fileName.LastIndexOf(separator, StringComparison.Ordinal)
            If position < 0 Then Return String.Empty
            Dim rest As String = fileName.Substring(position + separator.Length)
            Dim length As Integer = 0
            While length < rest.Length AndAlso (Char.IsDigit(rest(length)) OrElse rest(length) = "."c)
                length += 1
            End While
            Return rest.Substring(0, length).Trim("."c)
        End Function

        ''' <summary>
        ''' A full path in the folder that no file has yet: prefix, a unique part, then the extension
        ''' ("" gives a path without extension).
        ''' </summary>
        Public Shared Function TempFileGetName(ByVal folder As String, ByVal prefix As String, ByVal extension As String) As String
            If extension <> String.Empty AndAlso Not extension.StartsWith(".") Then extension = "." & extension
            Dim fullPath As String
            Do
                fullPath = FileSpecWithTrailingSlash(folder) & prefix & Guid.NewGuid().ToString("N") & extension
            Loop While System.IO.File.Exists(fullPath)
            Return fullPath
        End Function

        ''' <summary>The appSettings value from the application's config file, or the default.</summary>
        Public Shared Function AppSetting(ByVal key As String, ByVal defaultValue As String) As String
            Dim value As String = ConfigurationManager.AppSettings(key)
            If value Is Nothing Then Return defaultValue
            Return value
        End Function

        ''' <summary>
        ''' Opens the file with the system's program (xdg-open on Linux, which takes no arguments).
        ''' Returns "" or the error text.
        ''' </summary>
        Public Shared Function FileLaunch(ByVal path As String, ByVal arguments As String) As String
            Try
                Dim startInfo As ProcessStartInfo
                If Environment.OSVersion.Platform = PlatformID.Unix OrElse Environment.OSVersion.Platform = PlatformID.MacOSX Then
                    startInfo = New ProcessStartInfo("xdg-open", """" & PlatformPath(path) & """")
                    startInfo.UseShellExecute = False
                Else
                    startInfo = New ProcessStartInfo(path, arguments)
                    startInfo.UseShellExecute = True
                End If
                Process.Start(startInfo)
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>
        ''' Shows a save dialog in the folder with the suggested file name; returns the chosen path,
        ''' or "" on cancel. A default extension of ".*" or "" adds none.
        ''' </summary>
        Public Shared Function GetFileSave(ByVal initialFolder As String, ByVal defaultFileName As String, ByVal title As String, ByVal filter As String, ByVal defaultExtension As String) As String
            Using dialog As New SaveFileDialog()
                dialog.InitialDirectory = PlatformPath(initialFolder)
                dialog.FileName = defaultFileName
                dialog.Title = title
                dialog.Filter = filter
                Dim extension As String = defaultExtension.Trim("."c, "*"c)
                If extension <> String.Empty Then dialog.DefaultExt = extension
                If dialog.ShowDialog() <> DialogResult.OK Then Return String.Empty
                Return dialog.FileName
            End Using
        End Function

        ''' <summary>
        ''' Shows an open dialog in the folder; a default file name holding "*" is only a pattern and
        ''' is not put in the name box. Returns the chosen path, or "" on cancel.
        ''' </summary>
        Public Shared Function GetFileOpen(ByVal initialFolder As String, ByVal defaultFileName As String, ByVal title As String, ByVal filter As String, ByVal checkFileExists As Boolean) As String
            Using dialog As New OpenFileDialog()
                dialog.InitialDirectory = PlatformPath(initialFolder)
                If Not defaultFileName.Contains("*") Then dialog.FileName = defaultFileName
                dialog.Title = title
                dialog.Filter = filter
                dialog.CheckFileExists = checkFileExists
                If dialog.ShowDialog() <> DialogResult.OK Then Return String.Empty
                Return dialog.FileName
            End Using
        End Function

    End Class

End Namespace
