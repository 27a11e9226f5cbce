Imports Microsoft.Win32

''' <summary>
''' What the tests share: fresh folders, the shipped English language, a seeded profile root and the
''' main form shown as Startup shows it. The program's state is shared, so the tests run one at a time.
''' </summary>
Friend Module Harness

  Friend Const ProfileList As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList"

  ''' <summary>The language file that the build copies beside the program.</summary>
  Friend ReadOnly English As String = Path.Combine(Path.GetDirectoryName(GetType(PR.Startup).Assembly.Location), "Languages", "English; en-us.jso")

  Friend Function NewFolder() As String
    Dim folder As String = Path.Combine(Path.GetTempPath(), "pr-tests", Guid.NewGuid().ToString("N"))
    Directory.CreateDirectory(folder)
    Return folder
  End Function

  ''' <summary>
  ''' Points the program at a Languages folder of the test's own holding the given files, and at an
  ''' Automation.ini that is not there.
  ''' </summary>
  Friend Function UseLanguages(ParamArray files As String()) As String
    Dim folder As String = NewFolder()
    For Each file As String In files
      IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
    Next
    PR.Common.Locations.Path.Application = NewFolder()
    PR.Common.Locations.Path.Languages = folder
    PR.Common.Locations.File.LanguageTemplate = Path.Combine(folder, "!Template.jso")
    PR.Common.Locations.File.Automation = Path.Combine(PR.Common.Locations.Path.Application, "Automation.ini")
    PR.Common.Language.TranslationMode = False
    PR.Core.Automation.Enabled = False
    Return folder
  End Function

  ''' <summary>A profile root with Default and Public profiles, named as the current one in the registry.</summary>
  Friend Function SeedProfileRoot() As String
    Dim root As String = NewFolder()
    For Each profile As String In {"Default", "Public"}
      Directory.CreateDirectory(Path.Combine(root, profile, "Desktop"))
      IO.File.WriteAllText(Path.Combine(root, profile, "Desktop", "readme.txt"), profile)
    Next
    Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(ProfileList)
      For Each name As String In {"Default", "Public", "!ProfileRelocator-Original"}
        key.DeleteValue(name, False)
      Next
      key.SetValue("ProfilesDirectory", root)
    End Using
    Return root
  End Function

  Friend Function ProfileListValue(name As String) As String
    Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(ProfileList)
      Return CStr(key.GetValue(name))
    End Using
  End Function

  ''' <summary>The main form shown as Startup shows it, in English, with its load done.</summary>
  Friend Function ShowMain() As PR.Forms.Main
    UseLanguages(English)
    PR.Common.Language.Load(English)
    PR.Common.Forms.Main = New PR.Forms.Main
    PR.Common.Forms.Main.Show()
    Application.DoEvents()
    Return PR.Common.Forms.Main
  End Function

  ''' <summary>
  ''' Has the program's messages written to a log instead of shown, as a silent automated run does,
  ''' and returns the log's path.
  ''' </summary>
  Friend Function LogMessages() As String
    PR.Core.Automation.Enabled = True
    PR.Core.Automation.Silent = True
    PR.Core.Automation.LogFile = Path.Combine(NewFolder(), "log.txt")
    PR.Core.Automation.OpenLog()
    Return PR.Core.Automation.LogFile
  End Function

  ''' <summary>
  ''' Closes the form and reads the log; closing ends the log as the program's own shutdown does.
  ''' </summary>
  Friend Function CloseAndReadLog(form As Form) As String
    form.Close()
    PR.Core.Automation.Enabled = False
    Return IO.File.ReadAllText(PR.Core.Automation.LogFile)
  End Function

  ''' <summary>
  ''' Answers the first form of the given type that opens, on the first idle moment after it shows,
  ''' as a person at the screen would: the modal dialogs and message boxes block the test's thread.
  ''' </summary>
  Friend Sub WhenOpen(typeName As String, answer As Action(Of Form))
    Dim handler As EventHandler = Nothing
    handler = Sub(sender, e)
                For Each form As Form In Application.OpenForms
                  If form.GetType().Name = typeName AndAlso form.Visible Then
                    RemoveHandler Application.Idle, handler
                    answer(form)
                    Exit For
                  End If
                Next
              End Sub
    AddHandler Application.Idle, handler
  End Sub

  ''' <summary>Runs the program's own Sub Main; a test's WhenOpen answers what it shows.</summary>
  Friend Sub RunProgram()
    ' Main holds a named mutex until nothing refers to it: each run gets a thread, and so a stack,
    ' of its own, and the previous run's mutex is collected first.
    GC.Collect()
    GC.WaitForPendingFinalizers()
    PR.Common.Forms.Main = Nothing
    ' An exception in the program or in a test's answer ends the program and fails the test,
    ' instead of leaving Mono's exception dialog open or ending the test run.
    Dim failure As Exception = Nothing
    Dim fail As Action(Of Exception) = Sub(ex)
                                         failure = ex
                                         For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           form.Close()
                                         Next
                                       End Sub
    Dim program As New Threading.Thread(Sub()
                                          AddHandler Application.ThreadException, Sub(sender, e) fail(e.Exception)
                                          Try
                                            PR.Startup.Main(New String() {})
                                          Catch ex As Exception
                                            fail(ex)
                                          End Try
                                        End Sub)
    program.SetApartmentState(Threading.ApartmentState.STA)
    program.IsBackground = True
    program.Start()
    Assert.True(program.Join(TimeSpan.FromMinutes(1)), "The program did not end.")
    If failure IsNot Nothing Then Throw New InvalidOperationException("The program failed.", failure)
  End Sub

End Module
