' Fills an About dialog from the running application's product details and the active language
' from Common.Language, translating its text as the form loads. The load handler sets the language
' flag image, falling back to a built-in generic flag, and shows the language name as a link that
' is enabled only when a name exists. The link handlers open fixed web pages in the default
' browser and report failures in a message box. The language link shows the active translation's
' details and can open its author's website.
Imports PR.Common
Imports PR.Utility

Namespace Forms
Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles Me.Load
        Common.Language.Apply(Me, ToolTip, True)
        ' Makes the Escape key press the first button of graBottom, so the dialog can be dismissed
        ' from the keyboard.
        Me.CancelButton = Me.graBottom.Button1

        ' Grab the version of this program's build
        Me.graTop.Title = Application.ProductName
        Me.graTop.Body = Common.Language.Active.GetControlString("About.graTop.Body", Me.graTop.Body)
        Me.labVersion.Text = "v" & Application.ProductVersion.Substring(0, 4)
        ' The donation label's designer text carries a {1} placeholder that is filled with the
        ' product name.
        Me.labDonation.Text = Me.labDonation.Text.Replace("{1}", Application.ProductName)

        ' Display the currently active language
        Me.lnkLanguage.Text = Common.Language.Active.GetControlStateString("About.graBottom.lnkLanguage")

        ' Set the image of the language.
        Dim langFlag As String = IO.Path.ChangeExtension(Common.Language.Active.FileName, "png")
        If File.Exists(langFlag) Then
            Try
                ' A flag file that exists but cannot be loaded falls back to the generic flag, the
                ' same as a missing file.
                Me.picLanguage.Image = File.LoadImage(langFlag)
            Catch ex As Exception
                Me.picLanguage.Image = My.Resources.flag_generic1
            End Try
        Else
            Me.picLanguage.Image = My.Resources.flag_generic1
        End If

        ' Set the active language information
        If Common.Language.Active IsNot Nothing AndAlso Common.Language.Active.Name IsNot Nothing AndAlso Common.Language.Active.Name.Length > 0 Then
            ' Replaces the placeholder text from the control-state string with the language name.
            ' The link is enabled only on this path, so clicking it with no usable name is not
            ' expected.
            Me.lnkLanguage.Text = Common.Language.Active.Name
            Me.lnkLanguage.Enabled = True
        End If

        ' Translate the text of the close button in graBottom
        Me.graBottom.Button1Text = Common.Language.Active.GetCommonString("Close", "&amp;Close!")
    End Sub


    ''' <summary>
    ''' Shared donation handler: the label's click handler forwards here, so both controls open the
    ''' same page.
    ''' </summary>
    Private Sub picDonation_Click(sender As Object, e As EventArgs) Handles picDonation.Click
        Try
            Process.Start("http://www.ixvemex.example/donate")
        Catch ex As Exception
            MessageBox.Show("There was a problem viewing the donation website." & vbNewLine & vbNewLine & "    URL: http://www.ixvemex.example/donate" & vbNewLine & "    Error: " & ex.Message, "Donate", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Each link handler starts the URL through the shell, which opens the default browser. Any
    ''' exception is shown to the user instead of escaping the click event.
    ''' </summary>
    Private Sub lnkWebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        Try
            Process.Start("http://www.ixvemex.example/")
        Catch ex As Exception
            MessageBox.Show("There was an error launching your browser." & vbNewLine & vbNewLine & "        URL: http://www.ixvemex.example/" & vbNewLine & "        Error: " & ex.Message, "Browser Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub lnkForum_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkForum.LinkClicked
        Try
            Process.Start("http://forum.ixvemex.example/")
        Catch ex As Exception
            MessageBox.Show("There was an error launching your browser." & vbNewLine & vbNewLine & "        URL: http://forum.ixvemex.example/" & vbNewLine & "        Error: " & ex.Message, "Browser Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub lnkTwitter_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkTwitter.LinkClicked
        Try
            Process.Start("http://twitter.com/IxveMex")
        Catch ex As Exception
            MessageBox.Show("There was an error launching your browser." & vbNewLine & vbNewLine & "        URL: http://twitter.com/IxveMex" & vbNewLine & "        Error: " & ex.Message, "Browser Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub labDonation_Click(sender As Object, e As EventArgs) Handles labDonation.Click
        ' Passes Nothing for the event arguments, which picDonation_Click does not read.
        Me.picDonation_Click(Me.picDonation, Nothing)
    End Sub


    Private Sub lnkLanguage_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkLanguage.LinkClicked
        ' Repeats the load-time checks, so the details box appears only when the active language
        ' has a non-empty name.
        If Common.Language.Active Is Nothing Then Return
        If Common.Language.Active.Name Is Nothing Then Return
        If Common.Language.Active.Name.Length = 0 Then Return

        ' Total number of translated strings across the five string tables, later shown with
        ' thousands separators.
        Dim strings As Int32 = Common.Language.Active.CommonStrings.Count + Common.Language.Active.ControlStrings.Count + Common.Language.Active.ControlStateStrings.Count + Common.Language.Active.MessageStrings.Count + Common.Language.Active.TooltipStrings.Count
        ' Empty notes show as "-". Otherwise the notes start on their own indented line below the
        ' heading.
        Dim note As String = If(Common.Language.Active.Notes.Length > 0, vbNewLine & "    " & Common.Language.Active.Notes, "-")

        ' The outer Try catches any exception raised while building or showing the details,
        ' including reading author fields. It reports this as a problem in the translation file.
        Try
            ' Display the language based information.
            If MessageBox.Show("Language: " & Common.Language.Active.Name & " (" & Common.Language.Active.NameNative & "; " & Common.Language.Active.NameCulture & ")" & vbNewLine & "Author: " & Common.Language.Active.Author.Name & " (" & Common.Language.Active.Author.Email & ")" & vbNewLine & "Author's Website: " & Common.Language.Active.Author.Website & vbNewLine & "Author's Notes: " & note & vbNewLine & vbNewLine & "Total Strings: " & strings.ToString("N0") & vbNewLine & vbNewLine & "Tip!" & vbNewLine & "  " & Common.Language.Active.GetMessageString("About.Language.TipHoldShift", "Holding down Shift while {1} starts will cause the language selection window to appear. The window also features a translator helper mode.").Replace("{1}", Application.ProductName) & vbNewLine & vbNewLine & "Visit this author's website above?", "Current Language", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Make sure the link has http attached.
                If Common.Language.Active.Author.Website.ToLower.StartsWith("http://") Then
                    Try
                        Process.Start(Common.Language.Active.Author.Website)
                    Catch ex As Exception
                        MessageBox.Show("There was a problem viewing the website." & vbNewLine & vbNewLine & "    URL: " & Common.Language.Active.Author.Website & vbNewLine & "    Error: " & ex.Message, "Language Author's Website", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    MessageBox.Show("This language author's website does not appear to be in the correct HTTP:// format. Because of this, " & Application.ProductName & " will not launch it. Please enter it manually into your browser.", "Language Author's Website", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("There was an invalid string contained within the translation file that has prevented it from being parsed properly.", "Language", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub graBottom_Button1Clicked(sender As Object, e As EventArgs) Handles graBottom.Button1Clicked
        ' Closing the form is the only action of the bottom button.
        Me.Close()
    End Sub
End Class
End Namespace
