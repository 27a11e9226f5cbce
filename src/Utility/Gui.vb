' Computes how many lines to size a text display for: 3 for empty text or Nothing, otherwise at
' least 8.
Namespace Utility
  Friend Class Gui

    Friend Shared Function CountLines(text As String) As Integer

      If text Is Nothing Then Return 3
      If text.Length = 0 Then Return 3

      ' Only CR LF breaks are counted. Seven breaks give 8 parts, plus one makes 9; one break
      ' gives 3, which is raised to 8.
      Dim numberOfLines As Integer = text.Split({vbCrLf}, StringSplitOptions.None).Length + 1

      If numberOfLines < 8 Then numberOfLines = 8
      Return numberOfLines

    End Function

  End Class
End Namespace
