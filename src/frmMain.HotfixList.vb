Imports Microsoft.Win32
Imports System.IO
Imports ICSharpCode.SharpZipLib
Imports System.DirectoryServices
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ' These next ones apply more to what the Registry Scanning part of the program is for

    'These are all of the values for me to put in the key of each entry 
    
    ''' <summary>
    ''' Lists the entries under RegistrysKeys whose DisplayName contains "hotfix" or "update" and
    ''' that have both a name and an uninstall command. It also counts every named entry that has an
    ''' uninstall command. Entries without the NewC marker set to "1" are counted as new and then
    ''' marked. The caller must set LMorCU, AppPath and KeysPath, and give lvwPathFiles at least
    ''' three groups, before calling.
    ''' </summary>
    Public Sub ShowHotfixUpdates(ByVal RegistrysKeys As String)
        ' 12-11-06: Added a filter for tracking those entries that are marked as
        ' 'SystemComponents', e.g. 'FreeImageProgram
        Dim KeyCount As Integer
        Dim i As Integer
        Dim itmx As ListViewItem
        Dim SysKeys() As String
        Dim EntryIndex As Integer

        ' Items are cleared only when RefreshListing is 1, and the flag is reset at once. Without
        ' it, a second call appends to the existing list and duplicates entries.
        If RefreshListing = 1 Then
            lvwPathFiles.Items.Clear()
            RefreshListing = 0
            
        End If

        NewC = "0"
        KeyCount = 0
        ' The counters restart on every call, so they describe only the key scanned by this call.
        NewEntryCount = 0
        numberofentries = 0
        EntryIndex = 0 'The number for the total amount of applications on the system
        ModReg.GetRootKeyAndPath(RegistrysKeys, RootKey, strPath)
        SysKeys = (ModReg.GetAllKeys(RootKey, strPath))
        'We need to change the key values in case we want to save those items listings as something different

        On Error Resume Next

        ' The upper bound is read once, before the loop starts, while i is still 0, so it is the
        ' last index of the subkey name array.
        For i = 0 To SysKeys.GetUpperBound(i)


            ' The subkey name is appended with no separator, so RegistrysKeys must end with a
            ' backslash: "...\Uninstall\" & "Foo" gives "...\Uninstall\Foo". RootKey and strPath
            ' are overwritten for each subkey, so after the loop they refer to the last one.
            ModReg.GetRootKeyAndPath(RegistrysKeys & SysKeys(i), RootKey, strPath)

            DisPlayName = ModReg.GetSettingString(RootKey, strPath, "DisplayName", False)
            ' NewC is reread for each subkey. After the loop it holds the last entry's value, not
            ' "0".
            NewC = ModReg.GetSettingString(RootKey, strPath, "NewC", False)

            ' Only the value 1 moves an entry into group 1. Any other value, including a missing
            ' one, leaves it in group 0 unless it is sent to group 2.
            Me.SystemComponent = ModReg.GetSettingInteger(RootKey, strPath, "SystemComponent")

            DisplayIcon = ModReg.GetSettingString(RootKey, strPath, "DisplayIcon", False)
            UninstallString = ModReg.GetSettingString(RootKey, strPath, "UninstallString", False)
            PublisherInfo = ModReg.GetSettingString(RootKey, strPath, "Publisher", False)
            DisplayVersion = ModReg.GetSettingString(RootKey, strPath, "DisplayVersion", False)
            InstalledDate = ChangeDate(ModReg.GetSettingString(RootKey, strPath, "InstallDate", False))
            URLUpdateInfo = ModReg.GetSettingString(RootKey, strPath, "URLUpdateInfo", False)
            HelpLink = ModReg.GetSettingString(RootKey, strPath, "HelpLink", False)
            InstallLocation = ModReg.GetSettingString(RootKey, strPath, "InstallLocation", False)

            ' This counts every named entry that has an uninstall command, hotfix or not, so
            ' numberofentries is the total number of applications under the key.
            If UninstallString <> "" And DisPlayName <> "" Then
                numberofentries = numberofentries + 1

            End If

            ' The match ignores case because of LCase, and "update" can sit anywhere in the name.
            ' For example, InStr("security update for x", "update") is 10. Names such as "Updater"
            ' match as well.
            If InStr(LCase(DisPlayName), "hotfix") >= 1 Or InStr(LCase(DisPlayName), "update") >= 1 Then

                ' Hotfixes lacking a name or an uninstall command are neither listed, counted as
                ' new nor marked.
                If UninstallString <> "" And DisPlayName <> "" Then

                    ' Three cases follow: an icon path whose file exists, an icon path whose file
                    ' is missing, and no icon path at all.
                    If Trim(DisplayIcon) <> "" Then

                        DisplayIcon = Stripper(DisplayIcon)
                        ' EntryIndex is the entry's position among the entries listed by this call.
                        ' KeysPath must already hold a slot at that index. It is set before the
                        ' file check, so it covers both icon branches.
                        KeysPath(EntryIndex) = strPath

                        ' The same stripped path is checked here and stored in the Tag, so the
                        ' icon loader gets a path that existed at scan time.
                        If File.Exists(DisplayIcon) Then

                            itmx = lvwPathFiles.Items.Add(DisPlayName)

                            ' A missing NewC value reads as not "1", so any entry this program has
                            ' never marked counts as new. Only this branch colours new items
                            ' green. The other two branches count and mark them but leave the
                            ' colour alone.
                            If NewC <> "1" Then
                                NewEntryCount = NewEntryCount + 1
                                itmx.ForeColor = Color.Green
                                ' The marker is written before the item's details are added, so
                                ' the entry will not count as new on the next scan. If this write
                                ' raises an error, that error is skipped and the entry counts as
                                ' new again next time.
                                ModReg.SaveSettingString(RootKey, strPath, "NewC", "1", ModReg.SaveStringType.REG_SZ)

                            Else

                            End If

                            ' InStr returns a position, or 0 when the text is absent, and Or
                            ' combines the positions bitwise, so any nonzero result counts as
                            ' True. Inside the outer filter this test always holds, so the entry
                            ' goes to group 2 and the SystemComponent test is not reached.
                            If InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "security update") Or InStr(LCase(DisPlayName), "update") Then
                                ' Group indexes are fixed: 0 holds ordinary entries, 1 holds
                                ' entries with SystemComponent = 1, and 2 holds hotfixes and
                                ' updates. Groups(2) needs at least three groups to exist.
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(2)
                                itmx.Group = GroupA
                            ElseIf Me.SystemComponent = 1 Then
                                ' This doesn't seem to be working either like I thought it would
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(1)
                                itmx.Group = GroupA
                            Else

                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(0)
                                itmx.Group = GroupA

                                If LCase(DisPlayName) = "soundmax" Then
                                    


                                End If
                            End If

                            ' Tag carries the path the icon is taken from. It is the icon file in
                            ' this branch, the stripped uninstall command in the second branch,
                            ' and Uninstall.ico under AppPath in the third.
                            itmx.Tag = DisplayIcon

                            ' Subitems are added in column order: icon or command, key path,
                            ' version, publisher, update URL, help link, uninstall command,
                            ' location, install date, hive. All three branches must keep this same
                            ' order to line up with the columns.
                            Dim lvs As ListViewItem.ListViewSubItem
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = DisplayIcon
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = strPath
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = DisplayVersion
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = PublisherInfo
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = URLUpdateInfo
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = HelpLink
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = UninstallString
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = InstallLocation
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = InstalledDate
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            ' LMorCU names the hive and is set by the caller. This method never
                            ' changes it.
                            lvs.Text = Me.LMorCU
                            itmx.SubItems.Add(lvs)

                        Else
                            ' This is supposed to check a file that is absent

                            If NewC <> "1" Then
                                NewEntryCount = NewEntryCount + 1

                                ModReg.SaveSettingString(RootKey, strPath, "NewC", "1", ModReg.SaveStringType.REG_SZ)

                            Else

                            End If

                            'This part was added to customize the entry and help the DirectorySearcher file find the file names
                            DisplayIcon = Stripper(UninstallString)

                            itmx = lvwPathFiles.Items.Add(DisPlayName)

                            ' Inside the outer filter this test always holds, so these items
                            ' always land in group 2 and the Else part is not reached.
                            If InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "security update") Or InStr(LCase(DisPlayName), "update") Then
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(2)
                                itmx.Group = GroupA
                            Else
                                If Me.SystemComponent = 1 Then
                                    ' This doesn't seem to be working either like I thought it would
                                    Dim GroupA As ListViewGroup = lvwPathFiles.Groups(1)
                                    itmx.Group = GroupA
                                Else

                                    Dim GroupA As ListViewGroup = lvwPathFiles.Groups(0)
                                    itmx.Group = GroupA
                                End If

                            End If

                            itmx.Tag = Stripper(UninstallString)

                            Dim lvs As ListViewItem.ListViewSubItem
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = DisplayIcon

                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = strPath

                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = DisplayVersion

                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = PublisherInfo

                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = URLUpdateInfo

                            itmx.SubItems.Add(lvs)
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = HelpLink

                            itmx.SubItems.Add(lvs)
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = UninstallString
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = InstallLocation
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = InstalledDate

                            itmx.SubItems.Add(lvs)
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = Me.LMorCU
                            itmx.SubItems.Add(lvs)

                        End If
                    Else
                        ' This part checks the uninstall string if there is no DisplayIcon

                        If NewC <> "1" Then
                            NewEntryCount = NewEntryCount + 1

                            ModReg.SaveSettingString(RootKey, strPath, "NewC", "1", ModReg.SaveStringType.REG_SZ)

                        Else

                        End If

                        'This part was added to customize the entry and help the DirectorySearcher file find the file names
                        KeysPath(EntryIndex) = strPath

                        ' In this branch the text column shows the stripped uninstall command,
                        ' while the Tag points to the default icon.
                        DisplayIcon = CStr(stripper2(UninstallString))

                        itmx = lvwPathFiles.Items.Add(DisPlayName)

                        ' Inside the outer filter this test always holds, so these items always
                        ' land in group 2 and the Else part is not reached.
                        If InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "security update") Or InStr(LCase(DisPlayName), "update") Then
                            Dim GroupA As ListViewGroup = lvwPathFiles.Groups(2)
                            itmx.Group = GroupA
                        Else
                            If Me.SystemComponent = 1 Then
                                ' This doesn't seem to be working either like I thought it would
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(1)
                                itmx.Group = GroupA
                            Else
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(0)
                                itmx.Group = GroupA
                            End If
                        End If

                        ' AppPath is not set here, so the caller must set it first or the Tag
                        ' becomes just "\Uninstall.ico".
                        itmx.Tag = AppPath & "\Uninstall.ico"
                        Dim lvs As ListViewItem.ListViewSubItem
                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = DisplayIcon

                        itmx.SubItems.Add(lvs)
                        lvs = New ListViewItem.ListViewSubItem

                        lvs.Text = strPath

                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = DisplayVersion

                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = PublisherInfo

                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = URLUpdateInfo

                        itmx.SubItems.Add(lvs)
                        lvs = New ListViewItem.ListViewSubItem

                        lvs.Text = HelpLink

                        itmx.SubItems.Add(lvs)
                        lvs = New ListViewItem.ListViewSubItem

                        lvs.Text = UninstallString
                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = InstallLocation
                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = InstalledDate

                        itmx.SubItems.Add(lvs)
                        lvs = New ListViewItem.ListViewSubItem

                        lvs.Text = Me.LMorCU
                        itmx.SubItems.Add(lvs)
                    End If
                    ' EntryIndex advances for every entry that passes the name and uninstall test, whether
                    ' or not its icon file exists.
                    EntryIndex = EntryIndex + 1
                Else
                   

                End If
            End If
        Next
        
        ' AutoArrange is set only after all items are added.
        lvwPathFiles.AutoArrange = True

    End Sub
    ''' <summary>
    ''' Runs the same steps as ShowHotfixUpdates, with the same preconditions, and also shows a
    ''' message for each matching entry.
    ''' </summary>
    Public Sub ShowNew(ByVal RegistrysKeys As String)
        ' This one is used for initalization at startup and to shuttle 
        ' everything possible in a listview so that it could be parsed 
        ' if wanted. And could be "printed" for the owner of the computer
        ' who would like an accurate list of everything on the computer

        ' 12-11-06: Added a filter for tracking those entries that are marked as
        ' 'SystemComponents', e.g. 'FreeImageProgram
        Dim KeyCount As Integer
        Dim i As Integer
        Dim itmx As ListViewItem
        Dim SysKeys() As String
        Dim EntryIndex As Integer

        ' Items are cleared only when RefreshListing is 1. Otherwise new items are appended to the
        ' ones already listed.
        If RefreshListing = 1 Then
            lvwPathFiles.Items.Clear()
            RefreshListing = 0

        End If

        NewC = "0"
        KeyCount = 0
        NewEntryCount = 0
        numberofentries = 0
        EntryIndex = 0 'The number for the total amount of applications on the system
        ModReg.GetRootKeyAndPath(RegistrysKeys, RootKey, strPath)
        SysKeys = (ModReg.GetAllKeys(RootKey, strPath))
        'We need to change the key values in case we want to save those items listings as something different

        On Error Resume Next

        ' As above, the bound is read once while i is 0.
        For i = 0 To SysKeys.GetUpperBound(i)


            ModReg.GetRootKeyAndPath(RegistrysKeys & SysKeys(i), RootKey, strPath)

            DisPlayName = ModReg.GetSettingString(RootKey, strPath, "DisplayName", False)
            NewC = ModReg.GetSettingString(RootKey, strPath, "NewC", False)

            Me.SystemComponent = ModReg.GetSettingInteger(RootKey, strPath, "SystemComponent")

            DisplayIcon = ModReg.GetSettingString(RootKey, strPath, "DisplayIcon", False)
            UninstallString = ModReg.GetSettingString(RootKey, strPath, "UninstallString", False)
            PublisherInfo = ModReg.GetSettingString(RootKey, strPath, "Publisher", False)
            DisplayVersion = ModReg.GetSettingString(RootKey, strPath, "DisplayVersion", False)
            InstalledDate = ChangeDate(ModReg.GetSettingString(RootKey, strPath, "InstallDate", False))
            URLUpdateInfo = ModReg.GetSettingString(RootKey, strPath, "URLUpdateInfo", False)
            HelpLink = ModReg.GetSettingString(RootKey, strPath, "HelpLink", False)
            InstallLocation = ModReg.GetSettingString(RootKey, strPath, "InstallLocation", False)

            If UninstallString <> "" And DisPlayName <> "" Then
                numberofentries = numberofentries + 1

            End If

            If InStr(LCase(DisPlayName), "hotfix") >= 1 Or InStr(LCase(DisPlayName), "update") >= 1 Then
                ' The message box is modal, so the scan pauses here once for every matching entry
                ' until the message is dismissed.
                MsgBox(DisPlayName) ' This message box should work to demonstrate that the program is doing something

                If UninstallString <> "" And DisPlayName <> "" Then

                    If Trim(DisplayIcon) <> "" Then

                        DisplayIcon = Stripper(DisplayIcon)
                        ' EntryIndex is the entry's position among the entries listed by this call, and
                        ' KeysPath must hold a slot at that index.
                        KeysPath(EntryIndex) = strPath

                        If File.Exists(DisplayIcon) Then

                            itmx = lvwPathFiles.Items.Add(DisPlayName)

                            ' A missing NewC value counts as new, and only this branch colours new
                            ' items green.
                            If NewC <> "1" Then
                                NewEntryCount = NewEntryCount + 1
                                itmx.ForeColor = Color.Green
                                ModReg.SaveSettingString(RootKey, strPath, "NewC", "1", ModReg.SaveStringType.REG_SZ)

                            Else

                            End If

                            ' Inside the outer filter this test always holds, so the entry goes to
                            ' group 2 and the SystemComponent test is not reached.
                            If InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "security update") Or InStr(LCase(DisPlayName), "update") Then
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(2)
                                itmx.Group = GroupA
                            ElseIf Me.SystemComponent = 1 Then
                                ' This doesn't seem to be working either like I thought it would
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(1)
                                itmx.Group = GroupA
                            Else

                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(0)
                                itmx.Group = GroupA

                                If LCase(DisPlayName) = "soundmax" Then


                                End If
                            End If

                            itmx.Tag = DisplayIcon

                            Dim lvs As ListViewItem.ListViewSubItem
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = DisplayIcon
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = strPath
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = DisplayVersion
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = PublisherInfo
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = URLUpdateInfo
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = HelpLink
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = UninstallString
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = InstallLocation
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = InstalledDate
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            ' LMorCU is set by the caller and never changed here.
                            lvs.Text = Me.LMorCU
                            itmx.SubItems.Add(lvs)

                        Else
                            ' This is supposed to check a file that is absent

                            If NewC <> "1" Then
                                NewEntryCount = NewEntryCount + 1

                                ModReg.SaveSettingString(RootKey, strPath, "NewC", "1", ModReg.SaveStringType.REG_SZ)

                            Else

                            End If

                            'This part was added to customize the entry and help the DirectorySearcher file find the file names
                            DisplayIcon = Stripper(UninstallString)

                            itmx = lvwPathFiles.Items.Add(DisPlayName)

                            ' Inside the outer filter this test always holds, so these items
                            ' always land in group 2.
                            If InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "security update") Or InStr(LCase(DisPlayName), "update") Then
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(2)
                                itmx.Group = GroupA
                            Else
                                If Me.SystemComponent = 1 Then
                                    ' This doesn't seem to be working either like I thought it would
                                    Dim GroupA As ListViewGroup = lvwPathFiles.Groups(1)
                                    itmx.Group = GroupA
                                Else

                                    Dim GroupA As ListViewGroup = lvwPathFiles.Groups(0)
                                    itmx.Group = GroupA
                                End If

                            End If

                            itmx.Tag = Stripper(UninstallString)

                            Dim lvs As ListViewItem.ListViewSubItem
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = DisplayIcon

                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = strPath

                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = DisplayVersion

                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = PublisherInfo

                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = URLUpdateInfo

                            itmx.SubItems.Add(lvs)
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = HelpLink

                            itmx.SubItems.Add(lvs)
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = UninstallString
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = InstallLocation
                            itmx.SubItems.Add(lvs)

                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = InstalledDate

                            itmx.SubItems.Add(lvs)
                            lvs = New ListViewItem.ListViewSubItem
                            lvs.Text = Me.LMorCU
                            itmx.SubItems.Add(lvs)

                        End If
                    Else
                        ' This part checks the uninstall string if there is no DisplayIcon

                        If NewC <> "1" Then
                            NewEntryCount = NewEntryCount + 1

                            ModReg.SaveSettingString(RootKey, strPath, "NewC", "1", ModReg.SaveStringType.REG_SZ)

                        Else

                        End If

                        'This part was added to customize the entry and help the DirectorySearcher file find the file names
                        KeysPath(EntryIndex) = strPath

                        DisplayIcon = CStr(stripper2(UninstallString))

                        itmx = lvwPathFiles.Items.Add(DisPlayName)

                        ' Inside the outer filter this test always holds, so these items always
                        ' land in group 2.
                        If InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "security update") Or InStr(LCase(DisPlayName), "update") Then
                            Dim GroupA As ListViewGroup = lvwPathFiles.Groups(2)
                            itmx.Group = GroupA
                        Else
                            If Me.SystemComponent = 1 Then
                                ' This doesn't seem to be working either like I thought it would
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(1)
                                itmx.Group = GroupA
                            Else
                                Dim GroupA As ListViewGroup = lvwPathFiles.Groups(0)
                                itmx.Group = GroupA
                            End If
                        End If

                        ' AppPath must be set by the caller before this runs.
                        itmx.Tag = AppPath & "\Uninstall.ico"
                        Dim lvs As ListViewItem.ListViewSubItem
                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = DisplayIcon

                        itmx.SubItems.Add(lvs)
                        lvs = New ListViewItem.ListViewSubItem

                        lvs.Text = strPath

                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = DisplayVersion

                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = PublisherInfo

                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = URLUpdateInfo

                        itmx.SubItems.Add(lvs)
                        lvs = New ListViewItem.ListViewSubItem

                        lvs.Text = HelpLink

                        itmx.SubItems.Add(lvs)
                        lvs = New ListViewItem.ListViewSubItem

                        lvs.Text = UninstallString
                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = InstallLocation
                        itmx.SubItems.Add(lvs)

                        lvs = New ListViewItem.ListViewSubItem
                        lvs.Text = InstalledDate

                        itmx.SubItems.Add(lvs)
                        lvs = New ListViewItem.ListViewSubItem

                        lvs.Text = Me.LMorCU
                        itmx.SubItems.Add(lvs)
                    End If
                    EntryIndex = EntryIndex + 1
                Else


                End If
            End If
        Next

        lvwPathFiles.AutoArrange = True

    End Sub
    
End Class
