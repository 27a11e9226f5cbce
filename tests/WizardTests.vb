''' <summary>
''' Drives the main window's wizard from ShowMain, with messages logged rather than shown so that
''' none blocks the thread. Each test seeds a profile root in the registry. The relocation tests
''' read back the copied files, the ProfileList values and the step reached, while the last two
''' exercise the step 2 buttons that fill the location box. Every test closes the form, and
''' CloseAndReadLog also ends the log.
''' </summary>
Public Class WizardTests

  ''' <summary>
  ''' Agrees on step 1, types the location on step 2 and presses Next there; twice, as a double click,
  ''' queues a second press behind the first.
  ''' </summary>
  Private Shared Sub Relocate(main As PR.Forms.Main, location As String, Optional twice As Boolean = False)
    ' Next must start disabled and become enabled only once the agreement box is ticked.
    LogMessages()
    Assert.False(main.graBottom.Button2.Enabled)
    main.chkStep1_Agree.Checked = True
    Assert.True(main.graBottom.Button2.Enabled)
    main.graBottom.Button2.PerformClick()
    main.txtStep2_Location.Text = location
    ' The queued press runs when the form next pumps messages; the first test then checks that the
    ' form survives it and stays on step 3.
    If twice Then main.BeginInvoke(New MethodInvoker(AddressOf main.graBottom.Button2.PerformClick))
    main.graBottom.Button2.PerformClick()
  End Sub

  <Fact>
  Public Sub RelocatesTheProfilesAndWritesTheRegistry()
    Dim root As String = SeedProfileRoot()
    Dim target As String = NewFolder()
    Dim main = ShowMain()

    Relocate(main, target, twice:=True)

    Assert.False(main.IsDisposed)
    Assert.Equal(3, main.CurrentStep)
    Assert.Equal("Profile Location Changed", main.labStep3_Title.Text)
    Assert.Equal(SystemColors.ControlText, main.labStep3_Progress_WritingRegistryData.ForeColor)
    Assert.True(IO.File.Exists(Path.Combine(target, "Default", "Desktop", "readme.txt")))
    Assert.True(IO.File.Exists(Path.Combine(target, "Public", "Desktop", "readme.txt")))
    Assert.Equal(target, ProfileListValue("ProfilesDirectory"))
    Assert.Equal(Path.Combine(target, "Default"), ProfileListValue("Default"))
    Assert.Equal(Path.Combine(target, "Public"), ProfileListValue("Public"))
    ' The root seeded before relocating is kept under its own value.
    Assert.Equal(root, ProfileListValue("!ProfileRelocator-Original"))
    Assert.False(main.graBottom.Button2.Visible)
    CloseAndReadLog(main)
  End Sub

  <Fact>
  Public Sub DoNotCopyStillWritesTheRegistry()
    SeedProfileRoot()
    Dim target As String = NewFolder()
    Dim main = ShowMain()
    main.chkStep2_LocationDoNotCopy.Checked = True

    Relocate(main, target)

    ' With the box ticked the target stays empty, yet the registry still points at it.
    Assert.Empty(Directory.GetFileSystemEntries(target))
    Assert.Equal(target, ProfileListValue("ProfilesDirectory"))
    Assert.Equal(Path.Combine(target, "Public"), ProfileListValue("Public"))
    CloseAndReadLog(main)
  End Sub

  <Fact>
  Public Sub AMissingOrUnchangedLocationStaysOnStep2()
    Dim root As String = SeedProfileRoot()
    Dim main = ShowMain()
    Dim missing As String = Path.Combine(root, "missing")

    ' The folder under root does not exist, so Next keeps step 2 and logs why; the unchanged root
    ' is then refused the same way.
    Relocate(main, missing)
    Assert.Equal(2, main.CurrentStep)
    main.txtStep2_Location.Text = root
    main.graBottom.Button2.PerformClick()
    Assert.Equal(2, main.CurrentStep)

    Dim log As String = CloseAndReadLog(main)
    Assert.Contains("The folder """ & missing & """ does not exist.", log)
    Assert.Contains("The new location is the same as the current location.", log)
    Assert.Equal(root, ProfileListValue("ProfilesDirectory"))
  End Sub

  <Fact>
  Public Sub AMissingSourceProfileStopsBeforeTheRegistry()
    Dim root As String = SeedProfileRoot()
    ' Without Public, the run stops at step 3 before any registry value is written, and the first
    ' bottom button stays usable.
    Directory.Delete(Path.Combine(root, "Public"), True)
    Dim main = ShowMain()

    Relocate(main, NewFolder())

    Assert.Equal(3, main.CurrentStep)
    Assert.Equal(root, ProfileListValue("ProfilesDirectory"))
    Assert.Null(ProfileListValue("Public"))
    Assert.True(main.graBottom.Button1.Enabled)
    CloseAndReadLog(main)
  End Sub

  <Fact>
  Public Sub RestoreOriginalPutsBackTheStoredOrElseTheCurrentLocation()
    Dim root As String = SeedProfileRoot()
    Dim main = ShowMain()

    ' With no stored original the button falls back to the current ProfilesDirectory; once one is
    ' written, that one wins.
    main.cmdStep2_LocationOriginal.PerformClick()
    Assert.Equal(root, main.txtStep2_Location.Text)

    PR.Core.Registry.WriteOriginalLocation("/original")
    main.cmdStep2_LocationOriginal.PerformClick()
    Assert.Equal("/original", main.txtStep2_Location.Text)
    main.Close()
  End Sub

  <Fact>
  Public Sub BrowsePutsTheChosenFolderInTheTextBox()
    SeedProfileRoot()
    Dim main = ShowMain()
    Dim browser As Form = Nothing
    WhenOpen("DialogForm", Sub(dialog)
                             browser = dialog
                             Dim controls = dialog.Controls.Cast(Of Control).ToList()
                             Dim tree = controls.OfType(Of TreeView).Single()
                             ' The folder browser is answered by picking the Personal node under
                             ' the tree's first root and pressing OK.
                             tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(node) node.Text = "Personal")
                             controls.OfType(Of Button).Single(Function(button) button.Text = "OK").PerformClick()
                           End Sub)

    main.cmdStep2_Location.PerformClick()

    Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), main.txtStep2_Location.Text)
    ' Owned dialogs left to the finalizer crash Mono at exit.
    browser.Dispose()
    main.Close()
  End Sub

End Class
