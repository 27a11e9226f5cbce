Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Namespace Utility
''' <summary>
''' Helper methods for directory paths.
''' </summary>
Friend Class Path
    ''' <summary>
    ''' If a directory exists.
    ''' </summary>
    Friend Shared Function Exists(ByVal path As String) As Boolean
        If path Is Nothing OrElse path.Length = 0 Then Return False
        Try
            Return Directory.Exists(path)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies a directory.
    ''' </summary>
    Friend Shared Function Copy(ByVal sourcePath As String, ByVal destinationPath As String, ByRef errorMessage As String) As Boolean
        If Exists(sourcePath) = False Then Return False

        Try
            My.Computer.FileSystem.CopyDirectory(sourcePath, destinationPath)
            Return True
        Catch ex As Exception
            errorMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves a directory.
    ''' </summary>
    Friend Shared Function Move(ByVal sourcePath As String, ByVal destinationPath As String, ByRef errorMessage As String) As Boolean
        If Exists(sourcePath) = False Then Return False

        Try
            'If path on same Drive then do a fast Move
            If System.IO.Path.GetPathRoot(sourcePath.ToLower) = System.IO.Path.GetPathRoot(destinationPath.ToLower) Then
                Directory.Move(sourcePath, destinationPath)
            Else
                My.Computer.FileSystem.CopyDirectory(sourcePath, destinationPath)
                If Not Delete(sourcePath) Then Return False
            End If
            Return True
        Catch ex As Exception
            errorMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes a directory.
    ''' </summary>
    Friend Shared Function Delete(ByVal path As String) As Boolean
        Try
            If Exists(path) Then
                My.Computer.FileSystem.DeleteDirectory(path, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently, UICancelOption.DoNothing)
            End If
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Retrieves last subdirectory of path.
    ''' </summary>
    Friend Shared Function GetLastPath(ByVal path As String) As String
        'can take paths like C:\Windows\System32 and return System32
        Dim DirChar As Char = "\"c

        'Determine which char is used for directory separation
        If path.Contains("/") Then DirChar = "/"c

        'Remove trailing directory separator char
        If path.EndsWith(CStr(DirChar), StringComparison.OrdinalIgnoreCase) Then
            path = path.Substring(0, path.Length - 1)
        End If

        'If multiple sub directories exist return last only
        If path.IndexOf(DirChar) <> -1 Then
            Dim Dirs() As String = path.Split(DirChar)
            Return Dirs(Dirs.Length - 1)
        End If

        'only directory in path
        Return path
    End Function


    ''' <summary>
    ''' Returns a list of files matching the seach pattern, which can contain multiple filename (including wilcards) seperated by semicolons
    ''' </summary>
    Friend Shared Function GetFiles(ByVal path As String, ByVal searchPattern As String, Optional ByVal returnFullPath As Boolean = False, Optional ByVal searchOption As System.IO.SearchOption = System.IO.SearchOption.AllDirectories) As List(Of String)
        If path Is Nothing Then Throw New ArgumentException("Parameter cannot be null (Nothing in Visual Basic).", NameOf(path))

        If Directory.Exists(path) = False Then Return Nothing

        Dim FileColl As New List(Of String)
        Dim FilesPath() As String
        Dim patterns() As String = searchPattern.Split(";"c)

        For i As Integer = 0 To patterns.Length - 1
            FilesPath = Directory.GetFiles(path, patterns(i), searchOption)

            For f As Integer = 0 To FilesPath.Length - 1
                'Skip !template files and files without extensions (directories also)
                If FilesPath(f).ToLower.Contains("!template.jso") = False AndAlso FilesPath(f).LastIndexOf(".", StringComparison.CurrentCultureIgnoreCase) > 0 Then
                    If System.IO.Path.GetFileName(FilesPath(f)).ToLower Like patterns(i).ToLower Then
                        If returnFullPath Then
                            FileColl.Add(FilesPath(f))
                        Else
                            FileColl.Add(System.IO.Path.GetFileName(FilesPath(f)))
                        End If
                    End If
                End If
            Next
        Next

        Return FileColl
    End Function
End Class
End Namespace
