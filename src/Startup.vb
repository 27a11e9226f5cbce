''' <summary>
''' Runs the application: keeps the command-line arguments in the shared Parameters property, turns
''' on visual styles, and quits at once if another instance owns the named mutex. It then loads a UI
''' language and opens the main form, in that order. The program ends without a main form when no
''' language is installed or the language dialog is cancelled.
''' </summary>
Public Class Startup

#Region "Declarations"

  Friend Const DEBUG_MODE As Boolean = False
  Private Shared _Parameters As String()
  Friend Shared Property Parameters As String()
    Get
      Return _Parameters
    End Get
    Set(value As String())
      _Parameters = value
    End Set
  End Property

#End Region

#Region "Methods"

  <STAThread()>
  Public Shared Sub Main(args As String())

    ' Set parameters
    Startup.Parameters = args

    ' Create App
    Windows.Forms.Application.EnableVisualStyles()
    Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)

    '' Check for Mutex in instance already running
    Dim isAppNotAlreadyRunning As Boolean
    ' The mutex is created already owned. When the flag comes back False, another process owns
    ' this name, so this instance quits silently.
    Dim AppMutex As New Threading.Mutex(True, "GARVIRIO_PROFILERELCATOR", isAppNotAlreadyRunning)
    If Not isAppNotAlreadyRunning Then Exit Sub

    Dim start As Boolean = True

    ' Initialize common data
    Common.Language.ScanLanguages()

    ' With two languages installed the dialog opens. With exactly one, it is loaded directly
    ' unless Shift is held, which forces the dialog anyway.
    Dim bShowLanguageDialog As Boolean = Common.Language.Languages.Count > 1
    If My.Computer.Keyboard.ShiftKeyDown = True Then bShowLanguageDialog = True

    If bShowLanguageDialog = True Then
      ' Show Language Dialog
      Using dLanguage As New Forms.Language()
        Dim result As DialogResult = dLanguage.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
          ' User selected a language
          Common.Language.Load(dLanguage.SelectedLanguage)
        Else
          start = False
        End If
      End Using

    Else
      If Common.Language.Languages.Count > 0 Then
        Common.Language.Load(Common.Language.Languages(0))
      Else
        Common.Messages.NoLanguagesInstalled()
        Exit Sub
      End If
    End If

    If start = True Then

      ' Show MainForm
      Common.Forms.Main = New Forms.Main
      Windows.Forms.Application.Run(Common.Forms.Main)

    End If

    ' Keeps the mutex reachable until Run returns, so it cannot be collected and released while
    ' the form is still open.
    GC.KeepAlive(AppMutex)

  End Sub

#End Region

End Class
