' Scans drives for junk files and shreds files chosen by the user, as part of the main form.
' ListDrives fills DriveLst from the Scripting drive collection, and LoadDirFilter loads excluded
' folder paths from the registry into DirList. SearchDrive walks a drive recursively and adds each
' matching .tmp, .bak or empty file to FilesList as a checked row, updating totals and progress as
' it goes; RemoveCheckedFiles2 then deletes the files of the checked rows. For shredding,
' LoadLangBurner labels the controls and fills ComboBox1 from the language file, the combo's
' selection sets Metodo, and BurnAll passes each BurnFiles path to a new FreeDelete object whose
' events drive ErrorProceso, Cancelled, Fin and StateProceso. Form-level state such as StopSearch,
' StopDelete, SizeCount, TotalToRemove and Removed carries stop flags and byte counts between
' these methods.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports System.Media
Imports SysProgress = System.Windows.Forms.ProgressBar
Imports System.ComponentModel
Imports Scripting
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Depth-first scan that recurses into every subdirectory before it looks at this directory's
    ''' own files. The empty Catch swallows any exception, such as access being refused, so that
    ''' directory and its remaining entries are skipped without a message, and the caller's loop
    ''' goes on with the next sibling.
    ''' </summary>
    Public Sub SearchDrive(ByVal Path As String)
        Try
            Dim dir As New IO.DirectoryInfo(Path)
            Dim subDIrs() As IO.DirectoryInfo = dir.GetDirectories()
            Dim Filez() As IO.FileInfo = dir.GetFiles()
            Dim Dirz As IO.DirectoryInfo
            Dim Fila As ListViewItem
            Dim PreDeleted As Boolean
            Dim DirDeleted As Boolean
            ' These flags record which junk rule the current file matched, and the list-adding
            ' step tests them.
            Dim TmpDeleted As Boolean = False
            Dim BakDeleted As Boolean = False
            Dim ZeroDeleted As Boolean = False
            PreDeleted = True
            Dim i As Integer = 0
            For Each Dirz In subDIrs
                ' StopSearch is checked before every subdirectory and every file, and each
                ' recursion level returns as soon as it sees the flag, so the whole scan unwinds
                ' quickly.
                If StopSearch = True Then
                    Return
                End If

                ' A path that contains "$recycle.bin", compared in lower case, is not descended
                ' into, so recycle-bin contents are never listed.
                If InStr(LCase(Dirz.FullName.ToString), "$recycle.bin") Then

                Else
                    SearchDrive(Dirz.FullName)
                End If

            Next

            For Each current As IO.FileInfo In Filez
                If StopSearch = True Then
                    Return
                End If

                If ScanTmp = True Then
                    ' FileInfo.Extension includes the dot and the comparison is exact, so "a.tmp"
                    ' matches but "A.TMP" does not.
                    If current.Extension = ".tmp" Then
                        TmpDeleted = True
                    End If
                End If

                If ScanBak Then
                    If current.Extension = ".bak" Then
                        BakDeleted = True
                    End If
                End If

                If ScanZero = True Then
                    ' An empty file counts only if it has an extension, so an empty "notes.txt"
                    ' matches and an empty "README" does not.
                    If current.Length = 0 And Not current.Extension = "" Then
                        ZeroDeleted = True
                    End If
                End If

                DirDeleted = False


                If TmpDeleted Or BakDeleted Or ZeroDeleted Then
                    ' DirList holds excluded paths. A file is skipped when its lower-cased full
                    ' path contains any entry as a substring, so the entry "c:\temp" also excludes
                    ' "c:\temp2\a.tmp".
                    If DirList.Items.Count >= 1 Then
                        For i = 0 To DirList.Items.Count - 1
                            If InStr(LCase(current.FullName), LCase(DirList.Items(i).Text)) Then
                                DirDeleted = True
                            End If
                        Next
                    End If
                    If Not DirDeleted Then

                        ' The row text is the file's full path, which RemoveCheckedFiles2 later
                        ' deletes. New rows start checked, and the second column holds the size as
                        ' formatted by Change.
                        Fila = FilesList.Items.Add(current.FullName)
                        Fila.Checked = True
                        Fila.SubItems.Add(Change(current.Length))
                        numfiles.Text = "Number of files to be removed: " & FilesList.Items.Count
                        ' TotalToRemove adds up only the sizes of listed files and is shown as the
                        ' space to reclaim.
                        TotalToRemove = current.Length + TotalToRemove
                        ToolStripStatusLabel2.Text = Change(TotalToRemove) & " Approx space to reclaim"
                        TmpDeleted = False

                        BakDeleted = False
                        ZeroDeleted = False

                    End If
                End If
                ' The scan runs on the form's thread, so DoEvents lets pending UI events run,
                ' including any that set StopSearch.
                System.Windows.Forms.Application.DoEvents()

                ' SizeCount grows by every file's size, listed or not, so progress compares bytes
                ' scanned with drivesize. With drivesize at 200,000,000 and SizeCount at
                ' 50,000,000, (50,000 / 200,000) * 100 = 25. Any result above 99 is pinned to 99
                ' and "99.99%", so the bar does not reach 100 here.
                SizeCount = SizeCount + current.Length
                If (SizeCount / 1000) / (drivesize / 1000) * 100 > 99 Then
                    percentdone.Text = "99.99%"
                    ProgressBar1.Value = 99
                Else
                    percentdone.Text = Format((SizeCount / 1000) / (drivesize / 1000) * 100, "###.##") & "%"
                    ProgressBar1.Value = (SizeCount / 1000) / (drivesize / 1000) * 100
                End If
            Next
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Enumerates drives through the COM Scripting FileSystemObject. Only unknown, fixed, remote
    ''' and RAM-disk drives are added, each with its own image index, and other drive types are left
    ''' out. The first row is checked by default; if no drive was added, Items(0) throws and the
    ''' error box is shown.
    ''' </summary>
    Public Sub ListDrives()
        Try
            Dim eachDrive As Drive
            Dim DriveSystem As New FileSystemObjectClass

            For Each eachDrive In DriveSystem.Drives
                Select Case eachDrive.DriveType
                    Case DriveTypeConst.UnknownType
                        DriveLst.Items.Add(eachDrive.DriveLetter & ":\" & "", 0)
                    Case DriveTypeConst.Fixed
                        DriveLst.Items.Add(eachDrive.DriveLetter & ":\" & "", 2)
                    Case DriveTypeConst.Remote
                        DriveLst.Items.Add(eachDrive.DriveLetter & ":\" & "", 3)
                    Case DriveTypeConst.RamDisk
                        DriveLst.Items.Add(eachDrive.DriveLetter & ":\" & "", 5)

                End Select
            Next

            DriveLst.Items(0).Checked = True
        Catch ex As Exception
            MsgBox("Error drives could not be read.", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Formats a byte count in binary units by picking the largest unit not above the value and
    ''' rounding to two decimals. For example, 1536 becomes 1536 / 1024 = 1.5, giving "1.5 KB", and
    ''' 5,368,709,120 divided by 1024^3 gives "5 GB". Value is an Object, so the arithmetic is
    ''' late-bound, and the string comes back as an Object.
    ''' </summary>
    Public Function Change(ByVal Amount As Long) As Object
        Dim Result As Object
        Dim Value As Object = Amount

        If Value >= 1024 ^ 4 Then
            Value = Value / 1024 ^ 4
            Value = Math.Round(Value, 2)
            Result = Value.ToString & " TB"
        ElseIf Value >= 1024 ^ 3 And Value < 1024 ^ 4 Then
            Value = Value / 1024 ^ 3
            Value = Math.Round(Value, 2)
            Result = Value.ToString & " GB"
        ElseIf Value >= 1024 ^ 2 And Value < 1024 ^ 3 Then
            Value = Value / 1024 ^ 2
            Value = Math.Round(Value, 2)
            Result = Value.ToString & " MB"
        ElseIf Value >= 1024 And Value < 1024 ^ 2 Then
            Value = Value / 1024
            Value = Math.Round(Value, 2)
            Result = Value.ToString & " KB"
        ElseIf Value < 1024 Then

            Value = Math.Round(Value, 2)
            Result = Value.ToString & " bytes"
        End If

        Return Result
    End Function
    ''' <summary>
    ''' Uses a late-bound Scripting.FileSystemObject and returns the file's Size property. Any error
    ''' GetFile raises for the path goes to the caller.
    ''' </summary>
    Public Function GetFileSize(ByVal FileName As String) As Object
        Dim MyFileSys As Object

        MyFileSys = CreateObject("Scripting.FileSystemObject")

        Return MyFileSys.GetFile(FileName).Size
    End Function
    'Remove checked Files but retains the listview view 
    Public Sub RemoveCheckedFiles2()
        ' For each checked row, the method deletes the file at the row's path, removes the row,
        ' and adds the file's size to Removed. If Delete fails, the row stays and Removed is
        ' unchanged. BeginUpdate and EndUpdate hold repainting until the pass ends.
        With FilesList
            .BeginUpdate()
            For Each current As ListViewItem In .CheckedItems
                If current.Checked Then

                    Dim fileInf As System.IO.FileInfo
                    fileInf = My.Computer.FileSystem.GetFileInfo(current.Text)

                    Try
                        ' The length is read before the delete, because the file is gone
                        ' afterwards.
                        Dim size As Long = fileInf.Length
                        System.IO.File.Delete(current.Text)
                        current.Remove()
                        Removed = Removed + size

                    Catch ex As Exception
                        Removed = Removed
                    End Try
                End If
            Next
            .EndUpdate()
        End With
    End Sub
    ''' <summary>
    ''' Returns True when at least one item is in CheckedItems. An exception leaves the result
    ''' False.
    ''' </summary>
    Public Function AnyChecked2(ByVal ListV As ListView) As Boolean
        AnyChecked2 = False
        Try
            With ListV
                .BeginUpdate()
                For Each current As ListViewItem In .CheckedItems
                    If current.Checked Then
                        AnyChecked2 = True
                    End If
                Next
                .EndUpdate()
            End With

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Rebuilds DirList from the registry. Each subkey under the SkipDir key stores one path in its
    ''' DirToFilter value, and empty values are skipped. The resulting entries are the exclusion
    ''' substrings that SearchDrive tests. An error inside the loop is swallowed, so the list may be
    ''' left partly filled.
    ''' </summary>
    Public Sub LoadDirFilter()
        Dim CurrentKey As RegistryKey
        Dim BaseString As String

        Dim strAllKeys(256) As Object
        DirList.Items.Clear()
        'Get the name of the subkeys (sections) in the registry.

        ModReg.GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\SOFTWARE\Drasara\SkipDir\", CurrentKey, BaseString)
        strAllKeys = ModReg.GetAllKeys(CurrentKey, BaseString)
        Dim strData As String
        Dim ITEM As ListViewItem
        Dim counter As Integer
        Try

            For counter = 0 To strAllKeys.GetUpperBound(0)

                ' Each subkey is opened by appending its name to the SkipDir base path.
                ModReg.GetRootKeyAndPath("My Computer\HKEY_CURRENT_USER\SOFTWARE\Drasara\SkipDir\" + strAllKeys(counter), CurrentKey, BaseString)
                strData = ModReg.GetSettingString(CurrentKey, BaseString, "DirToFilter", False)
                If strData <> "" Then
                    ITEM = DirList.Items.Add(strData)

                End If
            Next counter


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Reads the current language file line by line. Lines containing ";" are ignored, and lines
    ''' containing "burn-" are collected in file order. Each caption is the line with its first five
    ''' characters removed, so "burn-Shred files" becomes "Shred files". This relies on "burn-"
    ''' starting the line.
    ''' </summary>
    Private Sub LoadLangBurner()
        ListBox4.Items.Clear()
        Try
            Dim sr As StreamReader
            sr = New StreamReader(AppPath & "\LangFiles\" & Lang)
            Dim Line As String
            Line = Nothing
            Dim col As New Collection
            Try
                Line = sr.ReadLine

                Do Until Line Is Nothing
                    If InStr(Line, ";") Then

                    Else
                        If InStr(Line, "burn-") Then
                            ListBox4.Items.Add(Line)
                        End If

                    End If
                    Line = sr.ReadLine
                Loop

                sr.Close()
                sr = Nothing
                Line = Nothing


            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try


        ' Positions are fixed. Items 0–4 are button captions, 5–7 group titles, 8 a column header,
        ' 9–12 the method choices, 13–15 messages and 16–19 labels. With fewer than 20 collected
        ' lines, the indexing throws out of this method.
        ActionButtonElement8.Text = AddSpace(ListBox4.Items(0).ToString.Remove(0, 5))
        ActionButtonElement28.Text = AddSpace(ListBox4.Items(1).ToString.Remove(0, 5))
        ActionButtonElement27.Text = AddSpace(ListBox4.Items(2).ToString.Remove(0, 5))
        ActionButtonElement7.Text = AddSpace(ListBox4.Items(3).ToString.Remove(0, 5))
        ActionButtonElement6.Text = AddSpace(ListBox4.Items(4).ToString.Remove(0, 5))
        GroupBox6.Text = ListBox4.Items(5).ToString.Remove(0, 5)
        GroupBox7.Text = ListBox4.Items(6).ToString.Remove(0, 5)
        GroupBox8.Text = ListBox4.Items(7).ToString.Remove(0, 5)
        ColumnHeader30.Text = ListBox4.Items(8).ToString.Remove(0, 5)
        ' The order of these four entries is the order that ComboBox1_SelectedIndexChanged maps to
        ' Metodo.
        ComboBox1.Items.Add(ListBox4.Items(9).ToString.Remove(0, 5))
        ComboBox1.Items.Add(ListBox4.Items(10).ToString.Remove(0, 5))
        ComboBox1.Items.Add(ListBox4.Items(11).ToString.Remove(0, 5))
        ComboBox1.Items.Add(ListBox4.Items(12).ToString.Remove(0, 5))

        ' These messages are kept for ErrorProceso, Cancelled and BurnAll to show later.
        ShredDoneMessage = ListBox4.Items(13).ToString.Remove(0, 5)
        ShredErrorMessage = ListBox4.Items(14).ToString.Remove(0, 5)
        ShredStoppedMessage = ListBox4.Items(15).ToString.Remove(0, 5)

        Label21.Text = ListBox4.Items(16).ToString.Remove(0, 5)
        Label22.Text = ListBox4.Items(17).ToString.Remove(0, 5)
        RadRibbonBarChunk6.Text = ListBox4.Items(18).ToString.Remove(0, 5)
        RadRibbonBarChunk9.Text = ListBox4.Items(19).ToString.Remove(0, 5)
    End Sub

    ''' <summary>
    ''' Handles FreeDelete's error event. It shows the error message, pauses half a second, lets the
    ''' form repaint and resets the per-file percent label.
    ''' </summary>
    Private Sub ErrorProceso()
        MsgBox(ShredErrorMessage, MsgBoxStyle.Exclamation)
        Thread.Sleep(500)
        System.Windows.Forms.Application.DoEvents()
        Label20.Text = "0%"
    End Sub

    ''' <summary>
    ''' Handles FreeDelete's finish event by resetting the per-file label and ProgressBar2 after a
    ''' short pause.
    ''' </summary>
    Private Sub Fin()
        Thread.Sleep(500)
        System.Windows.Forms.Application.DoEvents()
        Label20.Text = "0%"
        ProgressBar2.Value = 0
    End Sub

    ''' <summary>
    ''' Handles FreeDelete's progress event. The percentage goes to both Label20 and ProgressBar2,
    ''' and DoEvents repaints them because the shredding runs on the form's thread.
    ''' </summary>
    Private Sub StateProceso(ByVal Current As Byte)
        Select Case Current
            Case 0
                Label20.Text = Current & "%"
                ProgressBar2.Value = Current
            Case Else
                Label20.Text = Current & "%"
                ProgressBar2.Value = Current
        End Select
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Handles FreeDelete's cancel event. It shows the stop message and clears Parar, which is
    ''' reached through the type name, so it is False for the next FreeDelete object.
    ''' </summary>
    Private Sub Cancelled()
        MsgBox(ShredStoppedMessage, MsgBoxStyle.Exclamation)

        FreeDelete.Parar = False

        Label20.Text = "0%"
        Thread.Sleep(500)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Sub BurnAll()
        ' An empty list returns without any message. Otherwise all four method branches follow the
        ' same steps for each item.
        If BurnFiles.Items.Count = 0 Then Exit Sub

        With BurnFiles
            Select Case Metodo
                Case Is = Method.Sencillo
                    ' ToArray takes a snapshot, so ITEM.Remove inside the loop does not disturb
                    ' the enumeration. Each path gets a new FreeDelete object with its four events
                    ' wired to this form's handlers, and Borrar is replaced on each pass.
                    For Each ITEM As ListViewItem In .Items.Cast(Of ListViewItem).ToArray()
                        Borrar = New FreeDelete(ITEM.Text)

                        AddHandler Borrar.ErrorProceso, AddressOf ErrorProceso
                        AddHandler Borrar.Cancelled, AddressOf Cancelled

                        AddHandler Borrar.Fin, AddressOf Fin
                        AddHandler Borrar.Proceso, AddressOf StateProceso

                        ' Only an existing file is shredded in this branch. A directory or missing
                        ' path is just taken off the list.
                        If IO.File.Exists(ITEM.Text) Then
                            Borrar.Simple(ITEM.Text)
                        ElseIf IO.Directory.Exists(ITEM.Text) Then

                        End If
                        ITEM.Remove()

                        Label26.Text = "Number Of Files To Delete: " & BurnFiles.Items.Count

                        ' Overall progress comes from the count still in the list. With
                        ' BurnFileCount at 4 and 3 items left, 100 − (3 / 4 × 100) = 25, so
                        ' Label23 shows "25%".
                        ProgressBar3.Value = 100 - ((BurnFiles.Items.Count / BurnFileCount) * 100)
                        Label23.Text = ProgressBar3.Value & "%"

                        ' StopDelete is checked only after an item is finished, so a stop takes
                        ' effect between files and skips the done message.
                        If StopDelete = True Then
                            MsgBox(ShredStoppedMessage, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If

                    Next
                    MsgBox(ShredDoneMessage, MsgBoxStyle.Information)
                Case Is = Method.US_Air_Force
                    ' This branch differs from the first only in the FreeDelete method called for
                    ' each file.
                    For Each ITEM As ListViewItem In .Items.Cast(Of ListViewItem).ToArray()
                        Borrar = New FreeDelete(ITEM.Text)

                        AddHandler Borrar.ErrorProceso, AddressOf ErrorProceso
                        AddHandler Borrar.Cancelled, AddressOf Cancelled

                        AddHandler Borrar.Fin, AddressOf Fin
                        AddHandler Borrar.Proceso, AddressOf StateProceso

                        If IO.File.Exists(ITEM.Text) Then
                            Borrar.US_Air_Force_5020(ITEM.Text)
                        ElseIf IO.Directory.Exists(ITEM.Text) Then

                        End If
                        ITEM.Remove()

                        Label26.Text = "Number Of Files To Delete: " & BurnFiles.Items.Count

                        ProgressBar3.Value = 100 - ((BurnFiles.Items.Count / BurnFileCount) * 100)
                        Label23.Text = ProgressBar3.Value & "%"

                        If StopDelete = True Then
                            MsgBox(ShredStoppedMessage, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If

                    Next
                    MsgBox(ShredDoneMessage, MsgBoxStyle.Information)
                Case Is = Method.German_VSITR
                    ' This branch repeats the same steps with the German_VSITR overwrite.
                    For Each ITEM As ListViewItem In .Items.Cast(Of ListViewItem).ToArray()
                        Borrar = New FreeDelete(ITEM.Text)

                        AddHandler Borrar.ErrorProceso, AddressOf ErrorProceso
                        AddHandler Borrar.Cancelled, AddressOf Cancelled

                        AddHandler Borrar.Fin, AddressOf Fin
                        AddHandler Borrar.Proceso, AddressOf StateProceso

                        If IO.File.Exists(ITEM.Text) Then
                            Borrar.German_VSITR(ITEM.Text)
                        ElseIf IO.Directory.Exists(ITEM.Text) Then

                        End If
                        ITEM.Remove()

                        Label26.Text = "Number Of Files To Delete: " & BurnFiles.Items.Count

                        ProgressBar3.Value = 100 - ((BurnFiles.Items.Count / BurnFileCount) * 100)
                        Label23.Text = ProgressBar3.Value & "%"

                        If StopDelete = True Then
                            MsgBox(ShredStoppedMessage, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If

                    Next

                    If BurnFiles.Items.Count > 0 Then

                        For I As Integer = 0 To BurnFiles.Items.Count
                            IO.Directory.Delete(BurnFiles.Items(I).Text)

                        Next
                    End If
                    MsgBox(ShredDoneMessage, MsgBoxStyle.Information)
                Case Is = Method.Peter_Gutmann_Lite
                    ' This branch repeats the same steps, and it also removes a directory path
                    ' instead of only dropping it from the list.
                    For Each ITEM As ListViewItem In .Items.Cast(Of ListViewItem).ToArray()
                        Borrar = New FreeDelete(ITEM.Text)

                        AddHandler Borrar.ErrorProceso, AddressOf ErrorProceso
                        AddHandler Borrar.Cancelled, AddressOf Cancelled

                        AddHandler Borrar.Fin, AddressOf Fin
                        AddHandler Borrar.Proceso, AddressOf StateProceso

                        If IO.File.Exists(ITEM.Text) Then
                            Borrar.Peter_Gutmann_Lite(ITEM.Text)
                        ElseIf IO.Directory.Exists(ITEM.Text) Then
                            ' Directory.Delete without the recursive flag removes only an empty
                            ' directory and throws for one that still holds entries.
                            IO.Directory.Delete(ITEM.Text)
                        End If
                        ITEM.Remove()

                        Label26.Text = "Number Of Files To Delete: " & BurnFiles.Items.Count

                        ProgressBar3.Value = 100 - ((BurnFiles.Items.Count / BurnFileCount) * 100)
                        Label23.Text = ProgressBar3.Value & "%"

                        If StopDelete = True Then
                            MsgBox(ShredStoppedMessage, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    Next
                    MsgBox(ShredDoneMessage, MsgBoxStyle.Information)

            End Select
        End With
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Maps the combo index to Metodo in the order LoadLangBurner added the entries. An index
        ' of −1 or any other value leaves Metodo unchanged.
        Select Case ComboBox1.SelectedIndex
            Case Is = 0
                Metodo = Method.Sencillo
            Case Is = 1
                Metodo = Method.US_Air_Force
            Case Is = 2
                Metodo = Method.German_VSITR
            Case Is = 3
                Metodo = Method.Peter_Gutmann_Lite
        End Select
    End Sub

    ''' <summary>
    ''' This sub has no Handles clause, so it runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Invoke blocks the worker thread until BurnAll returns on the form's thread, so DoWork
    ''' completes only after the whole list has been processed.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' BurnAll works on the form's controls, so the worker hands it to the form's own thread.
        Me.Invoke(New MethodInvoker(AddressOf BurnAll))
    End Sub
End Class
