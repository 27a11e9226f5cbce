Namespace Common
Class Forms

    ' Static references to our forms, so can access each others
    ' public members/functions, etc.
    Friend Shared Main As PR.Forms.Main
    Friend Shared About As PR.Forms.About

    ''' <summary>
    ''' Show the about form.
    ''' </summary>
    Friend Shared Sub ShowAbout()

        ' A new About form is built on each call, shown modally, owned by Main, then disposed.
        About = New PR.Forms.About()
        About.ShowDialog(Main)
        About.Dispose()

    End Sub

End Class
End Namespace
