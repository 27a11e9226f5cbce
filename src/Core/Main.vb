' Checks and carries out a move of the profiles folder to the location typed on the main form, and
' reports which OS the program runs on. CanBeginProfileChange validates the target against
' ProfileListPathInRegistry, which must be filled beforehand. BeginProfileChange then copies the
' Default and Public profile folders, writes the new locations to the registry and records the
' original location once, reporting each failure on the form's step 3 and in the automation log.
' GetModeAsString turns the OS version into a display name, and IsValidLocation rejects paths
' inside well-known special folders.
Imports System.IO.Path
Imports System.Windows.Forms.Application
Imports PR.Common.Language
Imports PR.Common.Messages
Imports PR.Utility.Path
Imports PR.Common.Locations
Imports System

Namespace Core
Friend Class Main

    Friend Const RegistrySuffix = ""

    ''' <summary>
    ''' The current profiles root, filled elsewhere; both the checks and the copies build their
    ''' paths from it, and while it is empty CanBeginProfileChange returns False.
    ''' </summary>
    Friend Shared ProfileListPathInRegistry As String = ""

    Friend Shared Function CanBeginProfileChange() As Boolean        ' Used to enable the Next button on step 2.

        ' A missing current location fails without a message, unlike the two checks below.
        If ProfileListPathInRegistry Is Nothing Then Return False
        If ProfileListPathInRegistry.Length = 0 Then Return False

        If Not Exists(PR.Common.Forms.Main.txtStep2_Location.Text) Then
            ' New location does not exist.
            Message("Filesystem.DirectoryDoesNotExist", PR.Common.Forms.Main.txtStep2_Location.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf ProfileListPathInRegistry.ToLower = PR.Common.Forms.Main.txtStep2_Location.Text.ToLower Then
            ' New location is the same as the current location.
            Message("Filesystem.SourceDestinationAreSame", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns False at the first failure, before any later step runs, so registry values are
    ''' written only after both copies have succeeded or been skipped.
    ''' </summary>
    Friend Shared Function BeginProfileChange() As Boolean
        ' Returns true if changes succeeded.

        Dim DefaultUserName As String
        Dim PublicUserName As String

        Dim fromDefaultFolder As String = Nothing
        Dim toDefaultFolder As String

        Dim fromPublicFolder As String = Nothing
        Dim toPublicFolder As String

        DefaultUserName = "Default"
        PublicUserName = "Public"


        ' OSVersion.Version includes the build, so 5.1.2600 is below 6.0 and uses the folder names
        ' Default User and All Users, while 6.1.7601 keeps Default and Public.
        If Environment.OSVersion.Version <= New Version(6, 0) Then
            DefaultUserName = "Default User"
            PublicUserName = "All Users"
        End If

        ' Lets the form process pending messages before the copies block the UI thread.
        Application.DoEvents()
        fromDefaultFolder = Combine(ProfileListPathInRegistry, DefaultUserName)
        ' Target paths are built even when copying is skipped, because WriteLocation below needs
        ' them either way.
        toDefaultFolder = Combine(PR.Common.Forms.Main.txtStep2_Location.Text, DefaultUserName)

        If Not PR.Common.Forms.Main.chkStep2_LocationDoNotCopy.Checked Then
            ' A missing source folder ends the change with False and no message or step 3 update.
            If Not Exists(fromDefaultFolder) Then Return False
            If Not Filesystem.CopyDefaultProfileDirectory(fromDefaultFolder, toDefaultFolder) Then
                ' On a failed copy, the step 3 title and body switch to the profile failure texts,
                ' and the body text is written to the automation log.
                PR.Common.Forms.Main.picStep3_Progress_CopyingDefaultProfile.Image = My.Resources.delete
                PR.Common.Messages.SetStep3TitleBody("Main.graMain.panelStep3.labStep3_TitleFailProfile", "Main.graMain.panelStep3.labStep3_BodyFailProfile")
                Automation.LogEntry(PR.Common.Forms.Main.labStep3_Body.Text)
                Return False
            End If
        End If

        ' Same sequence for the Public folder; it runs only after the Default folder was copied or
        ' skipped.
        fromPublicFolder = Combine(ProfileListPathInRegistry, PublicUserName)
        toPublicFolder = Combine(PR.Common.Forms.Main.txtStep2_Location.Text, PublicUserName)

        If Not PR.Common.Forms.Main.chkStep2_LocationDoNotCopy.Checked Then
            If Not Exists(fromPublicFolder) Then Return False
            If Not Filesystem.CopyPublicProfileDirectory(fromPublicFolder, toPublicFolder) Then
                PR.Common.Forms.Main.picStep3_Progress_CopyingPublicProfile.Image = My.Resources.delete
                PR.Common.Messages.SetStep3TitleBody("Main.graMain.panelStep3.labStep3_TitleFailProfile", "Main.graMain.panelStep3.labStep3_BodyFailProfile")
                Automation.LogEntry(PR.Common.Forms.Main.labStep3_Body.Text)
                Return False
            End If
        End If

        ' Receives the new root and both target folders; a False result shows the registry failure
        ' texts and ends the change.
        If Not Registry.WriteLocation(PR.Common.Forms.Main.txtStep2_Location.Text, toDefaultFolder, toPublicFolder) Then
            PR.Common.Forms.Main.picStep3_Progress_WritingRegistryData.Image = My.Resources.delete
            PR.Common.Messages.SetStep3TitleBody("Main.graMain.panelStep3.labStep3_TitleFailRegistry", "Main.graMain.panelStep3.labStep3_BodyFailRegistry")
            Automation.LogEntry(PR.Common.Forms.Main.labStep3_Body.Text)
            Return False
        End If

        ' If an original location hasn't been written, write it now if we can detect it.
        ' This value is used to restore the original location upon user request.
        If Registry.ReadOriginalLocation Is Nothing Then
            ' Written only when no original location is stored yet, so later relocations keep the
            ' first one recorded.
            Registry.WriteOriginalLocation(Registry.OriginalLocation)
            Automation.LogEntry("Writing original location for future restoration purposes.")
        End If

        ' The success texts are shown only after every earlier step passed.
        PR.Common.Messages.SetStep3TitleBody("Main.graMain.panelStep3.labStep3_TitleSuccess", "Main.graMain.panelStep3.labStep3_BodySuccess")
        Automation.LogEntry("The relocation process was performed successfully.")

        Return True

    End Function

    Friend Shared Function GetModeAsString() As String

        ' Major 6 with Minor 4 and Major 10 both map to Windows 10; 6.1, for example, gives
        ' Windows 7.
        If (Environment.OSVersion.Version.Major = 6 AndAlso Environment.OSVersion.Version.Minor = 4) OrElse Environment.OSVersion.Version.Major = 10 Then
            Return "Windows 10"
        ElseIf Environment.OSVersion.Version.Major = 6 AndAlso Environment.OSVersion.Version.Minor = 3 Then
            Return "Windows 8.1"
        ElseIf Environment.OSVersion.Version.Major = 6 AndAlso Environment.OSVersion.Version.Minor = 2 Then
            Return "Windows 8"
        ElseIf Environment.OSVersion.Version.Major = 6 AndAlso Environment.OSVersion.Version.Minor = 1 Then
            Return "Windows 7"
        ElseIf Environment.OSVersion.Version.Major = 6 AndAlso Environment.OSVersion.Version.Minor = 0 Then
            Return "Windows Vista"
        ElseIf Environment.OSVersion.Version.Major = 5 AndAlso Environment.OSVersion.Version.Minor = 1 Then
            Return "Windows XP"

        Else
            ' Check for presence of "unix" in platform.

            If Environment.OSVersion.ToString.ToLower.Contains("unix") Then
                ' For versions not matched above, the platform string picks the label prefix, such
                ' as Linux when it contains unix; every unsupported branch also replaces the agree
                ' check box text with the unsupported-OS message.
                PR.Common.Forms.Main.chkStep1_Agree.Text = Active.GetCommonString("UnsupportedOS", "Cannot continue due to this being an unsupported operating system")
                Return "Linux - " & Active.GetCommonString("Mode.UnsupportedOS", "Unsupported OS")
            ElseIf Environment.OSVersion.ToString.ToLower.Contains("darwin") Or Environment.OSVersion.ToString.ToLower.Contains("mac") Then
                PR.Common.Forms.Main.chkStep1_Agree.Text = Active.GetCommonString("UnsupportedOS", "Cannot continue due to this being an unsupported operating system")
                Return "MacOS - " & Active.GetCommonString("Mode.UnsupportedOS", "Unsupported OS")
            Else
                PR.Common.Forms.Main.chkStep1_Agree.Text = Active.GetCommonString("UnsupportedOS", "Cannot continue due to this being an unsupported operating system")
                Return Active.GetCommonString("Mode.UnsupportedOS", "Unsupported OS")
            End If
        End If

    End Function

    Friend Shared Function IsValidLocation(ByVal location As String) As Boolean

        ' http://msdn2.microsoft.com/en-us/library/system.environment.specialfolder.aspx

        location = location.ToLower

        ' Each check is a prefix match of the lowered path against a lowered special folder path,
        ' so C:\Program Files\Profiles matches the ProgramFiles check and returns False.
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.Cookies).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.Desktop).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.Favorites).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.History).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.InternetCache).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.Personal).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.Personal).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.Programs).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.Recent).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.SendTo).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.StartMenu).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.Startup).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.System).ToLower) Then Return False
        If location.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.Templates).ToLower) Then Return False

        ' Only a path outside every listed folder is accepted.
        Return True

    End Function

End Class

End Namespace
