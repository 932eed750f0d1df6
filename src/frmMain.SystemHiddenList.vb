' Lists uninstall registry entries marked SystemComponent = 1 in lvwPathFiles and later shows a
' cached folder size for the selected row. ShowSysHidden walks every subkey under the given key
' and reads its uninstall values. It turns InstallDate into day/month/year with ChangeDate and
' resolves an icon path with Stripper or stripper2. Each row gets its subitems in a fixed column
' order. Timer1_Tick later reads columns 2 and 10 of row SelIndex to find the same key again, so
' that column order is shared between the two methods. Both methods use the entry's registry key
' as a store: NewC marks entries already seen, and DirectorySize keeps a computed size.
Imports System.DirectoryServices
Imports System.Security.Principal
Imports Telerik.WinControls
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI
Imports Microsoft.Win32
Imports System.IO
Imports System.Threading
Imports System.Media
Imports Cleanse.ModReg

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cuts a path-plus-arguments string down to the file path ending at .exe, .ico or .dll. A
    ''' string whose second character is not a colon is taken as wrapped in one character at each
    ''' end, and both are dropped first. Group counts the characters after the extension's dot, and
    ''' Rem1 those past the extension. Example: "C:\x.exe" /u becomes C:\x.exe" / (11 chars); the
    ''' dot is at 5, so Group is 6, Rem1 is 3, and Substring(0, 8) gives C:\x.exe.
    ''' </summary>
    Function Stripper(ByVal FilePath As String) As String
        Dim strippercheck As String
        Dim Var As Object
        Dim Unquoted As Object
        Dim Count As Object
        Dim ExePoint As Object
        Dim Group As Object
        Dim Rem1 As Object
        Dim icocount As Object
        Dim dllcount As Object
        If InStr(FilePath, ":") <> 2 Then

            Unquoted = FilePath.Remove(0, 1)
            Var = Unquoted.remove(Len(Unquoted) - 1, 1)

        Else
            Var = FilePath
        End If
        Count = Len(Var)
        icocount = InStr(LCase(Var), ".ico")
        ExePoint = InStr(LCase(Var), ".exe")
        dllcount = InStr(LCase(Var), ".dll")
        ' The three checks run in turn and each overwrites strippercheck. When a string holds more
        ' than one of these extensions, the later check sets the result (.ico after .exe, .dll
        ' after both), unless an .exe or .ico that ends the string returns early.
        If ExePoint Then
            Group = Count - ExePoint
            ' When the extension already ends the string, this returns the argument as it stands.
            If Group = 3 Then
                Stripper = FilePath
                Exit Function
            Else
                Rem1 = Group - 3
                strippercheck = Var.Substring(0, Count - Rem1)
                ' When the cut text still lacks a colon in second place, its first character is
                ' dropped once more.
                If InStr(strippercheck, ":") <> 2 Then
                    strippercheck = strippercheck.Remove(0, 1)
                Else
                End If
            End If
        Else
        End If
        If icocount Then
            Group = Count - icocount
            If Group = 3 Then
                Stripper = FilePath
                Exit Function
            Else
                Rem1 = Group - 3
                strippercheck = Var.Substring(0, Count - Rem1)
                If InStr(strippercheck, ":") <> 2 Then
                    strippercheck = strippercheck.Remove(0, 1)
                Else
                End If
            End If
        Else
        End If
        ' Unlike .exe and .ico, a .dll that ends the string stores FilePath as the result instead
        ' of returning at once.
        If dllcount Then
            Group = Count - dllcount
            If Group = 3 Then
                strippercheck = FilePath
            Else
                Rem1 = Group - 3
                strippercheck = Var.Substring(0, Count - Rem1)
                If InStr(strippercheck, ":") <> 2 Then
                    strippercheck = strippercheck.Remove(0, 1)
                Else
                End If
            End If
        Else
        End If
        ' If none of .exe, .ico or .dll appears, strippercheck is never assigned and the result is
        ' Nothing.
        Stripper = strippercheck
        Return Stripper
    End Function
    ''' <summary>
    ''' Picks an icon path out of a quoted uninstall command, falling back to Uninstall.ico under
    ''' AppPath. Only a string whose first colon sits past the second character is unwrapped, by
    ''' dropping one character at each end. The result is kept only if its colon is then second and
    ''' File.Exists finds it. Example: "C:\x.exe" /u becomes C:\x.exe" / and so takes the fallback,
    ''' as does any unquoted path.
    ''' </summary>
    Function stripper2(ByVal filepath)

        If InStr(filepath, ":") > 2 Then
            filepath = filepath.Remove(0, 1)
            Dim Val = filepath.remove(Len(filepath) - 1, 1)
            If InStr(Val, ":") = 2 And File.Exists(Val) Then
                stripper2 = Val
            Else
                stripper2 = AppPath & "\Uninstall.ico"
            End If
        Else
            stripper2 = AppPath & "\Uninstall.ico"
        End If
    End Function


    ''' <summary>
    ''' Turns an InstallDate of the form yyyymmdd into dd/mm/yyyy by slicing: the first four
    ''' characters are the year, and the last four hold month then day. Example: 12345678 gives year
    ''' 1234, Digit4 5678, month 56 and day 78, so the result is 78/56/1234.
    ''' </summary>
    Function ChangeDate(ByVal DateString As String)
        Dim InMonth As String, InYear As String, InDay As String
        Dim Digit4 As String
        ' An empty or NOT AVAILABLE input also copies TextBox3's text into DateTemp.
        If DateString = "NOT AVAILABLE" Or DateString = "" Then
            DateTemp = TextBox3.Text
            ChangeDate = "NOT AVAILABLE"
        Else
            ' A value that already holds a slash is passed through unchanged. A string of only
            ' spaces fails both tests, so ChangeDate stays unset and returns Nothing.
            If InStr(DateString, "/") <> 0 Then ChangeDate = DateString : Exit Function
            If Trim(DateString) <> "" And DateString <> "NOT AVAILABLE" Then
                InYear = Strings.Left(DateString, 4)
                Digit4 = Strings.Right(DateString, 4)
                InMonth = Strings.Left(Digit4, 2)
                InDay = Strings.Right(DateString, 2)
                ChangeDate = InDay & "/" & InMonth & "/" & InYear
            End If
        End If
    End Function

    ''' <summary>
    ''' Shows the folder size for the selected entry, the row SelIndex of lvwPathFiles. Every tick
    ''' disables the timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' HKLM is chosen when column 10, filled from LMorCU by ShowSysHidden, contains "local" in
        ' any case; any other text means HKCU.
        Dim RegKeys As RegistryKey
        If InStr(LCase(lvwPathFiles.Items(SelIndex).SubItems(10).Text), "local") <> 0 Then
            RegKeys = Registry.LocalMachine
        Else
            RegKeys = Registry.CurrentUser
        End If
        ' Column 2 holds the key path the row was read from, so the size is kept beside the
        ' entry's other values.
        RegLoc = lvwPathFiles.Items(SelIndex).SubItems(2).Text
        Dim KeptSize As String
        KeptSize = GetSettingString(RegKeys, RegLoc, "DirectorySize", False)

        ' A size already kept in the entry's key is shown as it is.
        If Trim(KeptSize) <> "" Then
            TextBox4.Text = KeptSize
            Timer1.Enabled = False
            Thread.Abort()
            Exit Sub
        End If

        ' Otherwise the DirectorySize field is shown and written to the key, so a later tick for
        ' this entry finds it there. When the field is still empty on this tick, the box shows NOT
        ' AVAILABLE and nothing is saved.
        If DirectorySize <> "" Then
            TextBox4.Text = DirectorySize
            SaveSettingString(RegKeys, RegLoc, "DirectorySize", DirectorySize, ModReg.SaveStringType.REG_SZ)
            Timer1.Enabled = False
            Thread.Abort()
        Else
            TextBox4.Text = "NOT AVAILABLE"
            Timer1.Enabled = False
            Thread.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Fills lvwPathFiles with the uninstall entries under RegistrysKeys that are marked
    ''' SystemComponent = 1. RegistrysKeys is concatenated to each subkey name with nothing added
    ''' between them. Rows are appended to what the list already holds unless RefreshListing is 1,
    ''' in which case the list is cleared once and the flag reset.
    ''' </summary>
    Sub ShowSysHidden(ByVal RegistrysKeys As String)
        Dim NewList As ListViewItem
        Dim NewKeys As String()
        Dim I As Integer, LC As Integer, p As Integer
        If RefreshListing = 1 Then
            lvwPathFiles.Items.Clear()
            RefreshListing = 0
        End If
        ' The counters restart on every call. NewEntryCount counts entries seen for the first
        ' time, and numberofentries counts entries with both a name and an uninstall command. LC
        ' counts the rows listed and also indexes KeysPath.
        NewC = "0"
        I = 0
        NewEntryCount = 0
        LC = 0
        numberofentries = 0
        p = 0
        ' GetRootKeyAndPath fills the RootKey and strPath fields that GetAllKeys enumerates; both
        ' fields are rewritten for each subkey inside the loop.
        GetRootKeyAndPath(RegistrysKeys, RootKey, strPath)
        NewKeys = GetAllKeys(RootKey, strPath)

        Dim K As Integer
        ' From here a failing statement is skipped rather than stopping the loop, so a value whose
        ' read throws keeps what the previous subkey left in it.
        On Error Resume Next
        ' The upper limit is evaluated once, while K is still 0, so GetUpperBound(0) gives the
        ' last index of the array.
        For K = 0 To NewKeys.GetUpperBound(K)
            GetRootKeyAndPath(RegistrysKeys & NewKeys(K), RootKey, strPath)

            DisPlayName = GetSettingString(RootKey, strPath, "DisplayName", False)
            NewC = GetSettingString(RootKey, strPath, "NewC", False)
            SystemComponent = GetSettingInteger(RootKey, strPath, "SystemComponent")
            DisplayIcon = GetSettingString(RootKey, strPath, "DisplayIcon", False)
            UninstallString = GetSettingString(RootKey, strPath, "UninstallString", False)
            PublisherInfo = GetSettingString(RootKey, strPath, "Publisher", False)
            DisplayVersion = GetSettingString(RootKey, strPath, "DisplayVersion", False)
            InstalledDate = ChangeDate(GetSettingString(RootKey, strPath, "InstallDate", False))
            URLUpdateInfo = GetSettingString(RootKey, strPath, "URLUpdateInfo", False)
            HelpLink = GetSettingString(RootKey, strPath, "HelpLink", False)
            InstallLocation = GetSettingString(RootKey, strPath, "InstallLocation", False)

            ' This count includes entries of any SystemComponent value, not only the rows added
            ' below.
            If UninstallString <> "" And DisPlayName <> "" Then
                numberofentries = numberofentries + 1
            End If

            ' The three branches below differ in where the icon comes from. The first uses a
            ' DisplayIcon whose stripped path exists. The second, for a DisplayIcon that does not
            ' exist, takes the icon from the uninstall command via Stripper. The third, with no
            ' DisplayIcon, uses stripper2 with its Uninstall.ico fallback.
            If SystemComponent = 1 Then
                If UninstallString <> "" And DisPlayName <> "" Then
                    If Trim(DisplayIcon) <> "" Then

                        DisplayIcon = Stripper(DisplayIcon)
                        ' KeysPath is set before the file test, so both DisplayIcon branches
                        ' record the key at index LC.
                        KeysPath(LC) = strPath

                        If File.Exists(DisplayIcon) Then
                            NewList = lvwPathFiles.Items.Add(DisPlayName)

                            ' NewC is a marker written into the entry's own key. An entry without
                            ' it counts as new, is shown in green, and gets NewC = 1 so that a
                            ' later listing treats it as seen.
                            If NewC <> "1" Then
                                NewEntryCount = NewEntryCount + 1

                                NewList.ForeColor = Color.Green
                                SaveSettingString(RootKey, strPath, "NewC", "1", ModReg.SaveStringType.REG_SZ)
                            Else

                            End If

                            ' The InStr positions are combined with bitwise Or, which is nonzero
                            ' when any term is found. Any name containing "update", including
                            ' "security update", goes to Groups(2); other entries go to Groups(1),
                            ' since SystemComponent is 1 on this path.
                            If InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "security update") Or InStr(LCase(DisPlayName), "update") Then
                                NewList.Group = lvwPathFiles.Groups(2)
                            ElseIf SystemComponent = 1 Then
                                NewList.Group = lvwPathFiles.Groups(1)
                            Else
                                NewList.Group = lvwPathFiles.Groups(0)
                                If LCase(DisPlayName) = "soundmax" Then


                                End If
                            End If
                            NewList.Tag = DisplayIcon
                            ' Subitems follow a fixed order that Timer1_Tick relies on: 1 icon
                            ' path, 2 key path, 3 version, 4 publisher, 5 update URL, 6 help link,
                            ' 7 uninstall command, 8 install location, 9 formatted date, 10
                            ' LMorCU. The other two branches repeat the same order.
                            Dim item = New ListViewItem.ListViewSubItem()
                            item.Text = DisplayIcon
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = strPath
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = DisplayVersion
                            NewList.SubItems.Add(item)


                            item = New ListViewItem.ListViewSubItem()
                            item.Text = PublisherInfo
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = URLUpdateInfo
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = HelpLink
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = UninstallString
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = InstallLocation
                            NewList.SubItems.Add(item)


                            item = New ListViewItem.ListViewSubItem()
                            item.Text = InstalledDate
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            ' LMorCU is not assigned in this method, so every row added by one
                            ' call carries the value set before the call.
                            item.Text = LMorCU
                            NewList.SubItems.Add(item)

                        Else
                            NewList = lvwPathFiles.Items.Add(DisPlayName)
                            If NewC <> "1" Then
                                NewEntryCount = NewEntryCount + 1

                                SaveSettingString(RootKey, strPath, "NewC", "1", ModReg.SaveStringType.REG_SZ)
                            Else

                            End If

                            ' The icon falls back to the file named in the uninstall command.
                            ' Unlike the branch above, a new row here is not coloured green.
                            DisplayIcon = Stripper(UninstallString)

                            If InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "security update") Or InStr(LCase(DisPlayName), "update") Then
                                NewList.Group = lvwPathFiles.Groups(2)
                                GoTo ender
                            Else

                                If SystemComponent = 1 Then
                                    NewList.Group = lvwPathFiles.Groups(1)
                                Else
                                    NewList.Group = lvwPathFiles.Groups(0)
                                End If
                            End If
ender:
                            ' Tag gets the same stripped uninstall path as column 1.
                            NewList.Tag = Stripper(UninstallString)
                            Dim item = New ListViewItem.ListViewSubItem()
                            item.Text = DisplayIcon
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = strPath
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = DisplayVersion
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = PublisherInfo
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = URLUpdateInfo
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = HelpLink
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = UninstallString
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = InstallLocation
                            NewList.SubItems.Add(item)


                            item = New ListViewItem.ListViewSubItem()
                            item.Text = InstalledDate
                            NewList.SubItems.Add(item)

                            item = New ListViewItem.ListViewSubItem()
                            item.Text = LMorCU
                            NewList.SubItems.Add(item)

                        End If

                    Else
                        NewList = lvwPathFiles.Items.Add(DisPlayName)

                        If NewC <> "1" Then
                            NewEntryCount = NewEntryCount + 1

                            SaveSettingString(RootKey, strPath, "NewC", "1", ModReg.SaveStringType.REG_SZ)
                        Else

                        End If

                        KeysPath(LC) = strPath
                        ' stripper2 yields either the unquoted uninstall file or the Uninstall.ico
                        ' fallback for column 1. Tag below is always the fallback icon.
                        DisplayIcon = stripper2(UninstallString)
                        If InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "security update") Or InStr(LCase(DisPlayName), "update") Then
                            NewList.Group = lvwPathFiles.Groups(2)
                        Else
                            If SystemComponent = 1 Then
                                NewList.Group = lvwPathFiles.Groups(1)
                            Else
                                NewList.Group = lvwPathFiles.Groups(0)
                            End If
                        End If

                        NewList.Tag = AppPath & "\Uninstall.ico"
                        Dim item = New ListViewItem.ListViewSubItem()
                        item.Text = DisplayIcon
                        NewList.SubItems.Add(item)

                        item = New ListViewItem.ListViewSubItem()
                        item.Text = strPath
                        NewList.SubItems.Add(item)

                        item = New ListViewItem.ListViewSubItem()
                        item.Text = DisplayVersion
                        NewList.SubItems.Add(item)

                        item = New ListViewItem.ListViewSubItem()
                        item.Text = PublisherInfo : NewList.SubItems.Add(item)

                        item = New ListViewItem.ListViewSubItem()
                        item.Text = URLUpdateInfo : NewList.SubItems.Add(item)

                        item = New ListViewItem.ListViewSubItem()
                        item.Text = HelpLink
                        NewList.SubItems.Add(item)

                        item = New ListViewItem.ListViewSubItem()
                        item.Text = UninstallString
                        NewList.SubItems.Add(item)

                        item = New ListViewItem.ListViewSubItem()
                        item.Text = InstallLocation
                        NewList.SubItems.Add(item)


                        item = New ListViewItem.ListViewSubItem()
                        item.Text = InstalledDate
                        NewList.SubItems.Add(item)

                        item = New ListViewItem.ListViewSubItem()
                        item.Text = LMorCU
                        NewList.SubItems.Add(item)
                    End If
                    ' LC advances only for listed entries, so KeysPath holds one key per listed
                    ' row with no gaps.
                    LC = LC + 1
                Else
                    'Registry key without uninstall and displayname are ignored at the moment

                End If
            End If
        Next K
        lvwPathFiles.AutoArrange = True
    End Sub
End Class
