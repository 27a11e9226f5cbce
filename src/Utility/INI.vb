' Wraps the Windows ANSI profile functions for reading and writing INI files. Every method takes
' an optional fileName, where "?" means DefaultFilename. Typed reads fetch text and then parse it,
' and typed writes convert to text before calling the string overload. Deleting passes a null
' string to the write functions. The private constructor leaves the class usable only through its
' shared members.
Option Strict On

Imports System.Runtime.InteropServices
Imports System.Text

Namespace Utility
  Friend Class INI


    ''' <summary>
    ''' Stands in whenever a caller passes "?" or omits fileName; it stays Nothing until assigned.
    ''' </summary>
    Friend Shared DefaultFilename As String

#Region "DLL Declorations"

    ''' <summary>
    ''' Declare Ansi marshals every string in the ANSI code page, matching the A entry points named
    ''' in the aliases.
    ''' </summary>
    Private Declare Ansi Function GetPrivateProfileInt Lib "kernel32.dll" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String,
            ByVal lpKeyName As String,
            ByVal nDefault As Integer,
            ByVal lpFileName As String) As Integer

    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String,
        ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' The API fills the StringBuilder; nSize tells it how many characters the buffer can hold.
    ''' </summary>
    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
        ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' The buffer receives the section names separated by null characters, followed by an extra
    ''' null at the end.
    ''' </summary>
    Private Declare Ansi Function GetPrivateProfileSectionNames Lib "kernel32" Alias "GetPrivateProfileSectionNamesA" (lpszReturnBuffer As Byte(),
           nSize As Int32, lpFileName As String) As Int32

    Private Declare Ansi Function WritePrivateProfileSection Lib "kernel32.dll" Alias "WritePrivateProfileSectionA" (ByVal lpAppName As String,
           ByVal lpString As String, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Buffer size used by every read in this class. Longer values are cut off to fit.
    ''' </summary>
    Private Shared MAX_ENTRY As Integer = 32765

#End Region

#Region "Read File"

    Friend Shared Function ReadString(section As String, key As String, defaultValue As String, Optional fileName As String = "?") As String
      If fileName = "?" Then fileName = DefaultFilename
      Dim sb As StringBuilder
      sb = New StringBuilder(MAX_ENTRY)
      ' When the section or key is missing, the API copies defaultValue into the buffer, so the
      ' default comes back as the result.
      GetPrivateProfileString(section, key, defaultValue, sb, MAX_ENTRY, fileName)
      Return sb.ToString
    End Function

    Friend Shared Function ReadInteger(section As String, key As String, defaultValue As Integer, Optional fileName As String = "?") As Integer
      If fileName = "?" Then fileName = DefaultFilename
      ' The API returns nDefault when the key is absent, so no text parsing happens in .NET.
      Return GetPrivateProfileInt(section, key, defaultValue, fileName)
    End Function

    Friend Shared Function ReadDecimal(section As String, key As String, defaultValue As Decimal, Optional fileName As String = "?") As Decimal
      If fileName = "?" Then fileName = DefaultFilename
      Dim sb As StringBuilder = New StringBuilder(MAX_ENTRY)
      Dim defaultValueString As String = defaultValue.ToString()
      GetPrivateProfileString(section, key, defaultValueString, sb, MAX_ENTRY, fileName)
      ' Both defaultValue.ToString and Convert.ToDecimal use the current culture, so a default
      ' read back matches itself. A stored value that is not a number throws.
      Return Convert.ToDecimal(sb.ToString())
    End Function

    Friend Shared Function ReadLong(section As String, key As String, defaultValue As Long, Optional fileName As String = "?") As Long
      If fileName = "?" Then fileName = DefaultFilename
      ' A missing key returns the default's text. For example, 42 becomes "42" and parses back to
      ' 42; non-numeric stored text throws.
      Return Long.Parse(ReadString(section, key, defaultValue.ToString(), fileName))
    End Function

    Friend Shared Function ReadByteArray(section As String, key As String, defaultValue As Byte, Optional fileName As String = "?") As Byte()
      If fileName = "?" Then fileName = DefaultFilename
      Try
        ' Stored values are Base64 text. When the key is missing or the value cannot be decoded,
        ' the Catch returns the default byte alone.
        Return Convert.FromBase64String(ReadString(section, key, CStr(defaultValue), fileName))
      Catch
        ' CStr of a byte is one to three characters, which is never valid Base64. A missing key
        ' therefore always ends up here; for example, a default of 5 yields {5}.
        Return New Byte() {defaultValue}
      End Try
    End Function

    Friend Shared Function ReadBoolean(section As String, key As String, defaultValue As Boolean, Optional fileName As String = "?") As Boolean
      If fileName = "?" Then fileName = DefaultFilename
      ' Boolean.Parse accepts True or False in any letter case and throws on anything else. The
      ' Boolean Write overload stores exactly these words, so they read back.
      Return Boolean.Parse(ReadString(section, key, defaultValue.ToString(), fileName))
    End Function

#End Region

#Region "Write File"

    Friend Shared Function Write(section As String, key As String, value As Integer, Optional fileName As String = "?") As Boolean
      If fileName = "?" Then fileName = DefaultFilename
      ' fileName is already resolved here, so the string overload does not see "?" and uses the
      ' path as given.
      Return Write(section, key, value.ToString(), fileName)
    End Function

    Friend Shared Function Write(section As String, key As String, value As String, Optional fileName As String = "?") As Boolean
      If fileName = "?" Then fileName = DefaultFilename
      ' The API returns nonzero on success. A missing file or section is created by the write.
      Return WritePrivateProfileString(section, key, value, fileName) <> 0
    End Function

    Friend Shared Function Write(section As String, key As String, value As Long, Optional fileName As String = "?") As Boolean
      If fileName = "?" Then fileName = DefaultFilename
      Return Write(section, key, value.ToString(), fileName)
    End Function

    Friend Shared Function Write(section As String, key As String, value As Boolean, Optional fileName As String = "?") As Boolean
      If fileName = "?" Then fileName = DefaultFilename
      Return Write(section, key, value.ToString(), fileName)
    End Function

#End Region

#Region "Misc"

    Friend Shared Function DeleteKey(section As String, key As String, Optional fileName As String = "?") As Boolean
      If fileName = "?" Then fileName = DefaultFilename
      ' A null value removes the key, while an empty string would keep the key with an empty
      ' value.
      Dim lpString As String = Nothing
      ' Yes - Null, not an empty string
      Return WritePrivateProfileString(section, key, lpString, fileName) <> 0
    End Function


    Friend Shared Function DeleteSection(section As String, Optional fileName As String = "?") As Boolean
      If fileName = "?" Then fileName = DefaultFilename
      ' A null section body removes the whole section, including its header.
      Dim lpString As String = Nothing
      ' Yes - Null, not an empty string
      Return WritePrivateProfileSection(section, lpString, fileName) <> 0
    End Function

    Friend Shared Function GetSectionNames(Optional fileName As String = "?") As List(Of String)
      If fileName = "?" Then fileName = DefaultFilename
      Try
        ' Allocate a buffer to collect the result
        Dim obuffer(MAX_ENTRY) As Byte
        ' Call the API
        GetPrivateProfileSectionNames(obuffer, MAX_ENTRY, fileName)
        ' Convert to ASCII
        Dim resultString As String
        ' ASCII decoding turns every byte above 127 into '?', so section names outside ASCII are
        ' altered.
        resultString = System.Text.Encoding.ASCII.GetString(obuffer)
        ' Parse to VB style string array 
        Dim resultStringArray() As String
        ' Trailing nulls are trimmed, then the text is split on null. For example, A, null, B,
        ' null, null becomes A and B. A file with no sections produces a list holding one empty
        ' string.
        resultStringArray = resultString.Trim(ControlChars.NullChar).Split(ControlChars.NullChar)
        Dim resultList As List(Of String)
        resultList = New List(Of String)(resultStringArray.Length)
        For Each s As String In resultStringArray
          resultList.Add(s)
        Next
        Return resultList
      Catch
        ' Any exception yields Nothing instead of an empty list, so callers must check for
        ' Nothing.
        Return Nothing
      End Try
    End Function

#End Region

    Private Sub New()
    End Sub

  End Class
End Namespace
