' Shows a dialog for picking a language and returns the chosen language file's path. On load it
' fills a combo box from Common.Language.Languages and preselects an entry. The select button
' stores the item's path in SelectedLanguage and closes with OK. Closing any other way turns the
' result into Cancel, using the UserContinued flag. A separate button switches the shared
' translation mode on or off and restyles itself to match.
Imports System.IO
Imports PR.Common

Namespace Forms
Partial Class Language
    ''' <summary>
    ''' Holds the full language path from the item's Data, not the shown name, and is only set when
    ''' the select button succeeds.
    ''' </summary>
    Friend SelectedLanguage As String
#Region "Methods"
    ''' <summary>
    ''' Set only by the select button; FormClosing reads it to tell a confirmed choice from any
    ''' other close.
    ''' </summary>
    Private UserContinued As Boolean
#End Region
#Region "Event Methods"
    Private Sub Language_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = Icon.FromHandle(My.Resources.flag_united_kingdom.GetHicon())
        DisplayLanguages()
        BringToFront()
    End Sub

    Private Sub Language_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close without confirming always reports Cancel.
        If Not UserContinued Then
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub cmdSelectLanguage_Click(sender As Object, e As EventArgs) Handles cmdSelectLanguage.Click
        ' With nothing selected the click is ignored and the dialog stays open.
        If cboLanguages.SelectedItem Is Nothing Then Exit Sub
        UserContinued = True
        SelectedLanguage = DirectCast(DirectCast(cboLanguages.SelectedItem, Controls.ImageComboItem).Data, String)
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub graTranslationMode_Click(sender As Object, e As EventArgs) Handles graTranslationMode.Click
        ' Toggles shared state held by Common.Language, so the change outlasts this dialog.
        Common.Language.TranslationMode = Not Common.Language.TranslationMode
        If Common.Language.TranslationMode Then
            graTranslationMode.Body = "Click here to disable Translation mode"
            graTranslationMode.BodyOffsetX = -15
            graTranslationMode.LeftColor = Color.ForestGreen
            graTranslationMode.MiddleColor = Color.Lime
            graTranslationMode.RightColor = Color.ForestGreen
        Else
            graTranslationMode.Body = "Click here to enable Translation mode"
            graTranslationMode.BodyOffsetX = -16
            graTranslationMode.LeftColor = Color.DarkRed
            graTranslationMode.MiddleColor = Color.Red
            graTranslationMode.RightColor = Color.DarkRed
        End If
    End Sub
#End Region
#Region "Functions"
    Private Sub DisplayLanguages()
        cboLanguages.BeginUpdate()
        cboLanguages.Items.Clear()
        For Each sLanguage In Common.Language.Languages
            ' For example, a path such as "…\English.xml" shows as "English" and takes its image
            ' from "…\English.png".
            Dim aItem As New Controls.ImageComboItem(Path.GetFileNameWithoutExtension(sLanguage)) With {.Data = sLanguage, _
                .Image = Utility.File.LoadImage(Path.ChangeExtension(sLanguage, "png"))
                       }
            cboLanguages.Items.Add(aItem)
        Next
        If cboLanguages.Items.Count > 0 Then
            ' The match ignores case; if no item matches, nothing is preselected, and only a
            ' Nothing result falls back to the first item.
            Dim sLang = Common.Language.SelectLanguageByCulture(Nothing)
            If sLang IsNot Nothing Then
                For Each aItem As Controls.ImageComboItem In cboLanguages.Items
                    If DirectCast(aItem.Data, String).ToLower = sLang.ToLower Then
                        cboLanguages.SelectedItem = aItem
                        Exit For
                    End If
                Next
            Else
                cboLanguages.SelectedIndex = 0
            End If
        End If
        cboLanguages.EndUpdate()
    End Sub
#End Region

End Class
End Namespace
