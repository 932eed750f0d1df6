Imports Microsoft.Win32

''' <summary>
''' The two preferences: Updates = "1" checks for a newer version at start, Respoint = "1" makes
''' the wizard offer a restore point first.
''' </summary>
Public Class Pref

    Private Sub Pref_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Updates.Checked = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Updates", False) = "1"
        Respoint.Checked = GetSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Respoint", False) = "1"
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Updates", If(Updates.Checked, "1", "0"), SaveStringType.REG_SZ)
        SaveSettingString(Registry.CurrentUser, "SOFTWARE\Cleanse", "Respoint", If(Respoint.Checked, "1", "0"), SaveStringType.REG_SZ)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
