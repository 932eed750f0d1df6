Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills lvwPathFiles from the Uninstall keys of HKLM and HKCU (and their Wow6432Node twins
    ''' when Windows64), one row per entry with a DisplayName and an UninstallString, in the column
    ''' order of ShowHotfixUpdates. FilterHotFix = 1 leaves hotfixes and updates out, FilterSysCom = 1
    ''' leaves SystemComponent = 1 out, ShowBrokenEntriesOn = 1 keeps only entries whose uninstaller
    ''' file is missing.
    ''' </summary>
    Public Sub ReloadList()
        Dim UninstallKeys As New List(Of String)
        For Each Hive As String In {"HKEY_LOCAL_MACHINE", "HKEY_CURRENT_USER"}
            UninstallKeys.Add("My Computer\" & Hive & "\Software\Microsoft\Windows\CurrentVersion\Uninstall\")
            If Windows64 Then UninstallKeys.Add("My Computer\" & Hive & "\Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall\")
        Next
        RefreshListing = 1
        lvwPathFiles.BeginUpdate()
        lvwPathFiles.Items.Clear()
        For Each UninstallKey As String In UninstallKeys
            LMorCU = Strings.Left(UninstallKey, InStr(13, UninstallKey, "\"))
            GetRootKeyAndPath(UninstallKey, RootKey, strPath)
            For Each Entry As String In GetAllKeys(RootKey, strPath)
                GetRootKeyAndPath(UninstallKey & Entry, RootKey, strPath)
                DisPlayName = GetSettingString(RootKey, strPath, "DisplayName", False)
                UninstallString = GetSettingString(RootKey, strPath, "UninstallString", False)
                SystemComponent = GetSettingInteger(RootKey, strPath, "SystemComponent")
                Dim HotFix As Boolean = InStr(LCase(DisPlayName), "hotfix") Or InStr(LCase(DisPlayName), "update")
                If DisPlayName = "" Or UninstallString = "" Then Continue For
                If (FilterHotFix = 1 And HotFix) Or (FilterSysCom = 1 And SystemComponent = 1) Then Continue For
                If ShowBrokenEntriesOn = 1 AndAlso File.Exists(UninstallerFile(UninstallString)) Then Continue For
                DisplayIcon = GetSettingString(RootKey, strPath, "DisplayIcon", False)
                If Trim(DisplayIcon) <> "" Then DisplayIcon = Stripper(DisplayIcon)
                If Not File.Exists(DisplayIcon) Then DisplayIcon = stripper2(UninstallString)
                Dim Row As ListViewItem = lvwPathFiles.Items.Add(DisPlayName)
                Row.Group = lvwPathFiles.Groups(If(SystemComponent = 1, 1, If(HotFix, 2, 0)))
                Row.Tag = DisplayIcon
                Row.SubItems.AddRange({DisplayIcon, strPath, GetSettingString(RootKey, strPath, "DisplayVersion", False),
                    GetSettingString(RootKey, strPath, "Publisher", False), GetSettingString(RootKey, strPath, "URLUpdateInfo", False),
                    GetSettingString(RootKey, strPath, "HelpLink", False), UninstallString,
                    GetSettingString(RootKey, strPath, "InstallLocation", False),
                    ChangeDate(GetSettingString(RootKey, strPath, "InstallDate", False)), LMorCU})
            Next
        Next
        lvwPathFiles.EndUpdate()
        RefreshListing = 0
        GetMyIcons(1)
        Label6.Text = lvwPathFiles.Items.Count
    End Sub

    ''' <summary>
    ''' The program file of an uninstall command: the quoted part, or the text up to ".exe".
    ''' </summary>
    Private Function UninstallerFile(ByVal Command As String) As String
        If Command.StartsWith("""") Then Return Command.Split(""""c)(1)
        Dim ExeEnd As Integer = InStr(LCase(Command), ".exe")
        Return If(ExeEnd = 0, Command, Strings.Left(Command, ExeEnd + 3))
    End Function

    ''' <summary>
    ''' Gives each row of lvwPathFiles and lvwPathFiles2 the icon of the file in its Tag. The
    ''' argument is not used.
    ''' </summary>
    Public Sub GetMyIcons(ByVal n As Integer)
        Dim Icons As New IconHandler
        imlSmallListView.Images.Clear()
        imlLargeListView.Images.Clear()
        For Each List As ListView In {lvwPathFiles, lvwPathFiles2}
            List.SmallImageList = imlSmallListView
            List.LargeImageList = imlLargeListView
            For Each Row As ListViewItem In List.Items
                Row.ImageIndex = Icons.AddIconByFile(CStr(Row.Tag), 0, imlSmallListView, imlLargeListView)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shows the details panel when hidden and hides it when shown; RadMenuItem7 is checked while
    ''' it is hidden.
    ''' </summary>
    Public Sub ShowHidePanel()
        SplitContainer1.Panel2Collapsed = Not SplitContainer1.Panel2Collapsed
        RadMenuItem7.IsChecked = SplitContainer1.Panel2Collapsed
    End Sub

    ''' <summary>
    ''' Whether the details panel was shown when the program last closed: "0" means hidden.
    ''' </summary>
    Public Function GetSetting() As String
        Return GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "ShowPanel", False)
    End Function

    Public Sub SaveSetting()
        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "ShowPanel", If(SplitContainer1.Panel2Collapsed, "0", "1"), ModReg.SaveStringType.REG_SZ)
    End Sub
End Class
