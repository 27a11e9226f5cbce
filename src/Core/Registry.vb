' Reads and writes values in the HKLM ProfileList registry key, which holds the profiles directory
' and the default and public profile paths. The read functions open the key read-only, report open
' or read failures through Messages.Message and return an empty string or Nothing. The write
' methods open it writable and report failure only by returning False or returning early, without
' a message. The original location is kept as an extra value, "!ProfileRelocator-Original", in the
' same key so that ReadOriginalLocation can fetch it later.
Imports PR.Common

Namespace Core
    Friend Class Registry

        Friend Shared OriginalLocation As String

        Friend Shared Function ReadLocation() As String
            Dim currentPath As String = ""
            Dim profileListKey As Microsoft.Win32.RegistryKey
            Try
                profileListKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList", False)
            Catch ex As Exception
                Messages.Message("Registry.ProfileListOpenError", ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return ""
            End Try

            ' OpenSubKey returns Nothing rather than throwing when the key is absent, so that case
            ' gets its own message with a fixed error text.
            If (profileListKey Is Nothing) Then
                Messages.Message("Registry.ProfileListOpenError", "Unknown Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return ""
            End If

            Try
                ' GetValue returns Nothing when the value is missing, so the result can be Nothing
                ' rather than an empty string.
                currentPath = profileListKey.GetValue("ProfilesDirectory")
            Catch ex As Exception
                Messages.Message("Registry.ProfileListReadError", ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
                If (Not profileListKey Is Nothing) Then
                    profileListKey.Close()
                End If
                Return ""
            End Try
            If (Not profileListKey Is Nothing) Then
                profileListKey.Close()
            End If
            ' The path read here is also cached on Main, but only on the success path; every
            ' failure path returns before this line.
            Main.ProfileListPathInRegistry = currentPath
            Return currentPath

        End Function

        Friend Shared Function WriteLocation(root As String, defaultPath As String, publicPath As String) As Boolean
            ' The progress row is switched to the arrow icon and normal text before the write.
            ' Refresh and DoEvents let the form repaint before the blocking registry calls.
            Common.Forms.Main.picStep3_Progress_WritingRegistryData.Image = My.Resources.arrow_right_green
            Common.Forms.Main.labStep3_Progress_WritingRegistryData.ForeColor = SystemColors.ControlText
            Common.Forms.Main.Refresh()
            Application.DoEvents()

            Dim profilesDirectoryKeyName As String = "ProfilesDirectory"
            Dim defaultProfileKeyName As String = "Default"
            Dim publicProfileKeyName As String = "Public"

            'XP and earlier
            If Environment.OSVersion.Version <= New Version(6, 0) Then
                ' For OS versions at or below 6.0 the values have other names, and both paths are
                ' passed through Utility.Path.GetLastPath first.
                defaultProfileKeyName = "DefaultUserProfile"
                publicProfileKeyName = "AllUsersProfile"
                defaultPath = Utility.Path.GetLastPath(defaultPath)
                publicPath = Utility.Path.GetLastPath(publicPath)
            End If

            Dim profileListKey As Microsoft.Win32.RegistryKey
            Try
                ' Opening for write can throw, for example without sufficient rights, and that is
                ' reported only as False.
                profileListKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList", True)
            Catch ex As Exception
                Return False
            End Try

            Try
                ' The three values are written in order with no rollback, so if the second or
                ' third write fails, the earlier ones stay changed.
                profileListKey.SetValue(profilesDirectoryKeyName, root)
                profileListKey.SetValue(defaultProfileKeyName, defaultPath)
                profileListKey.SetValue(publicProfileKeyName, publicPath)
            Catch ex As Exception
                profileListKey.Close()
                Return False
            End Try

            profileListKey.Close()
            ' The check icon is set only on success; on any failure the arrow icon stays in place.
            Common.Forms.Main.picStep3_Progress_WritingRegistryData.Image = My.Resources.check
            Return True
        End Function

        Friend Shared Function ReadOriginalLocation() As String
            Dim currentPath As String = ""
            Dim profileListKey As Microsoft.Win32.RegistryKey
            Try
                profileListKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList", False)
            Catch ex As Exception
                Messages.Message("Registry.ProfileListOpenError", ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End Try

            If (profileListKey Is Nothing) Then
                Messages.Message("Registry.ProfileListOpenError", "Unknown Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            Try
                ' Passing Nothing as the default lets callers tell a value that was never recorded
                ' apart from a stored empty string.
                currentPath = profileListKey.GetValue("!ProfileRelocator-Original", Nothing)
            Catch ex As Exception
                Messages.Message("Registry.ProfileListReadError", ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
                If (Not profileListKey Is Nothing) Then
                    profileListKey.Close()
                End If
                Return Nothing
            End Try

            If (Not profileListKey Is Nothing) Then
                profileListKey.Close()
            End If
            Return currentPath

        End Function

        Friend Shared Sub WriteOriginalLocation(originalPath As String)
            Dim profileListKey As Microsoft.Win32.RegistryKey = Nothing
            Try
                ' Any failure here is ignored and the method simply returns, so callers get no
                ' signal that nothing was written.
                profileListKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList", True)
            Catch ex As Exception
                Return
            End Try

            Try
                ' ExpandString means environment variables in the path are expanded when GetValue
                ' reads it back.
                profileListKey.SetValue("!ProfileRelocator-Original", originalPath, Microsoft.Win32.RegistryValueKind.ExpandString)
            Catch ex As Exception
                profileListKey.Close()
                Return
            End Try

            profileListKey.Close()
        End Sub

    End Class
End Namespace
