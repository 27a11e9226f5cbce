Imports System.IO
Imports PR.Common.Forms
Imports PR.Common.Messages
Imports PR.Utility.Path

Namespace Core
''' <summary>
''' The copy steps of wizard step 3. Each one updates its own progress icon and label.
''' </summary>
Friend Class Filesystem

    ' Copy default profile
    Friend Shared Function CopyDefaultProfileDirectory(ByVal source As String, ByVal dest As String) As Boolean

        ' Graphics: Active
        PR.Common.Forms.Main.picStep3_Progress_CopyingDefaultProfile.Image = My.Resources.arrow_right_green
        PR.Common.Forms.Main.labStep3_Progress_CopyingDefaultProfile.ForeColor = SystemColors.ControlText
        ' Refresh and DoEvents let the "active" icon appear before the copy blocks the UI thread.
        PR.Common.Forms.Main.Refresh()
        Application.DoEvents()

        ' Remove old copy (or any) at destination.
        If Exists(dest) Then Delete(dest)

        ' Copy directory
        Try
            ' Shell dialogs appear only on errors. With UICancelOption.ThrowException, a user
            ' cancel throws, so a partial copy returns False below.
            My.Computer.FileSystem.CopyDirectory(source, dest, FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.ThrowException)
        Catch ex As Exception
            Message("Filesystem.CopyDefaultProfileError", ex.Message, source, dest, MessageBoxButtons.OK, MessageBoxIcon.Error)
            PR.Common.Forms.Main.picStep3_Progress_CopyingDefaultProfile.Image = My.Resources.delete
            PR.Common.Forms.Main.labStep3_Progress_CopyingDefaultProfile.ForeColor = Color.Red
            ' Returning False makes the caller stop before the registry is written.
            Return False
        End Try

        ' Complete: Graphics
        PR.Common.Forms.Main.picStep3_Progress_CopyingDefaultProfile.Image = My.Resources.check
        Return True

    End Function

    ' Copy public profiles
    Friend Shared Function CopyPublicProfileDirectory(ByVal source As String, ByVal dest As String) As Boolean

        ' Graphics: Active
        PR.Common.Forms.Main.picStep3_Progress_CopyingPublicProfile.Image = My.Resources.arrow_right_green
        PR.Common.Forms.Main.labStep3_Progress_CopyingPublicProfile.ForeColor = SystemColors.ControlText
        PR.Common.Forms.Main.Refresh()
        Application.DoEvents()

        ' Remove old copy (or any) at destination.
        If Exists(dest) Then Delete(dest)

        ' Copy directory
        Try
            ' Same options as the default profile copy: dialogs only on errors, and an exception
            ' on cancel.
            My.Computer.FileSystem.CopyDirectory(source, dest, FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.ThrowException)
        Catch ex As Exception
            Message("Filesystem.CopyPublicProfileError", ex.Message, source, dest, MessageBoxButtons.OK, MessageBoxIcon.Error)
            PR.Common.Forms.Main.picStep3_Progress_CopyingPublicProfile.Image = My.Resources.delete
            PR.Common.Forms.Main.labStep3_Progress_CopyingPublicProfile.ForeColor = Color.Red
            Return False
        End Try

        ' Complete: Graphics
        PR.Common.Forms.Main.picStep3_Progress_CopyingPublicProfile.Image = My.Resources.check
        Return True

    End Function

End Class
End Namespace
