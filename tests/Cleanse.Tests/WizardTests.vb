''' <summary>
''' Drives the cleanup wizard through its real forms in three xUnit tests, each seeding temp
''' folders, registry keys and Ui.Settings pairs, clicking through the main window and wizard inside
''' Ui.Run, and then asserting on disk and registry state. The first test removes a registered
''' program: it runs the entry's uninstall command, lists and removes its keys and leftover folders,
''' and writes a .reg backup and a one-entry zip. The other two use the forced path, where a typed
''' name and folder drive a file search. The third checks that an empty name lists nothing and that
''' a locked file stops both the backup and the removal.
''' </summary>
Public Class WizardTests
    ''' <summary>
    ''' Creates temp\Name\sub holding data.txt and returns the Name folder through Parent;
    ''' CreateDirectory doesn't fail on an existing folder, so reruns reuse it.
    ''' </summary>
    Private Shared Function Folder(ByVal Name As String) As String
        Dim Made = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Name, "sub")).Parent.FullName
        File.WriteAllText(Path.Combine(Made, "sub", "data.txt"), "data")
        Return Made
    End Function

    <Fact>
    Public Sub WizardRunsTheUninstallerAndRemovesKeysFilesAndEntryWithARegBackup()
        Dim InstallFolder = Folder("CleanseTestWizard")
        Dim Marker = Path.Combine(Path.GetTempPath(), "cleanse-test-uninstalled")
        ' A stale marker is deleted so that the wait after the first Next proves the uninstall
        ' command ran in this run; File.Delete doesn't throw when the file is absent.
        File.Delete(Marker)
        ' This key must be listed, removed, and found in the .reg backup as "Colour"="blue".
        Registry.CurrentUser.CreateSubKey("Software\CleanseTestWizard\Options").SetValue("Colour", "blue")
        ' Both backups are on and DontAsk is 0, and this test expects the YesNo confirmation
        ' before removal.
        Ui.Settings("Respoint", "0", "AutoCheck", "0", "QuickScan", "1", "BackReg", "1", "BackFiles", "1", "DontAsk", "0")
        Dim Zip = Path.Combine(Path.GetTempPath(), "cleanse-test-backup.zip")
        File.Delete(Zip)
        ' Built from the original working directory before the switch below, so the .reg check
        ' afterwards reads from here; it is cleared first so that only this run's backups are
        ' read.
        Dim BackupFolder = Path.Combine(Environment.CurrentDirectory, "Backups", "Cleanse Test Wizard")
        If Directory.Exists(BackupFolder) Then Directory.Delete(BackupFolder, True)
        ' The quick scan's drive is the working directory; the removal takes a path with a dot for a file's.
        Dim WorkingDirectory = Environment.CurrentDirectory
        ' From here, relative work and the quick scan see this temp folder as the drive, so its
        ' Program Files is scanned; the Finally restores the old directory.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "CleanseTestDrive")).FullName
        Dim ProgramFiles = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "Program Files", "Cleanse Test Wizard")).FullName
        File.WriteAllText(Path.Combine(ProgramFiles, "app.dat"), "program data")
        Dim Labs = Path.Combine(Environment.CurrentDirectory, "Program Files", "Cleanse Labs")
        ' Contains the display name and must come up checked and be removed, while the sibling
        ' Other must survive.
        Dim Leftover = Directory.CreateDirectory(Path.Combine(Labs, "Cleanse Test Wizard Cache")).FullName
        Directory.CreateDirectory(Path.Combine(Labs, "Other"))
        Using Entries As New UninstallEntries
            ' The uninstall command only touches the marker file, so running it is observable
            ' without removing anything itself.
            Entries.Add(Registry.CurrentUser, "CleanseTestWizard", "DisplayName", "Cleanse Test Wizard", "UninstallString", "touch " & Marker, "InstallLocation", InstallFolder)
            Try
                Ui.Run(Sub()
                           Dim Main = Ui.MainWindow()
                           Main.ActionButtonElement3.PerformClick()
                           Main.lvwPathFiles.Items.Cast(Of ListViewItem).Single(Function(R) R.Text = "Cleanse Test Wizard").Selected = True
                           Main.Button1.PerformClick()
                           Dim Wizard = Global.Cleanse.My.MyProject.Forms.wizard
                           Assert.True(Wizard.Visible)
                           ' The first Next launches the uninstall command; Waiting.Until polls
                           ' until the marker appears.
                           Wizard.cmdNext.PerformClick()
                           Assert.True(Waiting.Until(Function() File.Exists(Marker)))
                           Wizard.cmdNext.PerformClick()
                           ' Column 1 holds the key path, lowercased so the check ignores the
                           ' key's casing.
                           Dim Keys = Wizard.LV.Items.Cast(Of ListViewItem).Select(Function(R) R.SubItems(1).Text.ToLower).ToList()
                           Assert.Contains("software\cleansetestwizard", Keys)
                           Assert.Contains(InstallFolder, Wizard.Fileslv.Items.Cast(Of ListViewItem).Select(Function(R) R.Text))
                           ' The leftover under Cleanse Labs starts checked, but the install
                           ' folder does not, so it is checked by hand below.
                           Assert.True(Wizard.Fileslv.Items.Cast(Of ListViewItem).Single(Function(R) R.Text = Leftover).Checked)
                           Wizard.cmdNext.PerformClick()
                           Assert.True(Wizard.RegPanel.Visible)
                           ' Run before and after checking a row, this shows that the heading
                           ' count follows check changes rather than being set once.
                           Dim Counted = Sub() Assert.Equal("Files/Folders to be removed (" & Wizard.Fileslv.CheckedItems.Count & ")", Wizard.Label9.Text)
                           Counted()
                           Wizard.Fileslv.Items.Cast(Of ListViewItem).Single(Function(R) R.Text = InstallFolder).Checked = True
                           Counted()
                           Wizard.cmdNext.PerformClick()
                           Dim Confirm = Global.Cleanse.My.MyProject.Forms.YesNo
                           Assert.True(Confirm.Visible)
                           ' Queues the answer consumed after Continue, pointing the file backup
                           ' at the temp zip.
                           Ui.Answer("file:" & Zip)
                           Confirm.Continuebtn.PerformClick()
                           Wizard.cmdNext.PerformClick()
                           ' The last Next closes the wizard, and the program row has gone from
                           ' the main list.
                           Assert.False(Wizard.Visible)
                           Assert.DoesNotContain("Cleanse Test Wizard", Main.lvwPathFiles.Items.Cast(Of ListViewItem).Select(Function(R) R.Text))
                       End Sub)
            Finally
                Environment.CurrentDirectory = WorkingDirectory
            End Try
            Assert.Null(Registry.CurrentUser.OpenSubKey("Software\CleanseTestWizard"))
            Assert.Null(Registry.CurrentUser.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestWizard"))
            Assert.False(Directory.Exists(InstallFolder))
            Assert.False(File.Exists(Path.Combine(ProgramFiles, "app.dat")))
            Assert.False(Directory.Exists(Leftover))
            Assert.True(Directory.Exists(Path.Combine(Labs, "Other")))
            ' Any .reg file may hold the value, so all are read and matched by content.
            Dim Backups = Directory.GetFiles(BackupFolder, "*.reg").Select(Function(F) File.ReadAllText(F)).ToList()
            Assert.Contains(Backups, Function(B) B.Contains("""Colour""=""blue"""))
            Using Archive As New ICSharpCode.SharpZipLib.Zip.ZipFile(Zip)
                ' Exactly one entry, app.dat, is expected in the archive.
                Assert.Equal(1, CInt(Archive.Count))
                Assert.EndsWith("app.dat", Archive(0).Name)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ForcedUninstallSearchesTheTypedFolderForTheTypedName()
        Dim SearchFolder = Folder("CleanseTestForced")
        ' Cases for the search: a matching file with an extension, a non-matching keep.txt,
        ' folders named with a space and a dot, and a file with no extension whose name only
        ' starts with the term; all but keep.txt must be removed.
        File.WriteAllText(Path.Combine(SearchFolder, "sub", "OrphanTool.cfg"), "left behind")
        File.WriteAllText(Path.Combine(SearchFolder, "keep.txt"), "keep")
        Dim Leftover = Directory.CreateDirectory(Path.Combine(SearchFolder, "OrphanTool Data")).FullName
        Dim DottedFolder = Directory.CreateDirectory(Path.Combine(SearchFolder, "OrphanTool.Cache")).FullName
        File.WriteAllText(Path.Combine(SearchFolder, "sub", "OrphanToolrc"), "no extension")
        ' No backups and DontAsk 1, so no YesNo confirmation is clicked here.
        Ui.Settings("Respoint", "0", "AutoCheck", "0", "QuickScan", "1", "BackReg", "0", "BackFiles", "0", "DontAsk", "1")
        Ui.Run(Sub()
                   Dim Main = Ui.MainWindow()
                   Main.RadMenuItem23.PerformClick()
                   Dim Wizard = Global.Cleanse.My.MyProject.Forms.wizard
                   Wizard.Filetxt.Text = "OrphanTool"
                   ' Queued before Next so the prompt raised on that click is answered; WizNext
                   ' then reads 1.
                   Ui.Answer("OK")
                   Wizard.cmdNext.PerformClick()
                   Assert.Equal(1, Wizard.WizNext)
                   Wizard.Dirtxt.Text = SearchFolder
                   Wizard.cmdNext.PerformClick()
                   Dim Found = Wizard.Fileslv.Items.Cast(Of ListViewItem).Select(Function(R) R.Text).ToList()
                   Assert.Contains(Path.Combine(SearchFolder, "sub", "OrphanTool.cfg"), Found)
                   Assert.DoesNotContain(Path.Combine(SearchFolder, "keep.txt"), Found)
                   Assert.True(Wizard.Fileslv.Items.Cast(Of ListViewItem).Single(Function(R) R.Text = Leftover).Checked)
                   ' The three clicks run the remaining steps through to removal.
                   Wizard.cmdNext.PerformClick()
                   Wizard.cmdNext.PerformClick()
                   Wizard.cmdNext.PerformClick()
               End Sub)
        Assert.False(File.Exists(Path.Combine(SearchFolder, "sub", "OrphanTool.cfg")))
        Assert.True(File.Exists(Path.Combine(SearchFolder, "keep.txt")))
        Assert.False(Directory.Exists(Leftover))
        Assert.False(Directory.Exists(DottedFolder))
        Assert.False(File.Exists(Path.Combine(SearchFolder, "sub", "OrphanToolrc")))
    End Sub

    <Fact>
    Public Sub AnEmptyNameFindsNothingAndAFailedBackupRemovesNothing()
        Dim SearchFolder = Folder("CleanseTestEmptyName")
        Dim Locked = Path.Combine(SearchFolder, "OrphanLock.dat")
        File.WriteAllText(Locked, "in use")
        Ui.Settings("Respoint", "0", "AutoCheck", "0", "QuickScan", "1", "BackReg", "0", "BackFiles", "1", "DontAsk", "1")
        Ui.Run(Sub()
                   Dim Main = Ui.MainWindow()
                   Main.RadMenuItem23.PerformClick()
                   Dim Wizard = Global.Cleanse.My.MyProject.Forms.wizard
                   Wizard.Dirtxt.Text = SearchFolder
                   Wizard.cmdNext.PerformClick()
                   ' With no name, neither the key list nor the file list gets any rows.
                   Assert.Empty(Wizard.LV.Items)
                   Assert.Empty(Wizard.Fileslv.Items)
               End Sub)
        Dim Zip = Path.Combine(Path.GetTempPath(), "cleanse-test-failed-backup.zip")
        File.Delete(Zip)
        ' FileShare.None keeps the file locked for the whole second run, so the zip backup can't
        ' read it.
        Using Lock As New FileStream(Locked, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.RadMenuItem23.PerformClick()
                       Dim Wizard = Global.Cleanse.My.MyProject.Forms.wizard
                       Wizard.Filetxt.Text = "OrphanLock"
                       Wizard.Dirtxt.Text = SearchFolder
                       Wizard.cmdNext.PerformClick()
                       Wizard.cmdNext.PerformClick()
                       ' Two answers are queued: the zip path for the backup, then OK for the
                       ' error message.
                       Ui.Answer("file:" & Zip, "OK")
                       Wizard.cmdNext.PerformClick()
                       Assert.StartsWith("There was an error your files were not backed up", Ui.Said.Last())
                   End Sub)
        End Using
        ' The file surviving shows that the failed backup stopped the removal; the folder is
        ' deleted afterwards because the test removed nothing.
        Assert.True(File.Exists(Locked))
        Directory.Delete(SearchFolder, True)
    End Sub
End Class
