' Lists the programs Windows starts automatically, shows them in the check-box list view
' startList, and lets the user disable, re-enable, delete, run or web-search them. RefreshAll
' rebuilds the list from four sources: the local machine Run, RunOnce, RunOnceEx and RunServices
' values; the same keys under the current user; the per-user and all-users Startup folders with
' their Disabled subfolders; and values parked under a store key in HKEY_CURRENT_USER. Each row
' holds the name, the command or file path, the key path or "Start menu", and the hive or owner in
' columns 0 to 3, and every action reads those columns back. Disabling a registry entry moves its
' value into the store key, with the source hive and key path appended to the store path.
' Disabling a file moves it into a Disabled subfolder. ItemCheck drives these moves, gated by
' Loading and MouseClicked, and SelIndex carries the selected row to the toolbar actions.
Imports System.IO
Imports Microsoft.Win32

Public Class Startup
    ''' <summary>
    ''' Output of GetRootKeyAndPath before each read in GetLM and GetCU. ReEnable and RemoveEnabled
    ''' also overwrite strPath, because they declare no local of that name, but the next refresh
    ''' reassigns it before use.
    ''' </summary>
    Dim RootKey As RegistryKey
    Dim strPath As String
    ''' <summary>
    ''' Index of the last selected row, set by SelectedIndexChanged and never reset, so it can point
    ''' past the end or at a row that is no longer selected.
    ''' </summary>
    Public SelIndex As Integer

    ''' <summary>
    ''' True while RefreshAll fills the list, so that the Checked assignments made while loading do
    ''' not reach ItemCheck's disable and enable logic.
    ''' </summary>
    Public Loading As Boolean
    ''' <summary>
    ''' Set on MouseUp and cleared at the end of every ItemCheck. ItemCheck acts only while it is
    ''' true, so check changes made from code are ignored.
    ''' </summary>
    Public MouseClicked As Boolean
    Public ImageCount As Integer

    Private Sub Startup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is empty until this first fill; the refresh toolbar button and some actions
        ' repeat it later.
        Call RefreshAll()
    End Sub
   
    ''' <summary>
    ''' Reads four local machine keys read-only and appends one checked row per value. Each block
    ''' opens its key, copies the value names and closes the key; if the key is missing, it jumps to
    ''' the label that starts the next block, so one absent key skips only its own rows. The Integer
    ''' result is never assigned, so it is always 0.
    ''' </summary>
    Private Function GetLM() As Integer
        Dim StartItem As ListViewItem
        Dim StartSubItem As ListViewItem.ListViewSubItem
        Dim RegKeys As RegistryKey
        Dim strSubKeys() As String
        Dim strSubKeys2() As String
        Dim lngCount As Integer

        ' The "My Computer\" form is split by GetRootKeyAndPath into the hive object RootKey and
        ' the hive-relative strPath.
        Call GetRootKeyAndPath("My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", RootKey, strPath)
        RegKeys = RootKey.OpenSubKey(strPath)

        If (RegKeys Is Nothing = False) Then
            strSubKeys = RegKeys.GetValueNames()
            RegKeys.Close()
            RegKeys = Nothing
        Else
            GoTo CU
        End If

        ' lngCount is 0 when the limit is evaluated, so this is GetUpperBound(0). A key with no
        ' values gives -1, and the loop body never runs.
        For lngCount = 0 To strSubKeys.GetUpperBound(lngCount)
            ' Row layout: column 0 is the value name, 1 the value data, 2 the hive-relative key
            ' path and 3 the hive name with a trailing backslash. Disable and the delete handler
            ' reopen the key from columns 2 and 3.
            StartItem = startList.Items.Add(strSubKeys(lngCount))
            StartItem.Checked = True
            StartSubItem = New ListViewItem.ListViewSubItem
            StartSubItem.Text = GetSettingString(RootKey, strPath, strSubKeys(lngCount), False)
            StartItem.SubItems.Add(StartSubItem)
            ' Column 2 must stay hive-relative because Disable passes it to OpenSubKey and also
            ' appends it to the store path.
            StartItem.SubItems.Add("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            StartItem.SubItems.Add("HKEY_LOCAL_MACHINE\")

        Next

CU:

        Call GetRootKeyAndPath("My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce\", RootKey, strPath)
        RegKeys = RootKey.OpenSubKey(strPath)

        If (RegKeys Is Nothing = False) Then
            strSubKeys = RegKeys.GetValueNames()
            RegKeys.Close()
            RegKeys = Nothing
        Else
            GoTo RO
        End If

        For lngCount = 0 To strSubKeys.GetUpperBound(0)
            StartItem = startList.Items.Add(strSubKeys(lngCount))
            StartItem.Checked = True
            StartSubItem = New ListViewItem.ListViewSubItem
            StartSubItem.Text = GetSettingString(RootKey, strPath, strSubKeys(lngCount), False)
            StartItem.SubItems.Add(StartSubItem)
            StartItem.SubItems.Add("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce")
            StartItem.SubItems.Add("HKEY_LOCAL_MACHINE\")
            
        Next

RO:


        Call GetRootKeyAndPath("My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnceEx\", RootKey, strPath)
        RegKeys = RootKey.OpenSubKey(strPath)

        If (RegKeys Is Nothing = False) Then
            strSubKeys = RegKeys.GetValueNames()
            RegKeys.Close()
            RegKeys = Nothing
        Else
            GoTo RX
        End If

        For lngCount = 0 To strSubKeys.GetUpperBound(0)
            StartItem = startList.Items.Add(strSubKeys(lngCount))
            StartItem.Checked = True
            StartSubItem = New ListViewItem.ListViewSubItem
            StartSubItem.Text = GetSettingString(RootKey, strPath, strSubKeys(lngCount), False)
            StartItem.SubItems.Add(StartSubItem)
            StartItem.SubItems.Add("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnceEx")
            StartItem.SubItems.Add("HKEY_LOCAL_MACHINE\")
            
        Next

RX:


        Call GetRootKeyAndPath("My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\RunServices\", RootKey, strPath)
        RegKeys = RootKey.OpenSubKey(strPath)

        If (RegKeys Is Nothing = False) Then
            strSubKeys2 = RegKeys.GetValueNames()
            RegKeys.Close()
            RegKeys = Nothing
        Else
            GoTo RS
        End If

        For lngCount = 0 To strSubKeys2.GetUpperBound(0)
            ' The image index given here is replaced when RefreshAll assigns extracted icons to
            ' every row.
            StartItem = startList.Items.Add(strSubKeys2(lngCount), lngCount)
            StartItem.Checked = True
            StartSubItem = New ListViewItem.ListViewSubItem
            StartSubItem.Text = GetSettingString(RootKey, strPath, strSubKeys2(lngCount), False)
            StartItem.SubItems.Add(StartSubItem)
            StartItem.SubItems.Add("SOFTWARE\Microsoft\Windows\CurrentVersion\RunServices")
            StartItem.SubItems.Add("HKEY_LOCAL_MACHINE\")
           
        Next
RS:

    End Function

    ''' <summary>
    ''' Same four-key walk as GetLM, but under the current user hive, with each key opened writable.
    ''' </summary>
    Private Function GetCU() As Integer
        Dim StartItem As ListViewItem
        Dim StartSubItem As ListViewItem.ListViewSubItem
        Dim RegKeys As RegistryKey
        Dim strSubKeys() As String
        Dim strSubKeys2() As String
        Dim lngCount As Integer

        Call GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run\", RootKey, strPath)
        RegKeys = RootKey.OpenSubKey(strPath, True)

        If (RegKeys Is Nothing = False) Then
            strSubKeys = RegKeys.GetValueNames()
            RegKeys.Close()
            RegKeys = Nothing
        Else
            GoTo CU
        End If

        For lngCount = 0 To strSubKeys.GetUpperBound(lngCount)
            StartItem = startList.Items.Add(strSubKeys(lngCount))
            StartItem.Checked = True
            StartSubItem = New ListViewItem.ListViewSubItem
            StartSubItem.Text = GetSettingString(RootKey, strPath, strSubKeys(lngCount), False)
            StartItem.SubItems.Add(StartSubItem)
            ' Registry key names are case-insensitive, so the lowercase "software" still opens the
            ' same key when Disable or delete reuses this text.
            StartItem.SubItems.Add("software\Microsoft\Windows\CurrentVersion\Run")
            StartItem.SubItems.Add("HKEY_CURRENT_USER\")

        Next

CU:

        Call GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunOnce\", RootKey, strPath)
        RegKeys = RootKey.OpenSubKey(strPath, True)

        If (RegKeys Is Nothing = False) Then
            strSubKeys = RegKeys.GetValueNames()
            RegKeys.Close()
            RegKeys = Nothing
        Else
            GoTo RO
        End If

        For lngCount = 0 To strSubKeys.GetUpperBound(0)
            StartItem = startList.Items.Add(strSubKeys(lngCount))
            StartItem.Checked = True
            StartSubItem = New ListViewItem.ListViewSubItem
            StartSubItem.Text = GetSettingString(RootKey, strPath, strSubKeys(lngCount), False)
            StartItem.SubItems.Add(StartSubItem)
            StartItem.SubItems.Add("software\Microsoft\Windows\CurrentVersion\RunOnce")
            StartItem.SubItems.Add("HKEY_CURRENT_USER\")

        Next

RO:


        Call GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunOnceEx\", RootKey, strPath)
        RegKeys = RootKey.OpenSubKey(strPath, True)

        If (RegKeys Is Nothing = False) Then
            strSubKeys = RegKeys.GetValueNames()
            RegKeys.Close()
            RegKeys = Nothing
        Else
            GoTo RX
        End If

        For lngCount = 0 To strSubKeys.GetUpperBound(0)
            StartItem = startList.Items.Add(strSubKeys(lngCount))
            StartItem.Checked = True
            StartSubItem = New ListViewItem.ListViewSubItem
            StartSubItem.Text = GetSettingString(RootKey, strPath, strSubKeys(lngCount), False)
            StartItem.SubItems.Add(StartSubItem)
            StartItem.SubItems.Add("software\Microsoft\Windows\CurrentVersion\RunOnceEx")
            StartItem.SubItems.Add("HKEY_CURRENT_USER\")

        Next

RX:


        Call GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunServices\", RootKey, strPath)
        RegKeys = RootKey.OpenSubKey(strPath, True)

        If (RegKeys Is Nothing = False) Then
            strSubKeys2 = RegKeys.GetValueNames()
            RegKeys.Close()
            RegKeys = Nothing
        Else
            GoTo RS
        End If

        For lngCount = 0 To strSubKeys2.GetUpperBound(0)
            StartItem = startList.Items.Add(strSubKeys2(lngCount), lngCount)
            StartItem.Checked = True
            StartSubItem = New ListViewItem.ListViewSubItem
            StartSubItem.Text = GetSettingString(RootKey, strPath, strSubKeys2(lngCount), False)
            StartItem.SubItems.Add(StartSubItem)
            StartItem.SubItems.Add("software\Microsoft\Windows\CurrentVersion\RunServices")
            StartItem.SubItems.Add("HKEY_CURRENT_USER\")

        Next
RS:

    End Function
    ''' <summary>
    ''' Scans the per-user and all-users Startup folders, adding their files as checked rows, then
    ''' their Disabled subfolders, adding those files as unchecked rows. Column 2 is always "Start
    ''' menu", which is the marker that routes Disable, ReEnable and delete to the file-moving code.
    ''' Column 3 holds the user name for per-user rows and the folder path for all-users rows;
    ''' ReEnFolder tells the two apart by that text.
    ''' </summary>
    Private Function GetStartup() As Integer
        'Finding files
        Dim tmpFiles(100) As String
        Dim UserName As String
        Dim Listing As ListViewItem
        Dim i As Integer
        Dim lIndex As Integer

        Dim tmpFiles2() As String
        Dim tmpFiles3() As String
        Dim lIndex2 As Integer

        Dim UserName2, UserName3 As String
        Dim z As Integer

        UserName = Environment.UserName

        startList.Visible = True

        ' FindFiles fills slots from index 0 and leaves the rest empty, so the loops below stop at
        ' the first empty slot. With 101 slots, a 102nd name raises an error that FindFiles
        ' swallows, and only the first 101 files are listed.
        Call FindFiles("*", Environment.GetFolderPath(Environment.SpecialFolder.Startup), tmpFiles)
        For z = 0 To tmpFiles.Length - 1
            If tmpFiles(z) = "" Then Exit For
            Listing = startList.Items.Add(tmpFiles(z))
            Listing.SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & tmpFiles(z))
            Listing.SubItems.Add("Start menu")
            Listing.SubItems.Add(UserName)
            Listing.Checked = True
        Next
        UserName2 = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)
        ' ReDim gives fresh empty slots, so names left over from the per-user scan are not listed
        ' again as all-users files.
        ReDim tmpFiles(100)
        Call FindFiles("*", UserName2, tmpFiles)
        For i = 0 To tmpFiles.Length - 1
            If tmpFiles(i) = "" Then Exit For
            Listing = startList.Items.Add(tmpFiles(i))
            Listing.SubItems.Add(UserName2 & "\" & tmpFiles(i))
            Listing.SubItems.Add("Start menu")
            Listing.SubItems.Add(UserName2)
            Listing.Checked = True
        Next

        ReDim tmpFiles2(100)
        ReDim tmpFiles3(100)

        ' DisableFolder moves files into this same "\Disabled" subfolder, so they reappear here
        ' unchecked.
        Call FindFiles("*", Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Disabled", tmpFiles2)
        For lIndex = 0 To tmpFiles2.Length - 1
            If tmpFiles2(lIndex) = "" Then Exit For
            Listing = startList.Items.Add(tmpFiles2(lIndex))
            Listing.SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Disabled\" & tmpFiles2(lIndex))
            Listing.SubItems.Add("Start menu")
            Listing.SubItems.Add(UserName)
            Listing.Checked = False
        Next

        UserName3 = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)
        Call FindFiles("*", UserName3 & "\Disabled\", tmpFiles3)
        For lIndex2 = 0 To tmpFiles3.Length - 1
            If tmpFiles3(lIndex2) = "" Then Exit For
            Listing = startList.Items.Add(tmpFiles3(lIndex2))
            Listing.SubItems.Add(UserName3 & "\Disabled\" & tmpFiles3(lIndex2))
            Listing.SubItems.Add("Start menu")
            Listing.SubItems.Add(UserName3)
            Listing.Checked = False
        Next

    End Function
    ''' <summary>
    ''' Changes the process's current drive and directory to FilePath, then collects file names
    ''' matching Ext with the Dir loop. Any error, such as a missing folder or a full array, jumps
    ''' to NoFind and keeps the names found so far.
    ''' </summary>
    Sub FindFiles(ByVal Ext As String, ByVal FilePath As String, ByRef FileNames() As String)
        Dim SearchName As String
        Dim X As Integer
        FilePath = Trim(FilePath)


        On Error GoTo NoFind
        ' Passes the first three characters, for example "C:\" from "C:\Users\x\Startup", so the
        ' drive switches before ChDir runs.
        ChDrive(Mid(FilePath, 1, 3))
        ChDir(FilePath)

        SearchName = Dir(Ext, FileAttribute.Normal)

        Do While (SearchName <> "")
            FileNames(X) = SearchName
            X = X + 1
            ' Dir with no argument continues the last search and returns "" when there are no more
            ' matches, which ends the loop.
            SearchName = Dir()
        Loop

NoFind:

    End Sub

    ''' <summary>
    ''' Clears the list and its images, then appends rows from the four sources in a fixed order:
    ''' local machine keys, current user keys, Startup folders, then stored disabled entries. Row
    ''' indices depend on this order. Afterwards it attaches an icon to every row.
    ''' </summary>
    Public Sub RefreshAll()
        startList.Items.Clear()
        ImageList2.Images.Clear()
        startList.Update()
        Loading = True

        Call GetLM()
        Call GetCU()
        Call GetStartup()
        Call GetDisabled("Software\Startup Defender")

        Dim winIcon As Drawing.Icon = System.Drawing.SystemIcons.WinLogo
        Dim ii As New ExtractIcons
        Dim strip As String
        Dim liTmp As ListViewItem

        ' If extracting an icon fails for one row, that row keeps no icon and the loop goes on to
        ' the rest.
        On Error Resume Next
        With startList
            .BeginUpdate()
            .SmallImageList = ImageList2
            For Each liTmp In .Items()
                ' For registry rows, column 1 is a command line, and Stripper cuts out the .exe
                ' path. For text with no ".exe", Stripper returns Nothing, File.Exists is False,
                ' and the fallback icon is used.
                strip = Stripper(liTmp.SubItems(1).Text, (liTmp.SubItems(1).Text))
                If File.Exists(strip) = False Then strip = Application.StartupPath & "\Uninstall.ico"
                liTmp.ImageIndex = ii.Extract(ImageList2, strip)
            Next

            .EndUpdate()
        End With
        ' Resized after all rows and icons are in, so the column widths fit the final content.
        startList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        startList.Update()
        Loading = False
    End Sub

    ''' <summary>
    ''' Recursively walks the store key under HKEY_CURRENT_USER and lists the values of each leaf
    ''' key as unchecked rows. Column 2 gets the full store-relative key path, which the delete
    ''' handler and RemoveDisabled reopen under HKEY_CURRENT_USER. ReEnable cuts a prefix from it to
    ''' recover the original key path.
    ''' </summary>
    Private Function GetDisabled(ByVal KeyPath As String) As Integer
        Dim DisList As System.Windows.Forms.ListViewItem
        Dim DisSubItem As ListViewItem.ListViewSubItem
        Dim RegKeys As RegistryKey
        Dim strSubKeys() As String
        Dim i, j As Integer
        Dim SavePath As String
        Dim StoreKey As RegistryKey
        Dim strPath As String

        strPath = "Software\Startup Defender"
        ' CreateSubKey makes sure the store root exists, so the first OpenSubKey below finds it
        ' even before anything has been disabled.
        StoreKey = Registry.CurrentUser.CreateSubKey("Software\Startup Defender")


        RegKeys = Registry.CurrentUser.OpenSubKey(KeyPath, True)

        Dim SubKeyNames As String() = RegKeys.GetSubKeyNames()
        ' The loop runs up to Length inclusive, and the guard turns the final pass into a no-op.
        For j = 0 To SubKeyNames.Length
            If j < SubKeyNames.Length Then
                Dim sName As String = SubKeyNames(j)
                GetDisabled(KeyPath & "\" & sName)
            End If
        Next

        ' Only keys without subkeys are listed, so values sitting on an intermediate store key
        ' never appear.
        If RegKeys.SubKeyCount = 0 Then
            RegKeys = Registry.CurrentUser.OpenSubKey(KeyPath, True)

            If (RegKeys Is Nothing = False) Then
                strSubKeys = RegKeys.GetValueNames()
                RegKeys.Close()
                RegKeys = Nothing
            Else
                GoTo NoKeys
            End If

            ' i is 0 when the limit is evaluated, so an empty leaf key gives an upper bound of -1
            ' and no rows.
            For i = 0 To strSubKeys.GetUpperBound(i)
                DisList = startList.Items.Add(strSubKeys(i), i)
                DisSubItem = New ListViewItem.ListViewSubItem
                DisSubItem.Text = GetSettingString(Registry.CurrentUser, KeyPath, strSubKeys(i), False)
                DisList.SubItems.Add(DisSubItem)
                DisList.SubItems.Add(KeyPath)

                ' KeyPath contains the original hive name as a path segment, e.g. "Software\Startup
                ' Defender\HKEY_CURRENT_USER\software\...".
                If InStr(KeyPath, "CURRENT") Then
                    SavePath = "HKEY_CURRENT_USER\"
                ElseIf InStr(KeyPath, "LOCAL_MACHINE") <> 0 Then
                    SavePath = "HKEY_LOCAL_MACHINE\"
                ElseIf InStr(KeyPath, "HKEY_USER") <> 0 Then
                    SavePath = "HKEY_USER\"
                End If
                DisList.SubItems.Add(SavePath)
            Next
        End If


NoKeys:

    End Function

    ''' <summary>
    ''' Restores a disabled entry to its source. Start menu rows are moved back by ReEnFolder. For
    ''' registry rows, the hive comes from column 3, and a fixed-length prefix, whose length differs
    ''' per hive, is cut from the store path in column 2 to leave the original key path. The value
    ''' is then written there as REG_SZ. ItemCheck calls this before RemoveDisabled; if this write
    ''' throws, the stored copy is never deleted.
    ''' </summary>
    Public Function ReEnable(ByVal SelectIndex As Integer)
        Dim ReEnLocation As String
        Dim RootKey As RegistryKey
        If startList.Items(SelectIndex).SubItems(2).Text = "Start menu" Then
            Call ReEnFolder(SelectIndex)
        Else
            ReEnLocation = startList.Items(SelectIndex).SubItems(3).Text


            If InStr(ReEnLocation, "CURRENT") Then
                strPath = startList.Items(SelectIndex).SubItems(2).Text.Substring(44, Len(startList.Items(SelectIndex).SubItems(2).Text) - 44)
                RootKey = Registry.CurrentUser
            ElseIf InStr(ReEnLocation, "MACHINE") Then
                strPath = startList.Items(SelectIndex).SubItems(2).Text.Substring(45, Len(startList.Items(SelectIndex).SubItems(2).Text) - 45)
                RootKey = Registry.LocalMachine
            ElseIf InStr(ReEnLocation, "HKEY_USER") Then
                strPath = startList.Items(SelectIndex).SubItems(2).Text.Substring(36, Len(startList.Items(SelectIndex).SubItems(2).Text) - 36)
                RootKey = Registry.Users
            End If

            Dim NewEntryName As String
            Dim NewEntryValue As String
            NewEntryName = startList.Items(SelectIndex).SubItems(0).Text
            NewEntryValue = startList.Items(SelectIndex).SubItems(1).Text
            SaveSettingString(RootKey, strPath, NewEntryName, NewEntryValue, ModReg.SaveStringType.REG_SZ)

        End If

    End Function

    ''' <summary>
    ''' Deletes a disabled entry's value from its store key, which column 2 names relative to
    ''' HKEY_CURRENT_USER. Start menu rows have no stored value and return at once.
    ''' </summary>
    Public Function RemoveDisabled(ByVal SelectIndex As Integer)
        Dim DisSubKey As String
        Dim KeyY As RegistryKey
        If startList.Items(SelectIndex).SubItems(2).Text = "Start menu" Then Exit Function

        DisSubKey = startList.Items(SelectIndex).SubItems(2).Text
        KeyY = Registry.CurrentUser
        Dim RegKeys = KeyY.OpenSubKey(DisSubKey, True)
        RegKeys.DeleteValue(startList.Items(SelectIndex).SubItems(0).Text)
        RegKeys.Close()
    End Function

    ''' <summary>
    ''' Uses the same path derivation and write as ReEnable, but has no Start menu branch; Start
    ''' menu rows do nothing.
    ''' </summary>
    Public Function RemoveEnabled(ByVal SelectIndex As Integer)
        Dim ReEnLocation As String
        Dim RootKey As RegistryKey
        If startList.Items(SelectIndex).SubItems(2).Text = "Start menu" Then
        Else
            ReEnLocation = startList.Items(SelectIndex).SubItems(3).Text

            If InStr(ReEnLocation, "CURRENT") Then
                strPath = startList.Items(SelectIndex).SubItems(2).Text.Substring(44, Len(startList.Items(SelectIndex).SubItems(2).Text) - 44)
                RootKey = Registry.CurrentUser
            ElseIf InStr(ReEnLocation, "MACHINE") Then
                strPath = startList.Items(SelectIndex).SubItems(2).Text.Substring(45, Len(startList.Items(SelectIndex).SubItems(2).Text) - 45)
                RootKey = Registry.LocalMachine
            ElseIf InStr(ReEnLocation, "HKEY_USER") Then
                strPath = startList.Items(SelectIndex).SubItems(2).Text.Substring(36, Len(startList.Items(SelectIndex).SubItems(2).Text) - 36)
                RootKey = Registry.Users
            End If

            Dim NewEntryName As String
            Dim NewEntryValue As String
            NewEntryName = startList.Items(SelectIndex).SubItems(0).Text
            NewEntryValue = startList.Items(SelectIndex).SubItems(1).Text


            SaveSettingString(RootKey, strPath, NewEntryName, NewEntryValue, ModReg.SaveStringType.REG_SZ)

        End If

    End Function

    ''' <summary>
    ''' Start menu rows go to DisableFolder. For registry rows, column 3 selects the hive. A column
    ''' 2 that already contains the store key name marks a row read from the store, and its value is
    ''' only deleted from there. Any other row is deleted from its source key and copied into the
    ''' store. For example, column 3 "HKEY_LOCAL_MACHINE\" with column 2
    ''' "SOFTWARE\Microsoft\Windows\CurrentVersion\Run" is saved at the store path &amp;
    ''' "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run". GetDisabled later finds
    ''' that key as a leaf.
    ''' </summary>
    Public Function Disable(ByVal SelectIndex As Integer)
        Dim Path1 As String
        Dim RootKey As RegistryKey
        Dim MeKey As RegistryKey
        With Me.startList
            If .Items(SelectIndex).SubItems(2).Text = "Start menu" Then
                Call DisableFolder(SelectIndex)
                Exit Function
            End If

            Path1 = .Items(SelectIndex).SubItems(3).Text
            If InStr(Path1, "LOCAL_MACHINE") <> 0 Then
                RootKey = Registry.LocalMachine
                If InStr(.Items(SelectIndex).SubItems(2).Text, "Startup Defender") <> 0 Then
                    RootKey = Registry.CurrentUser
                    MeKey = RootKey.OpenSubKey(.Items(SelectIndex).SubItems(2).Text, True)

                    If (MeKey Is Nothing = False) Then
                        MeKey.DeleteValue(.Items(SelectIndex).SubItems(0).Text)
                        MeKey.Close()
                        MeKey = Nothing
                    Else
                        GoTo DController2
                    End If
DController2:

                Else
                    Dim KeyX As RegistryKey = RootKey.OpenSubKey(.Items(SelectIndex).SubItems(2).Text, True)

                    If KeyX Is Nothing = False Then
                        KeyX.DeleteValue(.Items(SelectIndex).SubItems(0).Text)
                        KeyX.Close()
                    Else
                        GoTo DController
                    End If
DController:

                    ' Registry.SetValue creates any missing keys along the full path, so nested
                    ' store keys need no separate creation step.
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Startup Defender\" & Path1 & .Items(SelectIndex).SubItems(2).Text, .Items(SelectIndex).SubItems(0).Text, .Items(SelectIndex).SubItems(1).Text)
                End If
            End If

            ' This is a separate If, not an ElseIf. A hive text like "HKEY_LOCAL_MACHINE\"
            ' contains no "USER", so for the hive names written in this code only one of the two
            ' blocks runs.
            If InStr(Path1, "USER") <> 0 Then
                If InStr(Path1, "CURRENT") Then
                    RootKey = Registry.CurrentUser
                Else
                    RootKey = Registry.Users
                End If
                If InStr(.Items(SelectIndex).SubItems(2).Text, "Startup Defender") <> 0 Then
                    RootKey = Registry.CurrentUser
                    MeKey = RootKey.OpenSubKey(.Items(SelectIndex).SubItems(2).Text, True)
                    If (MeKey Is Nothing = False) Then
                        MeKey.DeleteValue(.Items(SelectIndex).SubItems(0).Text)
                        MeKey.Close()
                        MeKey = Nothing
                    Else
                        GoTo DController3
                    End If
DController3:
                Else
                    Dim KeyX As RegistryKey = RootKey.OpenSubKey(.Items(SelectIndex).SubItems(2).Text, True)
                    If KeyX Is Nothing = False Then
                        KeyX.DeleteValue(.Items(SelectIndex).SubItems(0).Text)
                        KeyX.Close()
                    End If
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Startup Defender\" & Path1 & .Items(SelectIndex).SubItems(2).Text, .Items(SelectIndex).SubItems(0).Text, .Items(SelectIndex).SubItems(1).Text)
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' ItemCheck calls this before the Checked property changes. A row still checked is being
    ''' disabled and moves into the Disabled subfolder, which is then marked hidden; an unchecked
    ''' row moves back to the Startup folder. A column 1 path containing the user name is treated as
    ''' per-user, and any other path as all-users. The list is rebuilt afterwards.
    ''' </summary>
    Public Function DisableFolder(ByVal SelectIndex As Integer)
        Dim UserName2 As String
        Dim UserName As String

        UserName = Environment.UserName
        UserName2 = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)

        If startList.Items(SelectIndex).Checked = False Then
            If InStr(startList.Items(SelectIndex).SubItems(1).Text, UserName) Then
                My.Computer.FileSystem.MoveFile(startList.Items(SelectIndex).SubItems(1).Text, Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & startList.Items(SelectIndex).Text)
            Else
                My.Computer.FileSystem.MoveFile(startList.Items(SelectIndex).SubItems(1).Text, UserName2 & "\" & startList.Items(SelectIndex).Text)
            End If
        Else
            If InStr(startList.Items(SelectIndex).SubItems(1).Text, UserName) Then
                My.Computer.FileSystem.MoveFile(startList.Items(SelectIndex).SubItems(1).Text, Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Disabled\" & startList.Items(SelectIndex).Text)
                IO.File.SetAttributes(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Disabled\", IO.FileAttributes.Hidden)
            Else
                My.Computer.FileSystem.MoveFile(startList.Items(SelectIndex).SubItems(1).Text, UserName2 & "\Disabled\" & startList.Items(SelectIndex).Text)
                IO.File.SetAttributes(UserName2 & "\Disabled\", IO.FileAttributes.Hidden)
            End If
        End If
        Call RefreshAll()

    End Function

    ''' <summary>
    ''' Column 3 holds the user name for per-user rows and the folder path for all-users rows. A
    ''' match on the user name sends the file back to the per-user Startup folder, and anything else
    ''' goes to the all-users folder.
    ''' </summary>
    Public Function ReEnFolder(ByVal SelectIndex)
        Dim UserName2 As String
        Dim UserName As String

        UserName = Environment.UserName
        UserName2 = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)

        If InStr(startList.Items(SelectIndex).SubItems(3).Text, UserName) Then
            My.Computer.FileSystem.MoveFile(startList.Items(SelectIndex).SubItems(1).Text, Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & startList.Items(SelectIndex).Text)
        Else
            My.Computer.FileSystem.MoveFile(startList.Items(SelectIndex).SubItems(1).Text, UserName2 & "\" & startList.Items(SelectIndex).Text)
        End If

    End Function


    Private Sub DeleteEntryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteEntryToolStripMenuItem.Click
        Dim DeleteLocation As String
        Dim RemoveKey As RegistryKey
        Dim WeCanDelete As RegistryKey
        ' SelIndex keeps the last selection after the list is deselected or made shorter, so this
        ' guards against acting on a stale row.
        If SelIndex >= startList.Items.Count OrElse Not startList.Items(SelIndex).Selected Then
            MsgBox("An entry has not been selected. Click on the item you want to delete first.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If MsgBox("Are you sure you want to remove  -->'" & startList.Items(SelIndex).SubItems(0).Text & "'<--  from the startup list ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub


        ' File rows are removed by deleting the file itself rather than a registry value.
        If startList.Items(SelIndex).SubItems(2).Text = "Start menu" Then
            Call DeleteFolder(SelIndex)
            Exit Sub
        End If

        DeleteLocation = startList.Items(SelIndex).SubItems(3).Text

        ' Unchecked rows live in the store key, whose column 2 path is relative to
        ' HKEY_CURRENT_USER, so the source hive in column 3 is ignored for them.
        If startList.Items(SelIndex).Checked = False Then
            RemoveKey = Registry.CurrentUser
        Else
            If InStr(DeleteLocation, "CURRENT") Then
                RemoveKey = Registry.CurrentUser
            ElseIf InStr(DeleteLocation, "MACHINE") Then
                RemoveKey = Registry.LocalMachine
            ElseIf InStr(DeleteLocation, "HKEY_USER") Then
                RemoveKey = Registry.Users
            End If
        End If

        WeCanDelete = RemoveKey.OpenSubKey(startList.Items(SelIndex).SubItems(2).Text, True)

        If (WeCanDelete Is Nothing = False) Then
            WeCanDelete.DeleteValue(startList.Items(SelIndex).SubItems(0).Text)
            WeCanDelete.Close()
            WeCanDelete = Nothing
            ' The row is removed only after the value is gone. The list is not rebuilt here, so
            ' later rows shift up one index.
            startList.Items(SelIndex).Remove()
        Else
            MsgBox("Error, unable to remove registry entry", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the file named in column 1, then rebuilds the list.
    ''' </summary>
    Public Function DeleteFolder(ByVal SelInd As Integer)
        My.Computer.FileSystem.DeleteFile(startList.Items(SelInd).SubItems(1).Text)
        Call RefreshAll()
    End Function

    ''' <summary>
    ''' ItemCheck fires before Checked changes, so Checked = False here means the user is checking
    ''' the row. That re-enables it: the value is written back, then the stored copy is deleted.
    ''' Otherwise the row is being unchecked and is disabled.
    ''' </summary>
    Private Sub startList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles startList.ItemCheck
        If Not Loading And MouseClicked Then
            If startList.Items(e.Index).Checked = False Then
                Call ReEnable(e.Index)
                Call RemoveDisabled(e.Index)
            Else
                Call Disable(e.Index)
            End If
            ' The list is rebuilt once the check change has landed, so the row shows where the entry
            ' now lives; row indices may change.
            BeginInvoke(New MethodInvoker(AddressOf RefreshAll))
        End If
        ' Cleared on every call, so check changes made from code are ignored until the next
        ' MouseUp.
        MouseClicked = False
    End Sub

    Private Sub startList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles startList.MouseDown
    End Sub

    Private Sub startList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles startList.MouseUp
        MouseClicked = True
    End Sub

    Private Sub startList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles startList.SelectedIndexChanged
        On Error Resume Next
        ' The event also fires when the selection is cleared; exiting keeps the previous SelIndex.
        If Me.startList.SelectedIndices.Count <= 0 Then Exit Sub
        Dim x = Me.startList.SelectedIndices.Item(0)
        If x >= 0 Then
            SelIndex = x
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Call RefreshAll()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Only the range is checked, so the last selected row is searched for even after it has
        ' been deselected.
        If SelIndex < startList.Items.Count Then Call GoogleIt(startList.Items(SelIndex).SubItems(0).Text)
    End Sub

    Function GoogleIt(ByVal GWhat As String)
        ' EscapeDataString percent-encodes the entry name for the query string, and If maps
        ' Nothing to an empty query.
        Process.Start("http://www.google.com.au/search?q=" & Uri.EscapeDataString(If(GWhat, "")))
    End Function

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim lngRetVal As Integer
        On Error GoTo NoRun
        If Trim(startList.Items(SelIndex).Text) = "" Then Exit Sub
        ' Column 1 is run as a command line. Any failure, including a SelIndex past the end, jumps
        ' to NoRun and is ignored.
        lngRetVal = Shell(startList.Items(SelIndex).SubItems(1).Text, AppWinStyle.NormalFocus)
NoRun:

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Cuts the executable path out of a command line. For "C:\App\a.exe" /min in quotes, p = 19
    ''' and InExe = 10, so MathLen = 9 and MathLen2 = 6. The first 13 characters include the leading
    ''' quote; ":" is then at position 3, so the quote is removed, giving C:\App\a.exe. When ".exe"
    ''' ends the text (MathLen = 3), sFile is returned unchanged. Text without ".exe" returns
    ''' Nothing.
    ''' </summary>
    Public Function Stripper(ByVal FilePath As String, ByVal sFile As String) As String
        Dim p As Object
        Dim InExe, InIco As Object
        Dim MathLen As Object
        Dim MathLen2 As Object
        p = Len(FilePath) 'FilePath.Length
        InIco = InStr(LCase(FilePath), ".ico")
        InExe = InStr(LCase(FilePath), ".exe")

        If InExe Then
            MathLen = p - InExe
            If MathLen = 3 Then
                Stripper = sFile
            Else
                MathLen2 = MathLen - 3
                Stripper = FilePath.Substring(0, p - MathLen2)
                ' Unquoted paths have ":" at position 2 and keep their first character, so
                ' C:\a.exe /x gives C:\a.exe.
                If InStr(Stripper, ":") <> 2 Then
                    Stripper = Stripper.Remove(0, 1)  'remove leading "
                End If
            End If
        End If

    End Function

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Shares the delete menu item's handler, including its selection guard and confirmation
        ' prompt.
        DeleteEntryToolStripMenuItem.PerformClick()
    End Sub
End Class
