' Runs a step-by-step uninstall for the entry chosen on the main form, or a forced cleanup for a
' name and folder the user types in. Step 0 optionally launches the program's own uninstall
' command. Step 1 searches the Software branches of HKLM and HKCU for key names containing a term,
' and walks a drive or folder for paths containing a trimmed display name; every hit is added as a
' checked row in LV or Fileslv. Steps 2 and 3 let the user review the rows, then back up and
' delete the checked ones, and step 4 closes the wizard. WizNext holds the step, and
' cmdNext_Click_1 advances it. The long searches call Application.DoEvents, so buttons can set
' FindCancel or StopSearch to end them.
Option Compare Text
Imports System.DirectoryServices
Imports System.IO
Imports System.Security.Permissions
Imports ICSharpCode.SharpZipLib.Zip
Imports Microsoft.Win32
Public Class wizard
    ''' <summary>
    ''' The list most recently clicked or selected, set by the MouseUp and SelectedIndexChanged
    ''' handlers of both lists; the select-all and unselect-all menu items act on it.
    ''' </summary>
    Public CurList As ListView
    ''' <summary>
    ''' Compare mode passed to InStr in SearchDrive; it is set to vbTextCompare whenever a new
    ''' search name is prepared.
    ''' </summary>
    Public objType
    ''' <summary>
    ''' Set by cmdStopFile and checked once per folder and per file by SearchDrive, so a stop takes
    ''' effect at the next entry at any recursion depth.
    ''' </summary>
    Public StopSearch As Boolean 'Flag used to stop the search
    ''' <summary>
    ''' When True at close, the row at frmMain.SelIndex is removed from the main form's list; it is
    ''' set once step 1 starts and again after a removal.
    ''' </summary>
    Public RemoveIt As Boolean
    Public NoReload As Boolean
    ''' <summary>
    ''' Wizard step, 0 to 4; forced mode starts at 1, so the uninstall-command step is skipped.
    ''' </summary>
    Public WizNext As Integer
    ''' <summary>
    ''' Polled by Search after each DoEvents; Button1 sets it only while Searching is True.
    ''' </summary>
    Private FindCancel As Boolean
    Private Searching As Boolean
    Dim HiveColl As New Collection
    Dim Tick As Integer
    Public ShortName As String
    Public UninstallName As String
    ''' <summary>
    ''' Count of file and folder rows shown in Label9: SearchDrive adds to it for each hit, and
    ''' Fileslv_ItemChecked adjusts it only while the review panel is visible.
    ''' </summary>
    Public FilesCount As Integer
    ''' <summary>
    ''' Count of registry rows shown in Label5, kept the same way as FilesCount by Search and
    ''' LV_ItemChecked.
    ''' </summary>
    Public RegCount As Integer
    ''' <summary>
    ''' When not empty, added as an extra unchecked row at the end of the file search.
    ''' </summary>
    Public Installedfolder As String
    Public IconFolder As String
    Public ProgID As New Process

    ''' <summary>
    ''' Bytes in use on the system drive, filled by localdrv.
    ''' </summary>
    Private info As String
    Private exited
    Private info2
    Public info3 As Double
    ''' <summary>
    ''' The first two segments of the system directory, for example "C:\Windows" from
    ''' "C:\Windows\system32"; SearchDrive never lists folders whose path contains it.
    ''' </summary>
    Public GetPath As String
    ''' <summary>
    ''' The first three characters of the system directory, for example "C:\", set at the start of
    ''' each Next click.
    ''' </summary>
    Private sysdrive

    ''' <summary>
    ''' Clears the main form's detail fields and its force flag, so the next selection there starts
    ''' fresh, then shows the main form again.
    ''' </summary>
    Private Sub wizard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.SearchtxtBox.Text = ""
        frmMain.TextBox1.Text = ""
        frmMain.lbPublisher.Text = ""
        frmMain.lbDisplayName.Text = ""
        frmMain.lbHelpLink.Text = ""
        frmMain.lbUpdateInfo.Text = ""
        frmMain.UninstallIcon.Text = ""
        frmMain.TextBox3.Text = ""
        frmMain.TextBox4.Text = ""
        frmMain.UninstallIcon.Visible = False
        frmMain.ForceUninstall = False
        Me.Quick.Enabled = False
        ' A failed removal, such as an index no longer in range, is ignored so the main form is
        ' still shown.
        If RemoveIt = True Then
            Try
                frmMain.lvwPathFiles.Items(frmMain.SelIndex).Remove()
            Catch ex As Exception

            End Try
        End If
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Hides the main form and picks one of two layouts. Forced mode shows the name and folder
    ''' inputs and starts at step 1. Normal mode takes its names and icon from the main form and
    ''' starts at step 0. Stored options are then applied, and the language texts are loaded.
    ''' </summary>
    Private Sub wizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmMain.Hide()
        Me.Show()

        Me.tick1.Visible = False
        Me.tick2.Visible = False
        Me.tick3.Visible = False
        RemoveIt = False
        ' Each stored option is the string "1" or "0"; a missing value reads as Nothing, which is
        ' not "1", so its box starts unchecked.
        Dim Quscan = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "QuickScan", Nothing)
        If Quscan = "1" Then
            Me.Quick.Checked = True
        Else
            Me.Quick.Checked = False
        End If
        If frmMain.ForceUninstall = True Then
            Me.Quick.Enabled = False
            Me.Label6.Visible = False
            Me.PictureBox1.Visible = False
            Me.Label7.Visible = True
            Me.Label8.Visible = True
            Me.Filetxt.Visible = True
            Me.Dirtxt.Visible = True
            Me.Button2.Visible = True
            Me.Label14.Visible = True
            Me.Label1.Visible = False
            Me.WizNext = 1

        Else
            ' Normal mode: the display name becomes the backup folder name, its digit-trimmed form
            ' becomes the file search term in Label4, and the text after the last backslash of
            ' frmMain.TextBox2 becomes the registry search term.
            UninstallName = frmMain.lbDisplayName.Text
            Me.Quick.Enabled = True
            Me.TextBox1.Text = "Uninstalling " & frmMain.lbDisplayName.Text
            Me.PictureBox1.Visible = True
            Me.Label7.Visible = False
            Me.Label8.Visible = False
            Me.Label14.Visible = False
            Me.Label1.Visible = True
            Me.Filetxt.Visible = False
            Me.Dirtxt.Visible = False
            Me.Button2.Visible = False
            Me.WizNext = 0
            ' Numbers cuts the name at its first digit past position 1, for example "Tool 2.5"
            ' becomes "Tool ", keeping the trailing space.
            Me.Label4.Text = Numbers(frmMain.lbDisplayName.Text)
            objType = vbTextCompare
            Me.cboFind.Text = frmMain.TextBox2.Text
            cboFind.Text = RegSearchName(cboFind.Text)
            Me.PictureBox1.Image = frmMain.UninstallIcon.Image
        End If
        Me.Update()
        Me.Picsun.Visible = False
        Me.Picbun.Visible = True
        Dim DPoint = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Respoint", Nothing)

        ' When the option is on and the user answers Yes, MainForm is shown modally, so the wizard
        ' waits for it to close before going on.
        If DPoint = "1" Then
            Dim YesNo As Boolean = MsgBox("Do you want to create a restore point before uninstalling ?", vbYesNo) = MsgBoxResult.Yes
            If YesNo = True Then
                MainForm.ShowDialog()
            End If
        End If

        Dim Autocheck = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "AutoCheck", Nothing)
        ' Auto mode clicks Next at once, which runs step 0 before the backup options and language
        ' texts below are applied; forced mode is left alone because its inputs are still empty.
        If Autocheck = "1" Then
            Me.AutoChecked.Checked = True
            If frmMain.ForceUninstall = False Then
                Me.Update()
                Me.cmdNext.PerformClick()
            End If

        Else
            Me.AutoChecked.Checked = False
        End If
        Dim BackReg = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "BackReg", Nothing)


        If BackReg = "1" Then
            Me.BackupReg.Checked = True
        Else
            Me.BackupReg.Checked = False
        End If
        Dim BackFiles = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "BackFiles", Nothing)

        If BackFiles = "1" Then
            Me.BackUpFiles.Checked = True
        Else
            Me.BackUpFiles.Checked = False
        End If
        LoadLang()

        Me.Update()

        localdrv()

    End Sub
    ''' <summary>
    ''' Finds the drive whose letter matches the first character of the system directory, comparing
    ''' in lower case, and stores its total size minus its free space in info.
    ''' </summary>
    Private Sub localdrv()
        Dim oFs As New Scripting.FileSystemObject
        Dim oDrv As Scripting.Drive
        Dim sDrv As String

        Dim system = Environment.SystemDirectory
        Dim mTextToTrim = Strings.Left(system, 1)
        For Each oDrv In oFs.Drives

            sDrv = LCase(oDrv.DriveLetter)
            If sDrv = LCase(mTextToTrim) Then
                info = (oDrv.TotalSize - oDrv.FreeSpace)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Recursive walk below strPath in hKey. Every subkey whose name contains the search text gets
    ''' a row holding the key name, the path relative to the hive, and the hive name. Every subkey,
    ''' matching or not, is then searched in turn, so nested matches each get their own row. The
    ''' progress bar is reset and sized only on the top-level call, from the number of top-level
    ''' keys.
    ''' </summary>
    Private Sub Search(ByVal hKey As Microsoft.Win32.RegistryKey, ByVal strPath As String, ByVal HiveName As String, ByVal mStartProg As Boolean)
        'Steps through Reg keys in Search path Checking If it is the string to find
        'Repeatedly Calls the search function for each SubKey

        Dim AllKeys() As String
        Dim strScanPath As String
        Dim strHive As String

        If mStartProg Then Me.PB.Value = 0 'When This function called first must reset bar

        strHive = ModGen.AddBackSlash(HiveName)
        'Must end the strings in a backslash or it will crash

        If strPath.Length > 0 Then
            strScanPath = ModGen.AddBackSlash(strPath)
        Else
            strScanPath = ""
        End If
        ' A key that yields no subkey names, or Nothing, ends this branch of the recursion.
        AllKeys = ModReg.GetAllKeys(hKey, strPath)
        If AllKeys Is Nothing Then
            Exit Sub
        End If
        If AllKeys.Length = 0 Then Exit Sub

        If mStartProg Then Me.PB.Maximum = (AllKeys.GetUpperBound(0))
        For Index As Integer = 0 To (AllKeys.GetUpperBound(0))
            Application.DoEvents() 'Give the GUI a chance to Process
            If FindCancel Then Exit Sub 'Check if cancel is pressed
            'Call Search Function again with new sub Key to Scan
            If ValidateString(AllKeys(Index)) = True Then
                Dim InsItem As ListViewItem
                InsItem = Me.LV.Items.Add(AllKeys(Index), 2)
                ' The stored path is relative to hKey, for example "Software\Vendor\Tool", and is
                ' later used with the hive for export and deletion.
                InsItem.SubItems.Add(strPath & "\" & AllKeys(Index))
                ' RegistryKey.ToString on a root key gives its name, such as "HKEY_CURRENT_USER";
                ' RemoveCheckedReg compares against that text to pick the hive.
                InsItem.SubItems.Add(hKey.ToString)
                InsItem.Checked = True
                RegCount = RegCount + 1
            Else

                Application.DoEvents() 'Give the GUI a chance to Process

                If FindCancel Then Exit Sub 'Check if cancel is pressed
            End If
            ' strScanPath ends in a backslash, so "Software\" plus "Vendor" gives the next level
            ' "Software\Vendor".
            Search(hKey, strScanPath & AllKeys(Index), HiveName, False)
        Next Index

    End Sub

    ''' <summary>
    ''' Case-insensitive substring test of a key name against the text in cboFind: "MyToolSettings"
    ''' matches "tool" because both sides are lower-cased first.
    ''' </summary>
    Private Function ValidateString(ByVal TestString As String) As Boolean
        Dim mComp As CompareMethod
        Dim Result As Integer

        mComp = vbTextCompare 'Text Comparison
        Result = InStr(LCase(TestString), LCase(Me.cboFind.Text), mComp)

        ' An empty search text would match every key, so it matches none.
        If Result = 0 Or Me.cboFind.Text = "" Then
            ValidateString = False
        Else
            ValidateString = True
        End If
    End Function

    ''' <summary>
    ''' Records the term in the combo's history if it is not already there, clears LV, then searches
    ''' HKLM\Software followed by HKCU\Software, so rows from the machine hive come first.
    ''' </summary>
    Private Function cmdSearch() As Boolean
        'Main Command To initiate Search

        'If String is already in combo list Else add it
        If Me.cboFind.FindStringExact(Me.cboFind.Text) < 0 Then Me.cboFind.Items.Add(Me.cboFind.Text)
        FindCancel = False
        Searching = True
        Me.LV.Items.Clear()
        Me.cmdCancel.Select()

        Search(Registry.LocalMachine, "Software", Me.cboFind.Text, True)
        Search(Registry.CurrentUser, "Software", Me.cboFind.Text, True)

        Tick = 0
        ' The bar stays visible after a cancel; Button1 hides it itself.
        If FindCancel = False Then Me.PB.Visible = False
        Searching = False


    End Function
    Private Function RegSearchName(ByVal Fpath As String) As String
        Dim Pos As Integer = 1
        Dim structName As String = Fpath
        While Pos <> 0
            Pos = InStr(structName, "\")
            structName = structName.Substring(Pos, Len(structName) - Pos)
        End While
        Return structName
    End Function
    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click

        ' If no list has been clicked yet, CurList is Nothing, and each failing statement is
        ' skipped instead of raising an error.
        On Error Resume Next

        Dim Item As ListViewItem
        With Me.CurList
            .BeginUpdate()
            For Each Item In .Items
                ' Checking a row fires the list's ItemChecked handler, which updates the counter
                ' and its label while the review panel is shown.
                Item.Checked = True
            Next
            .EndUpdate()
        End With
    End Sub

    Private Sub mnuUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnselectAll.Click
        Dim Item As ListViewItem

        On Error Resume Next
        With Me.CurList
            .BeginUpdate()
            For Each Item In .Items
                Item.Checked = False
            Next
            .EndUpdate()
        End With
        If Me.CurList Is Fileslv Then FilesCount = 0
    End Sub


    ''' <summary>
    ''' First, if registry backup is on and any row is checked, every row of LV, checked or not, is
    ''' exported to Backups\&lt;UninstallName&gt; as a .reg file named by row index plus key name,
    ''' for example "0Tool.reg". The index keeps same-named keys apart. Then each checked key is
    ''' deleted from the hive named in its third column. Any hive text other than HKEY_CURRENT_USER
    ''' is treated as LocalMachine.
    ''' </summary>
    Public Sub RemoveCheckedReg()
        Dim ListItem As ListViewItem
        Dim strPath As String
        Dim i
        If BackupReg.Checked = True And AnyCheckedReg() = True Then

            i = 0
            Try
                If Directory.Exists(Application.StartupPath & "\Backups\" & UninstallName) Then
                Else

                    MkDir(Application.StartupPath & "\Backups\" & UninstallName)
                End If
            Catch ex As Exception
                ' A failure to create the folder is reported, but the export and the deletion
                ' below still run.
                MsgBox("Error making backup folder your registry entries will not be backed up", MsgBoxStyle.Critical)
            End Try

            Try
                For i = 0 To Me.LV.Items.Count - 1
                    Dim path As String = ModGen.GetDosPath(Application.StartupPath & "\Backups\" & UninstallName & "\")
                    ModReg.ExportKey(LV.Items.Item(i).SubItems(2).Text & "\", LV.Items.Item(i).SubItems(1).Text, path & i & LV.Items.Item(i).SubItems(0).Text & ".reg")
                Next
            Catch ex As Exception
                MsgBox("There was an error your registry entries will not be backed up", MsgBoxStyle.Critical)
            End Try

        End If


        Try
            With Me.LV

                .BeginUpdate()
                For Each ListItem In .CheckedItems
                    If ListItem.Checked Then
                        strPath = ListItem.SubItems(1).Text
                        If (ListItem.SubItems(2).Text = "HKEY_CURRENT_USER") Then
                            ModReg.DeleteKey(Registry.CurrentUser, ListItem.SubItems(1).Text)
                        Else
                            ModReg.DeleteKey(Registry.LocalMachine, ListItem.SubItems(1).Text)
                        End If

                    End If
                Next

                .EndUpdate()
            End With

        Catch ex As Exception
            MessageBox.Show("Error while removing item(s)", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Runs two passes over the checked entries: files first, then folders, each told by what is
    ''' on the disk. A file leaves the list only when it was deleted.
    ''' </summary>
    Public Sub RemoveCheckedFiles()
        ' On Error Resume Next covers the whole method, so a failing delete is recorded in Err
        ' instead of stopping the loop.
        On Error Resume Next
        Dim ListItem As ListViewItem
        Dim strPath


        If BackUpFiles.Checked = True And AnyCheckedFiles() = True Then
            If Directory.Exists(Application.StartupPath & "\Backups\" & UninstallName) Then
            Else

                MkDir(Application.StartupPath & "\Backups\" & UninstallName)
            End If

            ' Err is cleared first so that Err.Number reflects only an error raised inside
            ' BackUpAllFiles.
            Err.Clear()
            BackUpAllFiles()
            ' A failed backup leaves every file in place.
            If Err.Number <> 0 Then
                BackingUp.Close()
                MsgBox("There was an error your files were not backed up and have not been removed", MsgBoxStyle.Critical)
                Exit Sub
            End If

        End If

        With Me.Fileslv
            .BeginUpdate()

            For Each ListItem In .CheckedItems
                If ListItem.Checked Then
                    strPath = ListItem.Text
                    If File.Exists(strPath) Then 'Here is our CheckedItem to Delete
                        Err.Clear()
                        File.Delete(strPath)
                        If Err.Number = 0 Then ListItem.Remove()

                    End If
                End If
            Next
            On Error Resume Next
            For Each ListItem In .CheckedItems

                If ListItem.Checked Then
                    strPath = ListItem.Text
                    If Directory.Exists(strPath) Then 'Here is our CheckedItem to Delete
                        ' Directory.Delete without recursion removes only an empty folder; a
                        ' folder with content is handled by the recursive DirectoryInfo delete
                        ' below it.
                        Directory.Delete(ListItem.Text)
                        Dim fix As New DirectoryInfo(ListItem.Text)
                        ' On a protected name, Exit Sub ends the whole pass, so later checked
                        ' folders are left in place; folder rows are never removed from the list.
                        If fix.Name = Environment.GetFolderPath(Environment.SpecialFolder.System) Or fix.Name = "System Volume Information" Or fix.Name = "RECYCLER" Then
                            Exit Sub
                        End If
                        If fix.Exists Then fix.Delete(True)

                    End If
                End If

            Next



            .EndUpdate()
        End With


    End Sub
    ''' <summary>
    ''' True when Fileslv has at least one checked row; any error leaves it False.
    ''' </summary>
    Public Function AnyCheckedFiles() As Boolean
        Dim ListItem As ListViewItem
        AnyCheckedFiles = False
        Try
            With Me.Fileslv

                .BeginUpdate()
                For Each ListItem In .CheckedItems
                    If ListItem.Checked Then
                        AnyCheckedFiles = True
                    End If
                Next

                .EndUpdate()
            End With

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' True when LV has at least one checked row.
    ''' </summary>
    Public Function AnyCheckedReg() As Boolean
        Dim ListItem As ListViewItem
        AnyCheckedReg = False

        Try
            With Me.LV

                .BeginUpdate()
                For Each ListItem In .CheckedItems
                    If ListItem.Checked Then
                        AnyCheckedReg = True
                    End If
                Next

                .EndUpdate()
            End With

        Catch ex As Exception
            MessageBox.Show("Error while removing item(s)", "Error", MessageBoxButtons.OK)
        End Try

    End Function
    ''' <summary>
    ''' True when either list has a checked row; step 3 uses it to decide between removing and
    ''' finishing.
    ''' </summary>
    Public Function AnyChecked() As Boolean
        Dim ListItem As ListViewItem
        AnyChecked = False
        Try
            With Me.Fileslv

                .BeginUpdate()
                For Each ListItem In .CheckedItems
                    If ListItem.Checked Then
                        AnyChecked = True
                    End If
                Next

                .EndUpdate()
            End With
            With Me.LV

                .BeginUpdate()
                For Each ListItem In .CheckedItems
                    If ListItem.Checked Then
                        AnyChecked = True
                    End If
                Next

                .EndUpdate()
            End With
        Catch ex As Exception
            MessageBox.Show("Error while removing item(s)", "Error", MessageBoxButtons.OK)
        End Try
    End Function

    ''' <summary>
    ''' Cancels a running registry search through FindCancel; if no search is running, it only hides
    ''' the progress bar.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (Searching = True) Then
            FindCancel = True
        End If
        Me.PB.Visible = False


    End Sub
    ''' <summary>
    ''' Recursive walk of Path that adds a checked row for every folder and file whose full path
    ''' contains Label4 in any case. Folders come first, then files; a folder is listed before its
    ''' own contents. The walk ends at the next entry once StopSearch is set, and On Error Resume
    ''' Next keeps a failing statement from ending it.
    ''' </summary>
    Public Sub SearchDrive(ByVal Path As String)
        On Error Resume Next
        ' An empty name would match every folder and file, so it lists none.
        If Me.Label4.Text = "" Then Exit Sub
        Dim mainFolder As New DirectoryInfo(Path)

        Dim foldersInMainFolder() As DirectoryInfo = mainFolder.GetDirectories


        Dim filesInMainFolder() As FileInfo = mainFolder.GetFiles


        Dim item As ListViewItem

        Dim dirInfo As DirectoryInfo
        Dim fileInfo As FileInfo
        If Environment.SystemDirectory.IndexOf("\") <> -1 Then

            Dim tmp() As String = Split(Environment.SystemDirectory, "\")
            GetPath = tmp(0) & "\" & tmp(1)
        Else
            ' No system folder to pass over: no path holds vbNullChar.
            GetPath = vbNullChar
        End If

        For Each dirInfo In foldersInMainFolder
            If StopSearch = True Then
                Exit Sub
            End If
            ' InStr returns positions, and Or of the two is nonzero when either text occurs. Such
            ' a folder is not listed itself, but the recursive call still lists matching files
            ' inside it.
            If (InStr(LCase(dirInfo.FullName), LCase("recycle"), CompareMethod.Text) Or InStr(LCase(dirInfo.FullName), LCase(GetPath), CompareMethod.Text)) Then
                SearchDrive(dirInfo.FullName)
            Else

                Dim N As Integer
                N = InStr(1, LCase(dirInfo.FullName), LCase(Me.Label4.Text), objType)
                If N Then
                    item = Fileslv.Items.Add(dirInfo.FullName)
                    item.Checked = True
                    FilesCount = FilesCount + 1
                End If
                SearchDrive(dirInfo.FullName)
            End If

        Next

        For Each fileInfo In filesInMainFolder

            If StopSearch = True Then
                Exit Sub
            End If
            Dim N As Integer
            N = InStr(1, LCase(fileInfo.FullName), LCase(Me.Label4.Text), objType)
            If N Then
                item = Fileslv.Items.Add(fileInfo.FullName)
                item.Checked = True
                FilesCount = FilesCount + 1
            End If
            ' DoEvents runs once per file, so the stop button is handled between files.
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' The count changes here only while the review panel is visible; during the search the panel
    ''' is hidden and SearchDrive counts hits itself, so checking new rows is not counted twice.
    ''' </summary>
    Private Sub Fileslv_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles Fileslv.ItemChecked
        If RegPanel.Visible = True Then
            If e.Item.Checked = True Then
                FilesCount = FilesCount + 1
            Else
                FilesCount = FilesCount - 1
            End If

        End If

        Label9.Text = "Files/Folders to be removed (" & FilesCount & ")"

    End Sub

    Private Sub Fileslv_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Fileslv.MouseUp
        Me.CurList = Fileslv
    End Sub

    Private Sub Fileslv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fileslv.SelectedIndexChanged
        Me.CurList = Fileslv
    End Sub

    ''' <summary>
    ''' Cuts the text at the first digit found past its first character. Digits are tried from 0 to
    ''' 9, and after each cut i is reset so the loop starts again. Example: "Tool 2.5" finds "2" at
    ''' position 5, keeps the first 4 characters, and returns "Tool "; the text is then checked
    ''' again for digits. A digit at position 1 gives InStr 1, which is not above 1, so "7Tool" is
    ''' kept whole.
    ''' </summary>
    Public Function Numbers(ByVal TextToTrim As String) As String
        Dim i, mTextToTrim, mRes
        For i = 0 To 9
            mRes = InStr(TextToTrim, i, vbTextCompare)
            If mRes > 1 Then
                mTextToTrim = InStr(TextToTrim, i, vbTextCompare)
                mTextToTrim = mTextToTrim - 1
                ' Remove text from the end of the string.
                mRes = TextToTrim.Remove(mTextToTrim, Len(TextToTrim) - mTextToTrim)
                TextToTrim = mRes
                i = 0
            End If
        Next
        Numbers = TextToTrim

    End Function

    ''' <summary>
    ''' Forced mode: the typed name supplies both terms, the digit-trimmed file term in Label4 and
    ''' the registry term after the last backslash.
    ''' </summary>
    Private Sub Filetxt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Filetxt.TextChanged

        Me.Label4.Text = Numbers(Filetxt.Text)
        objType = vbTextCompare

        Me.cboFind.Text = Filetxt.Text
        cboFind.Text = RegSearchName(cboFind.Text)
    End Sub

    Private Sub Process_Exited(ByVal sender As System.Object, ByVal e As System.EventArgs)

        exited = True

    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which restores the main form.
    ''' </summary>
    Private Sub cmdCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        frmMain.UninstallIcon.Visible = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Advances the wizard one step per click. Step 0 launches the uninstall command, and step 1
    ''' runs both searches. Step 2 shows the review panel, or jumps to finished when both lists are
    ''' empty. Step 3 removes the checked rows, or hands off to the YesNo form. Step 4 offers a
    ''' restart and closes.
    ''' </summary>
    Private Sub cmdNext_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim Path
        sysdrive = Strings.Left(Environment.SystemDirectory, 3)
        If WizNext = 0 Then 'the user wants to start the uninstall process
            Me.cmdNext.Enabled = False
            If frmMain.ForceUninstall = False Then
                Try

                    ' Shell returns without waiting for the uninstaller to exit, so the user
                    ' decides when to click Next and start the search.
                    Shell(frmMain.TextBox1.Text, AppWinStyle.NormalFocus)
                Catch ex As Exception
                    MessageBox.Show("There was an error using the programs uninstall file. Cleanse Uninstaller will now remove any reduntant registry entries or files.", _
                                    "Uninstaller Error", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)

                End Try
            End If

            WizNext = WizNext + 1
            Me.tick1.Visible = True
            Me.Picsun.Visible = True
            Me.Picbun.Visible = False
            Me.Picsreg.Visible = False
            Me.Picbreg.Visible = True
            Me.cmdNext.Enabled = True
            Me.Quick.Enabled = True
        Else
            If WizNext = 1 Then ' the user cliked 'next' for the second time which starts the registry search
                Me.PictureBox3.Visible = True
                If frmMain.ForceUninstall = True Then
                    ' In forced mode the typed name also names the backup folder used by both
                    ' removal methods.
                    UninstallName = Filetxt.Text
                    If Trim(Me.Dirtxt.Text = "") Then
                        MsgBox("You need to fill in the 'Look here:' text box")
                        WizNext = 1
                        Exit Sub
                    End If
                    Me.Picsreg.Visible = False
                    Me.Picbreg.Visible = True
                End If

                RemoveIt = True
                Me.Quick.Enabled = False
                Me.Button1.Visible = True
                Me.cmdNext.Enabled = False
                cmdSearch()
                Me.tick2.Visible = True
                Me.Picbreg.Visible = False
                Me.PictureBox3.Visible = False
                Me.PictureBox6.Visible = True
                Me.Picsreg.Visible = True
                Me.Button1.Visible = False
                Me.Picsclean.Visible = False
                Picbclean.Visible = True
                StopSearch = False
                StopSearch = False
                Me.cmdStopFile.Visible = True
                ' Default file search root is the system drive, for example "C:\"; forced mode
                ' searches the chosen folder instead, using the untrimmed typed name.
                Path = Strings.Left(System.Environment.SystemDirectory, 3)
                If frmMain.ForceUninstall = True Then
                    Me.Label4.Text = Filetxt.Text
                    Path = Dirtxt.Text
                End If
                ' Quick scan, which applies outside forced mode only, searches just Program Files
                ' and the user's Documents and Settings folder on the system drive.
                If Me.Quick.Checked = True And frmMain.ForceUninstall = False Then
                    Path = sysdrive & "Program Files"
                    SearchDrive(Path)

                    Path = sysdrive & ("Documents and Settings\" & Environment.UserName)
                    SearchDrive(Path)
                Else
                    System.Windows.Forms.Application.DoEvents()
                    SearchDrive(Path) 'the main file/folder search
                End If


                If Installedfolder <> "" Then
                    ' Added without Checked, so this row starts unchecked and is not counted in
                    ' FilesCount.
                    Me.Fileslv.Items.Add(Installedfolder)
                End If

                Me.Label5.Text = "Registry entries to be removed (" & LV.CheckedItems.Count & ")"

                Me.Label9.Text = "Files/Folders to be removed (" & FilesCount & ")"

                If (Trim(Me.installLocation.Text) <> "" And Directory.Exists(Me.installLocation.Text)) Then

                End If


                Me.PBar2.Visible = False
                Me.cmdStopFile.Visible = False

                Me.PictureBox6.Visible = False
                Me.tick3.Visible = True

                Me.cmdNext.Enabled = True
                WizNext = WizNext + 1


            Else

                ' Columns are fitted only when a list has rows.
                If LV.Items.Count <> 0 Then LV.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)

                If Fileslv.Items.Count <> 0 Then Fileslv.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)

                If WizNext = 2 Then

                    Me.RegPanel.Visible = True
                    WizNext = WizNext + 1
                    ' With nothing found there is nothing to review, so the wizard goes straight
                    ' to the finished state at step 4.
                    If LV.Items.Count = 0 And Fileslv.Items.Count = 0 Then
                        Me.RegPanel.Visible = False
                        Me.tick3.Visible = True
                        Me.Picsclean.Visible = True
                        Picbclean.Visible = False
                        lblFinished.Visible = True
                        Me.Quick.Visible = False
                        Me.Flag.Visible = True
                        Me.cmdNext.Text = "Finish >"
                        WizNext = 4
                    End If
                Else
                    If WizNext = 3 Then
                        Dim AnyCheck As Boolean
                        AnyCheck = AnyChecked()
                        If AnyCheck = True Then
                            Dim DontAsk = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "DontAsk", Nothing)
                            ' With the stored DontAsk option, removal happens here, registry first
                            ' and then files; otherwise the wizard hides and the YesNo form takes
                            ' over.
                            If DontAsk = "1" Then
                                RemoveCheckedReg()
                                RemoveCheckedFiles()
                                LV.Clear()
                                RemoveIt = True

                                WizNext = 4
                                RegPanel.Visible = False
                                tick3.Visible = True
                                Me.Picsclean.Visible = True
                                Picbclean.Visible = False
                                lblFinished.Visible = True
                                Me.Quick.Visible = False
                                Me.Flag.Visible = True
                                Me.cmdNext.Text = "Finish >"
                            Else
                                Me.Hide()
                                YesNo.Show()

                            End If
                        Else
                            RegPanel.Visible = False
                            tick3.Visible = True
                            Me.Picsclean.Visible = True
                            Picbclean.Visible = False
                            lblFinished.Visible = True
                            Me.Quick.Visible = False
                            Me.Flag.Visible = True
                            Me.cmdNext.Text = "Finish >"

                            WizNext = 4

                        End If
                    Else
                        If WizNext = 4 Then

                            ' A NeedRestart value of 1 on the main form triggers the restart
                            ' prompt; "Shutdown /r" restarts the machine.
                            If frmMain.NeedRestart = 1 Then
                                If MsgBox("Your computer needs to restart to complete the unistall process, restart now ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    Shell("Shutdown /r", AppWinStyle.MinimizedFocus)

                                End If

                            End If
                            Me.Hide()
                            Me.Close()
                        End If
                    End If
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Splits the height between the two lists: at a height of 700 each list is 350 - 130 = 220
    ''' pixels high. The backup box and Label9 are placed under LV, and Fileslv is placed 20 pixels
    ''' below them.
    ''' </summary>
    Private Sub wizard_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.LV.Height = (Me.Height / 2) - 130
        Me.Fileslv.Height = LV.Height
        Me.BackupReg.Top = Me.LV.Top + LV.Height
        Me.Label9.Top = LV.Top + LV.Height + BackupReg.Height
        Me.Fileslv.Top = LV.Top + LV.Height + BackupReg.Height + 20
        Me.BackUpFiles.Top = Me.Fileslv.Top + Me.Fileslv.Height
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The dialog's result is not checked, so Dirtxt always takes whatever SelectedPath holds
        ' when it closes.
        Me.Browser.ShowDialog()
        Me.Dirtxt.Text = Me.Browser.SelectedPath
    End Sub

    Private Sub cmdStopFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopFile.Click
        Me.StopSearch = True
    End Sub


    ''' <summary>
    ''' Stores the quick-scan choice as "1" or "0"; wizard_Load reads the same value name.
    ''' </summary>
    Private Sub Quick_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Quick.CheckedChanged
        If Quick.Checked = True Then
            SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "QuickScan", "1", ModReg.SaveStringType.REG_SZ)
        Else
            SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "QuickScan", "0", ModReg.SaveStringType.REG_SZ)
        End If
    End Sub

    Private Sub AutoChecked_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoChecked.CheckedChanged
        If AutoChecked.Checked = True Then
            SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "AutoCheck", "1", ModReg.SaveStringType.REG_SZ)
        Else
            SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "AutoCheck", "0", ModReg.SaveStringType.REG_SZ)
        End If
    End Sub
    ''' <summary>
    ''' Recursively copies SourceDirectory into DestinationDirectory. Existing files at the
    ''' destination's top level are deleted first, and each existing destination subfolder is
    ''' deleted and recreated before being filled. The subfolder name comes from removing the source
    ''' prefix: "D:\A\" with "D:\A\B" gives "B". Errors are rethrown wrapped, with the same message.
    ''' </summary>
    Sub CopyAll(ByVal SourceDirectory As String, ByVal DestinationDirectory As String)
        Try
            If Not Directory.Exists(SourceDirectory) Then Exit Sub

            If Not SourceDirectory.EndsWith("\") Then SourceDirectory += "\"
            If Not DestinationDirectory.EndsWith("\") Then DestinationDirectory += "\"
            If Not Directory.Exists(DestinationDirectory) Then Directory.CreateDirectory(DestinationDirectory)

            Dim arrSourceFiles As Array = Directory.GetFiles(SourceDirectory)

            FileDelete(DestinationDirectory)

            For Each strFile As String In arrSourceFiles
                File.Copy(strFile, DestinationDirectory & StripFilenameFromFullPath(strFile))
            Next

            Dim arrSubDirs As Array = Directory.GetDirectories(SourceDirectory)

            For Each dir As String In arrSubDirs
                If Directory.Exists(DestinationDirectory & dir.Remove(0, SourceDirectory.Length)) Then
                    Delete(DestinationDirectory & dir.Remove(0, SourceDirectory.Length))

                End If


                Directory.CreateDirectory(DestinationDirectory & dir.Remove(0, SourceDirectory.Length))
                CopyAll(dir, DestinationDirectory & dir.Remove(0, SourceDirectory.Length))

            Next
        Catch excpt As Exception
            Throw New System.Exception(excpt.Message, excpt)
        End Try
    End Sub
    ''' <summary>
    ''' InStrRev gives the 1-based position of the last separator, which is the 0-based index of the
    ''' next character: "C:\x\f.txt" gives 5, and Substring(5) is "f.txt". Without either separator
    ''' the whole string is returned.
    ''' </summary>
    Private Function StripFilenameFromFullPath(ByVal strFullName As String) As String
        If InStrRev(strFullName, "\") > 0 Then
            'Retrieve last part of full path name
            Return strFullName.Substring(InStrRev(strFullName, "\"))
        Else
            Return strFullName.Substring(InStrRev(strFullName, "/"))
        End If
    End Function
    ''' <summary>
    ''' Deletes the files at each level through FileDelete, which first clears their attributes so
    ''' read-only files can go, then removes the folder tree.
    ''' </summary>
    Sub Delete(ByVal SourceDirectory As String)
        Try
            If Not Directory.Exists(SourceDirectory) Then Exit Sub
            If Not SourceDirectory.EndsWith("\") Then SourceDirectory += "\"
            FileDelete(SourceDirectory)
            'Then we call the function recursively
            Dim arrSubDirs As Array = Directory.GetDirectories(SourceDirectory)
            For Each strSubDir As String In arrSubDirs
                FileDelete(strSubDir)
                Delete(strSubDir)
            Next
            Directory.Delete(SourceDirectory, True)
        Catch excpt As Exception
            Throw New System.Exception(excpt.Message, excpt)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes only the files directly inside the folder; subfolders are left in place. An
    ''' attribute of Normal lets read-only files be deleted.
    ''' </summary>
    Sub FileDelete(ByVal SourceDirectory As String)
        Try
            If Not Directory.Exists(SourceDirectory) Then Exit Sub
            If Not SourceDirectory.EndsWith("\") Then SourceDirectory += "\"
            Dim arrSourceFiles As Array = Directory.GetFiles(SourceDirectory)

            For Each strFile As String In arrSourceFiles
                File.SetAttributes(strFile, FileAttributes.Normal)
                File.Delete(strFile)
            Next

        Catch excpt As Exception
            Throw New System.Exception(excpt.Message, excpt)
        End Try

    End Sub
    ''' <summary>
    ''' Writes the checked rows that are existing files into one zip chosen by the user, starting
    ''' the dialog in Backups\&lt;UninstallName&gt;. If the dialog is cancelled, no file is written.
    ''' Folders and missing paths are skipped, but still advance the progress. Each entry is named
    ''' by the file's full path and stamped with its creation time, size and CRC32.
    ''' </summary>
    Public Sub BackUpAllFiles()

        If AnyChecked() = False Then Return

        Dim FBU As New SaveFileDialog
        With FBU
            .CheckPathExists = True
            .Filter = "Zip-Files|*.zip"
            .OverwritePrompt = True
            .ShowHelp = False
            .ValidateNames = True
            .DefaultExt = ".zip"
            .AddExtension = True
            .InitialDirectory = Application.StartupPath & "\Backups\" & UninstallName

        End With

        If FBU.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            BackingUp.Show()
            YesNo.Hide()
            Dim crc As New ICSharpCode.SharpZipLib.Checksum.Crc32()
            Dim s As ZipOutputStream = Nothing

            If Not File.Exists(FBU.FileName) Then
                s = New ZipOutputStream(File.Create(FBU.FileName))
            Else
                ' An existing file is truncated; the dialog has already asked before overwriting.
                s = New ZipOutputStream(File.Open(FBU.FileName, FileMode.Truncate))
            End If

            s.SetLevel(9) '0-9, 9 being the highest level of compression

            With Me.Fileslv
                .BeginUpdate()
                Dim ItemsLeft As Integer = .CheckedItems.Count
                Dim ItemCount As Integer = .CheckedItems.Count
                For Each listItem As Object In .CheckedItems
                    If listItem.Checked Then
                        BackingUp.Refresh()
                        If Not File.Exists(listItem.Text) Then
                        Else
                            Dim i As New FileInfo(listItem.Text)

                            Dim fs As FileStream = File.OpenRead(listItem.Text)

                            ' An upper bound of Length - 1 gives an array of exactly Length bytes,
                            ' and an empty file gives an empty array.
                            Dim buffer(Fix(fs.Length - 1)) As Byte

                            fs.Read(buffer, 0, buffer.Length)

                            Dim entry As New ZipEntry(i.FullName)

                            entry.DateTime = i.CreationTime
                            entry.Size = i.Length

                            fs.Close()

                            crc.Reset()
                            crc.Update(buffer)

                            entry.Crc = crc.Value

                            s.PutNextEntry(entry)

                            s.Write(buffer, 0, buffer.Length)

                        End If
                        ' Progress counts down: with 4 checked rows the bar shows 100, 75, 50 and
                        ' 25, because "/" divides as a Double before the multiplication by 100.
                        BackingUp.pb1.Value = (ItemsLeft / ItemCount) * 100
                        ItemsLeft = ItemsLeft - 1
                    End If
                Next
                .EndUpdate()
            End With

            s.Finish()
            s.Close()
        End If
        BackingUp.Close()

    End Sub
    Private Sub BackUpFiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackUpFiles.CheckedChanged
        If BackUpFiles.Checked = True Then
            SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "BackFiles", "1", ModReg.SaveStringType.REG_SZ)
        Else
            SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "BackFiles", "0", ModReg.SaveStringType.REG_SZ)
        End If
    End Sub

    ''' <summary>
    ''' Same counting rule as Fileslv_ItemChecked, but for RegCount and Label5.
    ''' </summary>
    Private Sub LV_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles LV.ItemChecked
        If RegPanel.Visible = True Then
            If e.Item.Checked = True Then
                RegCount = RegCount + 1
            Else
                RegCount = RegCount - 1
            End If

        End If

        Label5.Text = "Registry entries to be removed (" & RegCount & ")"

    End Sub

    Private Sub LV_MouseUp1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LV.MouseUp
        Me.CurList = LV
    End Sub

    Private Sub LV_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV.SelectedIndexChanged
        Me.CurList = LV
    End Sub

    Private Sub BackupReg_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupReg.CheckedChanged
        If BackupReg.Checked = True Then
            SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "BackReg", "1", ModReg.SaveStringType.REG_SZ)
        Else
            SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "BackReg", "0", ModReg.SaveStringType.REG_SZ)
        End If
    End Sub

    ''' <summary>
    ''' Reads the language file named by frmMain.Lang and keeps only lines that contain "wizards-"
    ''' and no ";". Their order in the file decides which control gets which text. Each text is the
    ''' line with its first 8 characters, the length of "wizards-", removed.
    ''' </summary>
    Private Sub LoadLang()
        Me.ListBox3.Items.Clear()
        Dim s As StreamReader
        Dim response As String
        Dim FilCol As Collection
        Try
            s = New StreamReader(frmMain.AppPath & "\LangFiles\" & frmMain.Lang)
            response = Nothing
            FilCol = New Collection
            Try

                response = s.ReadLine()
                While Not response Is Nothing
                    If InStr(response, ";", vbTextCompare) Then

                    Else

                        If InStr(response, "wizards-", vbTextCompare) Then
                            ListBox3.Items.Add(response)
                        End If
                    End If

                    response = s.ReadLine()
                End While
                s.Close()
                s = Nothing
                response = Nothing

            Catch ex As Exception

            End Try
        Catch E As Exception

        End Try
        ' A file with fewer kept lines fails at the first missing index; the empty Catch leaves
        ' the texts already set and the designer texts for the rest.
        Try


            Me.Label11.Text = Me.ListBox3.Items(0).ToString.Remove(0, 8)
            Me.BackUpFiles.Text = Me.ListBox3.Items(1).ToString.Remove(0, 8)
            Me.Label8.Text = Me.ListBox3.Items(2).ToString.Remove(0, 8)
            Me.cmdNext.Text = Me.ListBox3.Items(3).ToString.Remove(0, 8)
            Me.Quick.Text = Me.ListBox3.Items(4).ToString.Remove(0, 8)
            Me.BackupReg.Text = Me.ListBox3.Items(5).ToString.Remove(0, 8)

            Me.Label2.Text = Me.ListBox3.Items(6).ToString.Remove(0, 8)
            Me.lblFinished.Text = Me.ListBox3.Items(7).ToString.Remove(0, 8)
            Me.Label9.Text = Me.ListBox3.Items(8).ToString.Remove(0, 8)
            Me.Label5.Text = Me.ListBox3.Items(9).ToString.Remove(0, 8)
            Me.Label1.Text = Me.ListBox3.Items(10).ToString.Remove(0, 8)
            Me.Button1.Text = Me.ListBox3.Items(11).ToString.Remove(0, 8)
            Me.mnuSelectAll.Text = Me.ListBox3.Items(12).ToString.Remove(0, 8)
            Me.mnuUnselectAll.Text = Me.ListBox3.Items(13).ToString.Remove(0, 8)
            Me.cmdCancel.Text = Me.ListBox3.Items(14).ToString.Remove(0, 8)
            Me.ColumnHeader3.Text = Me.ListBox3.Items(15).ToString.Remove(0, 8)
            Me.ColumnHeader2.Text = Me.ListBox3.Items(16).ToString.Remove(0, 8)
            Me.AutoChecked.Text = Me.ListBox3.Items(17).ToString.Remove(0, 8)
            Me.Label7.Text = Me.ListBox3.Items(18).ToString.Remove(0, 8)
            Me.ColumnHeader1.Text = Me.ListBox3.Items(19).ToString.Remove(0, 8)
            Me.Button2.Text = Me.ListBox3.Items(20).ToString.Remove(0, 8)
            Me.ColumnHeader4.Text = Me.ListBox3.Items(21).ToString.Remove(0, 8)
            Me.Label14.Text = Me.ListBox3.Items(22).ToString.Remove(0, 8)
            Me.Label3.Text = Me.ListBox3.Items(23).ToString.Remove(0, 8)
            Me.Text = Me.ListBox3.Items(24).ToString.Remove(0, 8)
            Me.cmdStopFile.Text = Me.ListBox3.Items(25).ToString.Remove(0, 8)
            Me.Label13.Text = Me.ListBox3.Items(24).ToString.Remove(0, 8)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MainForm.ShowDialog()
    End Sub
End Class
