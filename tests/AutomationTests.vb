''' <summary>
''' Checks how Sub Main treats the Automation.ini that UseLanguages points at inside a fresh
''' application folder. An enabled file relocates the profile root with no form answered, writes its
''' log beside the program and ends the run by itself. An absent or disabled file leaves the main
''' window waiting with its automation timer off.
''' </summary>
Public Class AutomationTests

  ''' <summary>
  ''' Must follow UseLanguages, whose path it writes to; the Boolean concatenates as True or False.
  ''' </summary>
  Private Shared Sub WriteAutomationIni(enabled As Boolean, newLocation As String, log As String)
    IO.File.WriteAllLines(PR.Common.Locations.File.Automation, {
      "[Automate]", "Enabled=" & enabled, "Silent=True", "DisplayResultsTimer=1",
      "[Profiles]", "NewLocation=" & newLocation,
      "[Debug]", "Log=" & log})
  End Sub

  <Fact>
  Public Sub AutomationIniRelocatesWithNoClickLogsBesideTheProgramAndCloses()
    SeedProfileRoot()
    Dim target As String = NewFolder()
    UseLanguages(English)
    WriteAutomationIni(True, target, "AutomationLog.txt")

    ' Nothing is answered here, so the run must end on its own within RunProgram's one-minute
    ' wait.
    RunProgram()

    Assert.Equal(target, ProfileListValue("ProfilesDirectory"))
    Assert.True(Directory.Exists(Path.Combine(target, "Public")))
    Dim log As String = IO.File.ReadAllText(Path.Combine(PR.Common.Locations.Path.Application, "AutomationLog.txt"))
    Assert.Contains("Automation is Enabled.", log)
    Assert.Contains("NewLocation: " & target, log)
    Assert.Contains("The relocation process was performed successfully.", log)
    Assert.EndsWith("Shutting down.", log.TrimEnd())
    Assert.Equal(New Byte() {7}, PR.Utility.INI.ReadByteArray("Profiles", "Absent", 7, PR.Common.Locations.File.Automation))
  End Sub

  <Fact>
  Public Sub AbsentOrDisabledAutomationIniLeavesTheWizardToTheUser()
    Dim root As String = SeedProfileRoot()
    For Each present As Boolean In {False, True}
      UseLanguages(English)
      Dim log As String = Path.Combine(NewFolder(), "log.txt")
      If present Then WriteAutomationIni(False, NewFolder(), log)
      ' Starts True so the assertion also fails if the main window never opens.
      Dim timerOn As Boolean = True
      WhenOpen("Main", Sub(form)
                         timerOn = DirectCast(form, PR.Forms.Main).tmrAutomationBegin.Enabled
                         form.Close()
                       End Sub)

      RunProgram()

      Assert.False(PR.Core.Automation.Enabled)
      Assert.False(timerOn)
      Assert.False(IO.File.Exists(log))
    Next
    Assert.Equal(root, ProfileListValue("ProfilesDirectory"))
  End Sub

End Class
