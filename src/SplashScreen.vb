''' <summary>
''' The command line when the program was started with a file (a shortcut dropped on it), in the
''' form Windows gives it: the program's path, then the file's, each in quotes; else "".
''' </summary>
Public Module Splash
    Public DragAndDrop As String = ""
End Module

Public NotInheritable Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ApplicationTitle.Text = My.Application.Info.Title
        Version.Text = "Version " & My.Application.Info.Version.ToString(3)
        Copyright.Text = My.Application.Info.Copyright
    End Sub
End Class
