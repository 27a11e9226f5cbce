Namespace Forms
Friend Class Main

    ''' <summary>
    ''' Inserted into the "{1}" placeholder of the step 1 body.
    ''' </summary>
    Private TestedOSes As String = "Windows XP, Vista, 7, 8, 8.1, 10"

    Private hasAdminRights As Boolean

#Region " Properties "

    ''' <summary>
    ''' Stays 0 until Load sets step 1.
    ''' </summary>
    Private _currentStep As Integer = 0
    Public Property CurrentStep() As Integer
        Get
            Return _currentStep
        End Get
        Set(ByVal value As Integer)
            _currentStep = value
            ' ShowStep runs before the repaint so the new panel is in front when the form
            ' refreshes.
            ShowStep(_currentStep)

            ' Make sure the form updates itself to show the current step
            Me.Refresh()
            ' DoEvents lets step 3 paint before BeginProfileChange blocks this thread, but it also
            ' lets queued clicks and timer ticks run inside this setter.
            Application.DoEvents()

        End Set
    End Property

#End Region

#Region " Events "

#Region " Form Events "

    Private Sub Main_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.FromHandle(My.Resources.user_back_32.GetHicon())
        Me.Text = Application.ProductName & " v" & Application.ProductVersion.Substring(0, 4)

        ' Set the standard behavior of the graBottom buttons
        Me.graBottom.Button2.Enabled = False
        ' Enter presses Button2, which is why Button2 is hidden once the change has run.
        Me.AcceptButton = Me.graBottom.Button2
        Me.CancelButton = Me.graBottom.Button1

        ' Show or hide the reload language link
        Me.lnkReloadLanguage.Visible = PR.Common.Language.TranslationMode

        ' If we are in translation mode, then save the template to disk
        If PR.Common.Language.Active IsNot Nothing AndAlso PR.Common.Language.Active.FileName IsNot Nothing AndAlso PR.Common.Language.Active.FileName.Length > 0 Then
            ' The template is saved before Apply so it holds the designer text rather than the
            ' translated text.
            If PR.Common.Language.TranslationMode Then PR.Common.Language.SaveTemplate(Me, Me.ToolTip, PR.Common.Locations.File.LanguageTemplate, True)

            ' If we have a language loaded, then update the shared strings of the add-on with those in the active language
            If PR.Common.Language.Active.Name.Length > 0 Then PR.Common.Language.Apply(Me, Me.ToolTip, False)

            ' If we are in translation mode, then always save the main form template
            If PR.Common.Language.TranslationMode Then PR.Common.Language.SaveTemplate(Me, Me.ToolTip, PR.Common.Language.Active.FileName, False)
        End If

        ' Update the shared strings for the main form
        Me.Text &= " [" & PR.Common.Language.Active.GetCommonString("Mode", "Mode: {1}").Replace("{1}", PR.Core.Main.GetModeAsString) & "]"
        Me.graTop.Title = PR.Common.Language.Active.GetControlStateString("Main.graTop.Title")
        Me.graTop.Body = PR.Common.Language.Active.GetControlStateString("Main.graTop.Body")

        ' Apply must run first so the placeholders in a translated body are the ones replaced
        ' here.
        Me.labStep1_Body.Text = Me.labStep1_Body.Text.Replace("{1}", Me.TestedOSes).Replace("{adminrights}", PR.Common.Language.Active.GetMessageString("Welcome.AdminRights.Unknown", "Please ensure Profile Relocator is running with admin rights otherwise the process may fail."))

        Me.graBottom.Button1.Text = PR.Common.Language.Active.GetCommonString("Close", "&Close")
        Me.graBottom.Button2.Text = PR.Common.Language.Active.GetCommonString("Next", "&Next")

        ' If making a non-Windows based profile (Linux or Mac), then don't attempt to read the existing
        ' profile location from the registry
        If Not (PR.Core.Main.GetModeAsString.ToLower.Contains("mac") Or PR.Core.Main.GetModeAsString.ToLower.Contains("linux")) Then Me.txtStep2_Location.Text = PR.Core.Registry.ReadLocation

        ' Check for admin rights
        Me.hasAdminRights = Me.IsRunningAsAdmin

        ' Admin rights warning
        Me.labStep1_NoAdminRights.Text = PR.Common.Language.Active.GetControlString("Main.graMain.panelStep1.labStep1_NoAdminRights", "Please restart Profile Locator with Admin Rights!")
        Me.labStep1_NoAdminRights.Visible = Not Me.hasAdminRights

        ' If no activation disclaimer, then allow to proceed
        Me.chkStep1_Agree.Enabled = Me.txtStep2_Location.TextLength > 0

        ' Determine the height of the labStep2_Body label and set it
        ' This allows for scrolling of the labStep2_Body text so the user is not forced to use screen resolution above 1024*768
        Me.labStep2_Body.Height = GetTextHeight(Me.labStep2_Body.Text, Me.labStep2_Body.Font, Me.labStep2_Body.Width)

        ' This replaces the assignment above, so only admin rights decide whether the disclaimer
        ' checkbox can be used.
        Me.chkStep1_Agree.Enabled = Me.hasAdminRights

        ' Start the routine and display the first step
        Me.CurrentStep = 1

        ' Load automation settings
        PR.Core.Automation.LoadFromIni()

        ' Begin automation if enabled
        If PR.Core.Automation.Enabled Then Me.tmrAutomationBegin.Enabled = True

    End Sub

    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Timers are stopped before the log closes so neither can start automation or close again
        ' afterwards.
        Me.tmrAutomationBegin.Enabled = False
        Me.tmrAutomationEnd.Enabled = False
        PR.Core.Automation.CloseLog()

    End Sub

#End Region

#Region " Specific Control Events "

    Private Sub chkStep1_Agree_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkStep1_Agree.CheckedChanged

        ' Enable the Next button if the user selects this option
        Me.graBottom.Button2.Enabled = Me.chkStep1_Agree.Checked

    End Sub

    Private Sub cmdStep2_Location_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStep2_Location.Click

        ' Prompt to select the new profile directory location
        Dim dlg As FolderBrowserDialog
        Dim folder As String = Me.txtStep2_Location.Text
        ' A missing or mistyped path starts the dialog from the MyComputer special folder instead.
        If Not PR.Utility.Path.Exists(folder) Then folder = Environment.GetFolderPath(Environment.SpecialFolder.MyComputer)

        dlg = New FolderBrowserDialog() With {
                .Description = PR.Common.Language.Active.GetMessageString("Location.dlgFolder.Description", "Select the folder that all future-created user profiles will be created in.").Replace("|", vbCrLf),
                .ShowNewFolderButton = True, .SelectedPath = folder
            }
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' If a valid path was selected
            Me.txtStep2_Location.Text = dlg.SelectedPath

        End If

    End Sub

    Private Sub cmdStep2_LocationOriginal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStep2_LocationOriginal.Click

        Dim folder As String = PR.Core.Registry.ReadOriginalLocation
        ' Without a stored original location the current registry value is used, and an empty
        ' result leaves the text box unchanged.
        If Not folder Is Nothing Then

            ' If a valid path was found
            Me.txtStep2_Location.Text = folder

        Else

            ' If no path was found
            folder = PR.Core.Registry.ReadLocation
            If folder IsNot Nothing AndAlso folder.Length > 0 Then
                Me.txtStep2_Location.Text = folder
            End If

        End If

    End Sub

    Private Sub lnkAbout_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkAbout.LinkClicked

        PR.Common.Forms.ShowAbout()

    End Sub

    Private Sub lnkMoreSoftwareFromAuthor_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkMoreSoftwareFromAuthor.LinkClicked

        Try
            ' Launch web link from author
            Process.Start("http://software.example/")
        Catch ex As Exception
            MessageBox.Show("There was an error launching your browser." & vbCrLf & vbCrLf & "        URL: http://software.example/" & vbCrLf & "        Error: " & ex.Message, "Browser Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub lnkReloadLanguage_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkReloadLanguage.LinkClicked

        ' Nothing is reloaded when no named language is active.
        If PR.Common.Language.Active.Name.Length > 0 Then

            ' Load the language again and apply the strings
            PR.Common.Language.Load(PR.Common.Language.Active.FileName)

            ' If we have a language loaded, then update the shared strings of the add-on with those in the active language
            PR.Common.Language.Apply(Me, Me.ToolTip, False)

            ' Update the shared strings for the main form
            Me.labStep1_Body.Text = Me.labStep1_Body.Text.Replace("{1}", Me.TestedOSes).Replace("{adminrights}", PR.Common.Language.Active.GetMessageString("Welcome.AdminRights.Unknown", "Please ensure Profile Relocator is running with admin rights otherwise the process may fail."))

            ' Display the current step again
            Me.ShowStep(Me._currentStep)

        End If

    End Sub

#End Region

#Region " General Events "

    Private Sub graBottom_Button2Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles graBottom.Button2Clicked

        ' If the disclaimer step 1 is active and next is selected, ensure that they have read the disclaimer and agree to its terms
        Select Case Me.CurrentStep

            Case 1
                ' Next is only enabled on step 1 once the disclaimer has been agreed to.
                Me.CurrentStep += 1

                ' If the location step 2 is active, check the path and change to step 3
            Case 2

                ' Check that the path doesn't already exist or that the path specified is valid
                If PR.Core.Main.IsValidLocation(PR.Common.Forms.Main.txtStep2_Location.Text) OrElse PR.Common.Messages.Message("Location.dlgFolder.IgnoreWarning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.No Then

                    ' Save the original starting location
                    PR.Core.Registry.OriginalLocation = PR.Core.Registry.ReadLocation()

                    ' Only move to the next step if all checks are passed
                    Dim stepContinue As Boolean
                    ' If the checks fail the wizard stays on step 2, and a silent automated run
                    ' closes after the end timer.
                    If PR.Core.Main.CanBeginProfileChange() Then

                        ' Disable the buttons
                        Me.graBottom.Button2.Enabled = False
                        ' Both buttons stay disabled while the step change's DoEvents and
                        ' BeginProfileChange run on this thread, so neither can be clicked mid-change.
                        Me.graBottom.Button1.Enabled = False

                        ' Move to the final progress step
                        Me.CurrentStep += 1

                        ' Change the profile location
                        stepContinue = PR.Core.Main.BeginProfileChange

                        ' Always hide the Finish button even if it fails in an attempt to stop the user pressing it or pressing Enter
                        Me.graBottom.Button2.Visible = False
                        ' Close is re-enabled whatever the result, as it is the only way left to
                        ' leave step 3.
                        Me.graBottom.Button1.Enabled = True

                        ' Either let the user read failure message or automatically exit Profile Locator on success if automating
                        If stepContinue Then

                            ' If everything successful and using automation, then close the program soon after
                            If PR.Core.Automation.Enabled AndAlso PR.Core.Automation.Silent Then
                                ' tmrAutomationEnd fires after 2000 ms, giving the result a moment
                                ' on screen before Close.
                                Me.tmrAutomationEnd.Enabled = True
                            End If

                            ' Ensure that they can Cancel to close dialog just in case Finish button gets immediately pressed and activated
                            Me.graBottom.Button1.Focus()

                        Else

                            ' If using automation, then close the program soon after
                            If PR.Core.Automation.Enabled AndAlso PR.Core.Automation.Silent Then
                                Me.tmrAutomationEnd.Enabled = True
                            End If

                        End If

                    Else

                        ' If using automation, then close the program soon after
                        If PR.Core.Automation.Enabled AndAlso PR.Core.Automation.Silent Then
                            Me.tmrAutomationEnd.Enabled = True
                        End If

                    End If

                End If

            ' Reached from step 3 or any step not handled above.
            Case Else

                ' Assume everything is done so just Close
                Me.Close()

        End Select

    End Sub

    Private Sub graBottom_Button1Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles graBottom.Button1Clicked

        Me.Close()

    End Sub

#End Region

#End Region

#Region " Functions & Subroutines "

    ''' <summary>
    ''' All three panels share the same location and size, so BringToFront decides which one shows;
    ''' other numbers change nothing.
    ''' </summary>
    Private Sub ShowStep(ByVal stepNumber As Integer)
        ' Display the correct screen as per the stepNumber
        Select Case stepNumber

            Case 1
                Me.panelStep1.BringToFront()
                Me.graBottom.Button2.Text = PR.Common.Language.Active.GetCommonString("Next", "&Next")
            Case 2
                Me.panelStep2.BringToFront()
                Me.graBottom.Button2.Text = PR.Common.Language.Active.GetCommonString("Start", "&Start")
            Case 3
                Me.panelStep3.BringToFront()
                Me.graBottom.Button2.Text = PR.Common.Language.Active.GetCommonString("Finish", "&Finish")
        End Select

    End Sub

    ''' <summary>
    ''' Determines pixel height needed for a specific font, font size, and string within the specific width
    ''' </summary>
    ''' <param name="text">The text to process</param>
    ''' <param name="font">The font to use</param>
    ''' <param name="width">Number of pixels the text fits into</param>
    ''' <returns>Height of the text in pixels</returns>
    Private Function GetTextHeight(ByVal text As String, ByVal font As Font, ByVal width As Integer) As Integer

        Dim f As StringFormatFlags
        ' The flags match the form's reading direction so the measured wrap fits what the label
        ' draws.
        If Me.RightToLeft = Windows.Forms.RightToLeft.No Then
            f = StringFormatFlags.MeasureTrailingSpaces
        Else
            f = StringFormatFlags.DirectionRightToLeft Or StringFormatFlags.MeasureTrailingSpaces
        End If
        Dim sf As New StringFormat(f)

        ' The graphics object is disposed right after measuring; the font comes from the caller,
        ' not this label.
        Dim g As Graphics = Me.labStep1_Body.CreateGraphics
        Dim size As SizeF = g.MeasureString(text, font, width, sf)
        g.Dispose()

        ' CInt rounds to the nearest whole number, so 169.4 becomes 169.
        Return CInt(size.Height)

    End Function

    ''' <summary>
    ''' Returns True or False as to whether the current user has admin rights
    ''' </summary>
    ''' <returns></returns>
    Private Function IsRunningAsAdmin() As Boolean
        ' Stays False when GetCurrent returns Nothing.
        Dim IsAdmin As Boolean
        Dim id As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
        If Not (id Is Nothing) Then
            Dim p As System.Security.Principal.WindowsPrincipal = New System.Security.Principal.WindowsPrincipal(id)
            ' Under UAC a non-elevated token is not in the Administrator role, so this is False
            ' until the program is run elevated.
            IsAdmin = p.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
        End If
        Return IsAdmin
    End Function

#End Region

#Region " Automation "

    ''' <summary>
    ''' Fires once, 500 ms after Load, so the form is shown before automation drives it.
    ''' </summary>
    Private Sub tmrAutomationBegin_Tick(sender As Object, e As EventArgs) Handles tmrAutomationBegin.Tick

        ' Disable the timer as it has started already
        Me.tmrAutomationBegin.Enabled = False

        ' Start the automation
        PR.Core.Automation.StartAutomation()

    End Sub

    ''' <summary>
    ''' Disabled first so Close is requested only once.
    ''' </summary>
    Private Sub tmrAutomationEnd_Tick(sender As Object, e As EventArgs) Handles tmrAutomationEnd.Tick

        ' Disable the timer as it has started already
        Me.tmrAutomationEnd.Enabled = False

        ' Close the form on completion
        Me.Close()

    End Sub

#End Region

End Class
End Namespace
