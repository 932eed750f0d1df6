Imports Microsoft.Win32

''' <summary>
''' Reads the newest version from the address in the setting UpdateURL and compares it with this
''' program's. Opened at start (frmMain.HideUpdate) it stays hidden unless a newer version exists;
''' opened by hand (frmMain.ManualCheck) it also says when the address cannot be reached.
''' </summary>
Public Class Updater

    Private Const DefaultUpdateURL As String = "http://www.vendor.example/update/version.txt"
    Private Const DownloadPage As String = "http://www.vendor.example/download.asp"

    Private Sub Updater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Address As String = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "UpdateURL", False)
        If Address = "" Then Address = DefaultUpdateURL
        Dim Newest As Version = Nothing
        Try
            Newest = New Version(Trim(New Net.WebClient().DownloadString(Address)))
        Catch ex As Exception
        End Try
        Dim AtStart As Boolean = frmMain.HideUpdate
        frmMain.HideUpdate = False
        frmMain.ManualCheck = False
        If Newest Is Nothing Then
            Label1.Text = "The update server could not be reached. Please try again later."
        ElseIf Newest > My.Application.Info.Version Then
            Label1.Text = "Version " & Newest.ToString & " is available; you have version " & My.Application.Info.Version.ToString(3) & "."
            Download.Enabled = True
            Return
        Else
            Label1.Text = "You have the latest version, " & My.Application.Info.Version.ToString(3) & "."
        End If
        If AtStart Then Me.Close()
    End Sub

    Private Sub Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Download.Click
        Try
            Process.Start(DownloadPage)
        Catch ex As Exception
            MsgBox("The download page could not be opened: " & DownloadPage, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
End Class
