' Asks whether to go on deleting the items checked in the wizard, and keeps a "DontAsk" flag under
' HKCU\SOFTWARE\Cleanse that the checkbox mirrors. Load reads the flag, then sets the captions
' from the language file. Continue runs the wizard's removals and moves it to step 4. Abort sets
' the wizard back to step 3. Both buttons show the wizard and close this form.
Imports Microsoft.Win32

Public Class YesNo

    Public AbortDelete As Boolean
    Public ContinueDelete As Boolean

    Private Sub YesNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As Object
        ' Only the value "1" checks the box; any other value leaves it unchecked.
        s = ModReg.GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "DontAsk", False)
        If s = "1" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        LoadLang()
    End Sub

    ''' <summary>
    ''' Each toggle writes the flag back at once as "1" or "0", to the key that Load reads.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ModReg.SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "DontAsk", "1", ModReg.SaveStringType.REG_SZ)
        Else
            ModReg.SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "DontAsk", "0", ModReg.SaveStringType.REG_SZ)
        End If
    End Sub

    Private Sub Continuebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Continuebtn.Click
        ' The checked registry entries and files are removed before the wizard's list is cleared,
        ' and the wizard is then set to its finished state.
        wizard.RemoveCheckedReg()
        wizard.RemoveCheckedFiles()
        wizard.LV.Clear()
        wizard.RemoveIt = True
        wizard.WizNext = 4
        wizard.Show()
        BackingUp.Close()
        wizard.RegPanel.Visible = False
        wizard.tick3.Visible = True
        wizard.Picsclean.Visible = True
        wizard.Picbclean.Visible = False
        wizard.lblFinished.Visible = True
        wizard.Quick.Visible = False
        wizard.Flag.Visible = True
        wizard.cmdNext.Text = "Finish >"
        Me.Close()
    End Sub

    Private Sub Abortbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abortbtn.Click
        wizard.RemoveIt = False
        wizard.WizNext = 3
        wizard.Show()
        Me.Close()
    End Sub

    Private Sub LoadLang()
        ListBox3.Items.Clear()
        Try
            Dim sr As New IO.StreamReader(frmMain.AppPath & "\LangFiles\" & frmMain.Lang)
            Dim line As String = Nothing
            Dim myCol As New Collection()
            Try
                line = sr.ReadLine()
                Do While Not (line Is Nothing)
                    ' InStr gives a position, and any nonzero position counts as True, so a
                    ' semicolon anywhere in a line skips it.
                    If InStr(line, ";") Then
                        'Then it is a commented line and can be ignored
                    Else
                        If InStr(line, "yesno-") Then
                            ListBox3.Items.Add(line)
                        End If
                    End If
                    line = sr.ReadLine
                Loop

                sr.Close()
                sr = Nothing
                line = Nothing
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
        Try
            ' Remove(0, 6) drops the first six characters, the length of "yesno-". The captions
            ' are taken in file order. If fewer than five lines matched, the failing index stops
            ' the remaining assignments.
            Abortbtn.Text = ListBox3.Items(0).ToString.Remove(0, 6)
            Me.Text = ListBox3.Items(1).ToString.Remove(0, 6)
            Label1.Text = ListBox3.Items(2).ToString.Remove(0, 6)
            Continuebtn.Text = ListBox3.Items(3).ToString.Remove(0, 6)
            CheckBox1.Text = ListBox3.Items(4).ToString.Remove(0, 6)
        Catch ex As Exception

        End Try
    End Sub

End Class
