''' <summary>
''' Runs Sub Main with a Languages folder that holds English alone or nothing. The first test
''' answers only the main window, so that window must open without the language dialog, already in
''' English with its placeholders filled.
''' </summary>
Public Class StartupTests

  <Fact>
  Public Sub StartsToTheMainWindowInTheLoadedLanguage()
    UseLanguages(English)
    Dim shown As New Dictionary(Of String, String)
    WhenOpen("Main", Sub(form)
                       Dim main = DirectCast(form, PR.Forms.Main)
                       shown("title") = main.graTop.Title
                       shown("body") = main.graTop.Body
                       shown("next") = main.graBottom.Button2.Text
                       shown("step1") = main.labStep1_Body.Text
                       shown("about") = main.lnkAbout.Visible.ToString()
                       main.Close()
                     End Sub)

    RunProgram()

    Assert.Equal("Change Location of Users Directory", shown("title"))
    Assert.Equal("Change the location of where newly-created user accounts are stored.", shown("body"))
    Assert.Equal("&Next", shown("next"))
    Assert.DoesNotContain("{1}", shown("step1"))
    Assert.DoesNotContain("{adminrights}", shown("step1"))
    Assert.Equal("True", shown("about"))
    Assert.Equal("English", PR.Common.Language.Active.Name)
  End Sub

  <Fact>
  Public Sub WithNoLanguageInstalledShowsTheErrorAndOpensNoWindow()
    ' With an empty Languages folder, the error box carries the product name as its caption and no
    ' main window is made.
    UseLanguages()
    Dim caption As String = Nothing
    WhenOpen("MessageBoxForm", Sub(box)
                                 caption = box.Text
                                 box.Close()
                               End Sub)

    RunProgram()

    ' RunProgram clears the main form first, so Nothing here means this run made none.
    Assert.Equal(Application.ProductName, caption)
    Assert.Null(PR.Common.Forms.Main)
  End Sub

End Class
