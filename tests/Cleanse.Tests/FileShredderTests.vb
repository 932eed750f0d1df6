''' <summary>
''' Drives the main window's shredder tab from start to end. The first test writes two small files.
''' Because no real drag takes place, it calls the protected Control.OnDragDrop of BurnFiles through
''' reflection with a FileDrop DataObject, and both files must then be added to the list. With
''' method index 2 of the four in ComboBox1 chosen and OK answered, the shred button must empty the
''' list and remove both files from disk. The second test presets FolderBrowserDialog1's path and
''' answers Cancel, so the add-folder button must add nothing even though a path is already set.
''' </summary>
Public Class FileShredderTests
    <Fact>
    Public Sub DroppedFilesAreOverwrittenAndDeletedByTheChosenMethod()
        Dim Folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "CleanseTestShred")).FullName
        Dim Files = {Path.Combine(Folder, "one.doc"), Path.Combine(Folder, "two.doc")}
        For Each Name In Files
            File.WriteAllText(Name, "secret data")
        Next
        Ui.Run(Sub()
                   Dim Main = Ui.MainWindow()
                   Main.TabItem4.PerformClick()
                   Assert.True(Main.BurnerPanel.Visible)
                   Assert.Equal(4, Main.ComboBox1.Items.Count)
                   Dim Dropped As New DataObject(DataFormats.FileDrop, Files)
                   GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.BurnFiles, {New DragEventArgs(Dropped, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                   Assert.Equal(2, Main.BurnFiles.Items.Count)
                   Main.ComboBox1.SelectedIndex = 2
                   Ui.Answer("OK")
                   Main.ActionButtonElement28.PerformClick()
                   Assert.Empty(Main.BurnFiles.Items)
               End Sub)
        Assert.False(File.Exists(Files(0)))
        Assert.False(File.Exists(Files(1)))
    End Sub

    <Fact>
    Public Sub AddFolderCancelledAddsNothingEvenAfterAnEarlierFolder()
        Dim Folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "CleanseTestShredPicked")).FullName
        File.WriteAllText(Path.Combine(Folder, "one.doc"), "secret data")
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.TabItem4.PerformClick()
                       Main.FolderBrowserDialog1.SelectedPath = Folder
                       Ui.Answer("Cancel")
                       Main.ActionButtonElement7.PerformClick()
                       Assert.Empty(Main.BurnFiles.Items)
                   End Sub)
        Finally
            Directory.Delete(Folder, True)
        End Try
    End Sub
End Class
