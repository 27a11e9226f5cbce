' File helpers that report problems through return values rather than exceptions: delete,
' existence check, and image load.
Imports System.IO

Namespace Utility
  Friend Class File


    Friend Shared Function Delete(fileName As String) As Boolean
      ' A file that is already gone counts as deleted, so the result is True.
      If Exists(fileName) = False Then Return True
      Try
        ' The file is deleted permanently, not moved to the Recycle Bin. Only error dialogs
        ' appear, and cancelling one does not throw; any exception turns into False.
        My.Computer.FileSystem.DeleteFile(fileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
        Return True
      Catch ex As Exception
        Return False
      End Try
    End Function

    Friend Shared Function Exists(fileName As String) As Boolean
      ' Nothing, an empty path, or a path FileInfo rejects all yield False.
      If fileName Is Nothing OrElse fileName.Length = 0 Then Return False
      Try
        Return New System.IO.FileInfo(fileName).Exists
      Catch ex As Exception
        Return False
      End Try


    End Function

    Friend Shared Function LoadImage(fileName As String) As Image

      If fileName Is Nothing Then Return Nothing
      If fileName.Length = 0 Then Return Nothing

      Try
        If System.IO.File.Exists(fileName) = False Then
          Return Nothing
        End If
      Catch ex As Exception

      End Try

      Try
        Dim newImage As Image = Image.FromFile(fileName)
        ' Image.FromFile keeps the file locked until disposed. Copying into a new Bitmap and
        ' disposing the original releases the file while the caller keeps the pixels.
        Dim bmp As New Bitmap(newImage)
        newImage.Dispose()
        Return bmp

      Catch ex As Exception
        Return Nothing
      End Try

    End Function

  End Class
End Namespace
