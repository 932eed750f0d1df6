' Handles the ribbon, menu and tab clicks of the main form. Each tab click shows one of four areas
' (SplitContainer1, Panel1, JunkPanel, BurnerPanel), hides the others and sizes the chosen one to
' the form. Before switching, some tab handlers run Button6 when the search bar (PictureBox5) is
' showing. The handlers share form-level state: SelIndex and SelIndex2 pick rows in lvwPathFiles
' and startList. ScanBak, ScanTmp and ScanZero are set before each SearchDrive call. StopSearch
' and StopDelete are the stop requests, and Removed is read after RemoveCheckedFiles2 runs.
Imports Microsoft.Win32
Imports System.Security.Permissions

Imports System.DirectoryServices
Imports System.IO
Imports Telerik.WinControls


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The dialog result is not checked, so the loop runs over whatever FileNames holds after the
    ''' dialog closes; with an empty array UBound gives -1 and nothing is added.
    ''' </summary>
    Private Sub ActionButtonElement6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement6.Click
        OpenFileDialog1.ShowDialog()

        Dim i As Object, lvi As ListViewItem
        Try
            For i = 0 To UBound(OpenFileDialog1.FileNames)
                lvi = BurnFiles.Items.Add(OpenFileDialog1.FileNames(i))
                ' Tag keeps the full path next to the display text, the same way the folder picker
                ' in ActionButtonElement7_Click fills rows.
                lvi.Tag = OpenFileDialog1.FileNames(i)
            Next
            BurnFiles.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        Catch ex As Exception
            ' A failure partway through leaves the rows added before it in the list.
            MsgBox("Could not add file(s) to list", MsgBoxStyle.Exclamation)
        End Try
        ' The label counts every row in BurnFiles, including those from earlier picks, not only
        ' the ones just added.
        Label26.Text = "Number Of Files To Delete: " & BurnFiles.Items.Count
    End Sub

    ''' <summary>
    ''' After clearing, the label reads "Number Of Files To Delete: 0".
    ''' </summary>
    Private Sub ActionButtonElement8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement8.Click
        BurnFiles.Items.Clear()
        Label26.Text = "Number Of Files To Delete: " & BurnFiles.Items.Count
    End Sub

    Private Sub TabItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TabItem4.Click
        ' When the search bar is open, Button6's click runs first, the button that
        ' ActionButtonElement10 shows together with the search bar.
        If PictureBox5.Visible = True Then
            Button6.PerformClick()
        End If
        SplitContainer1.Visible = False
        Panel1.Visible = False
        JunkPanel.Visible = False
        BurnerPanel.Visible = True

        ' The offsets are fixed and the size follows the form; for an 800 by 600 form the panel
        ' becomes 796 wide and 456 high.
        BurnerPanel.Top = 142
        BurnerPanel.Left = 2
        BurnerPanel.Width = Me.Width - 4
        BurnerPanel.Height = Me.Height - 144
        'go here load langs
        ComboBox1.Items.Clear()
        ' The combo is emptied and then refilled; setting SelectedIndex to 1 needs LoadLangBurner
        ' to add at least two items, or an ArgumentOutOfRangeException is thrown.
        LoadLangBurner()
        ComboBox1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Unlike the other tab handlers, this one does not run Button6 first, so an open search bar
    ''' stays as it is.
    ''' </summary>
    Private Sub TabItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TabItem1.Click
        SplitContainer1.Visible = True
        JunkPanel.Visible = False
        Panel1.Visible = False
        BurnerPanel.Visible = False
    End Sub

    Private Sub ActionButtonElement3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement3.Click
        ' Reloads what the selected tab lists, as clicking that tab does.
        TabControl1_Click(sender, e)
    End Sub

    Private Sub RadMenuItem22_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem22.Click
        Register.ShowDialog()
    End Sub

    Private Sub ActionButtonElement9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement9.Click
        ' Nothing happens unless an entry's name is currently shown.
        If Trim(lbDisplayName.Text) = "" Then Return

        ' SelIndex must point at a live row of lvwPathFiles; column 2 holds the key path handed to
        ' DeleteKey under the entry's hive (column 10).
        If MsgBox(lvwPathFiles.Items(SelIndex).SubItems(0).Text & " will be removed from the " _
        & "registry  are you sure ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The hive is picked by an exact text match on column 10. Only "My
            ' Computer\HKEY_CURRENT_USER\" selects CurrentUser; any other text, including an empty
            ' cell, selects LocalMachine.
            DeleteKey(If(lvwPathFiles.Items(SelIndex).SubItems(10).Text = "My Computer\HKEY_CURRENT_USER\", Registry.CurrentUser, Registry.LocalMachine), lvwPathFiles.Items(SelIndex).SubItems(2).Text)
            ' The row is removed only after DeleteKey returns. If DeleteKey throws, the exception
            ' leaves the handler and the row stays.
            lvwPathFiles.Items(SelIndex).Remove()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub ActionButtonElement10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement10.Click
        ' This guard keeps the 30-pixel shift below from being applied twice while the search bar
        ' is already open.
        If PictureBox5.Visible = True Then
            Exit Sub
        End If
        JunkPanel.Visible = False
        Button5.Visible = True
        SearchtxtBox.Visible = True
        Label7.Visible = True
        PictureBox5.Visible = True
        Button6.Visible = True

        ' The split container shrinks and moves down by the same 30 pixels, so its bottom edge
        ' stays put. For example, Top 100 and Height 400 become Top 130 and Height 370, and the
        ' bottom stays at 500.
        SplitContainer1.Height = SplitContainer1.Height - 30
        SplitContainer1.Top = SplitContainer1.Top + 30
        PictureBox5.Width = Me.Width

    End Sub

    Private Sub RadMenuItem5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem5.Click
        lvwPathFiles.View = View.LargeIcon
        ' Icons are reloaded after the view change. ViewType keeps the chosen view as a string.
        GetMyIcons(1)
        ViewType = "Large"

    End Sub

    Private Sub RadMenuItem6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem6.Click
        lvwPathFiles.View = View.Details
        ' Same steps as RadMenuItem5_Click, for the details view.
        GetMyIcons(1)
        ViewType = "Detailed"

    End Sub

    Private Sub RadMenuItem7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem7.Click
        ShowHidePanel()
    End Sub

    Private Sub RadMenuItem20_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem20.Click
        Dim dirWin As Object, dir As DirectoryInfo
        ' Profiles is the folder inside the roaming application-data folder whose subfolders are
        ' enumerated below.
        Dim dirInfo As New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Mozilla\Firefox\Profiles\")
        Try
            If MsgBox("Are you sure you wish to try and uninstall Yahoo toolbar permanently", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


                ' If the Profiles folder is missing, GetDirectories throws and the outer Catch
                ' shows the failure message.
                Dim mySubDirs As DirectoryInfo() = dirInfo.GetDirectories()
                For Each dir In mySubDirs

                    ' Each profile's extensions folder is checked for a subfolder named by a fixed
                    ' extension ID, and that subfolder is deleted recursively.
                    dirWin = dir.FullName & "\extensions\{635abd67-4fe9-1b23-4f01-e679fa7484c1}"
                    Try
                        Directory.Delete(dirWin, True)

                    Catch ex As Exception
                        ' The first profile without that subfolder makes Directory.Delete throw.
                        ' The handler then exits, so later profiles are not visited and the
                        ' success message is not shown.
                        MsgBox("Unable to find Yahoo toolbar to uninstall")
                        Exit Sub
                    End Try

                Next
            Else
                Exit Sub
            End If
            MsgBox("Yahoo toolbar was uninstalled from Mozilla", MsgBoxStyle.Information)
        Catch bug As Exception
            MsgBox("Cleanse Uninstaller was unable to remove Yahoo toolbar", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as RadMenuItem20_Click, with a different extension ID.
    ''' </summary>
    Private Sub RadMenuItem21_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem21.Click
        Dim dirWin As Object, dir As DirectoryInfo
        Dim dirInfo As New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Mozilla\Firefox\Profiles\")
        Try
            If MsgBox("Are you sure you wish to try and uninstall Google toolbar permanently", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


                Dim mySubDirs As DirectoryInfo() = dirInfo.GetDirectories()
                For Each dir In mySubDirs

                    dirWin = dir.FullName & "\extensions\{3112ca9c-de6d-4884-a869-9855de68056c}"

                    Try

                        ' Recursive delete of the extension folder in the current profile; the
                        ' first failure ends the whole handler.
                        Directory.Delete(dirWin, True)

                    Catch ex As Exception
                        MsgBox("Unable to find Google toolbar to uninstall")
                        Exit Sub
                    End Try


                Next

            Else
                Exit Sub
            End If
            MsgBox("Google toolbar was uninstalled from Mozilla", MsgBoxStyle.Information)
        Catch bug As Exception
            MsgBox("Cleanse Uninstaller was unable to remove Google toolbar", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub RadMenuItem23_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem23.Click
        ' ForceUninstall is set before the wizard is shown and this form is hidden.
        ForceUninstall = True

        Me.Hide()
        wizard.Show()
    End Sub

    ''' <summary>
    ''' The End statement stops the process at once, so FormClosing and FormClosed handlers do not
    ''' run.
    ''' </summary>
    Private Sub RadMenuItem17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem17.Click
        End
    End Sub

    Private Sub RefreshViewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshViewToolStripMenuItem.Click
        TabControl1_Click(sender, e)
    End Sub


    Private Sub UninstallToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UninstallToolStripMenuItem.Click
        ' Same empty-name guard as ActionButtonElement9_Click. ForceUninstall is left as it is
        ' here.
        If Trim(lbDisplayName.Text) = "" Then Exit Sub
        wizard.Show()

        Me.Hide()
    End Sub

    Private Sub RadButtonElement3_Click(sender As System.Object, e As System.EventArgs) Handles RadButtonElement3.Click
        ' The help file is looked up next to the application, under AppPath.
        Help.ShowHelp(Me, AppPath & "\cleanse uninstaller.chm")
    End Sub

    Private Sub RadMenuItem15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem15.Click
        Help.ShowHelp(Me, AppPath & "\cleanse uninstaller.chm")
    End Sub

    Private Sub RadButtonElement2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElement2.Click
        Pref.Show()
    End Sub

    Private Sub RadButtonElement1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElement1.Click
        ' ManualCheck is set before the updater form is shown. The form is also put in the taskbar
        ' and restored to normal size in case it was minimised.
        ManualCheck = True
        Updater.ShowInTaskbar = True
        Updater.WindowState = FormWindowState.Normal
        Updater.Show()
    End Sub

    Private Sub RadMenuItem16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem16.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub ActionButtonElement4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement4.Click
        Call RefreshAll()
    End Sub

    Private Sub ActionButtonElement5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement5.Click
        ' The first column of the selected startup row is searched only when SelIndex2 is below
        ' the row count.
        If SelIndex2 < startList.Items.Count Then GoogleIt(startList.Items(SelIndex2).SubItems(0).Text)
    End Sub

    Private Sub ActionButtonElement18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement18.Click
        Try

            If Trim(startList.Items(SelIndex2).Text) = "" Then Exit Sub
            ' Column 1 is treated as a command line and started without taking focus. Any error,
            ' including a bad index, ends in the message box.
            Shell(startList.Items(SelIndex2).SubItems(1).Text, AppWinStyle.NormalNoFocus)
        Catch ex As Exception
            MsgBox("Unable to run selected program", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ActionButtonElement19_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement19.Click
        DeleteEntry()
    End Sub

    Private Sub TabItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TabItem2.Click
        If PictureBox5.Visible = True Then
            Button6.PerformClick()

        End If
        SplitContainer1.Visible = False
        BurnerPanel.Visible = False
        JunkPanel.Visible = False
        ' The panel sits three pixels higher than BurnerPanel and is three pixels taller. The
        ' language strings are loaded before RefreshAll fills the lists.
        Panel1.Visible = True
        Panel1.Top = 139
        Panel1.Left = 2
        Panel1.Width = Me.Width - 4
        Panel1.Height = Me.Height - 141
        'go here load startup langs

        LoadLangStartup()
        Call RefreshAll()

    End Sub

    Private Sub TabItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TabItem3.Click
        If PictureBox5.Visible = True Then
            Button6.PerformClick()

        End If
        SplitContainer1.Visible = False
        Panel1.Visible = False
        BurnerPanel.Visible = False
        JunkPanel.Visible = True
        JunkPanel.Top = 139
        JunkPanel.Left = 2
        JunkPanel.Width = Me.Width - 4
        JunkPanel.Height = Me.Height - 141
        ' Drive setup runs only on the first visit, while DriveLst is still empty; the language
        ' strings are loaded on every visit.
        If DriveLst.Items.Count = 0 Then
            Dim rKey As RegistryKey = Registry.CurrentUser _
        .OpenSubKey("Software\Microsoft\Windows\CurrentVersion\" _
                    & "Explorer\Shell Folders", True)

            ' The root of the system drive is the first three characters of the system directory,
            ' so "C:\Windows\system32" gives "C:\".
            SysDrive = Strings.Left(Environment.SystemDirectory, 3)
            Dim di As DriveInfo.CDrive = DriveInfo.CDriveInfo.GetDriveInfo(SysDrive)
            ' drivesize holds the used bytes, for example 500 GB total minus 200 GB free gives 300
            ' GB.
            drivesize = di.TotalSize - di.FreeSpace
            ListDrives()
            LoadDirFilter()
        End If

        LoadLangJunk()
    End Sub

    Private Sub ActionButtonElement20_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement20.Click
        Try
            Application.DoEvents()
            Dim i As ListViewItem
            Call ResetAll()
            ' This scan sets all three kinds to true, whatever the checkboxes say.
            ScanBak = True
            ScanTmp = True
            ScanZero = True

            With DriveLst

                For Each i In .CheckedItems
                    ' Each checked drive is scanned from its root, the first three characters of
                    ' its text, so "D:\ Data" gives "D:\".
                    SearchDrive(i.Text.ToString.Substring(0, 3))

                Next
            End With
            Me.percentdone.Text = "0%"
            Me.ProgressBar1.Value = 0
            Me.p5.Visible = True
            Me.p6.Visible = True
            Me.p7.Visible = True
            ' The flags go back to false after the scan, so a later scan does not inherit them.
            ScanBak = False
            ScanTmp = False
            ScanZero = False

            If FilesList.Items.Count = 0 Then Exit Sub

            FilesList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ActionButtonElement21_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement21.Click
        ' With On Error Resume Next, a statement that fails is skipped and execution goes on with
        ' the next one.
        On Error Resume Next
        Application.DoEvents()

        Call ResetAll()
        Me.ProgressBar1.Visible = True
        ' The three flags follow the checkboxes, and a drive is scanned only when at least one
        ' flag is set.
        If AnyChecked2(DriveLst) = True Then
            If Me.Cbak.CheckState = CheckState.Checked Then
                ScanBak = True
            Else
                ScanBak = False
            End If
            If Me.Ctmp.CheckState = CheckState.Checked Then
                ScanTmp = True
            Else
                ScanTmp = False
            End If
            If Me.ChkZero.CheckState = CheckState.Checked Then
                ScanZero = True
            Else
                ScanZero = False
            End If
            Dim x As Integer
            For x = 0 To Me.DriveLst.Items.Count - 1
                If Me.DriveLst.Items(x).Checked = True Then
                    If ScanTmp = True Or ScanBak = True Or ScanZero = True Then

                        SearchDrive(Me.DriveLst.Items(x).Text.Substring(0, 3))
                    Else

                    End If
                End If
            Next
            ' Only the result pictures for the kinds that were checked are shown.
            If Me.Cbak.CheckState = CheckState.Checked Then
                Me.p5.Visible = True
            End If
            If Me.Ctmp.CheckState = CheckState.Checked Then
                Me.p6.Visible = True
            End If
            If Me.ChkZero.CheckState = CheckState.Checked Then
                Me.p7.Visible = True
            End If
            Me.percentdone.Text = "0%"
            Me.ProgressBar1.Value = 0
        Else
            MsgBox("You must select a drive to scan first", MsgBoxStyle.Exclamation)
        End If

        ' Both branches reach this point, including the one that only warns that no drive is
        ' selected.
        If FilesList.Items.Count = 0 Then Exit Sub

        FilesList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)



    End Sub

    Private Sub ActionButtonElement22_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement22.Click
        ' This only sets StopSearch; no scan is stopped directly here.
        StopSearch = True
    End Sub

    Private Sub ActionButtonElement23_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement23.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim i As Object
        For i = 0 To DirList.Items.Count - 1
            ' InStr is nonzero when an existing entry contains the new path as a substring. So
            ' "C:\Temp" is rejected when "C:\Temp2" or "C:\Temp\Old" is already listed.
            If InStr(DirList.Items.Item(i).text, FolderBrowserDialog1.SelectedPath) Then Exit Sub

        Next
        DirList.Items.Add(FolderBrowserDialog1.SelectedPath)

        ' The registry subkey is numbered by the new row count, so the third folder goes under
        ' SkipDir\3. The subkey is created if missing, then its DirToFilter value is written as
        ' REG_SZ.
        If IsKey(Registry.CurrentUser, "SOFTWARE\Drasara\SkipDir\" & DirList.Items.Count) = False Then CreateKey(Registry.CurrentUser, "SOFTWARE\", "Drasara\SkipDir\" & DirList.Items.Count)
        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Drasara\SkipDir\" & DirList.Items.Count, "DirToFilter", _
        FolderBrowserDialog1.SelectedPath, SaveStringType.REG_SZ)

    End Sub

    Private Sub ActionButtonElement24_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement24.Click
        If FilesList.Items.Count = 0 Then Exit Sub
        If AnyChecked2(FilesList) = True Then
            If MsgBox("Selected entries will be DELETED from the hard drive " _
            & "PLEASE read EACH entry and uncheck the ones you don't want " _
            & "Cleanse Uninstaller to remove, if any.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' Removed is read only after RemoveCheckedFiles2 returns, and Change formats it
                ' for the summary row.
                RemoveCheckedFiles2()
                ' The list is cleared, so only the summary row can remain afterwards.
                FilesList.Items.Clear()
                If Removed > 0 Then
                    FilesList.Items.Add(Change(Removed) & " Where reclaimed from your hard drive.")
                End If
                ToolStripStatusLabel2.Text = ""
                numfiles.Text = "Number of files to be removed: "
                If FilesList.Items.Count = 0 Then Exit Sub
                FilesList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            Else
                ' Cancelling the warning offers to clear the list instead; answering No leaves
                ' everything as it is.
                If MsgBox("No files have been removed, would you like to clear the search list now ?.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    FilesList.Items.Clear()
                    ToolStripStatusLabel2.Text = "Number of files to be removed: "
                    numfiles.Text = "Number of files to be removed: "
                    percentdone.Text = "0%"
                    ProgressBar1.Value = 0

                Else
                    Exit Sub
                End If

            End If
        Else


            If MsgBox("No files are selected to be removed, would you like to clear the search list now ?.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FilesList.Items.Clear()
                ToolStripStatusLabel2.Text = "0"
                numfiles.Text = "Number of files to be removed: "
                percentdone.Text = "0%"
                ProgressBar1.Value = 0

            Else
                MsgBox("No files have been removed form your PC", MsgBoxStyle.Information)
                Exit Sub
            End If

        End If
        ' This is reached after a deletion or a clear. Removed goes back to 0 so the next summary
        ' does not include this run.
        ToolStripStatusLabel2.Text = "0"
        numfiles.Text = "Number of files to be removed: "
        percentdone.Text = "0%"
        ProgressBar1.Value = 0
        Removed = 0
    End Sub

    Private Sub ActionButtonElement25_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement25.Click
        ' This resets the same counters as the end of ActionButtonElement24_Click, and also hides
        ' PictureBox2 and the three result pictures.
        Me.FilesList.Items.Clear()
        Me.p5.Visible = False
        Me.p6.Visible = False
        Me.p7.Visible = False
        Me.PictureBox2.Visible = False
        ToolStripStatusLabel2.Text = "0"
        Me.numfiles.Text = "Number of files to be removed: "
        Me.percentdone.Text = "0%"
        Me.ProgressBar1.Value = 0
        Removed = 0
    End Sub

    Private Sub ActionButtonElement7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement7.Click
        ' On Cancel nothing is added, even when SelectedPath still holds an earlier folder.
        Dim result As DialogResult = FolderBrowserDialog1.ShowDialog()
        If result <> DialogResult.OK Then Exit Sub

        ' The details view is forced before rows are added.
        BurnFiles.View = View.Details


        Try
            Dim di As New System.IO.DirectoryInfo(FolderBrowserDialog1.SelectedPath)

            Dim ff As System.IO.FileInfo()

            ' GetFiles lists only the top level of the folder, not its subfolders. Any failure
            ' shows the message and keeps rows that were already added.
            ff = di.GetFiles()
            Dim fi As System.IO.FileInfo
            Dim lvi As ListViewItem
            For Each fi In ff


                lvi = BurnFiles.Items.Add(fi.FullName)
                lvi.Tag = fi.FullName

            Next
            BurnFiles.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        Catch ex As Exception
            MsgBox("Could not add folder to list", MsgBoxStyle.Exclamation)
        End Try
        Label26.Text = "Number Of Files To Delete: " & BurnFiles.Items.Count
    End Sub

    Private Sub ActionButtonElement27_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement27.Click
        ' Along with the stop request, the burner's percent label and progress bar are reset.
        StopDelete = True
        Label23.Text = "0%"
        ProgressBar3.Value = 0
    End Sub

    Private Sub ActionButtonElement28_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActionButtonElement28.Click
        ' The row count is saved and StopDelete is cleared before BurnAll, so a stop from an
        ' earlier run does not carry over.
        BurnFileCount = BurnFiles.Items.Count
        StopDelete = False
        BurnAll()
        Label23.Text = "0%"
        ProgressBar3.Value = 0
    End Sub

    Private Sub RadDropDownButtonElement1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadDropDownButtonElement1.Click

        ' Clicking the drop-down button only runs IsMozInstalled.
        IsMozInstalled()
    End Sub


End Class
