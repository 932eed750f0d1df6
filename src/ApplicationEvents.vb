Namespace My

    ''' <summary>
    ''' The start: the splash, then frmMain; the application ends when frmMain closes.
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = False
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Cleanse.frmMain
            ' Mono draws the list's column header only when the list is laid out while shown.
            AddHandler Me.MainForm.Shown, Sub() Global.Cleanse.frmMain.lvwPathFiles.EndUpdate()
        End Sub

        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = Global.Cleanse.SplashScreen
        End Sub

        ''' <summary>
        ''' A file given on the command line (a shortcut dropped on the program) is kept for
        ''' frmMain_Load, after the program's path, as Windows writes the command line (its folders
        ''' parted with "\").
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then Splash.DragAndDrop = """" & System.Windows.Forms.Application.ExecutablePath & """ """ & e.CommandLine(0).Replace("/", "\") & """"
        End Sub
    End Class
End Namespace
