' Event handlers of the main form for editing a selected program's uninstall registry values,
' switching the interface language, backing up and restoring the registry through regedit, acting
' on start-up list entries and collecting dropped files into the BurnFiles list. Editing runs in a
' set order: Button3 turns on EditInfo and highlights the fields, UninstallIcon may set IconFile,
' and Button2 writes the values under RegLoc in the hive named by the selected row, then ends edit
' mode and queues ReloadList. Each language menu item stores its file name in the Language value
' under HKCU\SOFTWARE\Cleanse, then LoadLang reads that file into ListBox3 and copies its lines,
' by position, onto control captions. The registry backup and restore handlers only build a
' regedit command in regback and then show the waiting dialog modally. SelIndex, SelIndex2, RegLoc
' and the three filter flags are shared form state that is read here but not set here.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Filter is On"

    Private Sub RadMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem24.Click
        ' Opens the purchase page in the default browser through the shell.
        Process.Start("https://www.plimus.com/plimus/jsp/buynow.jsp?contractId=YOUR_CONTRACT_ID&currency=USD&referrer=")
    End Sub

    ''' <summary>
    ''' Clears all three special filters (broken entries, hot updates, system or hidden) and
    ''' rebuilds the list, the same reset Button2 does after saving.
    ''' </summary>
    Private Sub FilterIsOn_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowBrokenEntriesOn = 0
        ShowHotUpdate = False
        ShowSysHid = False

        ReloadList()

    End Sub

    ''' <summary>
    ''' Does the same filter reset and list rebuild as FilterIsOn_CheckedChanged_1.
    ''' </summary>
    Private Sub SystemComFilter_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowBrokenEntriesOn = 0
        ShowHotUpdate = False
        ShowSysHid = False

        ReloadList()

    End Sub

#End Region

#Region "Edit Info"

    Private Sub UninstallIcon_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles UninstallIcon.Click

        ' The icon can only be changed in edit mode. The chosen path is stored in IconFile, which
        ' Button2 later writes as DisplayIcon.
        If EditInfo = True Then
            OpenFile.ShowDialog()
            ' An empty file name ends the handler, leaving IconFile and the shown icon as they
            ' were.
            If OpenFile.FileName = "" Then Exit Sub
            IconFile = OpenFile.FileName
            ExtractAssociatedIconEx(IconFile)

        Else
            MsgBox("If you wish to change the icon then click the 'Edit info' button first", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' An empty display name means no program is selected, so edit mode is not entered.
        If lbDisplayName.Text = "" Then
            Exit Sub
        End If

        ' EditInfo is what UninstallIcon and Button1 check; Button2 stays disabled until this
        ' point, so nothing can be saved before editing starts.
        EditInfo = True
        Button2.Enabled = True

        ' The highlight marks the editable fields; Button2 and Button1 set the same five controls
        ' back to white.
        lbDisplayName.BackColor = Color.LemonChiffon
        lbPublisher.BackColor = Color.LemonChiffon
        lbUpdateInfo.BackColor = Color.LemonChiffon
        lbHelpLink.BackColor = Color.LemonChiffon
        TextBox3.BackColor = Color.LemonChiffon
    End Sub

    ''' <summary>
    ''' Writes the edited values for the selected program, then leaves edit mode. Any exception is
    ''' swallowed, so a failed write skips the completion message and the steps after it, leaving
    ''' EditInfo True and Button2 enabled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            lbDisplayName.BackColor = Color.White
            lbPublisher.BackColor = Color.White
            lbUpdateInfo.BackColor = Color.White
            lbHelpLink.BackColor = Color.White
            TextBox3.BackColor = Color.White

            ' Column 10 of the selected row holds the hive prefix; only an exact match on the
            ' current-user text picks HKEY_CURRENT_USER, and any other text falls to
            ' HKEY_LOCAL_MACHINE.
            If lvwPathFiles.Items(SelIndex).SubItems(10).Text = "My Computer\HKEY_CURRENT_USER\" Then
                CurrentUser = True
            Else
                CurrentUser = False
            End If

            If CurrentUser Then

                ' All six values are written as REG_SZ strings, including EstimatedSize and
                ' InstallDate, and IconFile is written as DisplayIcon even if no icon was picked
                ' in this session.
                SaveSettingString(Registry.CurrentUser, RegLoc, "DisplayIcon", IconFile, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.CurrentUser, RegLoc, "InstallDate", TextBox3.Text, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.CurrentUser, RegLoc, "EstimatedSize", TextBox4.Text, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.CurrentUser, RegLoc, "Publisher", lbPublisher.Text, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.CurrentUser, RegLoc, "HelpLink", lbHelpLink.Text, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.CurrentUser, RegLoc, "URLUpdateInfo", lbUpdateInfo.Text, ModReg.SaveStringType.REG_SZ)
            Else

                SaveSettingString(Registry.LocalMachine, RegLoc, "DisplayIcon", IconFile, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.LocalMachine, RegLoc, "InstallDate", TextBox3.Text, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.LocalMachine, RegLoc, "EstimatedSize", TextBox4.Text, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.LocalMachine, RegLoc, "Publisher", lbPublisher.Text, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.LocalMachine, RegLoc, "HelpLink", lbHelpLink.Text, ModReg.SaveStringType.REG_SZ)
                SaveSettingString(Registry.LocalMachine, RegLoc, "URLUpdateInfo", lbUpdateInfo.Text, ModReg.SaveStringType.REG_SZ)
            End If

            MsgBox("Registry update completed.", MsgBoxStyle.Information)
            EditInfo = False

            ' The filters are reset so the rebuilt list shows every entry, including the one just
            ' edited.
            ShowBrokenEntriesOn = 0
            ShowHotUpdate = False
            ShowSysHid = False

            ' BeginInvoke queues ReloadList to run after this handler returns, so the message box
            ' and the state changes finish before the list is rebuilt.
            BeginInvoke(New MethodInvoker(AddressOf ReloadList))
            Button2.Enabled = False
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Runs when leaving for the wizard. Unsaved edits are offered for saving first, and edit mode
    ''' is ended whatever the answer.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If EditInfo = True Then

            If MsgBox("You have made changes to the program uninstall information for  -->" & lbDisplayName.Text & "<-- ,  would you like to save them ?", MsgBoxStyle.YesNo) = vbYes Then

                ' PerformClick runs the Button2 handler synchronously, so the registry write
                ' finishes before the lines below run.
                Button2.PerformClick()

                EditInfo = False

                lbDisplayName.BackColor = Color.White
                lbPublisher.BackColor = Color.White
                lbUpdateInfo.BackColor = Color.White
                lbHelpLink.BackColor = Color.White
                TextBox3.BackColor = Color.White

            End If

            ' Reached on both answers, so a "No" drops the edits and still leaves edit mode with
            ' white fields.
            EditInfo = False

            lbDisplayName.BackColor = Color.White
            lbPublisher.BackColor = Color.White
            lbUpdateInfo.BackColor = Color.White
            lbHelpLink.BackColor = Color.White
            TextBox3.BackColor = Color.White
        End If

        ' Without a selected program name the wizard is not opened, although edit mode has already
        ' been ended above.
        If Trim(lbDisplayName.Text) = "" Then
            Exit Sub

        End If

        ' The main form is hidden, not closed, while the wizard is shown without waiting.
        wizard.Show()
        Me.Hide()

    End Sub

#End Region

#Region "Languages"

    ''' <summary>
    ''' Each language item follows the same three steps: persist the file name for later runs, apply
    ''' it now, then record it in the Lang field. Lang is set only after LoadLang returns.
    ''' </summary>
    Private Sub RadMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem8.Click

        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "English.lan", ModReg.SaveStringType.REG_SZ)

        LoadLang("English.lan")
        Lang = "English.lan"

    End Sub

    Private Sub RadMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem9.Click
        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "German.lan", ModReg.SaveStringType.REG_SZ)
        LoadLang("German.lan")
        Lang = "German.lan"

    End Sub

    Private Sub RadMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem10.Click
        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "French.lan", ModReg.SaveStringType.REG_SZ)
        LoadLang("French.lan")
        Lang = "French.lan"

    End Sub


    Private Sub RadMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem11.Click

        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "Russian.lan", ModReg.SaveStringType.REG_SZ)
        LoadLang("Russian.lan")
        Lang = "Russian.lan"


    End Sub

    Private Sub RadMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem12.Click

        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "Spanish.lan", ModReg.SaveStringType.REG_SZ)
        LoadLang("Spanish.lan")
        Lang = "Spanish.lan"


    End Sub

    Private Sub RadMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem13.Click

        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "Czech.lan", ModReg.SaveStringType.REG_SZ)
        LoadLang("Czech.lan")
        Lang = "Czech.lan"


    End Sub

    Private Sub RadMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem14.Click

        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "Hungarian.lan", ModReg.SaveStringType.REG_SZ)
        LoadLang("Hungarian.lan")
        Lang = "Hungarian.lan"


    End Sub

#End Region

    ''' <summary>
    ''' Opens the wizard like the end of Button1_Click, but without the save prompt or leaving edit
    ''' mode.
    ''' </summary>
    Private Sub ActionButtonElement2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionButtonElement2.Click

        If Trim(lbDisplayName.Text) = "" Then
            Exit Sub
        End If

        wizard.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Loads a language file and applies it to the main form's captions. The parameter Lang hides
    ''' the form field of the same name, so the field is not changed here. No value is returned.
    ''' </summary>
    Public Function LoadLang(ByVal Lang As String)
        ' ListBox3 is the buffer of text lines; it is cleared first so lines from the previous
        ' language cannot shift the positions.
        ListBox3.Items.Clear()

        Try
            ' The file is looked up in the LangFiles folder under AppPath. If it cannot be opened
            ' or read, the Catch leaves ListBox3 empty or partly filled and the caption step below
            ' stops at its first missing line.
            Dim objReader As New StreamReader(AppPath & "\LangFiles\" & Lang)
            Dim sLine As String = Nothing
            Dim colArrLines As New Collection
            sLine = objReader.ReadLine
            Do Until sLine Is Nothing

                ' InStr gives a nonzero position when a semicolon appears anywhere in the line, so
                ' such a line is skipped as a comment; positions used below count only the kept
                ' lines.
                If InStr(sLine, ";") Then

                Else
                    ListBox3.Items.Add(sLine)
                End If


                sLine = objReader.ReadLine
            Loop
            objReader.Close()
            objReader = Nothing
            sLine = Nothing
        Catch Ex As Exception
        End Try


        '*************** MAIN FORM*************************

        Try


            ' Each caption takes the kept line at a fixed position with its first 8 characters
            ' removed. Example: a kept line at index 0 of "Col0001=Name" sets ColumnHeader10 to
            ' "Name". A line shorter than 8 characters, or a missing index, throws and ends all
            ' later assignments; captions set before it keep the new text.
            ColumnHeader10.Text = (ListBox3.Items.Item(0).ToString.Remove(0, 8))
            ColumnHeader11.Text = (ListBox3.Items.Item(1).ToString.Remove(0, 8))
            ColumnHeader12.Text = (ListBox3.Items.Item(2).ToString.Remove(0, 8))
            ColumnHeader13.Text = (ListBox3.Items.Item(3).ToString.Remove(0, 8))
            ColumnHeader14.Text = (ListBox3.Items.Item(4).ToString.Remove(0, 8))
            ColumnHeader15.Text = (ListBox3.Items.Item(5).ToString.Remove(0, 8))
            ColumnHeader16.Text = (ListBox3.Items.Item(6).ToString.Remove(0, 8))
            ColumnHeader17.Text = (ListBox3.Items.Item(7).ToString.Remove(0, 8))
            ColumnHeader18.Text = (ListBox3.Items.Item(8).ToString.Remove(0, 8))
            ColumnHeader19.Text = (ListBox3.Items.Item(9).ToString.Remove(0, 8))
            ColumnHeader20.Text = (ListBox3.Items.Item(10).ToString.Remove(0, 8))
            ToolStripMenuItem2.Text = (ListBox3.Items.Item(11).ToString.Remove(0, 8))
            UninstallToolStripMenuItem.Text = (ListBox3.Items.Item(12).ToString.Remove(0, 8))
            RefreshViewToolStripMenuItem.Text = (ListBox3.Items.Item(13).ToString.Remove(0, 8))
            ContextMenuStrip1.Text = (ListBox3.Items.Item(14).ToString.Remove(0, 8))
            ' AddSpace splits the text across two lines for this button.
            ActionButtonElement2.Text = AddSpace(ListBox3.Items.Item(15).ToString.Remove(0, 8))
            RadMenuItem20.Text = (ListBox3.Items.Item(16).ToString.Remove(0, 8))
            RadMenuItem21.Text = (ListBox3.Items.Item(17).ToString.Remove(0, 8))
            RadDropDownButtonElement1.Text = AddSpace(ListBox3.Items.Item(18).ToString.Remove(0, 8))
            ActionButtonElement3.Text = AddSpace(ListBox3.Items.Item(19).ToString.Remove(0, 8))
            RadMenuItem5.Text = (ListBox3.Items.Item(20).ToString.Remove(0, 8))
            RadMenuItem6.Text = (ListBox3.Items.Item(21).ToString.Remove(0, 8))
            RadMenuItem7.Text = (ListBox3.Items.Item(22).ToString.Remove(0, 8))
            ' Indexes 23, 26, 48 to 52, 66, 71, 72, 74, 75, 77 to 79, 83 to 85 and 88 are not
            ' read, but still count toward later positions.
            RadDropDownButtonElement2.Text = AddSpace(ListBox3.Items.Item(24).ToString.Remove(0, 8))
            ActionButtonElement9.Text = AddSpace(ListBox3.Items.Item(25).ToString.Remove(0, 8))
            TabItem2.Text = (ListBox3.Items.Item(27).ToString.Remove(0, 8))
            TabItem3.Text = (ListBox3.Items.Item(28).ToString.Remove(0, 8))
            TabItem4.Text = (ListBox3.Items.Item(29).ToString.Remove(0, 8))
            ActionButtonElement11.Text = (ListBox3.Items.Item(30).ToString.Remove(0, 8))
            ColumnHeader1.Text = (ListBox3.Items.Item(31).ToString.Remove(0, 8))

            ColumnHeader2.Text = (ListBox3.Items.Item(32).ToString.Remove(0, 8))
            ColumnHeader3.Text = (ListBox3.Items.Item(33).ToString.Remove(0, 8))
            Version.Text = (ListBox3.Items.Item(34).ToString.Remove(0, 8))
            Publisher.Text = (ListBox3.Items.Item(35).ToString.Remove(0, 8))

            ColumnHeader4.Text = (ListBox3.Items.Item(36).ToString.Remove(0, 8))
            ColumnHeader5.Text = (ListBox3.Items.Item(37).ToString.Remove(0, 8))
            ColumnHeader6.Text = (ListBox3.Items.Item(38).ToString.Remove(0, 8))
            ColumnHeader7.Text = (ListBox3.Items.Item(39).ToString.Remove(0, 8))
            ColumnHeader8.Text = (ListBox3.Items.Item(40).ToString.Remove(0, 8))
            ColumnHeader9.Text = (ListBox3.Items.Item(41).ToString.Remove(0, 8))

            RadRibbonBarChunk1.Text = (ListBox3.Items.Item(42).ToString.Remove(0, 8))
            RadRibbonBarChunk2.Text = (ListBox3.Items.Item(43).ToString.Remove(0, 8))
            RadRibbonBarChunk3.Text = (ListBox3.Items.Item(44).ToString.Remove(0, 8))
            RadRibbonBarChunk4.Text = (ListBox3.Items.Item(45).ToString.Remove(0, 8))

            ActionButtonElement10.Text = (AddSpace(ListBox3.Items.Item(46).ToString.Remove(0, 8)))
            RadDropDownButtonElement4.Text = (AddSpace(ListBox3.Items.Item(47).ToString.Remove(0, 8)))
            ListCountText.Text = (ListBox3.Items.Item(53).ToString.Remove(0, 8))
            Button3.Text = (ListBox3.Items.Item(54).ToString.Remove(0, 8))
            Button2.Text = (ListBox3.Items.Item(55).ToString.Remove(0, 8))

            EstimatedSize.Text = (ListBox3.Items.Item(56).ToString.Remove(0, 8))
            InstallDate.Text = (ListBox3.Items.Item(57).ToString.Remove(0, 8))
            Button1.Text = (ListBox3.Items.Item(58).ToString.Remove(0, 8))
            Label4.Text = (ListBox3.Items.Item(59).ToString.Remove(0, 8))
            Label3.Text = (ListBox3.Items.Item(60).ToString.Remove(0, 8))
            Label2.Text = (ListBox3.Items.Item(61).ToString.Remove(0, 8))
            Label1.Text = (ListBox3.Items.Item(62).ToString.Remove(0, 8))
            Label5.Text = (ListBox3.Items.Item(63).ToString.Remove(0, 8))
            RadMenuItem17.Text = (ListBox3.Items.Item(64).ToString.Remove(0, 8))
            Label24.Text = (ListBox3.Items.Item(65).ToString.Remove(0, 8))

            Label7.Text = (ListBox3.Items.Item(67).ToString.Remove(0, 8))
            Button5.Text = (ListBox3.Items.Item(68).ToString.Remove(0, 8))
            Button6.Text = (ListBox3.Items.Item(69).ToString.Remove(0, 8))

            RadMenuItem16.Text = (ListBox3.Items.Item(70).ToString.Remove(0, 8))

            RadMenuItem22.Text = (ListBox3.Items.Item(73).ToString.Remove(0, 8))
            RadMenuItem24.Text = (ListBox3.Items.Item(76).ToString.Remove(0, 8))
            ' ActionButtonElement11 was already set from index 30; this assignment runs later, so
            ' index 80 is the text that remains when both lines exist.
            ActionButtonElement11.Text = (AddSpace(ListBox3.Items.Item(80).ToString.Remove(0, 8)))
            ActionButtonElement26.Text = (AddSpace(ListBox3.Items.Item(81).ToString.Remove(0, 8)))
            ActionButtonElement1.Text = (AddSpace(ListBox3.Items.Item(82).ToString.Remove(0, 8)))

            RadMenuItem15.Text = (ListBox3.Items.Item(86).ToString.Remove(0, 8))
            ActionButtonElement12.Text = (AddSpace(ListBox3.Items.Item(87).ToString.Remove(0, 8)))

            ' TabItem3 and TabItem4 were set from indexes 28 and 29; indexes 89 and 90 replace
            ' them when present.
            TabItem3.Text = (ListBox3.Items.Item(89).ToString.Remove(0, 8))
            TabItem4.Text = (ListBox3.Items.Item(90).ToString.Remove(0, 8))
            TabPage1.Text = (ListBox3.Items.Item(91).ToString.Remove(0, 8))
            TabPage2.Text = (ListBox3.Items.Item(92).ToString.Remove(0, 8))
            TabPage4.Text = (ListBox3.Items.Item(93).ToString.Remove(0, 8))
            TabPage5.Text = (ListBox3.Items.Item(94).ToString.Remove(0, 8))
            TabPage3.Text = (ListBox3.Items.Item(95).ToString.Remove(0, 8))
        Catch ex As Exception

        End Try

        '*************** END MAIN FORM*************************

    End Function

#Region "Registry"

    ''' <summary>
    ''' Backs up the registry to a file the user picks, which opens in the application's start-up
    ''' folder.
    ''' </summary>
    Private Sub ActionButtonElement11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionButtonElement11.Click

        RegBackupSave.InitialDirectory = System.Windows.Forms.Application.StartupPath

            RegBackupSave.ShowDialog()

            ' An empty file name ends the handler without building any command.
            If RegBackupSave.FileName = "" Then
                Exit Sub
            Else

                Dim PathShortWinXP, FileName
                ' The folder is turned into its short form, and the whole file name is quoted, so a
                ' space in either does not split the argument.
                PathShortWinXP = GetShortPathName(ModGen.PathOnly(RegBackupSave.FileName), frmMain.DirectoryPathLength.WindowsXP)
                FileName = ModGen.FileOnly(RegBackupSave.FileName)
                ' The /E switch makes regedit export the registry to the named file. The command
                ' is stored in regback before the waiting dialog is opened.
                regback = "REGEDIT.EXE  /E """ & PathShortWinXP & "\" & FileName & """"
                ' ShowDialog blocks until the waiting dialog closes, so the refreshes run only
                ' afterwards.
                waiting.ShowDialog()
                waiting.Refresh()
                Me.Refresh()

            End If
    End Sub

    ''' <summary>
    ''' Restores the registry from a file the user picks, after an explicit confirmation.
    ''' </summary>
    Private Sub ActionButtonElement26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionButtonElement26.Click

        RegBakupRestore.InitialDirectory = System.Windows.Forms.Application.StartupPath

            RegBakupRestore.ShowDialog()
            If RegBakupRestore.FileName = "" Then
                Exit Sub
            Else

                Dim PathShortWinXP, FileName

                ' The path is shortened and the file name quoted the same way as for the backup.
                PathShortWinXP = GetShortPathName(ModGen.PathOnly(RegBakupRestore.FileName), frmMain.DirectoryPathLength.WindowsXP)
                FileName = ModGen.FileOnly(RegBakupRestore.FileName)

                If MsgBox(" Are you sure you wish to restore the registry ? " & vbCr & vbCr & "If you select yes ALL changes made after the original back up will be undone even changes made by other programs.", MsgBoxStyle.YesNo) = vbYes Then

                    ' The /s switch makes regedit import the file without asking again. regback is
                    ' set only on Yes; on No the handler returns before the waiting dialog is
                    ' shown.
                    regback = "REGEDIT.EXE /s """ & PathShortWinXP & "\" & FileName & """"
                Else
                    MsgBox("No changes made.", MsgBoxStyle.Information)
                    Exit Sub
                End If

                waiting.ShowDialog()
                waiting.Refresh()
                Me.Refresh()

            End If

    End Sub

    Private Sub ActionButtonElement1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionButtonElement1.Click

        ' Opens the Backups folder under the start-up path in Explorer, maximized and focused.
        Shell("explorer.exe " & System.Windows.Forms.Application.StartupPath & "\Backups\", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub ActionButtonElement12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionButtonElement12.Click
        MainForm.ShowDialog()
    End Sub

#End Region

    ''' <summary>
    ''' Puts a line break between the first two space-separated words so a caption fits on two
    ''' lines. Words after the second are dropped: "Refresh Program List" gives "Refresh" and
    ''' "Program". With two spaces in a row the second part is empty, so "Scan  Now" gives "Scan"
    ''' and an empty second line.
    ''' </summary>
    Function AddSpace(ByVal addspaces As String) As String

        ' InStr returns a nonzero position when a space exists; text with no space is returned
        ' unchanged.
        If InStr(addspaces, " ") Then

            Dim SplitWord() As String = addspaces.Split(" ")

            Return SplitWord(0) & vbNewLine & SplitWord(1)

        Else
            Return addspaces
        End If

    End Function

    ''' <summary>
    ''' Stores, applies and records Italian in the same three steps as the other language items.
    ''' </summary>
    Private Sub RadMenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem26.Click

        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "Italian.lan", ModReg.SaveStringType.REG_SZ)
        LoadLang("Italian.lan")
        Lang = "Italian.lan"

    End Sub

    ''' <summary>
    ''' Stores, applies and records Simplified Chinese in the same three steps.
    ''' </summary>
    Private Sub RadMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem25.Click
        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "SChinese.lan", ModReg.SaveStringType.REG_SZ)
        LoadLang("SChinese.lan")
        Lang = "SChinese.lan"
    End Sub

    ''' <summary>
    ''' Closes the search view: lvwPathFiles is brought back in front, the search results are
    ''' cleared and the search controls are hidden.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Button5.Visible = False
        lvwPathFiles.BringToFront()
        lvwPathFiles2.SendToBack()

        lvwPathFiles2.Items.Clear()
        SearchtxtBox.Text = ""
        SearchtxtBox.Visible = False
        Label7.Visible = False
        PictureBox5.Visible = False
        Button6.Visible = False

        ' The split container grows by 30 pixels on every click and its top is fixed at 139; for
        ' example a height of 400 becomes 430.
        SplitContainer1.Height = SplitContainer1.Height + 30
        SplitContainer1.Top = 139

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Showing and hiding the panel is done entirely by ShowHidePanel.
        ShowHidePanel()
    End Sub

#Region " Start List "

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Deletion of the selected start-up entry is done by DeleteEntry.
        Call DeleteEntry()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' The bounds check skips the lookup when SelIndex2 points past the end of the start list;
        ' otherwise the entry's first column text is passed to GoogleIt.
        If SelIndex2 < startList.Items.Count Then GoogleIt(startList.Items.Item(SelIndex2).SubItems(0).Text)
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        RefreshAll()
    End Sub

    Private Sub RunProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunProgramToolStripMenuItem.Click

        Try
            ' An entry whose text is blank is not run.
            If Trim(startList.Items.Item(SelIndex2).Text) = "" Then Exit Sub
            ' Column 1 holds the command line. It is started without focus and without waiting; a
            ' bad index or a failed start both reach the Catch and show the message.
            Shell(startList.Items.Item(SelIndex2).SubItems(1).Text, AppWinStyle.NormalNoFocus, False)
        Catch ex As Exception
            MsgBox("Unable to run selected program", MsgBoxStyle.Exclamation)
        End Try

    End Sub

#End Region

    Private Sub RadMenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem27.Click

        ' Stores, applies and records Brazilian Portuguese in the same three steps; the space in
        ' the file name is kept as part of the name.
        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "Portuguese Brazilian.lan", ModReg.SaveStringType.REG_SZ)
        LoadLang("Portuguese Brazilian.lan")
        Lang = "Portuguese Brazilian.lan"

    End Sub

    ''' <summary>
    ''' Adds dropped files to BurnFiles and walks dropped folders for all the files they contain.
    ''' Paths that are neither an existing file nor an existing folder are ignored, and nothing
    ''' checks for duplicates, so a path dropped twice is listed twice.
    ''' </summary>
    Private Sub BurnFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles BurnFiles.DragDrop
        Dim f As String

        For Each f In e.Data.GetData(DataFormats.FileDrop)

            If File.Exists(f) Then
                BurnFiles.Items.Add(f)
            ElseIf Directory.Exists(f) Then
                AddDirectoryToList(f)
            End If
        Next

        ' The count shown is the full list size, including items added by earlier drops.
        Label26.Text = "Number Of Files To Delete: " & BurnFiles.Items.Count
    End Sub

    Private Sub BurnFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles BurnFiles.DragEnter
        ' The Copy effect is set only for file-drop data; for anything else the effect stays None
        ' and the drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Adds every file under dirN, recursing depth-first: all subfolders are handled before the
    ''' folder's own files, so for C:\A with subfolder B the files of B are listed before those of
    ''' A. Access errors from GetDirectories or GetFiles are not caught here.
    ''' </summary>
    Public Sub AddDirectoryToList(ByVal dirN As String)
        Dim files() As String
        Dim subDirs() As String = New String(0) {}

        subDirs = Directory.GetDirectories(dirN)
        For Each subDir In subDirs
            AddDirectoryToList(subDir)
        Next

        ' There is one filter, "*.*", so each folder gets a single GetFiles call that matches all
        ' its files.
        Dim filters() As String = New String() {"*.*"}
        For Each filter As String In filters
            files = Directory.GetFiles(dirN, filter)

            For Each file In files
                BurnFiles.Items.Add(file)
            Next
        Next
    End Sub

    Private Sub BurnFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BurnFiles.SelectedIndexChanged
        ' Changing the selection only rewrites the count label; the count itself stays the same.
        Label26.Text = "Number Of Files To Delete: " & BurnFiles.Items.Count
    End Sub

End Class
