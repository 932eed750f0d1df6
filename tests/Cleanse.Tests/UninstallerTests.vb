''' <summary>
''' Tests of the uninstaller window. Each test makes its own uninstall registry entries through
''' UninstallEntries, which removes them again when it is disposed. It then drives the main window
''' on the shared UI thread through Ui.Run, pressing buttons and menu items and checking the list,
''' the detail fields and the registry. A modal dialog is answered by queuing the button text with
''' Ui.Answer before the click that opens it, because that click does not return until the dialog
''' closes. Work that finishes later, such as a folder size, is awaited with Waiting.Until, which
''' keeps handling window messages while it waits.
''' </summary>
Public Class UninstallerTests
    ''' <summary>
    ''' Finds a row by its first column's text and returns Nothing when no row matches, so tests can
    ''' prove a removal with Assert.Null.
    ''' </summary>
    Private Shared Function Row(ByVal Main As frmMain, ByVal Name As String) As ListViewItem
        Return Main.lvwPathFiles.Items.Cast(Of ListViewItem).FirstOrDefault(Function(R) R.Text = Name)
    End Function

    ''' <summary>
    ''' Gives the rows' texts in their shown order, so tests can compare whole lists and orders at
    ''' once.
    ''' </summary>
    Private Shared Function Names(ByVal List As ListView) As List(Of String)
        Return List.Items.Cast(Of ListViewItem).Select(Function(R) R.Text).ToList()
    End Function

    ''' <summary>
    ''' The entries differ in hive, in the SystemComponent flag, in a hotfix-like name, in an
    ''' uninstaller path that does not exist and in having no UninstallString at all, so each tab's
    ''' selection can be told apart by which names appear.
    ''' </summary>
    <Fact>
    Public Sub EachTabAndRefreshListsWhatItsLoaderSelects()
        Using Entries As New UninstallEntries
            Entries.Add(Registry.LocalMachine, "CleanseTestAlpha", "DisplayName", "Cleanse Test Alpha", "UninstallString", "/bin/true")
            Entries.Add(Registry.LocalMachine, "CleanseTestHotfix", "DisplayName", "Cleanse Test Hotfix KB1", "UninstallString", "/bin/true")
            Entries.Add(Registry.CurrentUser, "CleanseTestSystem", "DisplayName", "Cleanse Test System", "UninstallString", "/bin/true", "SystemComponent", 1)
            Entries.Add(Registry.CurrentUser, "CleanseTestBroken", "DisplayName", "Cleanse Test Broken", "UninstallString", """/nowhere/uninst.exe"" /S")
            Entries.Add(Registry.CurrentUser, "CleanseTestNoCommand", "DisplayName", "Cleanse Test No Command")
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       ' The tab's click, the ribbon's Refresh and the context menu's Refresh each list the same.
                       Dim Expect = Sub(Tab As Integer, Listed As String, Left As String)
                                        ' Only the index is set here; each of the three reload
                                        ' paths below must then list what belongs to that tab.
                                        Main.TabControl1.SelectedIndex = Tab
                                        For Each Reload As Action In {Sub() Ui.Click(Main.TabControl1), Sub() Main.ActionButtonElement3.PerformClick(), Sub() Main.RefreshViewToolStripMenuItem.PerformClick()}
                                            ' The list is emptied first, so a reload that adds
                                            ' nothing fails the Contains check instead of passing
                                            ' on the rows of the earlier reload.
                                            Main.lvwPathFiles.Items.Clear()
                                            Reload()
                                            Assert.Contains(Listed, Names(Main.lvwPathFiles))
                                            Assert.DoesNotContain(Left, Names(Main.lvwPathFiles))
                                            ' The count label must match the rows after every
                                            ' reload path, not only after the tab's own click.
                                            Assert.Equal(CStr(Main.lvwPathFiles.Items.Count), Main.Label6.Text)
                                        Next
                                    End Sub
                       ' Each call names one entry the tab must list and one it must leave out.
                       ' For tab 0, Alpha (machine hive, no flag) is listed, but System
                       ' (SystemComponent 1) is not.
                       Expect(0, "Cleanse Test Alpha", "Cleanse Test System")
                       Expect(1, "Cleanse Test System", "Cleanse Test No Command")
                       Expect(2, "Cleanse Test Hotfix KB1", "Cleanse Test Alpha")
                       Expect(3, "Cleanse Test Broken", "Cleanse Test Alpha")
                       Expect(4, "Cleanse Test System", "Cleanse Test Alpha")
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingARowShowsItsDetailsAndKeepsTheFolderSize()
        Dim Folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "CleanseTestFolder")).FullName
        ' A VB array's bound is its last index, so this writes 2500 zero bytes, which the window
        ' shows as "2.5 KB". The 1500 bytes written below show as "1.5 KB".
        File.WriteAllBytes(Path.Combine(Folder, "data.bin"), New Byte(2499) {})
        Using Entries As New UninstallEntries
            Entries.Add(Registry.CurrentUser, "CleanseTestAlpha", "DisplayName", "Cleanse Test Alpha", "UninstallString", "/bin/true", "Publisher", "Alpha Ltd",
                        "HelpLink", "http://help.example", "InstallDate", "20240115", "InstallLocation", Folder)
            Entries.Add(Registry.CurrentUser, "CleanseTestBeta", "DisplayName", "Cleanse Test Beta", "UninstallString", "/bin/true")
            Dim Other = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "CleanseTestOtherFolder")).FullName
            File.WriteAllBytes(Path.Combine(Other, "data.bin"), New Byte(1499) {})
            Entries.Add(Registry.CurrentUser, "CleanseTestGamma", "DisplayName", "Cleanse Test Gamma", "UninstallString", "/bin/true", "InstallLocation", Other)
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.ActionButtonElement3.PerformClick()
                       ' Beta has no InstallLocation, so its size field shows the placeholder text
                       ' instead of a size.
                       Row(Main, "Cleanse Test Beta").Selected = True
                       Assert.Equal("NOT AVAILABLE", Main.TextBox4.Text)
                       Row(Main, "Cleanse Test Alpha").Selected = True
                       Assert.Equal("Cleanse Test Alpha", Main.lbDisplayName.Text)
                       Assert.Equal("Alpha Ltd", Main.lbPublisher.Text)
                       Assert.Equal("http://help.example", Main.lbHelpLink.Text)
                       Assert.Equal("NOT AVAILABLE", Main.lbUpdateInfo.Text)
                       ' The compact stored install date is shown in day/month/year form.
                       Assert.Equal("15/01/2024", Main.TextBox3.Text)
                       ' The size is worked out after the selection and does not come at once. The
                       ' field's text is given as the failure message, so a wrong size shows up in
                       ' the test output.
                       Assert.True(Waiting.Until(Function() Main.TextBox4.Text = "2.5 KB"), Main.TextBox4.Text)
                       ' A computed size is also written back to the entry's own key as
                       ' DirectorySize.
                       Assert.Equal("2.5 KB", Registry.CurrentUser.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestAlpha").GetValue("DirectorySize"))
                       ' A size worked out for one row is neither shown for nor kept in the row selected next.
                       Row(Main, "Cleanse Test Gamma").Selected = True
                       Assert.True(Waiting.Until(Function() Main.DirectorySize = "1.5 KB"))
                       Row(Main, "Cleanse Test Alpha").Selected = True
                       ' Waiting for the window's timer to stop lets any pending size work for the
                       ' earlier row finish. Otherwise a late write could happen after the checks
                       ' below and go unseen.
                       Assert.True(Waiting.Until(Function() Not Main.Timer1.Enabled))
                       Assert.Equal("2.5 KB", Main.TextBox4.Text)
                       Assert.Equal("2.5 KB", Registry.CurrentUser.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestAlpha").GetValue("DirectorySize"))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HotfixAndHiddenEntriesKeepTheirGroupIconAndNewColour()
        ' The test runs where paths use "/", so "C:/CleanseTestIcons/..." is a relative path.
        ' Making a "C:" folder under the current directory lets those entry paths point at real
        ' files.
        Dim Icons = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "C:", "CleanseTestIcons")).FullName
        ' Only app.ico exists; gone.ico and uninst.exe are left absent on purpose.
        File.WriteAllBytes(Path.Combine(Icons, "app.ico"), {})
        Using Entries As New UninstallEntries
            Entries.Add(Registry.CurrentUser, "CleanseTestHotfixIcon", "DisplayName", "Cleanse Test Hotfix KB2", "UninstallString", "/bin/true", "DisplayIcon", "C:/CleanseTestIcons/app.ico", "SystemComponent", 1)
            Entries.Add(Registry.CurrentUser, "CleanseTestHotfixGone", "DisplayName", "Cleanse Test Hotfix KB3", "UninstallString", "C:/CleanseTestIcons/uninst.exe", "DisplayIcon", "C:/CleanseTestIcons/gone.ico")
            Entries.Add(Registry.CurrentUser, "CleanseTestHidden", "DisplayName", "Cleanse Test Hidden", "UninstallString", "/bin/true", "DisplayIcon", "C:/CleanseTestIcons/app.ico", "SystemComponent", 1)
            Try
                Ui.Run(Sub()
                           Dim Main = Ui.MainWindow()
                           Main.TabControl1.SelectedIndex = 2
                           Ui.Click(Main.TabControl1)
                           ' The hotfix tab still shows KB3's uninstaller path in column 1,
                           ' although neither its uninstaller nor its icon file exists.
                           Assert.Equal("C:/CleanseTestIcons/uninst.exe", Row(Main, "Cleanse Test Hotfix KB3").SubItems(1).Text)
                           Main.TabControl1.SelectedIndex = 4
                           Ui.Click(Main.TabControl1)
                           ' In tab 4, a hidden entry with a hotfix-like name goes to group 2,
                           ' while a plainly hidden one goes to group 1 and is drawn green.
                           Assert.Same(Main.lvwPathFiles.Groups(2), Row(Main, "Cleanse Test Hotfix KB2").Group)
                           Assert.Same(Main.lvwPathFiles.Groups(1), Row(Main, "Cleanse Test Hidden").Group)
                           Assert.Equal(Drawing.Color.Green, Row(Main, "Cleanse Test Hidden").ForeColor)
                       End Sub)
            Finally
                ' Cleanup sits in Finally, so a failed check does not leave the folders behind for
                ' the next run.
                Directory.Delete(Icons, True)
                ' The "C:" folder is removed only when it is empty, so anything else stored there
                ' is kept.
                If Not Directory.EnumerateFileSystemEntries(Path.GetDirectoryName(Icons)).Any() Then Directory.Delete(Path.GetDirectoryName(Icons))
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SearchListsNamesBeginningWithTheTextAndAHitActsOnItsOwnEntry()
        Dim Folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "CleanseTestFolder")).FullName
        File.WriteAllBytes(Path.Combine(Folder, "data.bin"), New Byte(2499) {})
        Using Entries As New UninstallEntries
            ' The machine's entries come first in the full list, so the hit's row there is not its row among the hits.
            Entries.Add(Registry.LocalMachine, "CleanseTestAlpha", "DisplayName", "Cleanse Test Alpha", "UninstallString", "/bin/true")
            Entries.Add(Registry.CurrentUser, "CleanseTestBeta", "DisplayName", "Cleanse Test Beta", "UninstallString", "/bin/true", "Publisher", "Beta Ltd", "InstallLocation", Folder)
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.ActionButtonElement3.PerformClick()
                       ' Selecting Alpha in the full list first means that, if a hit acted on the
                       ' full list's row of the same index, Alpha's details or key would be used
                       ' instead of Beta's.
                       Row(Main, "Cleanse Test Alpha").Selected = True
                       Main.ActionButtonElement10.PerformClick()
                       Assert.True(Main.SearchtxtBox.Visible)
                       ' The lowercase text still finds Beta, so the match ignores case, and Alpha
                       ' is left out because its name does not begin with the text.
                       Main.SearchtxtBox.Text = "cleanse test b"
                       Assert.Equal({"Cleanse Test Beta"}, Names(Main.lvwPathFiles2))
                       Main.lvwPathFiles2.Items(0).Selected = True
                       Assert.Equal("Beta Ltd", Main.lbPublisher.Text)
                       Assert.True(Waiting.Until(Function() Main.TextBox4.Text = "2.5 KB"), Main.TextBox4.Text)
                       Assert.Equal("2.5 KB", Registry.CurrentUser.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestBeta").GetValue("DirectorySize"))
                       ' Alpha's key gets no DirectorySize, which proves the size went to the
                       ' hit's own entry.
                       Assert.Null(Registry.LocalMachine.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestAlpha").GetValue("DirectorySize"))
                       ' "No" is queued before the click, because the click blocks until the
                       ' message box is answered, and "No" keeps the entry.
                       Ui.Answer("No")
                       Main.ActionButtonElement9.PerformClick()
                       ' The message must name the hit, not the row selected in the full list.
                       Assert.StartsWith("Cleanse Test Beta will be removed", Ui.Said(0))
                       ' Button5 empties both the hits and the search text, and Button6 then hides
                       ' the search box.
                       Main.Button5.PerformClick()
                       Assert.Empty(Main.lvwPathFiles2.Items)
                       Assert.Equal("", Main.SearchtxtBox.Text)
                       Main.Button6.PerformClick()
                       Assert.False(Main.SearchtxtBox.Visible)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HeaderClickSortsDatesAsDatesAndAgainReverses()
        Using Entries As New UninstallEntries
            Entries.Add(Registry.CurrentUser, "CleanseTestA", "DisplayName", "Cleanse Test A", "UninstallString", "/bin/true", "InstallDate", "20240301")
            Entries.Add(Registry.CurrentUser, "CleanseTestB", "DisplayName", "Cleanse Test B", "UninstallString", "/bin/true", "InstallDate", "20231225")
            Entries.Add(Registry.CurrentUser, "CleanseTestC", "DisplayName", "Cleanse Test C", "UninstallString", "/bin/true", "InstallDate", "20240105")
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.ActionButtonElement3.PerformClick()
                       ' Rows for programs really installed on the machine are removed, so only
                       ' the test's three entries decide the order.
                       For Each Other In Main.lvwPathFiles.Items.Cast(Of ListViewItem).Where(Function(R) Not R.Text.StartsWith("Cleanse Test")).ToList()
                           Other.Remove()
                       Next
                       ' The protected OnColumnClick is called through reflection, as a user's
                       ' click on header 9 would do. Each call acts on the list as it stands.
                       Dim HeaderClick = Sub() GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.lvwPathFiles, {New ColumnClickEventArgs(9)})
                       HeaderClick()
                       ' B has the earliest install date and A the latest, so the first click
                       ' sorts ascending by date. A text comparison of day-first forms would give
                       ' a different order.
                       Assert.Equal({"Cleanse Test B", "Cleanse Test C", "Cleanse Test A"}, Names(Main.lvwPathFiles))
                       HeaderClick()
                       Assert.Equal({"Cleanse Test A", "Cleanse Test C", "Cleanse Test B"}, Names(Main.lvwPathFiles))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EditedInfoIsSavedToTheEntrysOwnKey()
        Using Entries As New UninstallEntries
            Entries.Add(Registry.LocalMachine, "CleanseTestAlpha", "DisplayName", "Cleanse Test Alpha", "UninstallString", "/bin/true", "Publisher", "Alpha Ltd")
            Entries.Add(Registry.LocalMachine, "CleanseTestBeta", "DisplayName", "Cleanse Test Beta", "UninstallString", "/bin/true")
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.ActionButtonElement3.PerformClick()
                       Row(Main, "Cleanse Test Alpha").Selected = True
                       Main.Button3.PerformClick()
                       Main.lbPublisher.Text = "Omega Ltd"
                       Main.TextBox3.Text = "01/02/2023"
                       Dim Icon = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "CleanseTestPictures")).FullName, "Zeta.ico")
                       File.WriteAllBytes(Icon, {})
                       ' The "file:" answer types the icon's path into the file dialog that the
                       ' icon click opens, then presses that dialog's Save or Open button.
                       Ui.Answer("file:" & Icon)
                       Ui.Click(Main.UninstallIcon)
                       ' "OK" answers the message that saving with Button2 shows.
                       Ui.Answer("OK")
                       Main.Button2.PerformClick()
                       ' The edits land in the machine hive, where the entry was made.
                       Using Key = Registry.LocalMachine.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestAlpha")
                           Assert.Equal("Omega Ltd", Key.GetValue("Publisher"))
                           Assert.Equal("01/02/2023", Key.GetValue("InstallDate"))
                           Assert.Equal(Icon, Key.GetValue("DisplayIcon"))
                       End Using
                       ' No copy of the entry appears in the current user's hive.
                       Assert.Null(Registry.CurrentUser.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestAlpha"))
                       ' The row's column 4 is refreshed only after the save, so the check waits
                       ' for it.
                       Assert.True(Waiting.Until(Function() Row(Main, "Cleanse Test Alpha").SubItems(4).Text = "Omega Ltd"))
                       Row(Main, "Cleanse Test Alpha").Selected = True
                       Main.Button3.PerformClick()
                       Main.lbPublisher.Text = "Sigma Ltd"
                       ' Selecting another row with unsaved edits asks a question. "Yes" saves,
                       ' and "OK" closes the message that follows.
                       Ui.Answer("Yes", "OK")
                       Row(Main, "Cleanse Test Beta").Selected = True
                       Assert.Equal("Sigma Ltd", Registry.LocalMachine.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestAlpha").GetValue("Publisher"))
                       Assert.True(Waiting.Until(Function() Row(Main, "Cleanse Test Alpha").SubItems(4).Text = "Sigma Ltd"))
                       Row(Main, "Cleanse Test Alpha").Selected = True
                       Main.Button3.PerformClick()
                       Main.lbPublisher.Text = "Tau Ltd"
                       Ui.Answer("Yes", "OK")
                       ' Closing the window with unsaved edits asks the same way, and the queued
                       ' "Yes" saves Tau before the window is gone.
                       Main.Close()
                       Assert.Equal("Tau Ltd", Registry.LocalMachine.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestAlpha").GetValue("Publisher"))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheEntrysKeyFromItsOwnHiveAfterYesOnly()
        Using Entries As New UninstallEntries
            Entries.Add(Registry.LocalMachine, "CleanseTestAlpha", "DisplayName", "Cleanse Test Alpha", "UninstallString", "/bin/true")
            Entries.Add(Registry.CurrentUser, "CleanseTestBeta", "DisplayName", "Cleanse Test Beta", "UninstallString", "/bin/true")
            Entries.Add(Registry.CurrentUser, "CleanseTestGamma", "DisplayName", "Cleanse Test Gamma", "UninstallString", "/bin/true")
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.ActionButtonElement3.PerformClick()
                       Row(Main, "Cleanse Test Alpha").Selected = True
                       ' "No" to the delete question leaves both the row and the key in place.
                       Ui.Answer("No")
                       Main.ActionButtonElement9.PerformClick()
                       Assert.NotNull(Row(Main, "Cleanse Test Alpha"))
                       Ui.Answer("Yes")
                       Main.ActionButtonElement9.PerformClick()
                       Assert.Null(Row(Main, "Cleanse Test Alpha"))
                       ' The key is deleted from its own hive, the machine hive here.
                       Assert.Null(Registry.LocalMachine.OpenSubKey(UninstallEntries.UninstallKey & "CleanseTestAlpha"))
                       ' A current user's entry removed by the ribbon's Delete, another by the context menu.
                       Row(Main, "Cleanse Test Beta").Selected = True
                       Ui.Answer("Yes")
                       Main.ActionButtonElement9.PerformClick()
                       Row(Main, "Cleanse Test Gamma").Selected = True
                       Ui.Answer("Yes")
                       Main.ToolStripMenuItem2.PerformClick()
                       ' The list is reloaded, so the checks read the registry's state and not
                       ' just rows removed from the view.
                       Main.ActionButtonElement3.PerformClick()
                       Assert.Null(Row(Main, "Cleanse Test Beta"))
                       Assert.Null(Row(Main, "Cleanse Test Gamma"))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ViewsAndTheDetailsPanelAsLeftAtTheLastClose()
        Ui.Run(Sub()
                   Dim Main = Ui.MainWindow()
                   ' RadMenuItem5 and RadMenuItem6 switch the list between large icons and
                   ' details.
                   Main.RadMenuItem5.PerformClick()
                   Assert.Equal(View.LargeIcon, Main.lvwPathFiles.View)
                   Main.RadMenuItem6.PerformClick()
                   Assert.Equal(View.Details, Main.lvwPathFiles.View)
                   ' The panel's starting state is read rather than assumed, because it is kept
                   ' from earlier runs.
                   Dim Hidden = Main.SplitContainer1.Panel2Collapsed
                   Main.Button4.PerformClick()
                   Assert.Equal(Not Hidden, Main.SplitContainer1.Panel2Collapsed)
                   Assert.Equal(Not Hidden, Main.RadMenuItem7.IsChecked)
                   ' Two more toggles, by the menu item and by the picture, bring the panel back
                   ' to its state just after Button4.
                   Main.RadMenuItem7.PerformClick()
                   Ui.Click(Main.PictureBox3)
                   Assert.Equal(Not Hidden, Main.SplitContainer1.Panel2Collapsed)
                   Main.Close()
                   ' A new window must restore the state saved when the last one closed.
                   Main = Ui.MainWindow()
                   Assert.Equal(Not Hidden, Main.SplitContainer1.Panel2Collapsed)
                   Assert.Equal(Not Hidden, Main.RadMenuItem7.IsChecked)
                   ' Toggling once more and closing puts the saved state back as it was before the
                   ' test.
                   Main.Button4.PerformClick()
                   Main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ADroppedShortcutShowsItsProgramAndOffersTheWizard()
        Using Entries As New UninstallEntries
            Entries.Add(Registry.CurrentUser, "CleanseTestAlpha", "DisplayName", "Cleanse Test Alpha", "UninstallString", "/bin/true", "Publisher", "Alpha Ltd")
            ' These two settings are written before start-up, so the start code reads them.
            Ui.Settings("Respoint", "0", "AutoCheck", "0")
            Ui.Run(Sub()
                       ' The start code keeps a path of this machine given on the command line.
                       Dim Start = GetType(frmMain).Assembly.GetType("Cleanse.My.MyApplication")
                       ' The private Startup handler is called with a command line of one shortcut
                       ' path, as launching the program with that argument would.
                       Start.GetMethod("MyApplication_Startup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Activator.CreateInstance(Start),
                           {Nothing, New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({"/home/me/Desktop/Cleanse Test Alpha.lnk"}))})
                       Try
                           Ui.Answer("OK") ' a "not found" message, should one come, ends the test instead of holding it
                           Dim Main = Ui.MainWindow()
                           ' The window opens on the entry named like the shortcut, showing its
                           ' publisher.
                           Assert.Equal("Alpha Ltd", Main.lbPublisher.Text)
                           Dim Offer = Global.Cleanse.My.MyProject.Forms.Dialog1
                           Assert.True(Offer.Visible)
                           ' Confirming the offer opens the wizard and hides the main window.
                           Offer.OK_Button.PerformClick()
                           Assert.True(Global.Cleanse.My.MyProject.Forms.wizard.Visible)
                           Assert.False(Main.Visible)
                           Global.Cleanse.My.MyProject.Forms.wizard.Close()
                       Finally
                           ' The path kept by the start code is cleared in Finally, so later
                           ' tests' windows do not act on it.
                           Splash.DragAndDrop = ""
                       End Try
                   End Sub)
        End Using
    End Sub
End Class
