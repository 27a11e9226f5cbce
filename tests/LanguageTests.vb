Imports System.Reflection
Imports PR.Types.Language

Public Class LanguageTests

  ''' <summary>
  ''' Key of the step 1 title, the one control string the Hebrew file carries; the translation test
  ''' also looks it up and edits it.
  ''' </summary>
  Private Const Title As String = "Main.graMain.panelStep1.labStep1_Title"

  ''' <summary>A right-to-left language file with one nested control string and a flag beside it.</summary>
  Private Shared Function WriteHebrew() As String
    ' The file name carries the name and culture, and the dialog lists it as "Hebrew; he-il".
    Dim file As String = Path.Combine(NewFolder(), "Hebrew; he-il.jso")
    Dim hebrew As New Language With {.Name = "Hebrew", .NameNative = "Ivrit", .NameCulture = "he-il", .RightToLeft = RightToLeft.Yes}
    hebrew.ControlStrings.Add(New Item With {.Name = Title, .Text = "Kra lifnei hamshakh"})
    PR.Utility.Serializer.SaveJson(hebrew, file)
    ' A blank PNG with the same base name beside the file serves as its flag and gives the list
    ' item an image.
    Using flag As New Bitmap(16, 16)
      flag.Save(Path.ChangeExtension(file, "png"), Imaging.ImageFormat.Png)
    End Using
    Return file
  End Function

  ''' <summary>Clicks a control as the mouse would, through its protected On... method.</summary>
  Private Shared Sub Click(control As Control)
    ' LinkClicked handlers run from OnLinkClicked, not OnClick, so a link label is clicked through
    ' its first link.
    If TypeOf control Is LinkLabel Then
      GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New LinkLabelLinkClickedEventArgs(DirectCast(control, LinkLabel).Links(0))})
    Else
      GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End If
  End Sub

  ''' <summary>The text of an open message box (Mono's keeps it in a private field).</summary>
  Private Shared Function MessageText(box As Form) As String
    ' Returns the first non-public String instance field that reflection yields, or Nothing if the
    ' form has none.
    For Each field As FieldInfo In box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
      If field.FieldType Is GetType(String) Then Return CStr(field.GetValue(box))
    Next
    Return Nothing
  End Function

  <Fact>
  Public Sub TheDialogListsTheLanguagesPreselectsTheCultureAndOpensTheMainWindowInTheChosenOne()
    Dim written As String = WriteHebrew()
    ' The path the program sees is the copy in the test's Languages folder, not the written file.
    Dim hebrew As String = Path.Combine(UseLanguages(English, written, Path.ChangeExtension(written, "png")), "Hebrew; he-il.jso")
    Dim items As New List(Of PR.Controls.ImageComboItem)
    Dim preselected As String = Nothing, title As String = Nothing
    Dim direction As RightToLeft
    ' Sets the culture the program's new thread picks up, so he-il is preselected; Finally clears
    ' it for later tests.
    Globalization.CultureInfo.DefaultThreadCurrentUICulture = New Globalization.CultureInfo("he-IL")
    Try
      WhenOpen("Language", Sub(dialog)
                             Dim chooser = DirectCast(dialog, PR.Forms.Language)
                             items.AddRange(chooser.cboLanguages.Items.Cast(Of PR.Controls.ImageComboItem))
                             preselected = chooser.cboLanguages.SelectedItem.Data
                             ' Registered before the click, so it is already waiting when the main
                             ' window shows.
                             WhenOpen("Main", Sub(main)
                                                title = DirectCast(main, PR.Forms.Main).labStep1_Title.Text
                                                direction = main.RightToLeft
                                                main.Close()
                                              End Sub)
                             chooser.cmdSelectLanguage.PerformClick()
                           End Sub)
      RunProgram()
    Finally
      Globalization.CultureInfo.DefaultThreadCurrentUICulture = Nothing
    End Try

    ' Sorted because only the set of listed names is checked, not their order.
    Assert.Equal({"English; en-us", "Hebrew; he-il"}, items.Select(Function(item) item.Text).OrderBy(Function(text) text))
    Assert.NotNull(items.Single(Function(item) item.Text = "Hebrew; he-il").Image)
    Assert.Equal(hebrew, preselected)
    Assert.Equal(hebrew, PR.Common.Language.Active.FileName)
    Assert.Equal("Kra lifnei hamshakh", title)
    Assert.Equal(RightToLeft.Yes, direction)
  End Sub

  <Fact>
  Public Sub SelectWithNoLanguageChosenKeepsTheDialogAndClosingItEndsTheProgram()
    UseLanguages(English, WriteHebrew())
    WhenOpen("Language", Sub(dialog)
                           Dim chooser = DirectCast(dialog, PR.Forms.Language)
                           ' With nothing selected, Select must leave the dialog open; closing it
                           ' then ends the program.
                           chooser.cboLanguages.SelectedIndex = -1
                           chooser.cmdSelectLanguage.PerformClick()
                           dialog.Close()
                         End Sub)

    RunProgram()

    ' RunProgram cleared this before the run, so Nothing shows that no main window was made.
    Assert.Null(PR.Common.Forms.Main)
  End Sub

  <Fact>
  Public Sub AnItemWithAnImageIndexDrawsThatImageOfTheImageList()
    ' One red 16 by 16 image, and an item that points at it by index 0.
    Using combo As New PR.Controls.ImageComboBox With {.ImageList = New ImageList}, red As New Bitmap(16, 16), canvas As New Bitmap(40, 20)
      Using g As Graphics = Graphics.FromImage(red)
        g.Clear(Color.Red)
      End Using
      combo.ImageList.Images.Add(red)
      combo.Items.Add(New PR.Controls.ImageComboItem("Flag", 0))
      Using g As Graphics = Graphics.FromImage(canvas)
        ' Draws item 0 on a 40 by 20 canvas; the assertion expects the image at the top-left,
        ' where pixel (8, 8) falls inside its square.
        GetType(ComboBox).GetMethod("OnDrawItem", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(combo, {New DrawItemEventArgs(g, combo.Font, New Rectangle(0, 0, 40, 20), 0, DrawItemState.None)})
      End Using
      Assert.Equal(Color.Red.ToArgb(), canvas.GetPixel(8, 8).ToArgb())
    End Using
  End Sub

  <Fact>
  Public Sub TranslationModeSavesTheTemplateAndTheLanguageAndReloadsIt()
    Dim folder As String = UseLanguages(English, WriteHebrew())
    Dim copied As String = Path.Combine(folder, Path.GetFileName(English))
    Dim saved As Language = Nothing
    Dim reloaded As String = Nothing
    Dim reloadShown As Boolean
    WhenOpen("Language", Sub(dialog)
                           ' Clicking this group before Select runs the program in translation
                           ' mode, as the template, the saved copy and the visible reload link
                           ' bear out.
                           Click(DirectCast(dialog, PR.Forms.Language).graTranslationMode)
                           WhenOpen("Main", Sub(form)
                                              Dim main = DirectCast(form, PR.Forms.Main)
                                              reloadShown = main.lnkReloadLanguage.Visible
                                              ' What the program wrote is read once as it is; a
                                              ' second load is edited and saved over the copy for
                                              ' the reload link to pick up.
                                              saved = PR.Utility.Serializer.LoadJson(Of Language)(copied)
                                              Dim edited = PR.Utility.Serializer.LoadJson(Of Language)(copied)
                                              edited.ControlStrings.Find(Function(item) item.Name = Title).Text = "Edited title"
                                              PR.Utility.Serializer.SaveJson(edited, copied)
                                              Click(main.lnkReloadLanguage)
                                              ' Title and body together: the title must start with
                                              ' the edit, and no brace may be left unfilled.
                                              reloaded = main.labStep1_Title.Text & main.labStep1_Body.Text
                                              main.Close()
                                            End Sub)
                           DirectCast(dialog, PR.Forms.Language).cmdSelectLanguage.PerformClick()
                         End Sub)

    RunProgram()

    ' The template is written into the Languages folder under the name UseLanguages gave it.
    Dim template = PR.Utility.Serializer.LoadJson(Of Language)(Path.Combine(folder, "!Template.jso"))
    Assert.Equal("Language in English", template.Name)
    Assert.Contains(template.ControlStrings, Function(item) item.Name = Title AndAlso item.Text = "Please Fully Read Before Continuing")
    Assert.True(reloadShown)
    Assert.Equal("English", saved.Name)
    Assert.Contains(saved.ControlStrings, Function(item) item.Name = Title)
    Assert.NotEmpty(saved.MessageStrings)
    Assert.StartsWith("Edited title", reloaded)
    Assert.DoesNotContain("{", reloaded)
    ' The folder now holds English, Hebrew and the template, so a count of 2 shows that the
    ' template is not listed as a language.
    PR.Common.Language.ScanLanguages()
    Assert.Equal(2, PR.Common.Language.Languages.Count)
  End Sub

  <Fact>
  Public Sub TheAboutBoxShowsTheActiveLanguageAndItsSummary()
    Dim main = ShowMain()
    ' Hebrew becomes active after the main form has loaded in English.
    PR.Common.Language.Load(WriteHebrew())
    Dim shown As New Dictionary(Of String, String)
    WhenOpen("About", Sub(about)
                        Dim box = DirectCast(about, PR.Forms.About)
                        shown("language") = box.lnkLanguage.Text
                        shown("version") = box.labVersion.Text
                        shown("direction") = box.RightToLeft.ToString()
                        ' The about box is modal, so the summary box's answer is set up from
                        ' inside its own answer.
                        WhenOpen("MessageBoxForm", Sub(summary)
                                                     shown("summary") = MessageText(summary)
                                                     summary.Close()
                                                   End Sub)
                        Click(box.lnkLanguage)
                        about.Close()
                      End Sub)

    Click(main.lnkAbout)
    main.Close()

    Assert.Equal("Hebrew", shown("language"))
    Assert.Equal("v" & Application.ProductVersion.Substring(0, 4), shown("version"))
    ' The about box stays left-to-right even with the right-to-left Hebrew active.
    Assert.Equal("No", shown("direction"))
    Assert.Contains("Language: Hebrew (Ivrit; he-il)", shown("summary"))
    ' Counts the single title string that WriteHebrew puts in the file.
    Assert.Contains("Total Strings: 1", shown("summary"))
  End Sub

  <Fact>
  Public Sub AWebLinkThatNoBrowserTakesShowsTheBrowserProblem()
    Dim main = ShowMain()
    Dim caption As String = Nothing
    WhenOpen("MessageBoxForm", Sub(box)
                                 caption = box.Text
                                 box.Close()
                               End Sub)

    ' No browser takes the link here, so the program shows its message box instead.
    Click(main.lnkMoreSoftwareFromAuthor)
    main.Close()

    Assert.Equal("Browser Problem", caption)
  End Sub

  <Fact>
  Public Sub SelectLanguageByCulturePicksTheCultureThenEnglishThenNothing()
    ' Bare paths that need not exist; the match works on the culture in the file name, whatever
    ' its case.
    PR.Common.Language.Languages = New List(Of String) From {"/l/Hebrew; he-il.jso", "/l/English; en-us.jso"}
    Assert.Equal("/l/Hebrew; he-il.jso", PR.Common.Language.SelectLanguageByCulture("he-IL"))
    ' No fr-fr file exists, so the English entry is the fallback.
    Assert.Equal("/l/English; en-us.jso", PR.Common.Language.SelectLanguageByCulture("fr-fr"))
    PR.Common.Language.Languages.RemoveAt(1)
    ' With English removed there is no fallback, and the result is Nothing.
    Assert.Null(PR.Common.Language.SelectLanguageByCulture("fr-fr"))
  End Sub

End Class
