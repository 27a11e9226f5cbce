#Region " Imports "

Imports System.IO
Imports Newtonsoft

#End Region

Namespace Common
Class Language

#Region " Private Fields "

    ' Active language reference.
    Private Shared _active As New Types.Language.Language

    ' List of installed language file names.
    Friend Shared Languages As New List(Of String)

    ' True if the interface should be drawn with translation markers.
    Friend Shared TranslationMode As Boolean

    ''' <summary>
    ''' Gets or sets the currently active language.
    ''' </summary>
    ''' <value>The active language translations.</value>
    Friend Shared Property Active() As Types.Language.Language
        Get
            Return _active
        End Get
        Set(value As Types.Language.Language)
            _active = value
        End Set
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Apply the active language to the form.
    ''' </summary>
    ''' <param name="form">Form to apply to.</param>
    Friend Shared Sub Apply(form As Form, tooltipCtrl As ToolTip, ignoreRTL As Boolean)

        ' Check if there is a language loaded.
        If _active Is Nothing Then Exit Sub
        ' A language with no control strings leaves the form untouched, including its
        ' right-to-left setting.
        If _active.ControlStrings Is Nothing Then Exit Sub
        If _active.ControlStrings.Count = 0 Then Exit Sub

        ' Apply right-to-left setting.
        If Not ignoreRTL Then form.RightToLeft = Active.RightToLeft

        ' An empty prefix gives dotted keys such as "Main.panel1.button1", the same keys
        ' SaveTemplate writes.
        ApplyLanguage(form, tooltipCtrl, "", _active)

    End Sub

    ''' <summary>
    ''' Load a language from a file.
    ''' </summary>
    ''' <param name="fileName">Path of the language file to load.</param>
    Friend Shared Sub Load(fileName As String)

        ' A Nothing result is replaced by an empty language, so Active is never left Nothing here.
        ' FileName is recorded only when a language was actually read.
        _active = Utility.Serializer.LoadJson(Of Types.Language.Language)(fileName, Utility.Serializer.SerializerOptions.None)
        If _active Is Nothing Then
            _active = New Types.Language.Language
        Else
            _active.FileName = fileName
        End If

    End Sub

    ''' <summary>
    ''' Save a language to file.
    ''' </summary>
    ''' <param name="fileName">Path of the language file.</param>
    Friend Shared Sub Save(fileName As String)

        ' Writes the active language back out in indented JSON.
        Utility.Serializer.SaveJson(_active, fileName, Utility.Serializer.SerializerOptions.Formatted)

    End Sub

    ''' <summary>
    ''' Save a template of the specified language.
    ''' </summary>
    ''' <param name="fileName">File to save under.</param>
    ''' <param name="isTemplate">If true a full language template will be saved.</param>
    Friend Shared Sub SaveTemplate(mainForm As Form, tooltipCtrl As ToolTip, fileName As String, isTemplate As Boolean)

        ' Create new/empty language object.
        Dim lang As New Types.Language.Language

        ' Clone certain properties from active language to new language.
        If isTemplate Then
            ' A full template gets placeholder header fields for the translator to fill in.
            lang.Name = "Language in English"
            lang.NameNative = "Language in native text"
            lang.NameCulture = "Language code. For example: en-us"
            lang.Author.Name = "Your Name"
            lang.Author.Email = "your@email.com"
            lang.Author.Website = "Your Website"
        Else
            ' Otherwise the header of the active language is kept.
            lang.Name = _active.Name
            lang.NameNative = _active.NameNative
            lang.NameCulture = _active.NameCulture
            lang.Author.Name = _active.Author.Name
            lang.Author.Email = _active.Author.Email
            lang.Author.Website = _active.Author.Website
        End If

        ' Clone reserved strings.
        lang.ControlStateStrings.AddRange(_active.ControlStateStrings)
        ' These lists cannot be read from controls, so they are copied from the active language.
        lang.CommonStrings.AddRange(_active.CommonStrings)
        lang.MessageStrings.AddRange(_active.MessageStrings)
        lang.TooltipStrings.AddRange(_active.TooltipStrings)

        ' Recursive named controls, reading each controls'
        ' Text or Tooltip properties.
        ' Control strings are read from the live form, not the active language. If a translation
        ' was already applied, the template holds the translated text.
        RecurseControls(mainForm, tooltipCtrl, "", lang)

        ' Save language template, overwriting any existing template.
        Utility.Serializer.SaveJson(lang, fileName, Utility.Serializer.SerializerOptions.Formatted)

    End Sub

    ''' <summary>
    ''' Populate the Languages list with available languages
    ''' from the Languages directory.
    ''' </summary>
    Friend Shared Sub ScanLanguages()

        ' Find and store language file paths.
        Languages = Utility.Path.GetFiles(Locations.Path.Languages, "*.jso", True, SearchOption.AllDirectories)
        ' Keeps Languages non-null so the culture lookup loops can run on an empty list.
        If Languages Is Nothing Then Languages = New List(Of String)

    End Sub

    ''' <summary>
    ''' Select a language translation by culture.
    ''' </summary>
    ''' <param name="cultureName">Optional culture name. If not specified the current 
    ''' thread's current UI culture name will be used.</param>
    ''' <returns>File path of the matched language, or Nothing if no matches were found.</returns>
    ''' <remarks>Fallback to English language typically assumed to be en-US.</remarks>
    Friend Shared Function SelectLanguageByCulture(Optional cultureName As String = Nothing) As String

        ' Default with current UI culture.
        Dim cult As String = Globalization.CultureInfo.CurrentUICulture.Name.ToLower()

        ' Use supplied culture name instead.
        ' Both sides are lower-cased, so culture matching ignores case.
        If cultureName IsNot Nothing Then cult = cultureName.ToLower()

        ' First pass: try to load precise language or sub-language.
        For i As Integer = 0 To Languages.Count - 1
            Dim langFile As String = Languages(i)
            ' The whole path must contain "; " + culture + ".". For example, "fr-fr" matches
            ' "French; fr-fr.jso". Only the exact culture tag matches.
            If langFile.ToLower().Contains("; " & cult & ".") Then Return langFile
        Next

        ' Second pass: try falling back to en-us language.
        For i As Integer = 0 To Languages.Count - 1
            Dim langFile As String = Languages(i)
            ' The first file in Languages order with "; en-us." wins.
            If langFile.ToLower().Contains("; en-us.") Then Return langFile
        Next

        ' Not found.
        Return Nothing

    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Recursively update the titles of controls on forms using the
    ''' translation file.
    ''' </summary>
    ''' <param name="root">The control or form to start applying from.</param>
    Private Shared Sub ApplyLanguage(root As Control, toolTipCtrl As ToolTip, parentName As String, ByRef lang As Types.Language.Language)

        ' Build name prefix, based on parent names and own name.
        parentName = parentName & root.Name & "."

        ' parentName is ByVal, so the prefix built above reaches only root's descendants, never
        ' its siblings.
        Dim ctrl As Control
        Dim ctrlName As String
        Dim str As String
        Dim tooltip As String

        ' Recurse all controls.
        If root.Controls.Count > 0 Then

            ' Recurse through all controls on form.
            For Each ctrl In root.Controls

                ' Build name of control, based on parent names and own name.
                ctrlName = parentName & ctrl.Name

                ' Check if name exists in the language.
                str = Active.GetString(ctrlName, ctrl.Text)
                ctrl.Text = str

                ' Update tooltip if specified.
                If toolTipCtrl IsNot Nothing Then
                    tooltip = Active.GetTooltipString(ctrlName, toolTipCtrl.GetToolTip(ctrl))
                    ' An empty result leaves the control's existing tooltip in place rather than
                    ' clearing it.
                    If tooltip.Length > 0 Then toolTipCtrl.SetToolTip(ctrl, tooltip)
                End If

                ' Recurse down into controls that also have children.
                If ctrl.HasChildren Then ApplyLanguage(ctrl, toolTipCtrl, parentName, lang)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Recurse through a main form and look for named controls
    ''' with a non-null Text property. Found controls are added
    ''' to the language file.
    ''' </summary>
    ''' <param name="root">The control or form to start applying from.</param>
    Private Shared Sub RecurseControls(root As Control, toolTipCtrl As ToolTip, parentName As String, ByRef lang As Types.Language.Language)

        ' Build name prefix, based on parent names and own name.
        parentName = parentName & root.Name & "."

        ' parentName is ByVal, so each sibling subtree starts from the same prefix.
        Dim ctrl As Control
        Dim controlItem, tooltipItem As Types.Language.Item

        ' Recurse all controls.
        If root.Controls.Count > 0 Then

            ' Recurse through all controls on form.
            For Each ctrl In root.Controls

                ' Add found controls with text.
                If ctrl.Text.Length > 0 Then
                    ' Controls with empty Text are skipped. Control strings are not checked for
                    ' duplicate names.
                    controlItem = New Types.Language.Item
                    controlItem.Name = parentName & ctrl.Name
                    controlItem.Text = ctrl.Text
                    lang.ControlStrings.Add(controlItem)
                End If

                ' Also check for tooltip text.
                If toolTipCtrl IsNot Nothing Then
                    ' Tooltips already copied from the active language win, because a key present
                    ' in any letter case is not added again from the form.
                    If Not ContainsTooltip(lang, parentName & ctrl.Name) AndAlso
                       toolTipCtrl.GetToolTip(ctrl).Length > 0 Then
                        tooltipItem = New Types.Language.Item
                        tooltipItem.Name = parentName & ctrl.Name
                        tooltipItem.Text = toolTipCtrl.GetToolTip(ctrl)
                        lang.TooltipStrings.Add(tooltipItem)
                    End If
                End If

                ' Recurse down into controls that also have children.
                If ctrl.HasChildren Then RecurseControls(ctrl, toolTipCtrl, parentName, lang)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Find out whether the tooltip list contains a tooltip with the specified key.
    ''' </summary>
    ''' <param name="name">The key name to check for.</param>
    ''' <returns>True if found, else false.</returns>
    ''' <remarks>Performs a case-insensitive check.</remarks>
    Private Shared Function ContainsTooltip(lang As Types.Language.Language, name As String) As Boolean

        ' Convert name to lower-case.
        name = name.ToLower()

        ' Check if tooltip list contains the specified name.
        For Each ttip As Types.Language.Item In lang.TooltipStrings
            ' Linear, case-insensitive scan over the list for each control visited.
            If ttip.Name.ToLower() = name Then Return True
        Next

        ' Not found.
        Return False

    End Function

#End Region

End Class
End Namespace
