' Holds shared settings for unattended runs, read from an INI file, and writes a timestamped log
' of what happens. LoadFromIni runs first: it fills the settings, sets the end timer and opens the
' log when automation is enabled. StartAutomation then fills in the main form and clicks through
' it, while LogEntry and CloseLog append to and close the shared writer. Every log call does
' nothing while automation is disabled or no writer is open.
Imports PR.Common.Language
Imports PR.Common.Messages
Imports PR.Utility.File
Imports PR.Utility.INI
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports PR.Common.Locations


Namespace Core
Friend Class Automation

    Friend Shared Property Enabled As Boolean
    Friend Shared Property Silent As Boolean
    Friend Shared Property NewLocation As String
    ''' <summary>
    ''' Not read from the INI, so it keeps True unless set elsewhere; StartAutomation inverts it
    ''' into the do-not-copy check box.
    ''' </summary>
    Friend Shared Property CopyDefaultPublicProfiles As Boolean = True
    Friend Shared Property DisplayResultsTimer As Integer = 5
    Friend Shared Property LogFile As String

    Private Shared Property _logStream() As StreamWriter

    Friend Shared Sub LoadFromIni()

        ' Without the INI file all settings keep their defaults, so Enabled stays False.
        If Not PR.Utility.File.Exists(PR.Common.Locations.File.Automation) Then Return

        ' The Read calls below take no file name, so this is set before them.
        PR.Utility.INI.DefaultFilename = PR.Common.Locations.File.Automation
        Enabled = ReadBoolean("Automate", "Enabled", False, "?")
        Silent = ReadBoolean("Automate", "Silent", False, "?")
        DisplayResultsTimer = ReadInteger("Automate", "DisplayResultsTimer", 5, "?")
        NewLocation = ReadString("Profiles", "NewLocation", "", "?")
        LogFile = ReadString("Debug", "Log", PR.Common.Locations.File.AutomationLog, "?")

        ' Apply time for automation end.
        If DisplayResultsTimer > 0 Then
            ' Converts seconds to milliseconds, so 5 gives 5000; zero or less leaves the timer
            ' interval as it was.
            PR.Common.Forms.Main.tmrAutomationEnd.Interval = DisplayResultsTimer * 1000
        End If

        If Enabled Then
            ' Place the log file in the application folder when it is given without a path.
            If LogFile IsNot Nothing AndAlso LogFile.Length > 0 AndAlso Not LogFile.Contains("/") Then
                ' Only a value with no forward slash is combined with the application folder, and
                ' Path.Combine returns an already rooted second path unchanged.
                LogFile = IO.Path.Combine(PR.Common.Locations.Path.Application, Automation.LogFile)
            End If
            If LogFile IsNot Nothing AndAlso LogFile.Length > 0 Then OpenLog()
        End If

    End Sub

    Friend Shared Sub StartAutomation()

        If Not Enabled Then Exit Sub
        If _logStream IsNot Nothing Then _logStream.WriteLine("Profile Relocator v" & Application.ProductVersion.Substring(0, 4) & vbCrLf & "=======================" & vbCrLf & "  " & Date.Now.ToString & vbCrLf)
        LogEntry("Automation is Enabled.")
        LogEntry("NewLocation: " & NewLocation)
        LogEntry("CopyDefaultPublicProfiles: " & CopyDefaultPublicProfiles.ToString & vbCrLf)

        ' The fields are filled before the clicks so the form acts on the automated values.
        PR.Common.Forms.Main.txtStep2_Location.Text = NewLocation
        PR.Common.Forms.Main.chkStep2_LocationDoNotCopy.Checked = Not CopyDefaultPublicProfiles
        PR.Common.Forms.Main.chkStep1_Agree.Checked = True
        PR.Common.Forms.Main.graBottom.Button2.PerformClick()
        PR.Common.Forms.Main.graBottom.Button2.PerformClick()

    End Sub

    Friend Shared Sub OpenLog()
        If Not Enabled Then Exit Sub
        If LogFile Is Nothing Then Exit Sub
        ' Clear log file from earlier runs.
        PR.Utility.File.Delete(LogFile)
        Try
            ' A failure to create the file is swallowed, leaving _logStream Nothing, so later log
            ' calls write nothing.
            _logStream = IO.File.CreateText(LogFile)
            _logStream.AutoFlush = True
        Catch ex As Exception
        End Try
    End Sub

    Friend Shared Sub CloseLog()
        If _logStream IsNot Nothing Then
            LogEntry("Shutting down.")
            _logStream.Close()
        End If
    End Sub

    Friend Shared Sub LogEntry(ByVal text As String)
        If Not Enabled Then Exit Sub
        If _logStream Is Nothing Then Exit Sub
        ' Literal backslash-n and backslash-t pairs in the text become a line break and a tab, so
        ' a\tb is written as a, a tab, then b.
        _logStream.WriteLine("  [" & Date.Now.ToLongTimeString & "] " & text.Replace("\n", vbCrLf).Replace("\t", vbTab))
    End Sub

End Class

End Namespace
