''' <summary>
''' Fills the uninstall keys of both roots with five test entries for the length of the Using block,
''' then checks the main window's program list. At first every entry with an UninstallString shows,
''' the hotfix included, while the entry without one is left out. The columns hold the key path at
''' 2, the version at 3, the publisher at 4 and the root as "My Computer\HKEY_..." at 10, and Label6
''' shows the row count. Selecting tab 0 and clicking the tab control must then drop the KB hotfix
''' and the SystemComponent = 1 entry, keep Beta, and update Label6 to match.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowListsTheUninstallEntriesAndTheFilteredTabLeavesSomeOut()
        Using Entries As New UninstallEntries
            Entries.Add(Registry.LocalMachine, "CleanseTestAlpha", "DisplayName", "Cleanse Test Alpha", "UninstallString", "/bin/true", "Publisher", "Alpha Ltd", "DisplayVersion", "1.0")
            Entries.Add(Registry.CurrentUser, "CleanseTestBeta", "DisplayName", "Cleanse Test Beta", "UninstallString", "/bin/true", "Publisher", "Beta Ltd", "DisplayVersion", "2.5")
            Entries.Add(Registry.LocalMachine, "CleanseTestHotfix", "DisplayName", "Cleanse Test Hotfix KB1", "UninstallString", "/bin/true")
            Entries.Add(Registry.CurrentUser, "CleanseTestSystem", "DisplayName", "Cleanse Test System", "UninstallString", "/bin/true", "SystemComponent", 1)
            Entries.Add(Registry.CurrentUser, "CleanseTestNoCommand", "DisplayName", "Cleanse Test No Command")
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Dim Names = Function() Main.lvwPathFiles.Items.Cast(Of ListViewItem).Select(Function(R) R.Text).ToList()
                       Assert.Equal("Program Name", Main.ColumnHeader1.Text)
                       Dim Alpha = Main.lvwPathFiles.Items.Cast(Of ListViewItem).Single(Function(R) R.Text = "Cleanse Test Alpha")
                       Assert.Equal("1.0", Alpha.SubItems(3).Text)
                       Assert.Equal("Alpha Ltd", Alpha.SubItems(4).Text)
                       Assert.Equal(UninstallEntries.UninstallKey & "CleanseTestAlpha", Alpha.SubItems(2).Text, ignoreCase:=True)
                       Assert.Equal("My Computer\HKEY_LOCAL_MACHINE\", Alpha.SubItems(10).Text)
                       Assert.Contains("Cleanse Test Beta", Names())
                       Assert.Contains("Cleanse Test Hotfix KB1", Names())
                       Assert.DoesNotContain("Cleanse Test No Command", Names())
                       Assert.Equal(CStr(Main.lvwPathFiles.Items.Count), Main.Label6.Text)

                       Main.TabControl1.SelectedIndex = 0
                       Ui.Click(Main.TabControl1)
                       Assert.Contains("Cleanse Test Beta", Names())
                       Assert.DoesNotContain("Cleanse Test Hotfix KB1", Names())
                       Assert.DoesNotContain("Cleanse Test System", Names())
                       Assert.Equal(CStr(Main.lvwPathFiles.Items.Count), Main.Label6.Text)
                   End Sub)
        End Using
    End Sub
End Class
