' Builds and searches the startup-entry list view, sizes folders, loads translated labels and
' handles small form events. RefreshAll is the main path: it clears startList and ImageList2, lets
' GetLM, GetCU, GetStartup and GetDisabled append rows, then gives each row an icon taken from the
' path in its second column. GetLM and GetCU share the RootKey2 and strPath2 fields, which each
' ModReg.GetRootKeyAndPath call overwrites before the next key is opened. FindEntry copies rows
' whose first column starts with the search text from lvwPathFiles into lvwPathFiles2. Several
' KeyDown handlers save a field's text into form-level fields such as HelpTemp, DateTemp and
' PubTemp.
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.DirectoryServices
Imports System.IO
Imports Microsoft.Win32
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "My Custom Actions"

    Function FindEntry(ByVal mySearchText As String) As Boolean

        ' Searching is set and the previous results are cleared before the blank-text check, so
        ' blank input still leaves an empty result list with Searching True.
        Searching = True
        lvwPathFiles2.Items.Clear()

        If Trim(mySearchText) = "" Then Exit Function

        Dim li As ListViewItem
        Dim lis As ListViewItem.ListViewSubItem

        ' Both the search text and each first-column text are lowercased, and the comparison uses
        ' CompareMethod.Text as well, so matching ignores case.
        mySearchText = LCase(mySearchText)

        ' SearchRow and SearchStartRow are form-level fields, so the scan can begin past row 0 and
        ' SearchRow keeps its final value after the loop.
        For SearchRow = SearchStartRow To lvwPathFiles.Items.Count - 1 Step 1
            ' InStr returning 1 means the text occurs at the very start, so this is a prefix
            ' match: "abc" matches "AbcTool" but not "xAbc".
            If InStr(LCase(lvwPathFiles.Items(SearchRow).SubItems(0).Text), mySearchText, CompareMethod.Text) = 1 Then

                ' Each result gets DisplayIcon in its Tag, the same value for every row found in
                ' this search.
                li = lvwPathFiles2.Items.Add(lvwPathFiles.Items(SearchRow).SubItems(0).Text)
                li.Tag = DisplayIcon

                ' Subitems 1 to 10 are copied in order so lvwPathFiles2 keeps the source column
                ' layout; a source row with fewer than eleven columns makes SubItems(n) throw.
                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(1).Text
                li.SubItems.Add(lis)

                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(2).Text
                li.SubItems.Add(lis)

                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(3).Text
                li.SubItems.Add(lis)

                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(4).Text
                li.SubItems.Add(lis)

                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(5).Text
                li.SubItems.Add(lis)

                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(6).Text
                li.SubItems.Add(lis)

                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(7).Text
                li.SubItems.Add(lis)

                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(8).Text
                li.SubItems.Add(lis)

                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(9).Text
                li.SubItems.Add(lis)

                lis = New ListViewItem.ListViewSubItem
                lis.Text = lvwPathFiles.Items(SearchRow).SubItems(10).Text
                li.SubItems.Add(lis)

                ' The twelfth column holds the source row index as text, linking each result to
                ' its row in lvwPathFiles.
                lis = New ListViewItem.ListViewSubItem
                lis.Text = SearchRow
                li.SubItems.Add(lis)

            End If

        Next
        ' Runs once after the scan; when the loop ran to the end, SearchRow is one past the last
        ' index, that is lvwPathFiles.Items.Count.
        GetMyIcons(SearchRow)
    End Function

    Sub GetDirSize()
        ' Leaves DirectorySize empty when the folder path is blank or the folder does not exist.
        DirectorySize = ""

        If Trim(FolderLocation) = "" Then
            DirectorySize = ""
            ' Every exit path calls lvwPathFiles.EndUpdate, the blank-path early exit as well as
            ' the normal end.
            lvwPathFiles.EndUpdate()


            Exit Sub
        End If

        If Directory.Exists(FolderLocation) Then

            ' DirectorySize is a string, so the comparisons and divisions below depend on Visual
            ' Basic converting it back to a number.
            DirectorySize = CStr(GetDirectorySize(FolderLocation))

            If DirectorySize <> "" Then

                ' Steps are decimal, not 1024-based: 999 gives "999 B", 2048 gives 2.048 formatted
                ' by "###.##" as "2.05 KB", and 1500000 gives "1.5 MB".
                If DirectorySize < 1000 Then
                    DirectorySize = DirectorySize + " B"
                ElseIf DirectorySize >= 1000 And DirectorySize < 1000000 Then
                    DirectorySize = Format(DirectorySize / 1000, "###.##")
                    DirectorySize = DirectorySize + " KB"
                ElseIf DirectorySize >= 1000000 Then
                    DirectorySize = Format(DirectorySize / 1000000, "###.##")
                    DirectorySize = DirectorySize + " MB"
                End If

            End If

        Else

        End If
        lvwPathFiles.EndUpdate()

    End Sub
    ''' <summary>
    ''' Adds up file lengths in bytes recursively through every subfolder, using the function's own
    ''' return variable as the running total, which starts at 0; an empty tree gives 0.
    ''' </summary>
    Public Function GetDirectorySize(ByVal DirPath As String) As Long

        Dim fleInfo As IO.FileInfo
        ' The trailing backslash is trimmed so DirectoryInfo gets the folder path without a
        ' separator at the end.
        Dim dirInfo As IO.DirectoryInfo = _
            New _
                IO.DirectoryInfo(DirPath.TrimEnd(New _
            Char() {"\"c}))

        ' Bij de huidige map alle bestanden vlijten en die groottes bij elkaar optellen
        For Each fleInfo In dirInfo.GetFiles()
            GetDirectorySize += fleInfo.Length
        Next

        ' Bij actie map alle submappen en hun bestanden er toe optellen
        For Each dirSubInfo As IO.DirectoryInfo In dirInfo.GetDirectories
            ' Each subfolder's full path is passed back into this function, so depth is limited
            ' only by the folder tree; a folder that cannot be listed raises an exception out of
            ' the whole call.
            GetDirectorySize += GetDirectorySize(dirSubInfo.FullName)
        Next

    End Function

    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Hides the lower panel of SplitContainer1 by collapsing Panel2.
        SplitContainer1.Panel2Collapsed = True
    End Sub

    ''' <summary>
    ''' Makes a fresh 32x32, 32-bit ImageList on every call, so the icon just added is always at
    ''' index 0; the file path is also kept in UninstallIcon.Tag.
    ''' </summary>
    Sub ExtractAssociatedIconEx(ByVal sFile As String)
        imageList5 = New ImageList
        Dim myIcon As Icon = System.Drawing.SystemIcons.WinLogo
        imageList5.ImageSize = New Size(32, 32)
        imageList5.ColorDepth = ColorDepth.Depth32Bit
        ' Replaces the WinLogo default with the icon the shell associates with the file;
        ' Icon.ExtractAssociatedIcon throws when the file does not exist.
        myIcon = Icon.ExtractAssociatedIcon(sFile)
        imageList5.Images.Add(sFile, myIcon)
        UninstallIcon.Tag = sFile
        UninstallIcon.Image = imageList5.Images(0)
    End Sub

    Private Sub lbUpdateInfo_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' While EditInfo is True the label shows a text cursor, signalling it can be edited;
        ' otherwise it shows a hand like a link.
        If EditInfo = True Then
            lbUpdateInfo.Cursor = System.Windows.Forms.Cursors.IBeam
        Else
            lbUpdateInfo.Cursor = System.Windows.Forms.Cursors.Hand
        End If
    End Sub

    Private Sub lbHelpLink_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' KeyDown fires before the keystroke changes the text, so HelpTemp holds the text as it
        ' was before this key.
        HelpTemp = lbHelpLink.Text
    End Sub

    Private Sub lbHelpLink_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Uses the same EditInfo cursor rule as lbUpdateInfo.
        If EditInfo = True Then
            lbHelpLink.Cursor = System.Windows.Forms.Cursors.IBeam
        Else
            lbHelpLink.Cursor = System.Windows.Forms.Cursors.Hand
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Saves the text before the key is applied, in the same way as the other KeyDown handlers.
        DateTemp = TextBox3.Text
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        SizeTemp = TextBox4.Text
    End Sub

    Private Sub lbPublisher_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        PubTemp = lbPublisher.Text
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Closes the search view: hides and empties the results list and clears the search box.
        lvwPathFiles2.Visible = False
        lvwPathFiles2.Items.Clear()
        SearchtxtBox.Text = ""
    End Sub

    Private Sub FilterIsOn_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Turns off all three list filters at once; ShowBrokenEntriesOn is numeric, while the
        ' other two are Boolean flags.
        ShowBrokenEntriesOn = 0
        ShowHotUpdate = False
        ShowSysHid = False
    End Sub

    Private Sub SystemComFilter_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub FilterListToolStripMenuItem_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub FilterSystemhiddenEntriesToolStripMenuItem_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Function IsMozInstalled() As Boolean

        Try

            ' Looks only for the Firefox profiles folder under the roaming application-data
            ' folder; its existence enables both related menu items.
            If IO.Directory.Exists(Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Mozilla\Firefox\Profiles\") = True Then

                IsMozInstalled = True
                RadMenuItem21.Enabled = True
                RadMenuItem20.Enabled = True

            Else
                RadMenuItem21.Enabled = False
                RadMenuItem20.Enabled = False

            End If
        Catch ex As Exception
            ' On any exception the function returns its default False and leaves the two menu
            ' items as they were.
            Exit Function
        End Try
    End Function

    Private Sub ToolStripButton1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Ends the whole application, not just this form.
        Application.Exit()
    End Sub

    Private Sub ToolStripMenuItem1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        Process.Start("http://www.vendor.example/forum/index.asp")
    End Sub

    Private Sub SelectLanguageToolStripMenuItem_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        ' The chosen language name is saved as a REG_SZ value under the current user's settings
        ' key before LoadLang applies it, so the choice persists between runs.
        ModReg.SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Language", e.ClickedItem.Text, ModReg.SaveStringType.REG_SZ)
        LoadLang(e.ClickedItem.Text)
        ' Lang is updated after LoadLang, which gets the name through its parameter instead of
        ' this field.
        Lang = e.ClickedItem.Text
    End Sub

    Private Sub SelectLanguageToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim L() As String = New String(256) {}
        Dim x As Integer
        ' The language folder is scanned only on the first hover; LanLoaded then stays True for
        ' the rest of the session.
        If LanLoaded = False Then
            Dim LangFiles() As String = Directory.GetFiles(AppPath & "/LangFiles")
            For x = 0 To UBound(LangFiles)
                L(x) = LangFiles(x)
            Next
        End If
        LanLoaded = True
    End Sub

    Private Sub lbDisplayName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        DisplayNameTmp = lbDisplayName.Text
    End Sub

    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Panels keep fixed margins from the form size: width minus 4 and height minus 141, with
        ' startList using 10 and 170.
        JunkPanel.Width = (Me.Width - 4)
        JunkPanel.Height = (Me.Height - 141)
        Panel1.Width = (Me.Width - 4)
        Panel1.Height = (Me.Height - 141)
        startList.Width = (Me.Width - 10)
        startList.Height = (Me.Height - 170)
        BurnerPanel.Width = (Me.Width - 4)
        BurnerPanel.Height = (Me.Height - 141)

        PictureBox5.Width = (Me.Width)
        TabControl1.Width = Panel1.Width
        SplitContainer1.Width = Me.Width - 12
        SplitContainer1.Height = Me.Height - 175
        ' The splitter is moved only when the form is taller than 379, keeping the distance
        ' positive; a 700-high form gives a splitter at 321 in a 525-high container.
        If (Me.Height - 379 > 0) Then
            SplitContainer1.SplitterDistance = Me.Height - 379
        End If
        SplitContainer1.Panel2MinSize = 200
    End Sub

    ''' <summary>
    ''' Reads the current language file, keeps only its "startup-" lines in ListBox1, and then sets
    ''' column headers, buttons and menu items from those lines by position.
    ''' </summary>
    Private Sub LoadLangStartup()
        ListBox1.Items.Clear()
        Dim TextLine As String
        Dim FileLines As Collection
        Dim objReader As StreamReader
        Try
            ' The language file is the file named by Lang inside the LangFiles folder; if it
            ' cannot be opened the outer Catch leaves ListBox1 empty.
            objReader = New StreamReader(AppPath & "\LangFiles\" & Lang)
            TextLine = Nothing
            FileLines = New Collection
            Try
                TextLine = objReader.ReadLine
                While Not TextLine Is Nothing

                    ' A line containing a semicolon is skipped entirely, even if it also contains
                    ' "startup-".
                    If InStr(TextLine, ";") <> 0 Then GoTo nxt

                    ' Matching is on "startup-" anywhere in the line, so the order of these lines
                    ' in the file sets which label each one feeds.
                    If InStr(TextLine, "startup-") <> 0 Then ListBox1.Items.Add(TextLine)
nxt:
                    TextLine = objReader.ReadLine
                End While
                objReader.Close()
                objReader = Nothing
                TextLine = Nothing
            Catch ex As Exception
                Exit Try
            End Try
        Catch ex As Exception
            Exit Try
        End Try
        Try
            ' Remove(0, 8) drops the first eight characters, the length of "startup-":
            ' "startup-Name" becomes "Name". Indexes 4, 5, 9 and 11 are not used here.
            ColumnHeader26.Text = ListBox1.Items(0).ToString.Remove(0, 8)
            ColumnHeader27.Text = ListBox1.Items(1).ToString.Remove(0, 8)
            ColumnHeader28.Text = ListBox1.Items(2).ToString.Remove(0, 8)
            ColumnHeader29.Text = ListBox1.Items(3).ToString.Remove(0, 8)
            ' Button captions go through AddSpace, while the matching menu items get the plain
            ' text.
            ActionButtonElement4.Text = AddSpace(ListBox1.Items(6).ToString.Remove(0, 8))
            ToolStripMenuItem4.Text = ListBox1.Items(6).ToString.Remove(0, 8)
            ActionButtonElement5.Text = AddSpace(ListBox1.Items(7).ToString.Remove(0, 8))
            ToolStripMenuItem3.Text = ListBox1.Items(7).ToString.Remove(0, 8)
            ActionButtonElement18.Text = ListBox1.Items(8).ToString.Remove(0, 8)
            RunProgramToolStripMenuItem.Text = ListBox1.Items(8).ToString.Remove(0, 8)
            ActionButtonElement19.Text = AddSpace(ListBox1.Items(10).ToString.Remove(0, 8))
            ToolStripMenuItem1.Text = ListBox1.Items(10).ToString.Remove(0, 8)
            RadRibbonBarChunk5.Text = ListBox1.Items(12).ToString.Remove(0, 8)

        Catch ex As Exception
            Exit Try
        End Try
    End Sub

    Function GoogleIt(ByVal GWhat As String)
        Try
            ' EscapeDataString percent-encodes the query, so "a b&c" is sent as "a%20b%26c" and
            ' cannot break the URL; any failure to start the browser is ignored.
            Process.Start("http://www.google.com.au/search?q=" & Uri.EscapeDataString(GWhat))
        Catch ex As Exception
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Lists values from four HKEY_LOCAL_MACHINE keys, in the order Run, RunOnce, RunOnceEx,
    ''' RunServices, into group 1 of startList. Each row is value name, value data, key path and
    ''' hive, and is checked.
    ''' </summary>
    Private Function GetLM() As Integer
        Dim myGroup As ListViewGroup = startList.Groups(1)
        ModReg.GetRootKeyAndPath("My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", _
                                 RootKey2, strPath2)
        ' The key is opened for reading only, which every user may do on the HKLM key.
        Dim thisKey As Microsoft.Win32.RegistryKey = RootKey2.OpenSubKey(strPath2)

        If thisKey IsNot Nothing Then
            Dim sNames() As String = thisKey.GetValueNames()

            ' The key is closed right after its names are read; each value's data is read again
            ' through ModReg using RootKey2 and strPath2.
            thisKey.Close()

            Dim li As ListViewItem
            Dim lis As ListViewItem.ListViewSubItem
            Dim i As Integer
            Dim iFrom As Integer = 0
            ' For a key with no values GetUpperBound(0) is -1, so the loop body does not run; a
            ' missing key is skipped by the Nothing check.
            Dim iTo As Integer = sNames.GetUpperBound(0)


            For i = iFrom To iTo

                li = startList.Items.Add(sNames(i))
                li.Group = myGroup
                li.Checked = True

                lis = New ListViewItem.ListViewSubItem
                lis.Text = ModReg.GetSettingString(RootKey2, strPath2, sNames(i), False)
                li.SubItems.Add(lis)
                li.SubItems.Add("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                li.SubItems.Add("HKEY_LOCAL_MACHINE\")

            Next
        Else

        End If

        ModReg.GetRootKeyAndPath("My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce\", _
                         RootKey2, strPath2)

        thisKey = RootKey2.OpenSubKey(strPath2)

        If thisKey IsNot Nothing Then
            Dim sNames() As String = thisKey.GetValueNames()

            thisKey.Close()

            Dim li As ListViewItem
            Dim lis As ListViewItem.ListViewSubItem
            Dim i As Integer
            Dim iFrom As Integer = 0
            Dim iTo As Integer = sNames.GetUpperBound(0)


            For i = iFrom To iTo

                li = startList.Items.Add(sNames(i))
                li.Group = myGroup
                li.Checked = True

                lis = New ListViewItem.ListViewSubItem
                lis.Text = ModReg.GetSettingString(RootKey2, strPath2, sNames(i), False)
                li.SubItems.Add(lis)
                li.SubItems.Add("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce")
                li.SubItems.Add("HKEY_LOCAL_MACHINE\")

            Next
        Else

        End If

        ModReg.GetRootKeyAndPath("My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnceEx\", _
                         RootKey2, strPath2)

        thisKey = RootKey2.OpenSubKey(strPath2)

        If thisKey IsNot Nothing Then
            Dim sNames() As String = thisKey.GetValueNames()

            thisKey.Close()

            Dim li As ListViewItem
            Dim lis As ListViewItem.ListViewSubItem
            Dim i As Integer
            Dim iFrom As Integer = 0
            Dim iTo As Integer = sNames.GetUpperBound(0)

            For i = iFrom To iTo

                li = startList.Items.Add(sNames(i))
                li.Group = myGroup
                li.Checked = True

                lis = New ListViewItem.ListViewSubItem
                lis.Text = ModReg.GetSettingString(RootKey2, strPath2, sNames(i), False)
                li.SubItems.Add(lis)
                li.SubItems.Add("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnceEx")
                li.SubItems.Add("HKEY_LOCAL_MACHINE\")

            Next
        Else

        End If

        ModReg.GetRootKeyAndPath("My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\RunServices\", _
                         RootKey2, strPath2)

        thisKey = RootKey2.OpenSubKey(strPath2)

        If thisKey IsNot Nothing Then
            Dim sNames() As String = thisKey.GetValueNames()

            thisKey.Close()

            Dim li As ListViewItem
            Dim lis As ListViewItem.ListViewSubItem
            Dim i As Integer
            Dim iFrom As Integer = 0
            Dim iTo As Integer = sNames.GetUpperBound(0)
            For i = iFrom To iTo

                ' This overload also sets an image index equal to i, which RefreshAll later
                ' replaces with the extracted icon.
                li = startList.Items.Add(sNames(i), i)
                li.Group = myGroup
                li.Checked = True

                lis = New ListViewItem.ListViewSubItem
                lis.Text = ModReg.GetSettingString(RootKey2, strPath2, sNames(i), False)
                li.SubItems.Add(lis)
                li.SubItems.Add("SOFTWARE\Microsoft\Windows\CurrentVersion\RunServices")
                li.SubItems.Add("HKEY_LOCAL_MACHINE\")
            Next i
        Else

        End If

    End Function

    ''' <summary>
    ''' Same four-key scan as GetLM but under HKEY_CURRENT_USER into group 0; the keys are opened
    ''' with write access, only value names and data are read.
    ''' </summary>
    Private Function GetCU() As Integer
        Dim myGroup As ListViewGroup = startList.Groups(0)
        ModReg.GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run\", _
                                 RootKey2, strPath2)

        Dim thisKey As Microsoft.Win32.RegistryKey = RootKey2.OpenSubKey(strPath2, True)

        If thisKey IsNot Nothing Then
            Dim sNames() As String = thisKey.GetValueNames()

            thisKey.Close()

            Dim li As ListViewItem
            Dim lis As ListViewItem.ListViewSubItem
            Dim i As Integer
            Dim iFrom As Integer = 0
            Dim iTo As Integer = sNames.GetUpperBound(0)


            For i = iFrom To iTo

                li = startList.Items.Add(sNames(i))
                li.Group = myGroup
                li.Checked = True

                lis = New ListViewItem.ListViewSubItem
                lis.Text = ModReg.GetSettingString(RootKey2, strPath2, sNames(i), False)
                li.SubItems.Add(lis)
                ' The lowercase "software" in the stored path makes no difference to lookups,
                ' since registry key names are case-insensitive.
                li.SubItems.Add("software\Microsoft\Windows\CurrentVersion\Run")
                li.SubItems.Add("HKEY_CURRENT_USER\")
            Next
        Else

        End If
        ModReg.GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunOnce\", _
                         RootKey2, strPath2)

        thisKey = RootKey2.OpenSubKey(strPath2, True)

        If thisKey IsNot Nothing Then
            Dim sNames() As String = thisKey.GetValueNames()

            thisKey.Close()

            Dim li As ListViewItem
            Dim lis As ListViewItem.ListViewSubItem
            Dim i As Integer
            Dim iFrom As Integer = 0
            Dim iTo As Integer = sNames.GetUpperBound(0)


            For i = iFrom To iTo

                li = startList.Items.Add(sNames(i))
                li.Group = myGroup
                li.Checked = True

                lis = New ListViewItem.ListViewSubItem
                lis.Text = ModReg.GetSettingString(RootKey2, strPath2, sNames(i), False)
                li.SubItems.Add(lis)
                li.SubItems.Add("software\Microsoft\Windows\CurrentVersion\RunOnce")
                li.SubItems.Add("HKEY_CURRENT_USER\")
            Next
        Else

        End If
        ModReg.GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunOnceEx\", _
                         RootKey2, strPath2)

        thisKey = RootKey2.OpenSubKey(strPath2, True)

        If thisKey IsNot Nothing Then
            Dim sNames() As String = thisKey.GetValueNames()

            thisKey.Close()

            Dim li As ListViewItem
            Dim lis As ListViewItem.ListViewSubItem
            Dim i As Integer
            Dim iFrom As Integer = 0
            Dim iTo As Integer = sNames.GetUpperBound(0)


            For i = iFrom To iTo

                li = startList.Items.Add(sNames(i))
                li.Group = myGroup
                li.Checked = True

                lis = New ListViewItem.ListViewSubItem
                lis.Text = ModReg.GetSettingString(RootKey2, strPath2, sNames(i), False)
                li.SubItems.Add(lis)
                li.SubItems.Add("software\Microsoft\Windows\CurrentVersion\RunOnceEx")
                li.SubItems.Add("HKEY_CURRENT_USER\")
            Next
        Else

        End If
        ModReg.GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunServices\", _
                         RootKey2, strPath2)

        thisKey = RootKey2.OpenSubKey(strPath2, True)

        If thisKey IsNot Nothing Then
            Dim sNames() As String = thisKey.GetValueNames()

            thisKey.Close()

            Dim li As ListViewItem
            Dim lis As ListViewItem.ListViewSubItem
            Dim i As Integer
            Dim iFrom As Integer = 0
            Dim iTo As Integer = sNames.GetUpperBound(0)
            For i = iFrom To iTo

                li = startList.Items.Add(sNames(i), i)
                li.Group = myGroup
                li.Checked = True

                lis = New ListViewItem.ListViewSubItem
                lis.Text = ModReg.GetSettingString(RootKey2, strPath2, sNames(i), False)
                li.SubItems.Add(lis)
                li.SubItems.Add("software\Microsoft\Windows\CurrentVersion\RunServices")
                li.SubItems.Add("HKEY_CURRENT_USER\")
            Next i
        Else

        End If
    End Function


    ''' <summary>
    ''' Adds the files of the user and common Startup folders as checked rows, then the files of a
    ''' "Disabled" subfolder of each as unchecked rows, all in group 2.
    ''' </summary>
    Private Function GetStartup() As Integer

        ' FindFiles fills slots from index 0, so the first empty slot marks the end; the GoTo then
        ' leaves the loop.
        Dim startupFiles(100) As String
        Dim myGroup As ListViewGroup = startList.Groups(2)
        Dim li As ListViewItem
        Dim user As String = Environment.UserName

        startList.Visible = True

        FindFiles("*", Environment.GetFolderPath(Environment.SpecialFolder.Startup), startupFiles)

        Dim i As Integer
        For i = 0 To startupFiles.Length - 1

            If startupFiles(i) = "" Then GoTo nxt21

            li = startList.Items.Add(startupFiles(i))
            li.Group = myGroup
            ' Columns are file name, full path, "Start menu", and the owner: the user name for
            ' per-user files, the folder path for common ones.
            li.SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & startupFiles(i))
            li.SubItems.Add("Start menu")
            li.SubItems.Add(user)
            li.Checked = True
        Next i
nxt21:

        Dim szAppPath As String
        ' The shared Startup folder is the common one, wherever the system keeps it.
        szAppPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)

        ' ReDim clears the array before reuse; without it, names left from the user folder would
        ' show up as common-folder entries past its own count.
        ReDim startupFiles(100)
        FindFiles("*", szAppPath, startupFiles)

        Dim v As Integer
        For v = 0 To startupFiles.Length - 1

            If startupFiles(v) = "" Then GoTo nxt22

            li = startList.Items.Add(startupFiles(v))
            li.Group = myGroup
            li.SubItems.Add(szAppPath & "\" & startupFiles(v))
            li.SubItems.Add("Start menu")
            li.SubItems.Add(szAppPath)
            li.Checked = True
        Next v
nxt22:
        Dim szAppPath2(100) As String
        Dim startupFiles2(100) As String

        FindFiles("*", Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Disabled", startupFiles2)
        Dim a As Integer
        For a = 0 To startupFiles2.Length - 1

            If startupFiles2(a) = "" Then GoTo nxt221

            li = startList.Items.Add(startupFiles2(a))
            li.Group = myGroup
            li.SubItems.Add(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Disabled" & "\" & startupFiles2(a))
            li.SubItems.Add("Start menu")
            li.SubItems.Add(user)
            ' Rows from a Disabled folder are unchecked, unlike the rows from the active folders.
            li.Checked = False
        Next a
nxt221:
        szAppPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)

        FindFiles("*", szAppPath & "\Disabled" & "\", szAppPath2)

        Dim b As Integer
        For b = 0 To szAppPath2.Length - 1

            If szAppPath2(b) = "" Then GoTo nxt222

            li = startList.Items.Add(szAppPath2(b))
            li.Group = myGroup
            li.SubItems.Add(szAppPath & "\Disabled" & "\" & szAppPath2(b))
            li.SubItems.Add("Start menu")
            li.SubItems.Add(szAppPath)
            li.Checked = False
        Next b

nxt222:

    End Function

    ''' <summary>
    ''' Puts the file names matching Ext in FilePath into FileNames from index 0, using the Dir
    ''' function, which works on the current directory.
    ''' </summary>
    Public Sub FindFiles(ByVal Ext As String, ByVal FilePath As String, ByRef FileNames() As String)
        FilePath = Trim(FilePath)
        Dim FileName As String
        Dim FileCount As Integer = 0
        On Error GoTo FindFilesError
        ' ChDrive takes the first three characters, such as "C:\", and ChDir then leaves the
        ' current directory changed after this call returns.
        ChDrive(Mid(FilePath, 1, 3))
        ChDir(FilePath)
        FileName = Dir(Ext, FileAttribute.Normal)
        ' The loop body runs before the test, so an empty folder stores "" at index 0, which
        ' callers read as the end of the list.
        Do
            FileNames(FileCount) = FileName
            FileCount += 1
            FileName = Dir()
        Loop While FileName <> ""
        Exit Sub
' Any error, such as a missing folder or more names than slots, jumps here and ends quietly,
' keeping the names already stored.
FindFilesError:
    End Sub

#End Region

    Public Sub RefreshAll()

        ' Clears rows and images together so the icon indexes set below start again from an empty
        ' ImageList2.
        startList.Items.Clear()
        ImageList2.Images.Clear()
        startList.Update()

        ' Loading stays True from before the first row is added until all icons are set.
        Loading = True
        GetLM()
        GetCU()

        GetStartup()
        ' Disabled entries are read last, after the registry and Startup-folder scans.
        GetDisabled("Software\Startup Defender")

        Dim myIcon As Icon = System.Drawing.SystemIcons.WinLogo
        Dim icos As New ExtractIcons
        Dim li As ListViewItem
        Dim FIcon As String

        With startList
            .BeginUpdate()
            .SmallImageList = ImageList2
            Dim obj As Object
            For Each obj In .Items
                li = CType(obj, ListViewItem)
                ' StripIt gets the second-column text in both arguments, and its result is tested
                ' as a file path for the icon.
                FIcon = StripIt(li.SubItems.Item(1).Text, li.SubItems.Item(1).Text)
                If Not File.Exists(FIcon) Then
                    ' A row whose path does not exist falls back to Uninstall.ico in the
                    ' application folder, so every row still gets an icon index.
                    FIcon = Application.StartupPath & "\Uninstall.ico"
                End If
                ' The index returned by Extract refers to ImageList2, which was assigned as
                ' SmallImageList just before the loop.
                li.ImageIndex = icos.Extract(ImageList2, FIcon)
            Next

            .EndUpdate()
        End With
        ' Columns are sized to their contents once every row is in place.
        startList.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        startList.Update()
        Loading = False
    End Sub

End Class
