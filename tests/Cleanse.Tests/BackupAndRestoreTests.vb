Imports System.Runtime.InteropServices

Public Class BackupAndRestoreTests
    ''' <summary>
    ''' This key under HKEY_CURRENT_USER is written, backed up and restored by the first test;
    ''' Finally removes its parent, Software\CleanseTests, with all below it.
    ''' </summary>
    Private Const TestKey As String = "Software\CleanseTests\RegBackup"

    ''' <summary>
    ''' Flush is called so that the new value reaches the registry file read below before the next
    ''' step runs.
    ''' </summary>
    Private Shared Sub SaveColour(ByVal Colour As String)
        Using Key = Registry.CurrentUser.CreateSubKey(TestKey)
            Key.SetValue("Colour", Colour)
            Key.Flush()
        End Using
    End Sub

    <Fact>
    Public Sub BackupRegistrySavesItAndRestoreRegistryBringsItBack()
        Programs.StandInsOnPath()
        Dim BackupFile = Path.Combine(Path.GetTempPath(), "cleanse test backup.reg")
        File.Delete(BackupFile)
        ' Mono keeps HKEY_CURRENT_USER under ~/.mono/registry with lowercased key names and one
        ' values.xml per key; the test reads this file to see what the registry really holds.
        Dim OnDisk = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "registry", "CurrentUser", "software", "cleansetests", "regbackup", "values.xml")
        SaveColour("before")
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       ' Before each click the dialog answers are set, so the backup button's file
                       ' dialog gets BackupFile.
                       Ui.Answer("file:" & BackupFile)
                       Main.ActionButtonElement11.PerformClick()
                       Assert.True(File.Exists(BackupFile))
                       ' The value changes after the backup and the file is checked for "after",
                       ' so the "before" found at the end can only come from the restore.
                       SaveColour("after")
                       Assert.Contains("after", File.ReadAllText(OnDisk))
                       ' The restore is given the same file and a Yes for its confirmation.
                       Ui.Answer("file:" & BackupFile, "Yes")
                       Main.ActionButtonElement26.PerformClick()
                       Assert.Contains("before", File.ReadAllText(OnDisk))
                   End Sub)
        Finally
            ' With False, the cleanup passes quietly when the key was never made.
            Registry.CurrentUser.DeleteSubKeyTree("Software\CleanseTests", False)
        End Try
    End Sub

    ''' <summary>
    ''' These libc calls point standard error, descriptor 2, at a file while the restore point is
    ''' made.
    ''' </summary>
    <DllImport("libc")> Private Shared Function dup(ByVal Descriptor As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function dup2(ByVal Descriptor As Integer, ByVal Target As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="open")> Private Shared Function OpenFile(ByVal Name As String, ByVal Flags As Integer, ByVal Mode As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="close")> Private Shared Function CloseFile(ByVal Descriptor As Integer) As Integer
    End Function

    <Fact>
    Public Sub MakeRestorePointBeginsAndEndsASystemChangeNamedAfterTheProgram()
        Dim Said = Path.Combine(Path.GetTempPath(), "cleanse-test-srclient.txt")
        Using Entries As New UninstallEntries
            Entries.Add(Registry.CurrentUser, "CleanseTestRestore", "DisplayName", "Cleanse Test Restore", "UninstallString", "/bin/true")
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.ActionButtonElement3.PerformClick()
                       Main.lvwPathFiles.Items.Cast(Of ListViewItem).Single(Function(R) R.Text = "Cleanse Test Restore").Selected = True
                       ' Saved keeps a copy of standard error. Descriptor 2 is then pointed at the
                       ' Said file, so whatever the restore point step writes there is captured.
                       Dim Saved = dup(2), Log = OpenFile(Said, 577, 420)
                       dup2(Log, 2)
                       Try
                           Ui.Answer("Make restore point", "OK", "Close")
                           Main.ActionButtonElement12.PerformClick()
                       Finally
                           ' Standard error is put back and the log closed even when the click
                           ' fails, so the file is complete when it is read after Ui.Run.
                           dup2(Saved, 2)
                           CloseFile(Log)
                       End Try
                       Assert.Equal("Restore Point Created.", Global.Cleanse.My.MyProject.Forms.MainForm.labelStatus.Text)
                   End Sub)
        End Using
        Dim Lines = File.ReadAllLines(Said)
        ' The begin line must end with the description: the program's uninstaller label followed
        ' by the display name of the selected entry.
        Assert.Contains(Lines, Function(L) L.Contains("begin system change") And L.EndsWith("Cleanse Uninstaller removed-Cleanse Test Restore"))
        Assert.Contains(Lines, Function(L) L.Contains("end system change"))
    End Sub
End Class
