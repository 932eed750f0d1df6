Imports Microsoft.Win32

''' <summary>
''' Sends the name and the licence key to the address in the setting RegisterURL; the answer "OK"
''' registers the program, any other answer is shown as a refusal.
''' </summary>
Public Class Register

    ''' <summary>
    ''' Used only when the RegisterURL setting is missing or empty.
    ''' </summary>
    Private Const DefaultRegisterURL As String = "http://www.vendor.example/register.asp"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Or checks both fields, so a blank or all-space name or key stops before any network
        ' call.
        If Trim(NameBox.Text) = "" Or Trim(KeyBox.Text) = "" Then
            MsgBox("Please enter your name and your licence key.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' With ShowErrors False a missing value gives "" silently, and the default address below
        ' is used.
        Dim Address As String = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "RegisterURL", False)
        If Address = "" Then Address = DefaultRegisterURL
        Dim Answer As String
        Try
            ' Both trimmed values travel as query-string parameters of a GET request, and the
            ' whole trimmed response is taken as the answer.
            Dim Client As New Net.WebClient
            Client.QueryString.Add("name", Trim(NameBox.Text))
            Client.QueryString.Add("key", Trim(KeyBox.Text))
            Answer = Trim(Client.DownloadString(Address))
        Catch ex As Exception
            ' Any network or address failure ends here and leaves the form open.
            MsgBox("The registration server could not be reached. Please try again later.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' The match is exact and case-sensitive after trimming, so "ok" counts as a refusal and
        ' the form stays open for another try.
        If Answer = "OK" Then
            ' Only the in-memory flag on frmMain is set here; nothing is written to the registry.
            frmMain.Registered = True
            MsgBox("Thank you for registering Cleanse Uninstaller Pro.", MsgBoxStyle.Information)
            Me.Close()
        Else
            MsgBox("Registration refused: " & Answer, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
