' Central paths and web addresses, held as shared fields and constants. Each path derives from the
' startup folder: Path.Application feeds Path.Languages, which in turn feeds
' File.LanguageTemplate, so the nested classes' field initializers depend on each other in that
' order. Language.ScanLanguages searches Path.Languages, and Messages opens Web.Application after
' its error dialog.
Namespace Common
Class Locations

    ''' <summary>
    ''' Directories.
    ''' </summary>
    Friend Class Path

        ''' <summary>
        ''' Current application path.
        ''' </summary>
        Friend Shared Application As String = Windows.Forms.Application.StartupPath

        ''' <summary>
        ''' Language translation files directory.
        ''' </summary>
        Friend Shared Languages As String = IO.Path.Combine(Application, "Languages")

    End Class

    ''' <summary>
    ''' Filenames and files.
    ''' </summary>
    Friend Class File

        ''' <summary>
        ''' Language template path.
        ''' </summary>
        Friend Shared LanguageTemplate As String = IO.Path.Combine(Path.Languages, "!Template.jso")

        ' Automation
        Friend Shared Automation As String = IO.Path.Combine(Path.Application, "Automation.ini")
        ''' <summary>
        ''' Automation settings and the automation log sit beside the executable, not in the
        ''' Languages folder.
        ''' </summary>
        Friend Shared AutomationLog As String = IO.Path.Combine(Path.Application, "AutomationLog.txt")

    End Class

    ''' <summary>
    ''' Websites.
    ''' </summary>
    Friend Class Web

        Friend Const Author As String = "http://www.author.example/"
        Friend Const Forum As String = "http://forum.author.example/"
        ''' <summary>
        ''' Opened by Messages.NoLanguagesInstalled after it reports that the Languages folder is
        ''' missing.
        ''' </summary>
        Friend Const Application As String = "http://software.author.example/?id=profilerelocator"
        Friend Const Software As String = "http://software.author.example/"
        Friend Const Donation As String = "http://www.author.example/donate"
        Friend Const Twitter As String = "http://twitter.com/SampleDev"

    End Class
End Class
End Namespace
