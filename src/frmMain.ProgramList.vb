Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub lvwPathFiles_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwPathFiles.ColumnClick
        ' Static keeps one sorter for the form's lifetime, so its column and sort order carry over
        ' between header clicks and InvertSortOrder flips the previous direction.
        Static ListviewItemSorter As ListviewItemSorterClass

        If lvwPathFiles.View <> View.Details Then
            Debug.WriteLine("Info: The ColumnClick sort code only works if .View=View.Details.")
            Exit Sub
        End If

        'Create the ListviewItemSorter object once
        If ListviewItemSorter Is Nothing Then
            ListviewItemSorter = New ListviewItemSorterClass

            'To avoid multiple SelectedIndexChanged events while we
            'create the sort object, temporarily detach the sort object
            'from the event then re-attach it to .ListViewItemSorter
            lvwPathFiles.ListViewItemSorter = Nothing

        End If

        ' allow to sort by slightly different cultures
        ListviewItemSorter.CultureInfoName = "iv"

        'At the same or a different column, toggle ascending and descending order
        ListviewItemSorter.Column = e.Column
        ' The column type is detected again on every click because the clicked column can differ
        ' from the last one.
        ListviewItemSorter.ColumnType = ListviewItemSorter.DetectColumnType(lvwPathFiles, e.Column)

        'Select a compare method, either .Binary or .Text
        ListviewItemSorter.CompareMethod = CompareMethod.Binary

        'Numbers [0..9] come before all letter characters using Compare Method .Binary
        'Numbers [0..9] come after all letter characters using Compare Method .Text

        'When comparing letters, should the Compare Method compare all characters
        'to the end of the string? Or should it stop comparing characters as soon
        'as there is a difference between the two strings?
        ListviewItemSorter.CompareFromLeftToDiff = False

        'Toggle the sort order: Descending / Ascending
        ListviewItemSorter.InvertSortOrder()

        'Before sorting, ensure ListviewItemSorter is attached to .ListViewItemSorter
        'Setting the .ListViewItemSorter property will automatically invoke the
        'sort.
        If lvwPathFiles.ListViewItemSorter Is Nothing Then
            ' Assigning the sorter sorts the list at once, so the explicit Sort is needed only on
            ' later clicks when the sorter is already attached.
            lvwPathFiles.ListViewItemSorter = ListviewItemSorter
        Else
            lvwPathFiles.Sort()
        End If

    End Sub

    Private Sub lvwPathFiles_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwPathFiles.MouseDoubleClick
        ' After any selection the name box holds "NOT AVAILABLE" rather than a blank, so this
        ' check only stops the wizard before a first selection.
        If Trim(lbDisplayName.Text) = "" Then Exit Sub
        wizard.Show()
        Me.Hide()
    End Sub


    Private Sub lvwPathFiles_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPathFiles.SelectedIndexChanged
        ' A value of 1 suppresses this handler, so selection changes do nothing while it is set.
        If RefreshListing = 1 Then Exit Sub

        ' The highlight colours and EditInfo are reset whatever the answer, so a No discards the
        ' pending edit state.
        If EditInfo = True Then
            If MsgBox("You have made changes to the program uninstall information for " & " -->" & lbDisplayName.Text & "<--" & " , " & "would you like to save them ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Button2.PerformClick()
                EditInfo = False
                lbDisplayName.BackColor = Color.White
                lbPublisher.BackColor = Color.White
                lbUpdateInfo.BackColor = Color.White
                lbHelpLink.BackColor = Color.White
                TextBox3.BackColor = Color.White
            End If
            EditInfo = False
            lbDisplayName.BackColor = Color.White
            lbPublisher.BackColor = Color.White
            lbUpdateInfo.BackColor = Color.White
            lbHelpLink.BackColor = Color.White
            TextBox3.BackColor = Color.White
        End If
        ' SelectedIndexChanged also fires when the selection is cleared, so an empty selection
        ' stops here before any subitem is read.
        If lvwPathFiles.SelectedIndices.Count <= 0 Then Exit Sub 'No Selection 

        ' Shows the index of the first selected item in the control. 
        Dim selectedIndex = lvwPathFiles.SelectedIndices.Item(0)
        If selectedIndex >= 0 Then

            Me.SelIndex = selectedIndex

            ' Subitem positions are fixed: 0 name, 1 icon file, 2 registry key, 4 publisher, 5
            ' update link, 6 help link, 7 size, 8 install folder, 9 install date, 10 hive. The
            ' code that fills the list must keep this order.
            wizard.Installedfolder = lvwPathFiles.Items(selectedIndex).SubItems(8).Text
            wizard.IconFolder = lvwPathFiles.Items(selectedIndex).SubItems(1).Text

            TextBox2.Text = lvwPathFiles.Items(selectedIndex).SubItems(2).Text
            InstallLocation = lvwPathFiles.Items(selectedIndex).SubItems(8).Text
            If Trim(InstallLocation) = "" Then InstallLocation = "NOT AVAILABLE"
            FolderLocation = InstallLocation


            ' With no install folder there is no size to look up, so the registry and thread steps
            ' are skipped.
            If Trim(FolderLocation) = "" Or Trim(FolderLocation) = "NOT AVAILABLE" Then
                TextBox4.Text = "NOT AVAILABLE"
                GoTo changeinfo
            End If
            ' A hive text containing "local" in any case reads from LocalMachine. Any other value
            ' reads from CurrentUser.
            If InStr(LCase(lvwPathFiles.Items(selectedIndex).SubItems(10).Text), "local") <> 0 Then
                Dim Hive As Microsoft.Win32.RegistryKey
                Hive = Microsoft.Win32.Registry.LocalMachine
                Dim KeyName As String
                KeyName = lvwPathFiles.Items(selectedIndex).SubItems(2).Text

                ' A non-blank DirectorySize stored under the key is shown directly. Only a blank
                ' value starts GetDirSize on a background thread, with Timer1 enabled at the same
                ' time.
                If Trim(GetSettingString(Hive, KeyName, "DirectorySize", False)) <> "" Then

                    TextBox4.Text = GetSettingString(Hive, KeyName, "DirectorySize", False)
                Else
                    Thread = New Threading.Thread(AddressOf GetDirSize)
                    TextBox4.Text = "Calculating....."
                    Thread.Start()
                    Timer1.Enabled = True

                End If
            Else
                Dim Hive As Microsoft.Win32.RegistryKey
                Hive = Microsoft.Win32.Registry.CurrentUser
                Dim KeyName As String
                KeyName = lvwPathFiles.Items(selectedIndex).SubItems(2).Text
                If Trim(GetSettingString(Hive, KeyName, "DirectorySize", False)) <> "" Then

                    TextBox4.Text = GetSettingString(Hive, KeyName, "DirectorySize", False)
                Else
                    Thread = New Threading.Thread(AddressOf GetDirSize)
                    TextBox4.Text = "Calculating....."
                    Thread.Start()
                    Timer1.Enabled = True
                End If
            End If
        End If
' This point is reached either after the size step or straight from the missing-folder branch, so
' the text fields are always refreshed.
changeinfo:
        lbDisplayName.Text = lvwPathFiles.Items(selectedIndex).SubItems(0).Text
        If lbDisplayName.Text = "" Then lbDisplayName.Text = "NOT AVAILABLE"
        Label5.Text = lvwPathFiles.Items.Item(selectedIndex).SubItems(1).Text
        RegLoc = lvwPathFiles.Items.Item(selectedIndex).SubItems(2).Text
        lbPublisher.Text = lvwPathFiles.Items.Item(selectedIndex).SubItems(4).Text
        If lbPublisher.Text = "" Then lbPublisher.Text = "NOT AVAILABLE"
        ' The temp copy holds the shown text after the "NOT AVAILABLE" substitution, not the raw
        ' subitem.
        PubTemp = lbPublisher.Text
        lbUpdateInfo.Text = lvwPathFiles.Items.Item(selectedIndex).SubItems(5).Text
        If lbUpdateInfo.Text = "" Then lbUpdateInfo.Text = "NOT AVAILABLE"
        UpTemp = lbUpdateInfo.Text
        lbHelpLink.Text = lvwPathFiles.Items.Item(selectedIndex).SubItems(6).Text
        If lbHelpLink.Text = "" Then lbHelpLink.Text = "NOT AVAILABLE"
        HelpTemp = lbHelpLink.Text

        TextBox1.Text = lvwPathFiles.Items.Item(selectedIndex).SubItems(7).Text
        TextBox3.Text = ChangeDate(lvwPathFiles.Items.Item(selectedIndex).SubItems(9).Text)
        IconFile = lvwPathFiles.Items.Item(selectedIndex).SubItems(1).Text

        Dim IH As New IconHandler

        Dim ImageIndex As Integer = IH.AddIconByFile(Label5.Text, 0, imlSmallListView, imlLargeListView, False)

        UninstallIcon.Image = imlLargeListView.Images(ImageIndex)
        UninstallIcon.Visible = True
        Button1.Visible = True

    End Sub

    Private Sub lvwPathFiles2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPathFiles2.DoubleClick
        If Trim(lbDisplayName.Text) = "" Then Exit Sub
        wizard.Show()
        Me.Hide()
    End Sub

End Class
