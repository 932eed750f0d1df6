' Drives the main form's search results and detail panel. Selecting a row in the results list
' copies its subitem columns into the detail labels and text boxes. It then reads a stored
' directory size from the registry, or starts a background thread to compute one, and loads the
' entry's icon. Typing in the search box swaps which of the two list views is in front and calls
' FindEntry, while Button5 reverses this and clears the results. Other members put language-file
' text on the controls by position, reset the removal counters, and collect file paths that match
' a wildcard.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variables"

    Const WM_QUERYENDSESSION As Integer = &H11

#End Region

    Private Sub lvwPathFiles2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwPathFiles2.SelectedIndexChanged
        Dim i As Object
        Dim Control As Object
        Dim KeyName As Object
        ' When RefreshListing is 1 the handler returns at once and leaves the detail fields as
        ' they are.
        If RefreshListing = 1 Then Exit Sub
        ' Pending edits are offered for saving through Button2 before the new row is shown.
        If EditInfo = True Then
            If MsgBox("You have made changes to the program uninstall information for  -->" & lbDisplayName.Text & "<-- , would you like to save them ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Button2.PerformClick()
                EditInfo = False
                lbDisplayName.BackColor = Color.White
                lbPublisher.BackColor = Color.White
                lbUpdateInfo.BackColor = Color.White
                lbHelpLink.BackColor = Color.White
                TextBox3.BackColor = Color.White
            End If
            ' This reset runs whatever the answer, so declining discards the edits and removes the
            ' highlight from the five edited fields.
            EditInfo = False
            lbDisplayName.BackColor = Color.White
            lbPublisher.BackColor = Color.White
            lbUpdateInfo.BackColor = Color.White
            lbHelpLink.BackColor = Color.White
            TextBox3.BackColor = Color.White
        End If
        ' Only the first selected index is used. With nothing selected, the handler exits without
        ' touching the details.
        If (lvwPathFiles2.SelectedIndices.Count > 0) Then
            i = lvwPathFiles2.SelectedIndices(0)
            If (i >= 0) Then
                ' Subitem columns used here are 0 display name, 1 icon file, 2 registry key name,
                ' 4 publisher, 5 update info, 6 help link, 7 TextBox1 text, 8 install location, 9
                ' date, 10 hive text and 11 SelIndex.
                SelIndex = lvwPathFiles2.Items.Item(i).SubItems.Item(11).Text
                TextBox2.Text = lvwPathFiles2.Items.Item(i).SubItems.Item(2).Text
                InstallLocation = lvwPathFiles2.Items.Item(i).SubItems.Item(8).Text
                ' A blank install location becomes "NOT AVAILABLE". The following GoTo then skips
                ' the size lookup entirely and shows that text in TextBox4.
                If Trim(InstallLocation) = "" Then InstallLocation = "NOT AVAILABLE"
                FolderLocation = (InstallLocation)
                If Trim(FolderLocation) = "" Or Trim(FolderLocation) = "NOT AVAILABLE" Then TextBox4.Text = "NOT AVAILABLE" : GoTo gda

                ' The hive is chosen by a case-insensitive substring test. For example,
                ' "LocalMachine" contains "local" and selects HKEY_LOCAL_MACHINE, while any other
                ' text selects HKEY_CURRENT_USER.
                If InStr(LCase(lvwPathFiles2.Items.Item(i).SubItems.Item(10).Text), "local") Then
                    Control = Registry.LocalMachine
                Else
                    Control = Registry.CurrentUser
                End If

                KeyName = lvwPathFiles2.Items.Item(i).SubItems.Item(2).Text
                ' A non-blank DirectorySize value under the entry's key is shown directly.
                ' Otherwise GetDirSize runs on a new worker thread so the form stays responsive,
                ' TextBox4 shows a placeholder, and Timer1 is switched on.
                If Not Trim(GetSettingString(Control, KeyName, "DirectorySize", False)) = "" Then
                    TextBox4.Text = GetSettingString(Control, KeyName, "DirectorySize", False)
                Else
                    Thread = New Threading.Thread(AddressOf GetDirSize)
                    TextBox4.Text = "Calculating....."
                    Thread.Start()
                    Timer1.Enabled = True
                End If
gda:
            End If
        Else
            Exit Sub
        End If

        ' From here the detail fields are filled for the same first selected row, including when
        ' the size lookup was skipped.
        lbDisplayName.Text = lvwPathFiles2.Items.Item(i).SubItems.Item(0).Text
        If lbDisplayName.Text = "" Then lbDisplayName.Text = "NOT AVAILABLE"
        Label5.Text = lvwPathFiles2.Items.Item(i).SubItems.Item(1).Text
        RegLoc = lvwPathFiles2.Items.Item(i).SubItems.Item(2).Text
        lbPublisher.Text = lvwPathFiles2.Items.Item(i).SubItems.Item(4).Text
        If lbPublisher.Text = "" Then lbPublisher.Text = "NOT AVAILABLE"
        ' PubTemp, UpTemp and HelpTemp hold the displayed values, so an empty column is held as
        ' "NOT AVAILABLE" rather than blank.
        PubTemp = lbPublisher.Text
        lbUpdateInfo.Text = lvwPathFiles2.Items.Item(i).SubItems.Item(5).Text
        If lbUpdateInfo.Text = "" Then lbUpdateInfo.Text = "NOT AVAILABLE"
        UpTemp = lbUpdateInfo.Text

        lbHelpLink.Text = lvwPathFiles2.Items.Item(i).SubItems.Item(6).Text
        If lbHelpLink.Text = "" Then lbHelpLink.Text = "NOT AVAILABLE"
        HelpTemp = lbHelpLink.Text

        TextBox1.Text = (lvwPathFiles2.Items.Item(i).SubItems.Item(7).Text)
        ' The raw date column passes through ChangeDate before display.
        TextBox3.Text = ChangeDate(lvwPathFiles2.Items.Item(i).SubItems.Item(9).Text)
        IconFile = (lvwPathFiles2.Items.Item(i).SubItems.Item(1).Text)
        Dim Ic As IconHandler
        Ic = New IconHandler
        ' The icon is read from the column 1 path at icon index 0 and added to both image lists.
        ' The returned index then picks the large image for the preview.
        Dim newIconID As Integer = Ic.AddIconByFile(Label5.Text, 0, imlSmallListView, imlLargeListView, False)
        UninstallIcon.Image = imlLargeListView.Images.Item(newIconID)
        UninstallIcon.Visible = True
        Button1.Visible = True
    End Sub

    Private Sub SearchtxtBox_TextChanged_1(sender As Object, e As EventArgs) Handles SearchtxtBox.TextChanged
        ' FindEntry runs on every text change while the box is non-empty. Emptying the box only
        ' brings the full list forward again, and only Button5 clears the results.
        If SearchtxtBox.Text <> "" Then
            lvwPathFiles.SendToBack()
            lvwPathFiles2.BringToFront()
            FindEntry(SearchtxtBox.Text)
        Else
            lvwPathFiles.BringToFront()
            lvwPathFiles2.SendToBack()
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        lvwPathFiles.BringToFront()
        lvwPathFiles2.SendToBack()
        lvwPathFiles2.Items.Clear()
        SearchtxtBox.Text = ""
    End Sub

    ''' <summary>
    ''' Builds ListBox2 from the language file under AppPath\LangFiles. Lines containing ";" are
    ''' skipped, and lines containing "junk-" are kept in file order. A missing or unreadable file
    ''' is silently ignored.
    ''' </summary>
    Private Sub LoadLangJunk()
        ListBox2.Items.Clear()
        Try
            Dim sr As StreamReader = New StreamReader(AppPath & "\LangFiles\" & Lang)
            Dim Line As String = Nothing
            Dim CntrlInc As New Collection
            Try
                Line = sr.ReadLine()
                Do Until Line Is Nothing
                    If InStr(Line, ";") Then
                        'Do nothing
                    Else
                        If InStr(Line, "junk-") Then
                            ListBox2.Items.Add(Line)
                        End If
                    End If
                    Line = sr.ReadLine()
                Loop
                sr.Close()
                sr = Nothing
                Line = Nothing
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
        Try
            ' Each entry loses its first five characters, the length of "junk-", so "junk-Apply"
            ' becomes "Apply". Entries are matched to controls purely by position. If fewer than
            ' 26 entries exist, the exception stops assignment at the first missing index, and the
            ' captions set before it are kept.
            ChkZero.Text = ListBox2.Items(0).ToString.Remove(0, 5)
            ActionButtonElement20.Text = AddSpace(ListBox2.Items(1).ToString.Remove(0, 5))
            Ctmp.Text = ListBox2.Items(2).ToString.Remove(0, 5)
            ActionButtonElement21.Text = AddSpace(ListBox2.Items(3).ToString.Remove(0, 5))
            GroupBox4.Text = ListBox2.Items(4).ToString.Remove(0, 5)
            GroupBox5.Text = "      " & ListBox2.Items(5).ToString.Remove(0, 5)
            ActionButtonElement23.Text = AddSpace(ListBox2.Items(6).ToString.Remove(0, 5))
            FL.Text = ListBox2.Items(7).ToString.Remove(0, 5)
            RemoveEntrieToolStripMenuItem.Text = ListBox2.Items(8).ToString.Remove(0, 5)
            CheckBox10.Text = ListBox2.Items(9).ToString.Remove(0, 5)
            mnuUnselectAll.Text = ListBox2.Items(10).ToString.Remove(0, 5)
            numfiles.Text = ListBox2.Items(11).ToString.Remove(0, 5)
            ApplyBtn.Text = ListBox2.Items(12).ToString.Remove(0, 5)
            ActionButtonElement25.Text = AddSpace(ListBox2.Items(13).ToString.Remove(0, 5))
            ActionButtonElement22.Text = AddSpace(ListBox2.Items(14).ToString.Remove(0, 5))
            Cbak.Text = ListBox2.Items(15).ToString.Remove(0, 5)
            GroupBox1.Text = "      " & ListBox2.Items(16).ToString.Remove(0, 5)
            Size.Text = ListBox2.Items(17).ToString.Remove(0, 5)
            Me.Text = ListBox2.Items(18).ToString.Remove(0, 5)
            GroupBox2.Text = ListBox2.Items(19).ToString.Remove(0, 5)
            mnuSelectAll.Text = ListBox2.Items(20).ToString.Remove(0, 5)
            CheckBox7.Text = ListBox2.Items(21).ToString.Remove(0, 5)
            CheckBox11.Text = ListBox2.Items(22).ToString.Remove(0, 5)
            ActionButtonElement24.Text = AddSpace(ListBox2.Items(23).ToString.Remove(0, 5))
            RadRibbonBarChunk7.Text = (ListBox2.Items(24).ToString.Remove(0, 5))
            RadRibbonBarChunk8.Text = (ListBox2.Items(25).ToString.Remove(0, 5))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hides p5, p6 and p7 and zeroes the search and removal state. The numfiles caption goes back
    ''' to fixed English text, replacing any caption loaded by LoadLangJunk.
    ''' </summary>
    Public Sub ResetAll()
        p5.Visible = False
        p6.Visible = False
        p7.Visible = False
        StopSearch = False
        FilesList.Items.Clear()
        SizeCount = 0
        TotalToRemove = 0
        ToolStripStatusLabel2.Text = ""
        numfiles.Text = "Number of files to be removed:"
    End Sub

    ''' <summary>
    ''' Returns every matching path, each followed by a newline, or an empty string when nothing
    ''' matches. If the listing fails, for example on a missing directory, a message box reports it
    ''' and the empty result is returned.
    ''' </summary>
    Protected Function SearchForFiles(directory As String, searchOption As FileIO.SearchOption, wildCards As String) As String
        Dim result As String = ""
        Try
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(directory, searchOption, wildCards)
                result += foundFile + Environment.NewLine
            Next
        Catch ex As Exception
            MessageBox.Show("Exception thrown: " + ex.Message)
        End Try
        Return result
    End Function

End Class
