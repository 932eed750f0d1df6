' Lists, disables, re-enables and deletes startup entries shown in startList, where column 0 is
' the entry name, 1 the command or file path, 2 the registry key path or "Start menu", and 3 the
' root prefix such as "HKEY_LOCAL_MACHINE\". Disabling a registry entry deletes the value from its
' key and writes a copy under HKCU\Software\Startup Defender\<root prefix><original key path>.
' GetDisabled reads that mirror tree back into the list, and ReEnable recovers the original path
' by cutting a fixed-length prefix. Start-menu entries are files moved into and out of a hidden
' Disabled subfolder of the startup folder. Check-box clicks drive these calls only when Loading
' is False and MouseClicked is True, and SelIndex2 keeps the last selected row for the delete,
' search and run buttons.
Imports System.IO

Imports Cleanse.Forms.AutoCleaner
Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.Diagnostics.FileVersionInfo
Imports System.Windows.Forms.ListView
Imports System.Net.Sockets
Imports System.Drawing.Graphics
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.DirectoryServices
Imports Telerik.WinControls.UI
Imports System.Diagnostics.Stopwatch
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Cuts a command line back to the executable path ending in ".exe", dropping anything after
    ''' the extension and one leading character when the drive colon is not at position 2. When the
    ''' path already ends in ".exe", sFile is returned in its place.
    ''' </summary>
    Public Function StripIt(ByVal FilePath As String, ByVal sFile As String) As String
        'removes unwanted parts from the strings

        Dim newFIL, cut, num As Object
        Dim checkIt As Boolean
        Dim newCap As String
        Dim length As Object = Len(FilePath)
        ' InStr is 1-based and returns 0 when ".exe" is absent, so converting the result to
        ' Boolean gives True only when it was found.
        num = InStr(LCase(FilePath), ".exe")
        checkIt = num

        If checkIt = True Then
            newFIL = length - num
            ' Example: for "C:\a.exe" the length is 8 and ".exe" starts at 5, so 8 - 5 = 3 means
            ' nothing follows the extension.
            If newFIL = 3 Then
                newCap = sFile
            Else
                ' Example: for """C:\a.exe"" /s" the length is 13 and ".exe" starts at 6, so
                ' newFIL is 7, cut is 4, and Substring(0, 9) keeps """C:\a.exe".
                cut = newFIL - 3
                newCap = FilePath.Substring(0, length - cut)
                ' A path such as "C:\..." has its colon at position 2, so any other position is
                ' taken to mean one leading character (the quote in the example above) that
                ' Remove(0, 1) drops.
                checkIt = InStr(newCap, ":") = 2
                If checkIt = False Then
                    newCap = newCap.Remove(0, 1)
                End If

            End If


        End If
        ' When ".exe" was not found, newCap is never assigned and Nothing is returned.
        Return newCap


    End Function


    ''' <summary>
    ''' Walks the private area recursively; only keys with no subkeys are read for values, so KeyPath
    ''' must be a path under HKCU.
    ''' </summary>
    Private Function GetDisabled(ByVal KeyPath As String) As Integer

        Dim key As RegistryKey
        strPath = "Software\Startup Defender"
        Dim item As ListViewItem
        Dim lvsi As ListViewItem.ListViewSubItem
        Dim DisabledKey As RegistryKey
        Dim RootPrefix As String
        'this is where we store our disabled items
        key = Registry.CurrentUser.CreateSubKey("Software\Startup Defender")
        ' KeyPath is opened writable under HKCU, and the method calls itself for each subkey, so
        ' the whole mirror tree below the starting path is visited depth-first.
        DisabledKey = Registry.CurrentUser.OpenSubKey(KeyPath, True)
        For Each k As String In DisabledKey.GetSubKeyNames

            'read subkeys
            GetDisabled(KeyPath & "\" & k)

        Next

        ' Values are listed only for keys that have no subkeys, because Disable writes each backup
        ' into the deepest key of its mirrored path.
        If DisabledKey.SubKeyCount = 0 Then
            Dim names() As String
            Dim index As Object
            DisabledKey = Registry.CurrentUser.OpenSubKey(KeyPath, True)
            If Not DisabledKey Is Nothing Then
                names = DisabledKey.GetValueNames
                DisabledKey.Close()
            Else
                Exit Function
            End If


            ' Each value becomes one row: the name, then the value data, the mirror key path in
            ' column 2, and the root prefix in column 3. The loop index also serves as the image
            ' index.
            For index = 0 To names.GetUpperBound(index)
                'sets the sub items
                item = startList.Items.Add(names(index), index)
                lvsi = New ListViewItem.ListViewSubItem
                lvsi.Text = ModReg.GetSettingString(Registry.CurrentUser, KeyPath, names(index), False)
                item.SubItems.Add(lvsi)
                item.SubItems.Add(KeyPath)
                ' The root is judged from the mirror path itself, which contains the original root
                ' name after "Startup Defender\". HKEY_USER entries share group 1 with
                ' local-machine entries.
                If InStr(KeyPath, "HKEY_CURRENT_USER", CompareMethod.Text) Then
                    RootPrefix = "HKEY_CURRENT_USER\"
                    item.Group = startList.Groups.Item(0)
                ElseIf InStr(KeyPath, "LOCAL_MACHINE", CompareMethod.Text) Then
                    RootPrefix = "HKEY_LOCAL_MACHINE\"
                    item.Group = startList.Groups.Item(1)

                ElseIf InStr(KeyPath, "HKEY_USER", CompareMethod.Text) Then
                    RootPrefix = "HKEY_USER\"
                    item.Group = startList.Groups.Item(1)


                End If
                item.SubItems.Add(RootPrefix) 'add the table path



            Next

        End If

    End Function

    ''' <summary>
    ''' Writes a disabled entry back to its original key as a REG_SZ value. Start-menu rows are
    ''' passed to ReEnFolder instead. The backup copy is left in place; the check handlers call
    ''' RemoveDisabled afterwards to delete it.
    ''' </summary>
    Public Function ReEnable(ByVal SelectIndex As Integer)
        'adds disabled item back to startup list

        Dim cap As String
        Dim checkIt As Boolean
        Dim OriginalRoot As RegistryKey
        If startList.Items.Item(SelectIndex).SubItems(2).Text = "Start menu" Then
            ReEnFolder(SelectIndex)
            Exit Function
        End If
        cap = startList.Items.Item(SelectIndex).SubItems(3).Text
        'Retrieve Keys And Values

        checkIt = InStr(cap, "CURRENT")
        If checkIt Then
            ' Column 2 holds "Software\Startup Defender\" (26 characters) plus the root prefix.
            ' With "HKEY_CURRENT_USER\" (18 characters), the first 44 characters are skipped to
            ' leave the original key path.
            strPath2 = startList.Items.Item(SelectIndex).SubItems(2).Text.Substring(44, Len(startList.Items.Item(SelectIndex).SubItems(2).Text) - 44)
            OriginalRoot = Registry.CurrentUser
        Else
            checkIt = InStr(cap, "MACHINE")
            If checkIt Then
                ' "HKEY_LOCAL_MACHINE\" is 19 characters, so 26 + 19 = 45 characters come before
                ' the original path.
                strPath2 = startList.Items.Item(SelectIndex).SubItems(2).Text.Substring(45, Len(startList.Items.Item(SelectIndex).SubItems(2).Text) - 45)
                OriginalRoot = Registry.LocalMachine
            Else
                checkIt = InStr(cap, "HKEY_USER")
                If checkIt Then
                    ' "HKEY_USER\" is 10 characters, so 26 + 10 = 36.
                    strPath2 = startList.Items.Item(SelectIndex).SubItems(2).Text.Substring(36, Len(startList.Items.Item(SelectIndex).SubItems(2).Text) - 36)
                    OriginalRoot = Registry.Users
                End If
            End If
        End If
        Dim name = startList.Items.Item(SelectIndex).SubItems(0).Text
        Dim val = startList.Items.Item(SelectIndex).SubItems(1).Text
        ' strPath2 is a form-level field, so the path recovered above stays set after this call
        ' returns.
        ModReg.SaveSettingString(OriginalRoot, strPath2, name, val, ModReg.SaveStringType.REG_SZ)

    End Function

    ''' <summary>
    ''' Deletes the backup value from the mirror key under HKCU named in column 2. Start-menu rows
    ''' are skipped because their backup is the moved file itself.
    ''' </summary>
    Public Function RemoveDisabled(ByVal SelectIndex As Integer)
        'removes disabled items from that root or table
        Dim theString = startList.Items.Item(SelectIndex).SubItems(2).Text
        If theString = "Start menu" Then
            Exit Function

        End If
        Dim DisabledKey As RegistryKey
        DisabledKey = Registry.CurrentUser.OpenSubKey(theString, True)

        'delete the received value from the disabled list entry  of registry table
        DisabledKey.DeleteValue(startList.Items.Item(SelectIndex).SubItems(0).Text)
        DisabledKey.Close()

    End Function

    ''' <summary>
    ''' Computes the original root and key path exactly as ReEnable does and writes the value there.
    ''' Start-menu rows are left untouched.
    ''' </summary>
    Public Function RemoveEnabled(ByVal SelectIndex As Integer)
        'places a backup in the disabled section
        Dim cap As String
        Dim checkIt As Boolean


        If startList.Items.Item(SelectIndex).SubItems(2).Text = "Start menu" Then
            Exit Function

        End If
        cap = startList.Items.Item(SelectIndex).SubItems(3).Text


        Dim OriginalRoot As RegistryKey
        checkIt = InStr(cap, "CURRENT")
        If checkIt Then

            strPath2 = startList.Items.Item(SelectIndex).SubItems(2).Text.Substring(44, Len(startList.Items.Item(SelectIndex).SubItems(2).Text) - 44)
            OriginalRoot = Registry.CurrentUser
        Else
            checkIt = InStr(cap, "MACHINE")
            If checkIt Then
                strPath2 = startList.Items.Item(SelectIndex).SubItems(2).Text.Substring(45, Len(startList.Items.Item(SelectIndex).SubItems(2).Text) - 45)
                OriginalRoot = Registry.LocalMachine
            Else
                checkIt = InStr(cap, "HKEY_USER")
                If checkIt Then
                    strPath2 = startList.Items.Item(SelectIndex).SubItems(2).Text.Substring(36, Len(startList.Items.Item(SelectIndex).SubItems(2).Text) - 36)
                    OriginalRoot = Registry.Users
                End If
            End If
        End If
        Dim name = startList.Items.Item(SelectIndex).SubItems(0).Text
        Dim val = startList.Items.Item(SelectIndex).SubItems(1).Text

        ModReg.SaveSettingString(OriginalRoot, strPath2, name, val, ModReg.SaveStringType.REG_SZ)
    End Function

    ''' <summary>
    ''' Moves a live registry entry into the mirror tree. Start-menu rows go to DisableFolder
    ''' instead. When column 2 already points inside "Startup Defender", the entry is a disabled
    ''' copy, and only that copy is deleted.
    ''' </summary>
    Public Function Disable(ByVal SelectIndex As Integer)
        'this function is used to disable startup programs
        Dim key As RegistryKey
        Dim EntryKey As RegistryKey
        If startList.Items.Item(SelectIndex).SubItems(2).Text = "Start menu" Then
            DisableFolder(SelectIndex)
            Exit Function
        End If

        Dim capt As String = startList.Items.Item(SelectIndex).SubItems(3).Text
        ' For a local-machine entry, the original value is deleted first, then the backup is
        ' written. SetValue creates any missing keys along the mirror path.
        If InStr(capt, "LOCAL_MACHINE") Then


            key = Registry.LocalMachine

            If InStr(startList.Items.Item(SelectIndex).SubItems(2).Text, "Startup Defender") Then
                key = Registry.CurrentUser
                EntryKey = key.OpenSubKey(startList.Items.Item(SelectIndex).SubItems(2).Text, True)
                If Not EntryKey Is Nothing Then
                    EntryKey.DeleteValue(startList.Items.Item(SelectIndex).SubItems(0).Text)
                    EntryKey.Close()
                End If
            Else

                EntryKey = key.OpenSubKey(startList.Items.Item(SelectIndex).SubItems(2).Text, True)

                If Not EntryKey Is Nothing Then
                    EntryKey.DeleteValue(startList.Items.Item(SelectIndex).SubItems(0).Text)
                    EntryKey.Close()
                End If

                ' Example: capt "HKEY_LOCAL_MACHINE\" and path
                ' "SOFTWARE\Microsoft\Windows\CurrentVersion\Run" give the key
                ' HKEY_CURRENT_USER\Software\Startup
                ' Defender\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Startup Defender\" & capt & startList.Items.Item(SelectIndex).SubItems(2).Text, startList.Items.Item(SelectIndex).SubItems(0).Text, startList.Items.Item(SelectIndex).SubItems(1).Text)
            End If
        End If


        ' "HKEY_CURRENT_USER\" and "HKEY_USER\" both contain "USER" and "HKEY_LOCAL_MACHINE\" does
        ' not, so at most one of the two blocks runs. "CURRENT" then separates HKCU from
        ' HKEY_USERS.
        If InStr(capt, "USER") Then
            If InStr(capt, "CURRENT") Then
                key = Registry.CurrentUser

            Else
                key = Registry.Users
            End If
            If InStr(startList.Items.Item(SelectIndex).SubItems(2).Text, "Startup Defender") Then
                key = Registry.CurrentUser
                EntryKey = key.OpenSubKey(startList.Items.Item(SelectIndex).SubItems(2).Text, True)
                If Not EntryKey Is Nothing Then
                    EntryKey.DeleteValue(startList.Items.Item(SelectIndex).SubItems(0).Text)
                    EntryKey.Close()
                End If
            Else

                EntryKey = key.OpenSubKey(startList.Items.Item(SelectIndex).SubItems(2).Text, True)

                If Not EntryKey Is Nothing Then
                    EntryKey.DeleteValue(startList.Items.Item(SelectIndex).SubItems(0).Text)
                    EntryKey.Close()
                End If
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Startup Defender\" & capt & startList.Items.Item(SelectIndex).SubItems(2).Text, startList.Items.Item(SelectIndex).SubItems(0).Text, startList.Items.Item(SelectIndex).SubItems(1).Text)
            End If
        End If


    End Function

    ''' <summary>
    ''' The Checked value is the state before the click. An unchecked row is moved back into its
    ''' startup folder, and a checked row is moved into a Disabled subfolder, which is then marked
    ''' hidden. A path containing the user name selects the per-user Startup folder; any other path
    ''' selects the common one.
    ''' </summary>
    Public Function DisableFolder(ByVal SelectIndex As Integer)
        Dim name = Environment.UserName
        ' The all-users startup folder is the common one, wherever the system keeps it.
        Dim path = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)
        If startList.Items.Item(SelectIndex).Checked = False Then
            If InStr(startList.Items.Item(SelectIndex).SubItems(1).Text, name) Then
                My.Computer.FileSystem.MoveFile(startList.Items.Item(SelectIndex).SubItems(1).Text, Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & startList.Items.Item(SelectIndex).Text)
            Else
                My.Computer.FileSystem.MoveFile(startList.Items.Item(SelectIndex).SubItems(1).Text, path & "\" & startList.Items.Item(SelectIndex).Text)

            End If
        Else
            ' Only a per-user path skips the File.Exists test; for other paths a missing file
            ' produces a message, not a move.
            If InStr(startList.Items.Item(SelectIndex).SubItems(1).Text, name) Then
                My.Computer.FileSystem.MoveFile(startList.Items.Item(SelectIndex).SubItems(1).Text, Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Disabled\" & startList.Items.Item(SelectIndex).Text)
                IO.File.SetAttributes(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Disabled\", IO.FileAttributes.Hidden)
            ElseIf (File.Exists(startList.Items.Item(SelectIndex).SubItems(1).Text)) Then
                My.Computer.FileSystem.MoveFile(startList.Items.Item(SelectIndex).SubItems(1).Text, path & "\Disabled\" & startList.Items.Item(SelectIndex).Text)
                IO.File.SetAttributes(path & "\Disabled\", IO.FileAttributes.Hidden)
            Else
                MsgBox("Item " & startList.Items.Item(SelectIndex).SubItems(0).Text & " was not found and cannot be removed or disabled permanently", MsgBoxStyle.Information)
            End If


        End If

        ' The list is rebuilt after each change, because file moves change the paths shown in
        ' column 1.
        RefreshAll()
    End Function

    ''' <summary>
    ''' Moves a file from its Disabled location back into a startup folder named by the row's text.
    ''' Unlike DisableFolder, this method picks the per-user folder by looking for the user name in
    ''' column 3, not column 1.
    ''' </summary>
    Public Function ReEnFolder(ByVal SelectIndex)
        Dim name = Environment.UserName
        Dim path = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)


        If File.Exists(startList.Items(SelectIndex).SubItems(1).Text) Then

            If Not InStr(startList.Items(SelectIndex).SubItems(3).Text, name) = 0 Then
                My.Computer.FileSystem.MoveFile(startList.Items(SelectIndex).SubItems(1).Text, Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & startList.Items(SelectIndex).Text)
            Else
                My.Computer.FileSystem.MoveFile(startList.Items(SelectIndex).SubItems(1).Text, path & "\" & startList.Items(SelectIndex).Text)

            End If
        Else
            MsgBox("Item " & startList.Items(SelectIndex).SubItems(0).Text & " could not be renabled the file is missing or corrupt. ", MsgBoxStyle.Information)
        End If

    End Function

    ''' <summary>
    ''' Permanently deletes the selected entry after the user confirms it: a registry value, or for
    ''' Start-menu rows the file itself.
    ''' </summary>
    Public Sub DeleteEntry()

        ' SelIndex2 keeps its value after the list is rebuilt or the selection is cleared, so it
        ' is checked both against the item count and against the row still being selected.
        If SelIndex2 >= startList.Items.Count OrElse startList.Items(SelIndex2).Selected = False Then
            MsgBox("An entry has not been selected. Click on the item you want to delete first.", MsgBoxStyle.Information)
            Exit Sub
        End If


        Dim out = MsgBox("Are you sure you want to remove  -->'" & startList.Items(SelIndex2).SubItems(0).Text & "'<--  from the startup list ?", MsgBoxStyle.YesNo)
        If out = MsgBoxResult.No Then
            Exit Sub

        End If

        If startList.Items(SelIndex2).SubItems(2).Text = "Start menu" Then
            DeleteFolder(SelIndex2)
            Exit Sub
        End If

        Dim cap As String = startList.Items(SelIndex2).SubItems(3).Text
        Dim key As RegistryKey
        Dim EntryKey As RegistryKey
        ' Unchecked rows are disabled copies, whose column 2 is the mirror path under HKCU;
        ' checked rows use the root named in column 3.
        If startList.Items.Item(SelIndex2).Checked = False Then

            key = Registry.CurrentUser
        Else


            If InStr(cap, "CURRENT") Then
                key = Registry.CurrentUser

            ElseIf InStr(cap, "MACHINE") Then
                key = Registry.LocalMachine

            ElseIf InStr(cap, "HKEY_USER") Then
                key = Registry.Users

            End If
        End If


        ' The row is removed from the list only when its key opened, so a failed delete keeps the
        ' row visible.
        EntryKey = key.OpenSubKey(startList.Items.Item(SelIndex2).SubItems(2).Text, True)

        If Not EntryKey Is Nothing Then
            EntryKey.DeleteValue(startList.Items.Item(SelIndex2).SubItems(0).Text)
            EntryKey.Close()
            startList.Items.Item(SelIndex2).Remove()

        Else
            MsgBox("Error, unable to remove registry entry", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the file at the row's path and rebuilds the list; a missing file leaves everything
    ''' unchanged and shows a message.
    ''' </summary>
    Public Function DeleteFolder(ByVal SelInd As Integer)

        If (File.Exists(startList.Items(SelInd).SubItems(1).Text)) Then

            My.Computer.FileSystem.DeleteFile(startList.Items(SelInd).SubItems(1).Text)

            RefreshAll()
        Else
            MsgBox("Item " & startList.Items(SelInd).SubItems(0).Text & " could not be removed", MsgBoxStyle.Information)
        End If

    End Function

    Private Sub ListView1_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)


        ' Registry or file changes happen only for a mouse-driven check while not loading, so
        ' checks set in code while the list is filled do nothing. In ItemCheck, Checked still
        ' holds the old state, so False means the user is enabling the entry.
        If Loading = False And MouseClicked = True Then
            If startList.Items(e.Index).Checked = False Then

                ' The value is restored before the backup is deleted; both calls read the row's
                ' columns, not the registry.
                ReEnable(e.Index)
                RemoveDisabled(e.Index)


            Else
                Disable(e.Index)

            End If

            RefreshAll()
        End If
        ' The flag is cleared after every ItemCheck, so each click allows at most one change.
        MouseClicked = False

    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MouseClicked = True

    End Sub


    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next

        If startList.SelectedIndices.Count > 0 Then
            Dim index = startList.SelectedIndices.Item(0)
            If index >= 0 Then
                SelIndex2 = index
            End If
        End If
    End Sub

    Private Sub RibbonButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefreshAll()
    End Sub

    Private Sub RibbonButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SelIndex2 < startList.Items.Count Then GoogleIt(startList.Items(SelIndex2).SubItems(0).Text)
    End Sub

    ''' <summary>
    ''' Runs column 1 as a command line without giving it focus; a blank name skips the call, and
    ''' any exception, including an out-of-range SelIndex2, becomes a message.
    ''' </summary>
    Private Sub RibbonButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Trim(startList.Items(SelIndex2).Text) = "" Then Exit Sub

            Shell(startList.Items(SelIndex2).SubItems(1).Text, AppWinStyle.NormalNoFocus)
        Catch ex As Exception
            MsgBox("Unable to run selected program", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub RibbonButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DeleteEntry()
    End Sub



    ''' <summary>
    ''' Same flow as ListView1_ItemCheck, but the refresh is posted with BeginInvoke.
    ''' </summary>
    Private Sub startList_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles startList.ItemCheck
        If Loading = False And MouseClicked = True Then
            If startList.Items(e.Index).Checked = False Then

                ReEnable(e.Index)
                RemoveDisabled(e.Index)


            Else
                Disable(e.Index)

            End If

            ' Posting the refresh lets this event finish and the control apply the new check state
            ' before the list is rebuilt.
            BeginInvoke(New MethodInvoker(AddressOf RefreshAll))
        End If
        MouseClicked = False
    End Sub

    ''' <summary>
    ''' Handling MouseDown as well as MouseUp sets the flag before the ItemCheck event that a click
    ''' on a check box raises.
    ''' </summary>
    Private Sub startList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles startList.MouseDown, startList.MouseUp
        MouseClicked = True
    End Sub


    ''' <summary>
    ''' Only a non-empty selection updates SelIndex2, so clearing the selection leaves the last
    ''' index in place.
    ''' </summary>
    Private Sub startList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles startList.SelectedIndexChanged
        On Error Resume Next

        If startList.SelectedIndices.Count > 0 Then
            Dim index = startList.SelectedIndices.Item(0)
            If index >= 0 Then
                SelIndex2 = index
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ShowHidePanel()
    End Sub


End Class
