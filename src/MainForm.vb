' Lets the user create a system restore point before an uninstall, launch the system restore tool,
' or close the form. On load, it applies localized captions from the language file named by
' frmMain. It enables the create button only when rp reports that restore is available. Creating a
' point passes a description built from frmMain's display name and the ApplicationUninstall type
' to StartRestore, then calls EndRestore whichever way that goes.
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Environment

Friend Class MainForm

    'Declarations
    Dim rp As New RestorePoint
    ''' <summary>
    ''' Checkpoint is only the initial value; the Load handler replaces it with ApplicationUninstall
    ''' before any restore point can be made.
    ''' </summary>
    Dim [type] As RestorePoint.RestoreType = RestorePoint.RestoreType.Checkpoint

    Private Sub MainForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName
        LoadLang()

        'Prepare the restore point, default options are for checkpoint for the end, but we change them to make it a little stronger.
        'only allow creation of a restore point if it is actually available
        [type] = RestorePoint.RestoreType.ApplicationUninstall
        ' The create button is only ever enabled here, so when restore is unavailable it keeps its
        ' designer state.
        If rp.RestoreAvailable = True Then
            buttonCreateRestore.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Every exception is swallowed, so a missing or short language file leaves the designer text
    ''' on any control not yet assigned.
    ''' </summary>
    Private Sub LoadLang()
        'ensures no buildup of languages
        ListBox1.Items.Clear()
        'load language based on user preference.
        Try
            Dim lnefile As StreamReader = New StreamReader(frmMain.AppPath + "\LangFiles\" + frmMain.Lang)
            Dim Line As String = Nothing
            Dim arrText As New Collection()

            Try
                Line = lnefile.ReadLine()
                Do Until Line Is Nothing
                    ' InStr gives the match position, and any nonzero value counts as True, so a
                    ' semicolon anywhere in a line, not only at its start, discards it.
                    If InStr(Line, ";") Then
                        'Ignore
                    Else
                        'Load details depending on section
                        If InStr(Line, "ResPoint-") Then ListBox1.Items.Add(Line)
                    End If
                    Line = lnefile.ReadLine()
                Loop
                lnefile.Close()
                lnefile = Nothing
                Line = Nothing
            Catch exc As Exception

            End Try
        Catch exc As Exception

        End Try

        'Load the actual language
        Try
            'General
            Me.Text = ListBox1.Items(0).ToString.Remove(0, 9)
            'Status Tab
            buttonCreateRestore.Text = ListBox1.Items(1).ToString.Remove(0, 9)
            ' Captions are taken by position in file order, and Remove(0, 9) drops the nine
            ' characters of "ResPoint-", so "ResPoint-Close" becomes "Close".
            Button1.Text = ListBox1.Items(2).ToString.Remove(0, 9)
            Button2.Text = ListBox1.Items(3).ToString.Remove(0, 9)
            labelInstructions.Text = ListBox1.Items(4).ToString.Remove(0, 9)
        Catch exc As Exception

        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The two version checks are independent; an OSVersion string matching neither NT 5 nor NT
        ' 6 makes the click do nothing.
        If InStr(Environment.OSVersion.ToString, "Microsoft Windows NT 5") > 0 Then

            Try
                Shell(GetFolderPath(SpecialFolder.System) & "\restore\rstrui.exe", AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                MsgBox("There was an error trying to find your restore point please goto control panel to manually find and use your restore point.", MsgBoxStyle.Exclamation)
            End Try
        End If


        If InStr(Environment.OSVersion.ToString, "Microsoft Windows NT 6") > 0 Then

            ' Label1 is used to hold the system folder path that the Shell call below reads back.
            Label1.Text = SpecialFolders.GetSpecialFolderPath(SpecialFolder.System)
            Try
                Shell(Label1.Text & "\rstrui.exe", AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                MsgBox("There was an error trying to find your restore point please goto control panel to manually find and use your restore point.", MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub buttonCreateRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCreateRestore.Click

        'Disable button while processing
        buttonCreateRestore.Enabled = False
        Button2.Enabled = False
        labelStatus.Text = "Please wait..."
        ' DoEvents lets "Please wait..." repaint before StartRestore blocks the UI thread.
        Application.DoEvents()

        'Try and make a restore point and let the user know the result
        If rp.StartRestore("Cleanse Uninstaller removed-" + frmMain.lbDisplayName.Text, [type]) = True Then
            ' EndRestore is called on both success and failure.
            rp.EndRestore()
            labelStatus.Text = "Restore Point Created."
            MsgBox("Restore point created.", MsgBoxStyle.Information)
            buttonCreateRestore.Enabled = True
        Else
            rp.EndRestore()
            labelStatus.Text = "Restore Point Failed."
            MsgBox("Restore point failed.", MsgBoxStyle.Exclamation)
            buttonCreateRestore.Enabled = True
        End If
        ' Button2 is re-enabled only after the restore attempt finishes, so the form cannot be
        ' closed mid-operation.
        Button2.Enabled = True

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
