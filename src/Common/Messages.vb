' Shows user messages whose texts come from the active language, with one hard-coded fallback for
' when no language files exist. The short Message overloads pass Nothing for absent parameters to
' the full overload. That overload fetches the string, splits it at the first pipe into caption
' and body, and substitutes {1} to {3}. It then either shows a message box or, when automation is
' enabled and silent, writes the body to the automation log. SetStep3TitleBody needs Forms.Main to
' be assigned first.
Namespace Common
Class Messages

    ''' <summary>
    ''' The text is built in directly rather than taken from a language, since this runs when no
    ''' translation files can be found.
    ''' </summary>
    Friend Shared Sub NoLanguagesInstalled()

        ' Display dialog box.
        Dim message As String = "The Languages folder is missing. Please redownload this software.|Les Langues dossier manque. S'il vous plaît redownload ce logiciel.|De Talen folder mist. Alstublieft redownload deze software.|Sprogene mappe forfejler. Vær venlig redownload denne software.|Der Sprachen Ordner verpasst. Bitte redownload diese Software.|Οι γλώσσες φάκελο λείπει. Παρακαλώ redownload το λογισμικό.|את שפות עלון נעדר. נא redownload זה תוכנה.|भाषाओं का फाईल का गायब है । कृपया इस सॉफ्टवेयर redownload ।|Le Lingue cartella manca. Per favore il redownload questo software.|言語フォルダーは行方不明です。 好むことはこのソフトウェアをredownload しました。|폴더의 언어가 실종되었습니다. 이 소프트웨어 redownload 주십시오.|语言文件夹想。请重新下载这个软件。|Språkene mappe mangler. Behag redownload denne programvaren.|Języki folder brakuje. Proszę redownload tego oprogramowania.|A pasta de Linguagens perde. Por favor redownload este software.|Limbile dosar lipseste. Va rog redownload acest software.|Языковая папка отсутствует. Пожалуйста повторно загрузите это программное обеспечение.|Språken folder saknar. Tack redownload denna programvara.|Farklı Diller dosyasında. Lütfen redownload bu yazılım."
        ' Each pipe becomes a line break, so every language's sentence appears on its own line in
        ' a single dialog.
        Windows.Forms.MessageBox.Show(message.Replace("|", vbNewLine), Windows.Forms.Application.ProductName, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

        ' Launch website.
        Try
            ' Any exception from launching the page is caught and ignored, so the method still
            ' returns normally.
            Process.Start(Locations.Web.Application)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Get the translated strings and display them in the step 3 title and body labels.
    ''' </summary>
    ''' <param name="titleKey">String key for the step3Title label.</param>
    ''' <param name="bodyKey">String key for the step3Body label.</param>
    Friend Shared Sub SetStep3TitleBody(titleKey As String, bodyKey As String)

        ' Both labels on the main form are overwritten with control-state strings from the active
        ' language, looked up by the given keys.
        Forms.Main.labStep3_Title.Text = Language.Active.GetControlStateString(titleKey)
        Forms.Main.labStep3_Body.Text = Language.Active.GetControlStateString(bodyKey)

    End Sub

#Region " MessageBox "

    ''' <summary>
    ''' Forwards to the full overload with all three parameters as Nothing, which that overload
    ''' turns into empty strings.
    ''' </summary>
    Friend Shared Function Message(stringName As String, buttons As Windows.Forms.MessageBoxButtons, icon As Windows.Forms.MessageBoxIcon) As Windows.Forms.DialogResult
        Return Message(stringName, Nothing, Nothing, Nothing, buttons, icon)
    End Function

    Friend Shared Function Message(stringName As String, param1 As String, buttons As Windows.Forms.MessageBoxButtons, icon As Windows.Forms.MessageBoxIcon) As Windows.Forms.DialogResult
        Return Message(stringName, param1, Nothing, Nothing, buttons, icon)
    End Function

    Friend Shared Function Message(stringName As String, param1 As String, param2 As String, buttons As Windows.Forms.MessageBoxButtons, icon As Windows.Forms.MessageBoxIcon) As Windows.Forms.DialogResult
        Return Message(stringName, param1, param2, Nothing, buttons, icon)
    End Function

    ''' <summary>
    ''' In silent automation mode nothing is shown and the function falls off its end, so callers
    ''' receive the default DialogResult (None).
    ''' </summary>
    Friend Shared Function Message(stringName As String, param1 As String, param2 As String, param3 As String, buttons As Windows.Forms.MessageBoxButtons, icon As Windows.Forms.MessageBoxIcon) As Windows.Forms.DialogResult

        ' Get the translated string from the language name.
        Dim langString As String = Language.Active.GetMessageString(stringName, "Incomplete Translation\Language string not found for: " & stringName)

        ' Catch malformed language strings.
        Dim malformed As Boolean
        ' A string without a pipe is replaced by an explanatory message that does contain one, so
        ' the split below always succeeds. A missing key's default text uses a backslash, not a
        ' pipe, so it also lands here.
        If Not langString.Contains("|") Then
            langString = "Malformed Translation String|The " + stringName + " translation string is not correctly formed. It should have a pipe to delimit the caption and body texts. It should be like the following:" & vbNewLine & vbNewLine & vbTab & "Caption Here|Body Text Here" & vbNewLine & vbNewLine & "but is incorrectly specified as:" & vbNewLine & vbNewLine & vbTab & "  " + langString
            malformed = True
        End If

        ' Split up the string into the caption and the body.
        Dim caption As String = langString.Substring(0, langString.IndexOf("|"c))
        ' Only the first pipe separates the two parts, so later pipes stay in the body. For
        ' example, "Error|Cannot copy {1}" with param1 "a.txt" gives caption "Error" and body
        ' "Cannot copy a.txt".
        Dim body As String = langString.Substring(langString.IndexOf("|"c) + 1)

        ' Ensure parameters are not undefined.
        If param1 Is Nothing Then param1 = ""
        If param2 Is Nothing Then param2 = ""
        If param3 Is Nothing Then param3 = ""

        ' Display the message box...
        If malformed = False Then
            ' String is healthy.
            If Core.Automation.Enabled AndAlso Core.Automation.Silent Then
                ' Display message to log.
                Core.Automation.LogEntry(body.Replace("{1}", param1).Replace("{2}", param2).Replace("{3}", param3))
            Else
                ' Display message to user.
                Return Windows.Forms.MessageBox.Show(body.Replace("{1}", param1).Replace("{2}", param2).Replace("{3}", param3), caption, buttons, icon)
            End If
        Else
            ' String is malformed.
            If Core.Automation.Enabled AndAlso Core.Automation.Silent Then
                ' Display message to log.
                Core.Automation.LogEntry(body)
            Else
                ' Display message to user.
                Return Windows.Forms.MessageBox.Show(body, caption, buttons, icon)
            End If
        End If

    End Function

#End Region

End Class
End Namespace
