Public Class ToolsTests
    Private Shared Function Setting(ByVal Name As String) As String
        Return Registry.CurrentUser.OpenSubKey("SOFTWARE\Cleanse").GetValue(Name)
    End Function

    Private Shared Function AnswerFile(ByVal Text As String) As String
        Dim Name = Path.GetTempFileName()
        File.WriteAllText(Name, Text)
        Return New Uri(Name).AbsoluteUri
    End Function

    <Fact>
    Public Sub PreferencesShowAndSaveTheTwoSettings()
        ' Pref_Load ticks a box only on "1", so Updates loads ticked and Respoint unticked.
        Ui.Settings("Updates", "1", "Respoint", "0")
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.RadButtonElement2.PerformClick()
                       Dim Preferences = Global.Cleanse.My.MyProject.Forms.Pref
                       Assert.True(Preferences.Updates.Checked)
                       Assert.False(Preferences.Respoint.Checked)
                       Preferences.Updates.Checked = False
                       Preferences.Respoint.Checked = True
                       ' OK saves "0" for the unticked Updates and "1" for the ticked Respoint;
                       ' both are read back after the program has ended.
                       Preferences.OK_Button.PerformClick()
                   End Sub)
            Assert.Equal("0", Setting("Updates"))
            Assert.Equal("1", Setting("Respoint"))
        Finally
            Ui.Settings("Updates", "0", "Respoint", "0")
        End Try
    End Sub

    <Fact>
    Public Sub UpdateCheckComparesTheNewestVersionWithTheProgramsOwn()
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       ' Points UpdateURL at Address, runs the check by hand and returns the
                       ' closed form, whose label and button are still read.
                       Dim Check = Function(Address As String) As Updater
                                       Ui.Settings("UpdateURL", Address)
                                       Main.RadButtonElement1.PerformClick()
                                       Dim Shown = Global.Cleanse.My.MyProject.Forms.Updater
                                       Shown.Close()
                                       Return Shown
                                   End Function
                       ' 7.1.0 is newer than the program's 7.0.9, the version the about test
                       ' expects, so Download is enabled and the label names 7.1.0.
                       Dim Newer = Check(AnswerFile("7.1.0"))
                       Assert.True(Newer.Download.Enabled)
                       Assert.Contains("7.1.0", Newer.Label1.Text)
                       ' A parsed "7.0.9" is not greater than the program's own version, so
                       ' Download stays disabled and the label says latest.
                       Dim Same = Check(AnswerFile("7.0.9"))
                       Assert.False(Same.Download.Enabled)
                       Assert.Contains("latest", Same.Label1.Text)
                       ' Reading a missing file throws, so Newest stays Nothing and the label
                       ' reports the server unreachable.
                       Dim Unreachable = Check("file:///nowhere/version.txt")
                       Assert.Contains("could not be reached", Unreachable.Label1.Text)
                       ' With Updates "1", a new main window runs the check at start, and the
                       ' Updater closes itself when nothing is newer; with "8.0" it stays visible.
                       Ui.Settings("Updates", "1", "UpdateURL", AnswerFile("7.0.9"))
                       Main = Ui.MainWindow()
                       Assert.False(Global.Cleanse.My.MyProject.Forms.Updater.Visible)
                       Ui.Settings("UpdateURL", AnswerFile("8.0"))
                       Main = Ui.MainWindow()
                       Assert.True(Global.Cleanse.My.MyProject.Forms.Updater.Visible)
                       Global.Cleanse.My.MyProject.Forms.Updater.Close()
                   End Sub)
        Finally
            ' An empty UpdateURL makes Updater fall back to its built-in address.
            Ui.Settings("Updates", "0", "UpdateURL", "")
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsProductVersionAndCopyright()
        Ui.Run(Sub()
                   Dim Main = Ui.MainWindow()
                   Ui.Answer("OK")
                   Main.RadMenuItem16.PerformClick()
                   Dim About = Global.Cleanse.My.MyProject.Forms.AboutBox1
                   Assert.Equal("Cleanse Uninstaller Pro", About.LabelProductName.Text)
                   Assert.Equal("Version 7.0.9", About.LabelVersion.Text)
                   Assert.StartsWith("Copyright", About.LabelCopyright.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RegisterRefusesEmptyFieldsAndShowsTheLicenceServersRefusal()
        Ui.Settings("RegisterURL", AnswerFile("REFUSED: this licence key is not valid."))
        Ui.Run(Sub()
                   Dim Main = Ui.MainWindow()
                   ' The first click, with the name and key fields empty, must produce a message
                   ' starting "Please enter".
                   Ui.Answer("Register", "OK", "Cancel")
                   Main.RadMenuItem22.PerformClick()
                   Assert.StartsWith("Please enter", Ui.Said(0))
                   Dim Form = Global.Cleanse.My.MyProject.Forms.Register
                   Form.NameBox.Text = "A User"
                   Form.KeyBox.Text = "1234-5678"
                   Ui.Answer("Register", "OK", "Cancel")
                   Main.RadMenuItem22.PerformClick()
                   ' With both fields filled, the second message is the server's reply after
                   ' "Registration refused: ".
                   Assert.Equal("Registration refused: REFUSED: this licence key is not valid.", Ui.Said(1))
               End Sub)
        Ui.Settings("RegisterURL", "")
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpFileInTheViewer()
        Dim Viewer = Programs.Recorder("help-viewer")
        ' The viewer is named help-viewer next to the file Viewer; the test waits for that file to
        ' appear and expects its text to end with the help file's name.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Path.Combine(Path.GetDirectoryName(Viewer), "help-viewer"))
        Ui.Run(Sub()
                   Dim Main = Ui.MainWindow()
                   Main.RadButtonElement3.PerformClick()
                   Assert.True(Waiting.Until(Function() File.Exists(Viewer)))
               End Sub)
        Assert.EndsWith("cleanse uninstaller.chm", File.ReadAllText(Viewer).Trim())
    End Sub

    <Fact>
    Public Sub FirefoxToolbarItemsFollowTheProfilesAndRemoveTheirExtension()
        Dim Config = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "cleanse-test-config")).FullName
        Dim Before = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        ' XDG_CONFIG_HOME puts the Firefox profiles in a temporary folder that starts with no
        ' extension folders.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Config)
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.RadDropDownButtonElement1.PerformClick()
                       Assert.False(Main.RadMenuItem20.Enabled)
                       Dim Toolbar = Directory.CreateDirectory(Path.Combine(Config, "Mozilla", "Firefox", "Profiles", "abc.default", "extensions", "{635abd67-4fe9-1b23-4f01-e679fa7484c1}")).FullName
                       ' The dropdown is opened again after the extension folder is made, and only
                       ' then is the item enabled.
                       Main.RadDropDownButtonElement1.PerformClick()
                       Assert.True(Main.RadMenuItem20.Enabled)
                       Ui.Answer("Yes", "OK")
                       Main.RadMenuItem20.PerformClick()
                       Assert.False(Directory.Exists(Toolbar))
                       ' The second message reports the removal, and the extension folder must be
                       ' gone.
                       Assert.Equal("Yahoo toolbar was uninstalled from Mozilla", Ui.Said(1))
                       Ui.Answer("Yes", "OK")
                       Main.RadMenuItem21.PerformClick()
                       ' The other toolbar item finds nothing to remove, which is the fourth
                       ' message so far.
                       Assert.Equal("Unable to find Google toolbar to uninstall", Ui.Said(3))
                   End Sub)
        Finally
            ' Restores the caller's XDG_CONFIG_HOME and removes the temporary profiles.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Before)
            Directory.Delete(Config, True)
        End Try
    End Sub
End Class
