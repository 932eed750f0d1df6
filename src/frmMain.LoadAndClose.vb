' Runs the main window's startup and shutdown, and finds an uninstall entry from a path handed
' over by the splash screen. On load, it first reads or creates the language setting. It then
' detects a 64-bit OS through the native system-info call, restores the panel layout and loads the
' language text and entry list. If the splash screen carried a dragged path, FindLink reduces it
' to a bare program name and AutoFindEntry fills the detail panel from the matching list row. On
' closing, the user may save pending edits before settings are persisted, and once the form is
' closed the whole application exits.
Imports System.IO.File
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.IO
Imports System.Text
Imports Telerik.WinControls
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <DllImport("kernel32.dll", EntryPoint:="GetNativeSystemInfo", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Sub GetNativeSystemInfo(ByRef lpSystemInfo As SYSTEM_INFO)
    End Sub

    ''' <summary>
    ''' The enum value sets both the builder capacity and the size passed to the API, so the call
    ''' cannot write past the buffer. The API's return value is discarded, so a failed conversion is
    ''' not reported to the caller.
    ''' </summary>
    Public Function GetShortPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim objStringBuilder = New StringBuilder(enumDirectoryPathLength)
        ' The StringBuilder argument makes this resolve to the Shared kernel32 overload, not back
        ' to this method.
        GetShortPathName(strPath, objStringBuilder, enumDirectoryPathLength)
        Return objStringBuilder.ToString
    End Function

    <DllImport("kernel32.dll", EntryPoint:="GetShortPathName", SetLastError:=True, CharSet:=CharSet.Auto)>
    Private Shared Function GetShortPathName(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef strLongPath As String, ByVal objStringBuilder As System.Text.StringBuilder, ByVal intBufferSize As Integer) As Integer
    End Function

    ''' <summary>
    ''' Works like GetShortPathName above: same buffer sizing, and the API result is ignored.
    ''' </summary>
    Public Function GetLongPathName(ByVal strPath As String, Optional ByVal enumDirectoryPathLength As DirectoryPathLength = DirectoryPathLength.WindowsXP) As String
        Dim objStringBuilder = New StringBuilder(enumDirectoryPathLength)
        GetLongPathName(strPath, objStringBuilder, enumDirectoryPathLength)
        Return objStringBuilder.ToString
    End Function

    <DllImport("kernel32.dll", EntryPoint:="GetLongPathName", SetLastError:=True, CharSet:=CharSet.Auto)>
    Private Shared Function GetLongPathName(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef strShortPath As String, ByVal objStringBuilder As System.Text.StringBuilder, ByVal intBufferSize As Integer) As Integer
    End Function


    ''' <summary>
    ''' Closing the main form ends the whole application, taking any other open forms with it.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    ''' <summary>
    ''' When EditInfo marks unsaved changes, a Yes answer runs Button2's click handler to save them.
    ''' SaveSetting runs whatever the answer.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If EditInfo = True Then
            If MsgBox("You have made changes to the program uninstall information for  -->" & lbDisplayName.Text & "<-- , would you like to save them ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Button2.PerformClick()
            End If
        End If
        SaveSetting()
    End Sub

    ''' <summary>
    ''' Skips the executable path's length plus two characters, keeps the last path segment, drops
    ''' one trailing character and cuts at the first dot. For example, remainder "X\Apps\Tool.exe?"
    ''' becomes "Tool.exe?", then "Tool.exe", then "Tool". Every path returns Nothing.
    ''' </summary>
    Function FindLink(ByVal Link As String)
        On Error GoTo FLoadError
        If Trim(Link) = "" Then Return Nothing
        Dim I As Integer
        Dim lstup, RetName As String
        Dim TotLen As Object
        TotLen = Len(Application.ExecutablePath)
        RetName = Link.Substring(TotLen + 2)
        If Trim(RetName) = "" Then Return Nothing
        lstup = RetName
        ' The loop bound is generous: each pass removes everything through the first remaining
        ' backslash, so all backslashes are gone long before it ends.
        For I = 0 To Len(RetName)
            Dim bs As Object = InStr(lstup, "\")
            If bs Then
                lstup = lstup.ToString.Remove(0, bs)
                bs = 0
            End If
        Next
        Dim entry As String
        Dim tempentry As String = lstup.ToString.Remove(Len(lstup) - 1, 1)
        Dim SNum As Object = InStr(tempentry, ".")
        ' With no dot, SNum is 0 and Remove gets a negative index, which throws and is caught by
        ' the error handler.
        entry = tempentry.ToString.Remove(SNum - 1, Len(tempentry) - SNum + 1)
        ' The detail dialog opens only when a row matched and its display name is non-empty.
        If AutoFindEntry(entry) = True Then
            If Trim(lbDisplayName.Text) = "" Then
                Return Nothing
            Else
                Dialog1.Show()
            End If
        Else
            MsgBox("Cleanse Uninstaller was unable to auto find the program  '" & entry & "'  in the uninstall list.")
            Return Nothing
        End If
        Return Nothing
' Any runtime error lands here, such as a link shorter than the executable path. Entry may still
' be unset then, so the message can show an empty name.
FLoadError:
        MsgBox("Cleanse Uninstaller was unable to auto find the program  '" & entry & "'  in the uninstall list.")
        Return Nothing
    End Function

    ''' <summary>
    ''' Does a substring match of EntryName against every row's first column. Each matching row
    ''' overwrites the detail fields, so the last match wins, and the result is True if any row
    ''' matched.
    ''' </summary>
    Function AutoFindEntry(ByVal EntryName As String) As Boolean
        Dim reg As Object
        Dim keyname As Object
        Dim handler As frmMain.IconHandler
        Dim iconIndex As Integer
        Dim Found As Boolean = False

        For I As Object = 0 To Me.lvwPathFiles.Items.Count - 1
            If InStr(lvwPathFiles.Items.Item(I).Text, EntryName) Then
                Found = True
                TextBox2.Text = lvwPathFiles.Items.Item(I).SubItems.Item(2).Text
                InstallLocation = lvwPathFiles.Items.Item(I).SubItems.Item(8).Text
                If Trim(InstallLocation) = "" Then InstallLocation = "NOT AVAILABLE"
                FolderLocation = InstallLocation
                ' InstallLocation is never blank after the substitution above, so in practice this
                ' tests only for "NOT AVAILABLE".
                If Trim(FolderLocation) = "" Or Trim(FolderLocation) = "NOT AVAILABLE" Then
                    Me.TextBox4.Text = "NOT AVAILABLE"
                Else
                    ' If column 10 contains "local", the cached size is looked up under HKLM,
                    ' otherwise under HKCU, using the key name from column 2.
                    Dim mtch = InStr(LCase(lvwPathFiles.Items.Item(I).SubItems(10).Text), "local")
                    If mtch <> 0 Then
                        reg = Registry.LocalMachine
                    Else
                        reg = Registry.CurrentUser
                    End If
                    keyname = lvwPathFiles.Items.Item(I).SubItems.Item(2).Text

                    '''STARTS THE DIRECTORY SIZE CALCULATION HERE '''''''

                    If Trim(GetSettingString(reg, keyname, "DirectorySize", False)) = "" Then
                        ' With no cached DirectorySize, GetDirSize runs on a background thread
                        ' while the box shows a placeholder and Timer1 is enabled.
                        Thread = New Threading.Thread(AddressOf GetDirSize)
                        TextBox4.Text = "Calculating....."
                        Thread.Start()
                        Timer1.Enabled = True
                    Else
                        TextBox4.Text = GetSettingString(reg, keyname, "DirectorySize", False)
                    End If
                End If
                ' Blank display name, publisher, update and help fields are shown as "NOT
                ' AVAILABLE", and the Temp fields keep copies of the shown values.
                lbDisplayName.Text = lvwPathFiles.Items.Item(I).SubItems.Item(0).Text
                If lbDisplayName.Text = "" Then lbDisplayName.Text = "NOT AVAILABLE"
                Label5.Text = lvwPathFiles.Items.Item(I).SubItems.Item(1).Text
                RegLoc = lvwPathFiles.Items.Item(I).SubItems.Item(2).Text
                lbPublisher.Text = lvwPathFiles.Items.Item(I).SubItems.Item(4).Text
                If lbPublisher.Text = "" Then lbPublisher.Text = "NOT AVAILABLE"
                PubTemp = lbPublisher.Text
                lbUpdateInfo.Text = lvwPathFiles.Items.Item(I).SubItems.Item(5).Text
                If lbUpdateInfo.Text = "" Then lbUpdateInfo.Text = "NOT AVAILABLE"
                UpTemp = lbUpdateInfo.Text
                lbHelpLink.Text = lvwPathFiles.Items.Item(I).SubItems.Item(6).Text
                If lbHelpLink.Text = "" Then lbHelpLink.Text = "NOT AVAILABLE"
                HelpTemp = lbHelpLink.Text
                TextBox1.Text = lvwPathFiles.Items.Item(I).SubItems.Item(7).Text
                TextBox3.Text = ChangeDate(lvwPathFiles.Items.Item(I).SubItems.Item(9).Text)
                IconFile = lvwPathFiles.Items.Item(I).SubItems.Item(1).Text

                ' The icon is loaded from the file named in column 1 into both image lists, and
                ' the large-list image at the returned index is displayed.
                handler = New frmMain.IconHandler
                iconIndex = handler.AddIconByFile(Label5.Text, 0, imlSmallListView, imlLargeListView, False)

                UninstallIcon.Image = imlLargeListView.Images(iconIndex)
                UninstallIcon.Visible = True
                Button1.Visible = True
            End If
        Next
        Return Found
    End Function

    ''' <summary>
    ''' Creates HKCU\SOFTWARE\Cleanse if it is missing. An empty Language value is replaced by
    ''' English.lan, both in the registry and in Lang.
    ''' </summary>
    Public Sub Langu()
        Dim KeyExists = IsKey(Registry.CurrentUser, "SOFTWARE\Cleanse")
        If KeyExists = False Then CreateKey(Registry.CurrentUser, "SOFTWARE\", "Cleanse")
        Lang = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", False)
        If Lang = "" Then
            SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", "English.lan", SaveStringType.REG_SZ)
            Lang = "English.lan"
        End If
    End Sub

    ''' <summary>
    ''' Returns False on versions before 5.1 without calling GetNativeSystemInfo. Otherwise it
    ''' returns True only for AMD64 or IA64 native architectures, even when this process runs under
    ''' WOW64.
    ''' </summary>
    Public Shared Function IsPlatformX64() As Boolean
        Dim returnValue As Boolean = False
        ' Get the operating system information.
        Dim os As OperatingSystem = Environment.OSVersion
        Dim Info As New SYSTEM_INFO

        ' Make sure operating system is Windows XP or higher.
        If ((os.Version.Major > 5) Or ((os.Version.Major = 5) And (os.Version.Minor >= 1))) Then
            ' GetNativeSystemInfo function was introduced with Windows XP. 
            ' It retrieves information about the current system to an application
            ' running under WOW64. 
            ' WOW64 is the x86 emulator that allows 32-bit applications to run on 64-bit Windows.
            GetNativeSystemInfo(Info)

            ' Check the processor architecture.
            If ((Info.wProcessorArchitecture = PROCESSOR_ARCHITECTURE_AMD64) Or _
                (Info.wProcessorArchitecture = PROCESSOR_ARCHITECTURE_IA64)) Then

                returnValue = True
            End If
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Langu must run before LoadLang(Lang), and the form stays hidden while the list is built.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LanLoaded = False
        Langu()
        Registered = True
        Me.Hide()

        AppPath = Application.StartupPath
        Windows64 = IsPlatformX64()
        Me.Text = "Cleanse Uninstaller Pro 7.0.9"
        Dim MISC As Object

        ' A stored "0" collapses the second panel and checks the matching menu item.
        If GetSetting() = "0" Then
            RadMenuItem7.IsChecked = True
            SplitContainer1.Panel2Collapsed = True
        Else
            RadMenuItem7.IsChecked = False
            SplitContainer1.Panel2Collapsed = False
        End If

        Application.DoEvents()
        SplitContainer1.Top = 142
        SplitContainer1.Left = 2
        SplitContainer1.Width = Me.Width - 12

        ' ShowBrokenEntriesOn is 1 only during the tab click and language load, then reset before
        ' the list reloads.
        ShowBrokenEntriesOn = 1
        ' Keeps the system drive root, e.g. "C:\" from "C:\Windows\system32".
        SysDrive = Strings.Left(System.Environment.SystemDirectory, 3)
        TabItem1.PerformClick()
        LoadLang(Lang)
        ShowBrokenEntriesOn = 0
        ShowHotUpdate = False
        ShowSysHid = False
        ReloadList()

        ' This must follow ReloadList, because AutoFindEntry searches the rows it fills.
        If Splash.DragAndDrop <> "" Then FindLink(Splash.DragAndDrop)

        Me.Show()
        Me.Update()
        ' Holds the shown form for one second before the splash screen closes.
        Threading.Thread.Sleep(1000)
        SplashScreen.Close()
        MISC = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Updates", False)

        ' A stored Updates value of "1" opens the updater with HideUpdate set.
        If MISC = "1" Then
            HideUpdate = True
            Updater.Show()
        End If
        TabItem1.PerformClick()
    End Sub

    Private Sub ListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lvwPathFiles.View = View.List
    End Sub

End Class
