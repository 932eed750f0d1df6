''' <summary>
''' Drives the junk tab against a folder named "T:" under the current directory, which the window
''' lists as drive "T:\" and ticks. The first test registers skipme under
''' SOFTWARE\Drasara\SkipDir\1, so its c.tmp is left alone. Meanwhile a.tmp, b.bak and the empty
''' file in sub are listed and removed: 5 + 10 + 0 = 15 bytes, both as the estimate and as the
''' reclaimed total. The second test clears that key first and checks that a cancelled folder pick
''' writes no SkipDir\1. The third uses a sparse 2,500,000,000-byte file, beyond the Int32 range:
''' 2.5e9 / 1024³ ≈ 2.33 GB.
''' </summary>
Public Class JunkFinderTests
    <Fact>
    Public Sub ScanListsTmpBakAndEmptyFilesOutsideSkipFoldersAndCleaningDeletesThem()
        Dim Drive = Path.Combine(Environment.CurrentDirectory, "T:")
        If Directory.Exists(Drive) Then Directory.Delete(Drive, True)
        Dim Skipped = Directory.CreateDirectory(Path.Combine(Drive, "skipme")).FullName
        Dim Work = Directory.CreateDirectory(Path.Combine(Drive, "work")).FullName
        File.WriteAllText(Path.Combine(Work, "a.tmp"), "12345")
        File.WriteAllText(Path.Combine(Work, "b.bak"), "1234567890")
        ' Subfolders are searched first: the last file found is not the empty one.
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(Work, "sub")).FullName, "empty.txt"), "")
        File.WriteAllText(Path.Combine(Work, "keep.txt"), "keep")
        File.WriteAllText(Path.Combine(Skipped, "c.tmp"), "skipped")
        Registry.CurrentUser.CreateSubKey("SOFTWARE\Drasara\SkipDir\1").SetValue("DirToFilter", Skipped)
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.TabItem3.PerformClick()
                       Assert.True(Main.JunkPanel.Visible)
                       Assert.Equal("T:\", Main.DriveLst.Items(0).Text)
                       Assert.True(Main.DriveLst.Items(0).Checked)
                       Assert.Contains(Skipped, Main.DirList.Items.Cast(Of ListViewItem).Select(Function(R) R.Text))
                       Main.ActionButtonElement20.PerformClick()
                       Dim Found = Main.FilesList.Items.Cast(Of ListViewItem).ToDictionary(Function(R) IO.Path.GetFileName(R.Text), Function(R) R.SubItems(1).Text)
                       Assert.Equal({"a.tmp", "b.bak", "empty.txt"}, Found.Keys.OrderBy(Function(K) K))
                       Assert.Equal("10 bytes", Found("b.bak"))
                       Assert.Equal("15 bytes Approx space to reclaim", Main.ToolStripStatusLabel2.Text)
                       Ui.Answer("OK")
                       Main.ActionButtonElement24.PerformClick()
                       Assert.Equal("15 bytes Where reclaimed from your hard drive.", Main.FilesList.Items(0).Text)
                   End Sub)
            Assert.False(File.Exists(Path.Combine(Work, "a.tmp")))
            Assert.False(File.Exists(Path.Combine(Work, "b.bak")))
            Assert.False(File.Exists(Path.Combine(Work, "sub", "empty.txt")))
            Assert.True(File.Exists(Path.Combine(Work, "keep.txt")))
            Assert.True(File.Exists(Path.Combine(Skipped, "c.tmp")))
        Finally
            Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Drasara", False)
            Directory.Delete(Drive, True)
        End Try
    End Sub

    <Fact>
    Public Sub SkipFolderListKeepsItsOwnMenuAndACancelledPickAddsNoFolder()
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Drasara", False)
        Dim Drive = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "T:")).FullName
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.TabItem3.PerformClick()
                       Assert.Same(Main.ContextMenuStrip1Junk, Main.DirList.ContextMenuStrip)
                       Ui.Answer("Cancel")
                       Main.ActionButtonElement23.PerformClick()
                       Assert.Empty(Main.DirList.Items)
                   End Sub)
            Assert.Null(Registry.CurrentUser.OpenSubKey("SOFTWARE\Drasara\SkipDir\1"))
        Finally
            Directory.Delete(Drive, True)
        End Try
    End Sub

    <Fact>
    Public Sub CleaningDeletesAFileOverTwoGigabytes()
        Dim Drive = Path.Combine(Environment.CurrentDirectory, "T:")
        If Directory.Exists(Drive) Then Directory.Delete(Drive, True)
        Dim Big = Path.Combine(Directory.CreateDirectory(Drive).FullName, "big.tmp")
        Using Sparse = File.Create(Big)
            Sparse.SetLength(2500000000L)
        End Using
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.TabItem3.PerformClick()
                       Main.ActionButtonElement20.PerformClick()
                       Assert.Equal(1, Main.FilesList.Items.Count)
                       Ui.Answer("OK")
                       Main.ActionButtonElement24.PerformClick()
                       Assert.Equal("2.33 GB Where reclaimed from your hard drive.", Main.FilesList.Items(0).Text)
                   End Sub)
            Assert.False(File.Exists(Big))
        Finally
            Directory.Delete(Drive, True)
        End Try
    End Sub
End Class
